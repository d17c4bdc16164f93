Imports System.IO

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Routines "
    Private Sub CompactDatabase2(ByVal bAutoAI As Boolean)
        Dim sInfo As String = AppUtilities.DatabasePath
        Dim sInfoCopy As String = AppUtilities.BaseDirectory & "logs\info.copy.log"
        Dim sInfoTemp As String = AppUtilities.BaseDirectory & "logs\info.temp.log"
        Cursor.Current = Cursors.WaitCursor
        GetWaitButton().Enabled = False
        Application.DoEvents()
        If AppUtilities.WaitForFileAccess(sInfo, 500, 100) Then
            Try
                Dim iPreferencesWins As Long = CLng(PridaRix.modUserPreferences.GetPreference("WinsLogLimit", AppUtilities.WinsLogLimit))
                AppUtilities.WinsLogLimit = iPreferencesWins
                Dim lLen As Long = FileLen(sInfo)
                ' A length equal to the size stored after the last compaction means the file has
                ' not grown since then, so the compaction is skipped. The jump to AllGood still
                ' restores the cursor and the wait button.
                If lLen = AppUtilities.WinsLogLimit Then
                    AppUtilities.WriteLog(StringDecoder.Decode(-98374216), True, False)
                    If bAutoAI Then
                        AppUtilities.LogEventMessage(StringDecoder.Decode(-98374545), StringDecoder.Decode(-98374639) & Chr(255) & StringDecoder.Decode(-98374618))
                    End If
                    GoTo AllGood
                End If
                AppUtilities.WriteLog(StringDecoder.Decode(-98374462), True, False)
                'Compact the database
                If AppUtilities.WaitForFileAccess(sInfoCopy, 500, 100) Then File.Delete(sInfoCopy)
                ' The backup copy is taken before the compaction starts. If anything below throws,
                ' the Catch block renames this copy back over the database.
                File.Copy(sInfo, sInfoCopy)
                ' The JRO compaction writes to a new destination file and expects it not to exist
                ' yet, so any leftover temp file is removed first.
                If AppUtilities.WaitForFileAccess(sInfoTemp, 500, 100) Then File.Delete(sInfoTemp)
                Dim sSource As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sInfo
                ' Engine Type=5 sets the Jet 4.0 format for the compacted file.
                Dim sDestination As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sInfoTemp & ";Jet OLEDB:Engine Type=5"
                Dim jetEngine As JRO.JetEngine
                jetEngine = New JRO.JetEngine
                jetEngine.CompactDatabase(sSource, sDestination)
                Dim lNewLen As Long
                If AppUtilities.WaitForFileAccess(sInfoTemp, 500, 100) Then
                    lNewLen = FileLen(sInfoTemp)
                    ' The original is deleted only once the temp file can be reached. Its name is
                    ' then taken over by the compacted file, so the database path stays the same.
                    File.Delete(sInfo)
                    My.Computer.FileSystem.RenameFile(sInfoTemp, Path.GetFileName(sInfo))
                End If
                ' The backup is dropped only when the database path can be reached again after the
                ' rename.
                If AppUtilities.WaitForFileAccess(sInfo, 500, 100) Then File.Delete(sInfoCopy)
                AppUtilities.WriteLog(StringDecoder.Decode(-98372768), True, False)
                If bAutoAI Then
                    ' This is the space saved in whole kilobytes, rounded down. For example,
                    ' 2,097,152 bytes before and 1,048,576 after gives 1024.
                    Dim liDif As Integer = CInt(Int((lLen - lNewLen) / 1024))
                    AppUtilities.LogEventMessage(StringDecoder.Decode(-98374545), StringDecoder.Decode(-98374618) & Chr(255) & liDif.ToString & StringDecoder.Decode(-98372853))
                End If
                ' The new size is saved so that the next call can tell whether the file has grown
                ' since this compaction.
                AppUtilities.WinsLogLimit = lNewLen
                PridaRix.modUserPreferences.SetPreference("WinsLogLimit", AppUtilities.WinsLogLimit, True)
                PridaRix.modUserPreferences.SavePreferences(String.Empty)
            Catch ex As Exception
                If AppUtilities.WaitForFileAccess(sInfoCopy, 500, 100) Then
                    ' Any partly written database is removed before the backup is restored to its
                    ' name.
                    If AppUtilities.WaitForFileAccess(sInfo, 500, 100) Then File.Delete(sInfo)
                    My.Computer.FileSystem.RenameFile(sInfoCopy, Path.GetFileName(sInfo))
                    AppUtilities.LogEventMessage(StringDecoder.Decode(-98374545), StringDecoder.Decode(-98372828) & Chr(255) & StringDecoder.Decode(-98372661))
                End If
                AppUtilities.WriteLog("processLogs||error||" & ex.Message, True, False)
            End Try
        Else
            AppUtilities.LogEventMessage(StringDecoder.Decode(-98374545), StringDecoder.Decode(-98372675) & Chr(255) & StringDecoder.Decode(-98373050))
        End If

