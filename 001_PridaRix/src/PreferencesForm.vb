''' <summary>
''' A settings window that loads stored user preferences into its controls, checks them and writes
''' them back when it closes. On load it fills the checked item list from ConfigGuard, restores the
''' saved values, and only then clears IsLoading, so the change handlers skip the values set in
''' code. Tab moves run ValidateSettings, which shows a warning label for each unmet requirement and
''' enables LogButton only when none is shown. The two mode selectors are kept in step by
''' UpdateModeFields, ValidateSettings and the selector handlers, and AutoFillButton picks their
''' values from record counts.
''' </summary>
Public NotInheritable Class PreferencesForm

    ' True while the form is being built and filled.
    Private IsLoading As Boolean = True
    ''' <summary>
    ''' Holds the chosen view as a string. It is filled from the stored preference, replaced by
    ''' GetViewSelection when a view radio changes after loading, and written back in
    ''' SavePreferences.
    ''' </summary>
    Private ViewSelection As String = ""

    Public Sub New()
        InitializeComponent()
        ' LogButton's click is wired here in code, while the other controls use Handles clauses.
        AddHandler LogButton.Click, AddressOf LogButton_Click
    End Sub

    Private Sub PreferencesForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Resources.GetPridaRixIcon()
        ' Showing the form and pumping messages before the long item load lets the status text
        ' paint while the tabs stay disabled.
        Me.Show()
        StatusLabel.Text = "Initializing."
        MainTabs.Enabled = False
        Application.DoEvents()
        ' Set this to true since the user is in App Options:
        AppOptionsOpen = True
        ' Priority stays lowered only while the item list is built and goes back to Normal before
        ' the saved settings are applied.
        SetProcessPriority(ProcessPriorityClass.BelowNormal)
        RefreshItemList()
        SetProcessPriority(ProcessPriorityClass.Normal)
        StatusLabel.Visible = False
        MainTabs.Enabled = True
        ' Preferences are applied while IsLoading is still True, so the selector and radio
        ' handlers ignore these changes made in code; IsLoading is cleared only afterwards.
        RetrieveUserPreferences()
        IsLoading = False
    End Sub

    Private Sub PreferencesForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saving runs before the open flag is released, so the values in the controls at closing
        ' time are the ones stored.
        SavePreferences()
        ' Release the form open indicator.
        AppOptionsOpen = False
    End Sub

    ''' <summary>
    ''' Each control's state is read from modUserPreferences with a default for when the value is
    ''' missing. Any exception stops the rest of the assignments and is logged with the failing
    ''' method's name.
    ''' </summary>
    Private Sub RetrieveUserPreferences()
        ' Update the form with user settings.
        Try
            ModeRadioTwo.Checked = CBool(modUserPreferences.GetPreference("", True))
            ModeRadioOne.Checked = CBool(modUserPreferences.GetPreference("", False))
            OptionTwelve.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionEight.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionFour.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionTen.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionSix.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionTwo.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionSeven.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionEleven.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionThree.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionNine.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionFive.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionOne.Checked = CBool(modUserPreferences.GetPreference("", True))
            OptionThirteen.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckFive.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckThree.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckFour.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckTwo.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckSix.Checked = CBool(modUserPreferences.GetPreference("", True))
            ScheduleCheckOne.Checked = CBool(modUserPreferences.GetPreference("", True))
            ' Whatever was stored, ModeRadioThree is checked when neither of the other two mode
            ' radios is, so the group never ends up with no choice.
            If Not (ModeRadioTwo.Checked Or ModeRadioOne.Checked) Then
                ModeRadioThree.Checked = True
            End If

            ' The first true format flag decides which stored pair fills the two selectors, so a
            ' file with import data is handled before any digit format is checked.
            If HasImportData Then
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            ElseIf UseSubscriberFormat Then
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            ElseIf UseSevenDigitFormat Then
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            ElseIf UseTenDigitFormat Then
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            ElseIf UseExtendedFormat Then
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            Else
                SecondaryModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
                ModeSelector.Text = CStr(modUserPreferences.GetPreference("", ""))
            End If

            ' The default for ValueTextBox is the first three characters of MobilePrefixes when it
            ' has at least three; for example "55512" gives "555". Shorter strings fall back to an
            ' empty default.
            If MobilePrefixes.Length > 2 Then
                ValueTextBox.Text = CStr(modUserPreferences.GetPreference("", Strings.Left(MobilePrefixes, 3)))
            Else
                ValueTextBox.Text = CStr(modUserPreferences.GetPreference("", String.Empty))
            End If

            FilterCheck.Checked = CBool(modUserPreferences.GetPreference("", False))
            ResultCheck.Checked = CBool(modUserPreferences.GetPreference("", True))
            ExtraOption.Checked = CBool(modUserPreferences.GetPreference("", True))

            ViewSelection = CStr(modUserPreferences.GetPreference("", ""))
            ' Any stored value that matches neither case is replaced with the fallback string and
            ' ViewRadioTwo is checked, so ViewSelection always holds one of the known choices
            ' before it is saved again.
            Select Case ViewSelection
                Case ""
                    ViewRadioThree.Checked = True
                Case ""
                    ViewRadioOne.Checked = True
                Case Else
                    ViewSelection = ""
                    ViewRadioTwo.Checked = True
            End Select

            ' Runs while IsLoading is still True, so it sets the visibility of the value field and
            ' syncs the selectors once, without going through the change handlers.
            UpdateModeFields()
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Called from FormClosing. The three text values are stored only when they are not empty, so a
    ''' blank control leaves the earlier stored value as it is.
    ''' </summary>
    Private Sub SavePreferences()
        ' Save all the user settings.
        Try
            modUserPreferences.SetPreference("", ModeRadioTwo.Checked, True)
            modUserPreferences.SetPreference("", ModeRadioOne.Checked, True)
            modUserPreferences.SetPreference("", OptionTwelve.Checked, True)
            modUserPreferences.SetPreference("", OptionEight.Checked, True)
            modUserPreferences.SetPreference("", OptionFour.Checked, True)
            modUserPreferences.SetPreference("", OptionTen.Checked, True)
            modUserPreferences.SetPreference("", OptionSix.Checked, True)
            modUserPreferences.SetPreference("", OptionTwo.Checked, True)
            modUserPreferences.SetPreference("", OptionSeven.Checked, True)
            modUserPreferences.SetPreference("", OptionEleven.Checked, True)
            modUserPreferences.SetPreference("", OptionThree.Checked, True)
            modUserPreferences.SetPreference("", OptionNine.Checked, True)
            modUserPreferences.SetPreference("", OptionFive.Checked, True)
            modUserPreferences.SetPreference("", OptionOne.Checked, True)
            modUserPreferences.SetPreference("", OptionThirteen.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckFive.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckThree.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckFour.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckTwo.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckSix.Checked, True)
            modUserPreferences.SetPreference("", ScheduleCheckOne.Checked, True)
            modUserPreferences.SetPreference("", ViewSelection, True)
            If SecondaryModeSelector.Text.Length > 0 Then
                modUserPreferences.SetPreference("", SecondaryModeSelector.Text, True)
            End If
            If ModeSelector.Text.Length > 0 Then
                modUserPreferences.SetPreference("", ModeSelector.Text, True)
            End If
            If ValueTextBox.Text.Length > 0 Then
                modUserPreferences.SetPreference("", ValueTextBox.Text, True)
            End If
            modUserPreferences.SetPreference("", FilterCheck.Checked, True)
            modUserPreferences.SetPreference("", ResultCheck.Checked, True)
            modUserPreferences.SetPreference("", ExtraOption.Checked, True)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    Private Sub RefreshItemList()
        Try
            WriteLog("", True, False)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Items are loaded only when ConfigGuard has none yet, so reopening the form reuses
            ' the loaded table. ReloadButton_Click always reloads.
            If ConfigGuard.ItemCount = 0 Then
                Dim bSavedQuiet As Boolean = QuietMode
                QuietMode = True
                Try
                    ' QuietMode is forced on for the load and put back in Finally, so the earlier
                    ' setting returns even if LoadItems throws.
                    ConfigGuard.LoadItems()
                Finally
                    QuietMode = bSavedQuiet
                End Try
            End If
            FillItemList()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            WriteLog("", True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' ItemTable rows are read from 1 to ItemCount, and columns 0 and 1 are joined into each
    ''' entry's text. Every entry starts out checked.
    ''' </summary>
    Private Sub FillItemList()
        Dim i As Integer
        Dim iLast As Integer
        Try
            ItemList.Items.Clear()
            iLast = ConfigGuard.ItemCount
            For i = 1 To iLast
                ItemList.Items.Add(ConfigGuard.ItemTable(i, 0) & ConfigGuard.ItemTable(i, 1), True)
            Next
            ' Sorting is switched on after all entries are added, so the list is sorted once
            ' rather than on each insert.
            ItemList.Sorted = True
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    Private Sub ReloadButton_Click(sender As Object, e As EventArgs) Handles ReloadButton.Click
        Try
            WriteLog("", True, False)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim bSavedQuiet As Boolean = QuietMode
            QuietMode = True
            Try
                ConfigGuard.LoadItems()
            Finally
                QuietMode = bSavedQuiet
            End Try
            FillItemList()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            WriteLog("", True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    Private Sub UncheckAllButton_Click(sender As Object, e As EventArgs) Handles UncheckAllButton.Click
        SetAllItemsChecked(False)
    End Sub

    Private Sub CheckAllButton_Click(sender As Object, e As EventArgs) Handles CheckAllButton.Click
        SetAllItemsChecked(True)
    End Sub

    ''' <summary>
    ''' Uses Short indexes. With an empty list iLast is -1 and the loop does not run, and any
    ''' exception is swallowed by the empty Catch.
    ''' </summary>
    Private Sub SetAllItemsChecked(bChecked As Boolean)
        Dim i As Short
        Dim iLast As Short
        Try
            iLast = CShort(ItemList.Items.Count - 1)
            For i = 0 To iLast
                ItemList.SetItemChecked(i, bChecked)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        With MainTabs
            ' Changing SelectedIndex raises MainTabs_SelectedIndexChanged, which sets the enabled
            ' state of both buttons, so neither handler has to check the range itself.
            .SelectedIndex = .SelectedIndex + 1
        End With
    End Sub

    Private Sub PreviousButton_Click(sender As Object, e As EventArgs) Handles PreviousButton.Click
        With MainTabs
            .SelectedIndex = .SelectedIndex - 1
        End With
    End Sub

    Private Sub MainTabs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MainTabs.SelectedIndexChanged
        Try
            ' The first tab is tested first, so with a single tab Previous is disabled and Next
            ' stays enabled. With four tabs, index 3 disables Next.
            If MainTabs.SelectedIndex = 0 Then
                PreviousButton.Enabled = False
                NextButton.Enabled = True
            ElseIf MainTabs.SelectedIndex = MainTabs.TabCount - 1 Then
                NextButton.Enabled = False
                PreviousButton.Enabled = True
            Else
                NextButton.Enabled = True
                PreviousButton.Enabled = True
            End If
            ValidateSettings()
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & "" & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while the form is loading. Otherwise each warning label is shown when its
    ''' requirement is not met, and the combined result drives LogButton and the two summary labels.
    ''' </summary>
    Private Sub ValidateSettings()
        Dim i As Short
        Dim iLast As Short
        If Not IsLoading Then
            Try
                ' The label starts out visible and is hidden at the first checked item, so it
                ' stays shown only when no item is checked or the list is empty.
                LogLabelSeven.Visible = True
                iLast = CShort(ItemList.Items.Count - 1)
                For i = 0 To iLast
                    If ItemList.GetItemChecked(i) Then
                        LogLabelSeven.Visible = False
                        Exit For
                    End If
                Next

                If SecondaryModeSelector.Text = "" Then
                    LogLabelSix.Visible = True
                Else
                    LogLabelSix.Visible = False
                End If

                If ModeSelector.Text = "" Then
                    LogLabelFive.Visible = True
                Else
                    LogLabelFive.Visible = False
                End If

                If ModeSelector.Text = "" Or ModeSelector.Text = "" Then
                    ' The length is checked after Trim, so " 555 " passes while "55" or "5555"
                    ' keeps the warning shown.
                    If ValueTextBox.Text.Trim().Length = 3 Then
                        LogLabelThree.Visible = False
                    Else
                        LogLabelThree.Visible = True
                    End If
                Else
                    LogLabelThree.Visible = False
                End If

                If OptionTwelve.Checked Or OptionEight.Checked Or OptionFour.Checked Or OptionTen.Checked Or OptionSix.Checked Or OptionTwo.Checked Or OptionEleven.Checked Or OptionSeven.Checked Or OptionThree.Checked Or OptionNine.Checked Or OptionFive.Checked Or OptionOne.Checked Or OptionThirteen.Checked Or ScheduleCheckFive.Checked Or ScheduleCheckThree.Checked Or ScheduleCheckFour.Checked Or ScheduleCheckTwo.Checked Or ScheduleCheckSix.Checked Or ScheduleCheckOne.Checked Then
                    LogLabelTwo.Visible = False
                Else
                    LogLabelTwo.Visible = True
                End If

                ' LogButton is enabled only when all five warning labels are hidden. LogLabelFour
                ' and LogLabelOne swap visibility to show which of the two cases applies.
                If LogLabelSeven.Visible OrElse LogLabelSix.Visible OrElse LogLabelFive.Visible OrElse LogLabelThree.Visible OrElse LogLabelTwo.Visible Then
                    LogButton.Enabled = False
                    LogLabelFour.Visible = True
                    LogLabelOne.Visible = False
                Else
                    LogButton.Enabled = True
                    LogLabelFour.Visible = False
                    LogLabelOne.Visible = True
                End If

                ' Repeats the visibility and sync rule from UpdateModeFields, so moving between
                ' tabs also brings the secondary selector in line with ModeSelector.
                If ModeSelector.Text = "" Or ModeSelector.Text = "" Then
                    DetailLabelSix.Visible = True
                    ValueTextBox.Visible = True
                Else
                    SecondaryModeSelector.Text = ModeSelector.Text
                    DetailLabelSix.Visible = False
                    ValueTextBox.Visible = False
                End If

                If ModeSelector.Text = "" Then
                    DetailLabelSix.Visible = True
                    ValueTextBox.Visible = True
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ModeSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ModeSelector.SelectedIndexChanged
        If Not IsLoading Then
            UpdateModeFields()
        End If
    End Sub

    ''' <summary>
    ''' For the listed values the choice is copied into ModeSelector. Setting that text can in turn
    ''' raise ModeSelector's own change handler.
    ''' </summary>
    Private Sub SecondaryModeSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SecondaryModeSelector.SelectedIndexChanged
        If Not IsLoading Then
            Select Case SecondaryModeSelector.Text
                Case "", "", "", "", ""
                    ModeSelector.Text = SecondaryModeSelector.Text
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows the value field only for the listed mode values. For any other mode it copies
    ''' ModeSelector into SecondaryModeSelector, and then copies it again when the secondary value
    ''' is one of the listed cases.
    ''' </summary>
    Private Sub UpdateModeFields()
        If ModeSelector.Text = "" Or ModeSelector.Text = "" Then
            DetailLabelSix.Visible = True
            ValueTextBox.Visible = True
        Else
            SecondaryModeSelector.Text = ModeSelector.Text
            DetailLabelSix.Visible = False
            ValueTextBox.Visible = False
        End If
        Select Case SecondaryModeSelector.Text
            Case "", "", "", "", ""
                SecondaryModeSelector.Text = ModeSelector.Text
        End Select
    End Sub

    Private Sub RefreshButton_Click(sender As Object, e As EventArgs) Handles RefreshButton.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ResultLabelTwo.Visible = True
        ResultLabelOne.Visible = True
        RefreshButton.Enabled = False
        ' Forces a repaint so the result labels show before BackupLogFile blocks the UI thread.
        Me.Refresh()
        ' If the backup succeeds, the button stays disabled and the progress label appears. If it
        ' fails, the button is enabled again so the user can retry.
        If BackupLogFile() Then
            ProgressLabel.Visible = True
        Else
            RefreshButton.Enabled = True
        End If
        ResultLabelTwo.Visible = False
        ResultLabelOne.Visible = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub AutoFillButton_Click(sender As Object, e As EventArgs) Handles AutoFillButton.Click
        If Not IsLoading Then
            ' The ten-digit format sets both selectors directly and returns without counting
            ' records.
            If UseTenDigitFormat Then
                SecondaryModeSelector.Text = ""
                ModeSelector.Text = SecondaryModeSelector.Text
                Return
            End If
            Dim iFirstKind As Integer = 0
            Dim iSecondKind As Integer = 0
            Dim iThirdKind As Integer = 0
            Dim iFourthKind As Integer = 0
            ' Both selectors are chosen from the four counts read back after this call.
            RecordStore.CountRecordKinds(iFirstKind, iSecondKind, iThirdKind, iFourthKind)
            Dim bSecondIsMore As Boolean = iSecondKind > iThirdKind
            ' A tie between the second and third counts is checked before the comparison, so equal
            ' counts get their own choice.
            If iSecondKind = iThirdKind Then
                SecondaryModeSelector.Text = ""
            ElseIf bSecondIsMore Then
                SecondaryModeSelector.Text = ""
            Else
                SecondaryModeSelector.Text = ""
            End If
            ' Any record of the fourth kind sets ModeSelector to its own value; otherwise it
            ' mirrors the secondary choice.
            If iFourthKind > 0 Then
                ModeSelector.Text = ""
            Else
                ModeSelector.Text = SecondaryModeSelector.Text
            End If
            ' This check runs last and replaces both selectors when the first count is strictly
            ' larger than the second and third. For example, counts 5, 2, 3 and 0 first take the
            ' third-kind branch, then both selectors are overwritten here because 5 is above both
            ' 2 and 3.
            If iFirstKind > iThirdKind AndAlso iFirstKind > iSecondKind Then
                SecondaryModeSelector.Text = ""
                ModeSelector.Text = ""
            End If
        End If
    End Sub

    Private Sub ViewRadio_Changed(sender As Object, e As EventArgs) Handles ViewRadioOne.CheckedChanged, ViewRadioTwo.Click, ViewRadioTwo.CheckedChanged
        If Not IsLoading Then
            ViewSelection = GetViewSelection()
        End If
    End Sub

    ''' <summary>
    ''' Radios are tested in a fixed order from three to one, so the first checked one wins. If none
    ''' is checked, the final branch supplies the value.
    ''' </summary>
    Private Function GetViewSelection() As String
        Dim strSelection As String
        If ViewRadioThree.Checked Then
            strSelection = ""
        ElseIf ViewRadioTwo.Checked Then
            strSelection = ""
        ElseIf ViewRadioOne.Checked Then
            strSelection = ""
        Else
            strSelection = ""
        End If
        Return strSelection
    End Function
End Class