AllGood:
        Cursor.Current = Cursors.Default
        GetWaitButton().Enabled = True
        Application.DoEvents()
    End Sub

    Private Sub ValidateTrialPeriod(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtCutoff As Date
        Me.Enabled = False
        Try
            If OkButton.Enabled Then
                MsgBox(StringDecoder.Decode(-98373098), MsgBoxStyle.Information, StringDecoder.Decode(-98372877))
                ' Setting DialogResult to None keeps this window open after the message, even when
                ' the click came from a button that closes the form.
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                MsgBox(StringDecoder.Decode(-98372963), MsgBoxStyle.Information, StringDecoder.Decode(-98547173))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Try
            End If
            Dim dtToday As Date = Today
            ' The cutoff is the day count minus one day before today. For example, 30 gives today
            ' minus 29 days. A value of 0 gives tomorrow, which is why 0 has its own prompt below.
            dtCutoff = dtToday.AddDays(CDbl(-1 * GetScaleInput().Value + 1))
            Dim iAnswer As Integer
            If GetScaleInput().Value = 0 Then
                ' DefaultButton2 makes No the default answer, so pressing Enter does not start a
                ' deletion.
                iAnswer = MsgBox(StringDecoder.Decode(-98372932), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, StringDecoder.Decode(-98373324))
            Else
                iAnswer = MsgBox(StringDecoder.Decode(-98373333) & GetScaleInput().Value & StringDecoder.Decode(-98373147) & Format(dtCutoff, AppUtilities.DateFormat) & StringDecoder.Decode(-98373556), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, StringDecoder.Decode(-98373324))
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            If iAnswer = MsgBoxResult.No Then
                MsgBox(StringDecoder.Decode(-98372963), MsgBoxStyle.Information, StringDecoder.Decode(-98547173))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Try
            End If
            AppUtilities.WriteLog(StringDecoder.Decode(-98373516) & GetScaleInput().Value & StringDecoder.Decode(-98373625), True, False)
            If DateChecker.PurgeRecordsBefore(dtCutoff) Then
                CompactDatabase2(False)
                MsgBox(StringDecoder.Decode(-98373588), MsgBoxStyle.Information, StringDecoder.Decode(-98547173))
            Else
                MsgBox(StringDecoder.Decode(-98373432), MsgBoxStyle.Information, StringDecoder.Decode(-98519515))
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        ' Exit Try and the Catch block both fall through to here, so the window is always enabled
        ' again.
        Me.Enabled = True
    End Sub

    Private Sub ShowSelectionDialog()
        ' The joiner is overwritten with the login name below. It is put back at the end, whether
        ' or not an error occurred.
        Dim sSavedJoiner As String = AppUtilities.ArgumentJoiner
        Try
            PrepareSelection()
            Me.Enabled = False
            Application.DoEvents()
            If AppUtilities.AutomationFactory.LoginFormInstance Is Nothing OrElse AppUtilities.AutomationFactory.LoginFormInstance.IsDisposed Then
                AppUtilities.AutomationFactory.LoginFormInstance = New LoginForm()
            End If
            AppUtilities.AutomationFactory.LoginFormInstance.ShowDialog()
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' The login form is disposed and cleared after each use, so the next call always
            ' builds a new one.
            AppUtilities.AutomationFactory.LoginFormInstance.Dispose()
            AppUtilities.AutomationFactory.LoginFormInstance = Nothing
            ' Settings change only when the dialog left a login name that is not empty. A
            ' cancelled login changes nothing.
            If AppUtilities.LoginName IsNot Nothing AndAlso AppUtilities.LoginName.Length > 0 Then
                AppUtilities.RememberLogin = GetEnableCheck().Checked
                AppUtilities.LastLoginName = AppUtilities.LoginName
                AppUtilities.ArgumentJoiner = AppUtilities.LoginName
                ' The warning appears only when the credentials fail and the login is not set to
                ' be remembered.
                If Not ConfigGuard.Validate(AppUtilities.LoginName, AppUtilities.LoginPassword) AndAlso Not AppUtilities.RememberLogin Then
                    Beep()
                    MsgBox(StringDecoder.Decode(-98372151), MsgBoxStyle.Information, StringDecoder.Decode(-98372575))
                    Me.DialogResult = System.Windows.Forms.DialogResult.None
                End If
            End If
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            AppUtilities.ClientSession.RefreshSession()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        AppUtilities.ArgumentJoiner = sSavedJoiner
    End Sub

    Private Sub ShowOptionsDialog(ByVal sender As Object, ByVal e As System.EventArgs)
        GetPreviewButton().Enabled = False
        StartButton.Enabled = False
        Dim sExcludeText As String = AppUtilities.ExcludeText
        Dim sSecondaryText As String = AppUtilities.SecondaryText
        Dim sTertiaryText As String = AppUtilities.TertiaryText
        Dim sPrimaryNumber As String = AppUtilities.PrimaryNumber
        Dim bFirstFilter As Boolean = AppUtilities.FirstFilterEnabled
        Dim bSecondFilter As Boolean = AppUtilities.SecondFilterEnabled
        Dim bThirdFilter As Boolean = AppUtilities.ThirdFilterEnabled
        ' The shared settings are loaded with this form's unsaved values so that the options
        ' dialog works on them. The values saved above are put back once the dialog closes.
        AppUtilities.ExcludeText = ExcludeTextBox.Text
        AppUtilities.SecondaryText = GetTextBox3().Text
        AppUtilities.TertiaryText = GetTextBox4().Text
        AppUtilities.FirstFilterEnabled = GetFirstFilterCheck().Checked
        AppUtilities.SecondFilterEnabled = GetSecondFilterCheck().Checked
        AppUtilities.ThirdFilterEnabled = GetThirdFilterCheck().Checked
        AppUtilities.PrimaryNumber = StringDecoder.Decode(-98505477)
        If AppUtilities.AutomationFactory.OptionsDialogInstance Is Nothing OrElse AppUtilities.AutomationFactory.OptionsDialogInstance.IsDisposed Then
            AppUtilities.AutomationFactory.OptionsDialogInstance = New OptionsDialog2()
        End If
        AppUtilities.DialogContext = StringDecoder.Decode(-98504716)
        AppUtilities.AutomationFactory.OptionsDialogInstance.ShowDialog()
        AppUtilities.AutomationFactory.OptionsDialogInstance.Dispose()
        AppUtilities.AutomationFactory.OptionsDialogInstance = Nothing
        AppUtilities.ExcludeText = sExcludeText
        AppUtilities.SecondaryText = sSecondaryText
        AppUtilities.TertiaryText = sTertiaryText
        AppUtilities.FirstFilterEnabled = bFirstFilter
        AppUtilities.SecondFilterEnabled = bSecondFilter
        AppUtilities.ThirdFilterEnabled = bThirdFilter
        AppUtilities.PrimaryNumber = sPrimaryNumber
        GetPreviewButton().Enabled = True
        StartButton.Enabled = True
    End Sub

    Private Sub ValidateFieldColors()
        Try
            Dim iKey As Integer = 0
            Dim hkAction As HotKeyBinding.HotKeyAction = Nothing
            ' Only the pass or fail result is used. The parsed key and action are thrown away and
            ' their variables are reused for every box.
            If AppUtilities.TryGetHotkey(GetHotKeyBox1().Text, iKey, hkAction) Then
                GetHotKeyBox1().ForeColor = Color.Black
            Else
                GetHotKeyBox1().ForeColor = Color.Red
            End If
            If AppUtilities.TryGetHotkey(GetHotKeyBox2().Text, iKey, hkAction) Then
                GetHotKeyBox2().ForeColor = Color.Black
            Else
                GetHotKeyBox2().ForeColor = Color.Red
            End If
            If AppUtilities.TryGetHotkey(GetHotKeyBox3().Text, iKey, hkAction) Then
                GetHotKeyBox3().ForeColor = Color.Black
            Else
                GetHotKeyBox3().ForeColor = Color.Red
            End If
            If AppUtilities.TryGetHotkey(GetHotKeyBox4().Text, iKey, hkAction) Then
                GetHotKeyBox4().ForeColor = Color.Black
            Else
                GetHotKeyBox4().ForeColor = Color.Red
            End If
            If AppUtilities.TryGetHotkey(GetHotKeyBox5().Text, iKey, hkAction) Then
                GetHotKeyBox5().ForeColor = Color.Black
            Else
                GetHotKeyBox5().ForeColor = Color.Red
            End If
            If AppUtilities.TryGetHotkey(GetHotKeyBox6().Text, iKey, hkAction) Then
                GetHotKeyBox6().ForeColor = Color.Black
            Else
                GetHotKeyBox6().ForeColor = Color.Red
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Form Handlers "

    <DebuggerStepThrough()> Private Sub OnGuardedChange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The handlers in this region do nothing while the form is loading, while Flag2 is set, or
        ' while data is being reloaded. This stops changes made by code from calling
        ' RefreshControls again and again.
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            RefreshControls()
        End If
    End Sub

    Private Sub WarnIfFlagged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) AndAlso GetWarningCheck().Checked Then
            MsgBox(StringDecoder.Decode(-98373451), vbOKOnly + vbExclamation, StringDecoder.Decode(-98372300))
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub UpdateOptionPanelsVisibility()
        ' Both groups are shown or hidden together with the enable check.
        GetFourthGroup().Visible = GetEnableCheck().Checked
        GetThirdGroup().Visible = GetEnableCheck().Checked
    End Sub

    Private Sub OnRunClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Enabled = False
        AppUtilities.PausedServerChecking = True
        RunWithProcessPriority()
        Me.Enabled = True
    End Sub

    Private Sub RunWithProcessPriority()
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Application.DoEvents()
        Dim lPriorityClass As ProcessPriorityClass = AppUtilities.PriorityClass
        ' The reload runs at below-normal priority. Afterwards the priority saved above is
        ' restored.
        AppUtilities.SetProcessPriority(ProcessPriorityClass.BelowNormal)
        ReloadData()
        AppUtilities.SetProcessPriority(lPriorityClass)
        Me.Enabled = True
        Me.Cursor = Cursors.Default
        GetCloseButton2().BackColor = GetResetButton2().BackColor
        Application.DoEvents() : Exit Sub
    End Sub

    Private Sub ReloadData()
        Try
            ' This stays set while LoadListItems fills the controls, so the change events they
            ' raise are ignored. It is cleared after the Catch block, so an error cannot leave it
            ' set.
            _isRefreshing = True
            GetProgressLabel().Text = "Processing changes to options servers"
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            Application.DoEvents()
            AppUtilities.PausedServerChecking = True
            ConfigGuard.StartEverythingUp()
            LoadListItems()
            AppUtilities.CompleteListOfValidServers = GetAllServersInThisDomain()
            GetProgressLabel().Text = AppUtilities.AvailableServers
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        Me.Enabled = True
        Application.DoEvents()
        GetCloseButton2().BackColor = GetResetButton2().BackColor
        Me.Cursor = Cursors.Default
        _isRefreshing = False
        AppUtilities.ClientSession.RefreshSession()
    End Sub

    <DebuggerStepThrough()> Private Sub ConfirmEmptyField(ByVal sender As Object, ByVal e As EventArgs)
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            ' The sender is late-bound and must have a Checked property. The box is unchecked
            ' again while the required text box is empty.
            If sender.Checked AndAlso GetRequiredTextBox().Text.Length = 0 Then
                sender.Checked = False
                If MsgBox(StringDecoder.Decode(-98370749), vbQuestion Or vbYesNo, StringDecoder.Decode(-98494584)) = MsgBoxResult.Yes Then
                    AppUtilities.OpenFilesSequentially(StringDecoder.Decode(-98370651), String.Empty, String.Empty)
                End If
                Me.DialogResult = System.Windows.Forms.DialogResult.None
            End If
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub OnGuardedChangeSecondary(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub OnGuardedChangeTertiary(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub FilterAllowedKeys(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' These are the characters Windows does not allow in file names. The doubled quote stands
        ' for one quote character.
        Static FNPat As String = "\/:*?""<>|"
        If (Not (_isLoading)) AndAlso (Not (Flag2)) AndAlso (Not (_isRefreshing)) Then
            If FNPat.Contains(CStr(e.KeyChar)) Then
                Beep()
                e.Handled = True
            Else
                RefreshControls()
            End If
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub OnGuardedCheck(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub UpdateMinimumValue(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            ' Raising Minimum above the current Value makes NumericUpDown raise Value to match.
            RetryCountUpDown().Minimum = GetLimitInput().Value
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub OnGuardedActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
                RefreshControls()
                ValidateFieldColors()
            End If
        Catch ex As Exception
        End Try
    End Sub

    <DebuggerStepThrough()> Private Sub OnGuardedSelect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modeSelector.SelectedIndexChanged
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub SyncFirstToggle(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
        ' This runs outside the guard, so the group follows the toggle even while the form is
        ' loading.
        Me.GetFirstToggleGroup().Enabled = Me.GetFirstToggle().Checked
        ' Unchecking the other toggle fires its own handler. The two toggles are kept from both
        ' being checked.
        If Me.GetSecondToggle().Checked Then Me.GetSecondToggle().Checked = Not Me.GetFirstToggle().Checked
    End Sub

    <DebuggerStepThrough()> Private Sub SyncSecondToggle(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
        Me.GetSecondToggleGroup().Enabled = Me.GetSecondToggle().Checked
        If Me.GetFirstToggle().Checked Then GetFirstToggle().Checked = Not Me.GetSecondToggle().Checked
        ' The exclusive option cannot be on together with the second toggle.
        If Me.GetSecondToggle().Checked Then GetExclusiveCheck().Checked = False
    End Sub

    <DebuggerStepThrough()> Private Sub FilterBlockedKeys(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Static sAllowed As String = StringDecoder.Decode(-98370976)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            ' Only characters in the allowed set get through. Every other key is refused with a
            ' beep.
            If sAllowed.Contains(CStr(e.KeyChar)) Then
                RefreshControls()
            Else
                Beep()
                e.Handled = True
            End If
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub SyncPanelColors(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
        End If
        ' This runs outside the guard, so the swatches always follow the summary label's back
        ' color.
        GetFirstSwatch().BackColor = GetSummaryLabel().BackColor
        GetSecondSwatch().BackColor = GetSummaryLabel().BackColor
    End Sub

    <DebuggerStepThrough()> Private Sub UpdateDependentControls(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            RefreshControls()
            ' Each button is enabled while at least one of its two checks is set.
            GetApplyButton().Enabled = GetFirstApplyCheck().Checked Or GetSecondApplyCheck().Checked
            GetDependentButton().Enabled = GetFirstDependentCheck().Checked Or GetSecondDependentCheck().Checked
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub UpdateCaptionText(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            If GetCountInput().Value = 1 Then
                GetCountLabel().Text = StringDecoder.Decode(-98485982)
            Else
                GetCountLabel().Text = StringDecoder.Decode(-98485798)
            End If
            RefreshControls()
        End If
    End Sub

    <DebuggerStepThrough()> Private Sub UpdateSummaryLabel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) Then
            GetSummaryLabel().Text = StringDecoder.Decode(-98485773)
            If GetFirstFieldCheck().Checked And GetSecondFieldCheck().Checked Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485868)
            ElseIf GetFirstFieldCheck().Checked Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485886)
            ElseIf GetSecondFieldCheck().Checked Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485833)
            End If
            If GetThirdFieldCheck().Checked Then
                GetSummaryLabel().Text &= StringDecoder.Decode(-98485852)
            End If
            ' There are two fixed columns, plus one for the third field and one for the first and
            ' second fields together. For example, first and third checked gives 4.
            Dim iColumns As Short = 2
            If GetThirdFieldCheck().Checked Then
                iColumns += 1S
            End If
            If GetFirstFieldCheck().Checked OrElse GetSecondFieldCheck().Checked Then
                iColumns += 1S
            End If
            AppUtilities.DisplayColumnCount = iColumns
            RefreshControls()
        End If
    End Sub

    Private Sub OnCheckedRefresh(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only the control that becomes checked acts. The one being unchecked in the same change
        ' is ignored, so the option is applied only once.
        If Not (_isLoading) AndAlso Not (Flag2) AndAlso Not (_isRefreshing) AndAlso sender.Checked Then
            RefreshControls()
            ApplyCheckedOption()
        End If
    End Sub

#End Region

End Class
