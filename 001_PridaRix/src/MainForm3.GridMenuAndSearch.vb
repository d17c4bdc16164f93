' Runs the main form's grid context menu, its search box and a few form-level commands. Most
' commands read cells of the grid's current row (column 3 as a name, 5 as an identifier, and 6, 8
' and 10 as flags). They write the result into shared filter, color or busy state on AppUtilities
' and then call RefreshMain so the grid picks it up. The search box uses _isEditing to tell a gray
' placeholder from typed text: ShowPlaceholder clears the flag, and the mouse and key handlers
' guard the placeholder while it is false. UpdateContextMenu sets item visibility by fixed
' positions, so those indexes must match the menu's layout, and most commands log exceptions
' through WriteLog rather than raising them.
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

#Region "Form Variables"

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Passes column 5 and column 3 of the current row to ConfigGuard.ShowDetails while the busy
    ''' flag is raised. The earlier flag value is saved first and put back on both the normal and
    ''' the exception path, so a caller that had already set IsBusy keeps it set.
    ''' </summary>
    Private Sub OpenSelectedRow()
        Dim previousBusy As Boolean = AppUtilities.IsBusy
        Try
            AppUtilities.IsBusy = True
            AppUtilities.StatusText2 = StringDecoder.Decode(-98535125)
            ConfigGuard.ShowDetails(CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5)), CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 3)))
            AppUtilities.IsBusy = previousBusy
            Return
        Catch ex As Exception
            AppUtilities.IsBusy = previousBusy
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is held on AutomationFactory only while it is open: it is shown modally,
    ''' disposed, and the reference is reset to Nothing, so other code finds Nothing whenever no
    ''' options dialog is up. The shared title is set before the form is created.
    ''' </summary>
    Private Sub ShowOptionsDialog(ByVal sender As Object, ByVal e As EventArgs)
        AppUtilities.ColorDialogTitle = StringDecoder.Decode(-98555572)
        AppUtilities.AutomationFactory.ColorOptionsDialog = New ColorOptionsForm()
        AppUtilities.AutomationFactory.ColorOptionsDialog.ShowDialog()
        AppUtilities.AutomationFactory.ColorOptionsDialog.Dispose()
        AppUtilities.AutomationFactory.ColorOptionsDialog = Nothing
    End Sub

    ''' <summary>
    ''' BeginInvoke posts _initInvoker to the form's message queue and returns at once, so the
    ''' delegate runs later on the UI thread. This requires the form's window handle to exist.
    ''' </summary>
    Public Sub QueueRefresh()
        Me.BeginInvoke(_initInvoker)
        Return
    End Sub

    ''' <summary>
    ''' ColorSelection picks which element receives SelectedColor. Each case paints the control and
    ''' also stores the color in the matching AppUtilities property, so the stored value and the
    ''' screen stay equal.
    ''' </summary>
    Private Sub ApplyTheme()
        Dim hififorecolor As String = String.Empty
        Try
            hififorecolor = AppUtilities.ColorSelection
            Select Case hififorecolor
                Case StringDecoder.Decode(-98534949)
                    GetNotesTextBox().ForeColor = AppUtilities.SelectedColor
                    AppUtilities.NotesForeColor = AppUtilities.SelectedColor
                    Exit Select
                Case StringDecoder.Decode(-98534926)
                    GetNotesTextBox().BackColor = AppUtilities.SelectedColor
                    AppUtilities.NotesBackColor = AppUtilities.SelectedColor
                    Exit Select
                Case StringDecoder.Decode(-98540625)
                    GetHeaderLabel().ForeColor = AppUtilities.SelectedColor
                    AppUtilities.HeaderForeColor = AppUtilities.SelectedColor
                    Exit Select
                Case StringDecoder.Decode(-98540965)
                    GetHeaderLabel().BackColor = AppUtilities.SelectedColor
                    AppUtilities.HeaderBackColor = AppUtilities.SelectedColor
                    Exit Select
                Case StringDecoder.Decode(-98540942)
                    GetHighlightBox().BackColor = AppUtilities.SelectedColor
                    AppUtilities.HighlightBackColor = AppUtilities.SelectedColor
                    Exit Select
                ' Resets all five colors to fixed defaults, then copies them back from the
                ' controls so that each stored property matches what is shown.
                Case StringDecoder.Decode(-98540950)

                    GetNotesTextBox().BackColor = Color.WhiteSmoke
                    GetNotesTextBox().ForeColor = Color.Black
                    GetHeaderLabel().ForeColor = Color.Black
                    GetHeaderLabel().BackColor = Color.LightCyan
                    GetHighlightBox().BackColor = Color.WhiteSmoke

                    AppUtilities.NotesForeColor = GetNotesTextBox().ForeColor
                    AppUtilities.NotesBackColor = GetNotesTextBox().BackColor
                    AppUtilities.HeaderForeColor = GetHeaderLabel().ForeColor
                    AppUtilities.HeaderBackColor = GetHeaderLabel().BackColor
                    AppUtilities.HighlightBackColor = GetHighlightBox().BackColor

                    Exit Select
            End Select
            ' Runs for every selection, including one that matched no case, in which case no color
            ' changes but the grid still refreshes.
            RefreshMain()
            Return
        Catch ex As Exception
            ' Any failure is logged, and RefreshMain is skipped when one occurs.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when both filters are empty. It writes the gray placeholder with the caret at the
    ''' start and gives the box focus. Clearing _isEditing puts OnTextBoxMouseDown and
    ''' OnTextBoxKeyDown into placeholder mode.
    ''' </summary>
    Private Sub ShowPlaceholder()
        If (AppUtilities.NameFilter.Length <= 0) AndAlso (AppUtilities.NumberFilter.Length <= 0) Then
            AppUtilities.NameFilter = String.Empty
            AppUtilities.NumberFilter = String.Empty
            GetSearchTextBox().Text = String.Empty
            _isEditing = False
            GetSearchTextBox().Text = StringDecoder.Decode(-98537709)
            GetSearchTextBox().SelectionLength = 0
            GetSearchTextBox().SelectionStart = 0
            GetSearchTextBox().ScrollToCaret()
            GetSearchTextBox().ForeColor = Color.Gray
            GetSearchTextBox().Focus()
        End If
        Return
    End Sub

    ''' <summary>
    ''' Clears the current grid cell and the search text, refreshes, and then lets pending messages
    ''' and a repaint run before ShowPlaceholder. The placeholder appears only if both filters are
    ''' already empty, because this method does not clear them itself.
    ''' </summary>
    Private Sub ResetSearch(ByVal sender As Object, ByVal e As EventArgs)
        Try
            GetDataGrid().CurrentCell = New DataGridCell
            GetSearchTextBox().ForeColor = Color.Gray
            GetSearchTextBox().Text = String.Empty
            RefreshMain()
            Application.DoEvents()
            Me.Refresh()
            ShowPlaceholder()
            Return
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' While the placeholder is shown, a click puts the caret back at position 0 with nothing
    ''' selected, so part of the placeholder can't be selected.
    ''' </summary>
    Private Sub OnTextBoxMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not _isEditing Then
            GetSearchTextBox().SelectionLength = 0
            GetSearchTextBox().SelectionStart = 0
            GetSearchTextBox().ScrollToCaret()
            GetSearchTextBox().Focus()
        End If
    End Sub

    ''' <summary>
    ''' While the placeholder is shown, Delete and Backspace are marked handled so they can't erase
    ''' it one character at a time. All other keys pass through unchanged.
    ''' </summary>
    Private Sub OnTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (Not _isEditing) Then
            If (e.KeyCode = Keys.Delete) Or (e.KeyCode = Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless _isEditing is true. It runs the same refresh sequence as ResetSearch but
    ''' keeps the typed text, and falls back to the placeholder only when the box is empty.
    ''' </summary>
    Private Sub CommitEdit()
        If (_isEditing) Then
            GetDataGrid().CurrentCell = New DataGridCell
            RefreshMain()
            Application.DoEvents()
            Me.Refresh()

            If (GetSearchTextBox().Text.Length = 0) Then
                ShowPlaceholder()
            End If

            GetSearchTextBox().Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each block has its own Try, so a missing current row or a missing item index in one block
    ''' leaves the later blocks running. Example: column 6 true, column 8 false and column 10 true
    ''' give items 4–13 visible except 7, items 14–23 hidden, and item 24 visible.
    ''' </summary>
    Private Sub UpdateContextMenu()
        Dim Index As Integer
        Dim ShowAgain As Boolean = False
        Dim ShowEmail As Boolean = False

        Try
            ' If there is no current row or the cell can't convert to Boolean, the Catch hides the
            ' whole 4–13 group.
            Dim VerifiedState As Boolean = CBool(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 6))
            ShowAgain = VerifiedState
        Catch ex As Exception
            ShowAgain = False
        End Try

        Try
            For Index = 4 To 13
                GridContextMenu.Items(Index).Visible = ShowAgain
            Next

            ' Column 10 keeps only one item of each pair: when it is true, item 7 (or 16 in the
            ' second group) is hidden; otherwise item 8 (or 17) is hidden.
            If ShowAgain Then
                If CBool(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 10)) Then
                    GridContextMenu.Items(7).Visible = False
                Else
                    GridContextMenu.Items(8).Visible = False
                End If
            End If
        Catch exd As Exception

        End Try

        Try
            ShowEmail = CBool(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 8))
        Catch exd As Exception
            ShowEmail = False
        End Try

        Try
            For Index = 14 To 23
                GridContextMenu.Items(Index).Visible = ShowEmail
            Next

            If ShowEmail Then
                If CBool(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 10)) Then
                    GridContextMenu.Items(16).Visible = False
                Else
                    GridContextMenu.Items(17).Visible = False
                End If
            End If
        Catch exd As Exception

        End Try

        Try
            ' Item 24 is visible when either group is visible.
            GridContextMenu.Items(24).Visible = If(ShowAgain = True, True, ShowEmail)
            GridContextMenu.Items(25).Visible = AppUtilities.ShowExtraColumns
            GridContextMenu.Items(26).Visible = AppUtilities.ShowExtraColumns
        Catch exd As Exception

        End Try

        Try
            ' Item 27 takes its caption from _currentText. Items 27 and 28 appear only when
            ' _copyText is non-empty.
            GridContextMenu.Items(27).Text = _currentText
            GridContextMenu.Items(27).Visible = (_copyText.Length > 0)
            GridContextMenu.Items(28).Visible = (_copyText.Length > 0)
        Catch exd As Exception

        End Try

        Try
            Dim TrackerIDName As String = String.Empty
            Try
                TrackerIDName = GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5).ToString.Trim
            Catch exd As Exception
                TrackerIDName = String.Empty
            End Try

            ' A failed read of column 5 leaves an empty string, which is then passed to
            ' IsExemptNumber.
            Dim IsSigned As Boolean = AppUtilities.IsExemptNumber(TrackerIDName)

            GridContextMenu.Items(31).Text = GetTrackerNameLabel().Text
            GridContextMenu.Items(31).Visible = IsSigned

            ' Protection is enabled only for a non-exempt identifier when both ServiceAccount and
            ' ServiceKey are non-empty. Item 32 copies that Enabled state.
            GetProtectionMenuItem().Enabled = (Not IsSigned) AndAlso (AppUtilities.ServiceAccount.Length > 0) AndAlso (AppUtilities.ServiceKey.Length > 0)

            GridContextMenu.Items(32).Enabled = GetProtectionMenuItem().Enabled
        Catch exd As Exception

        End Try

        Try
            Dim ChannelInfo As AppUtilities.ChannelRecord = RecordStore.FetchRecord(CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5)))
            ' Item 30 appears unless the record's Title already equals the fixed value that
            ' ConfirmRename writes during its title reset. After that reset, the item stays
            ' hidden.
            GridContextMenu.Items(30).Visible = (ChannelInfo.Title <> StringDecoder.Decode(-98504271))
        Catch exd As Exception

        End Try

        ' Whatever the blocks above decided, the protection item and item 32 end up hidden here,
        ' while their Enabled state is kept. DoEvents then processes pending messages.
        GetProtectionMenuItem().Visible = False
        GridContextMenu.Items(32).Visible = False
        Application.DoEvents()
    End Sub

    Private Sub CopyText()
        ' Clipboard.SetText rejects a null or empty string. UpdateContextMenu shows items 27 and
        ' 28 only when _copyText is non-empty.
        Clipboard.SetText(_copyText)
    End Sub

    ''' <summary>
    ''' Restores both check boxes and both shared include flags to True and empties both filters and
    ''' the search text. It then refreshes once, and sets the form caption only after the refresh
    ''' has succeeded.
    ''' </summary>
    Private Sub ClearSelection()
        Try
            GetMgrOnlyCheck().Checked = True
            GetAllHostsCheck().Checked = True

            AppUtilities.IncludeAllCalls = True
            AppUtilities.IncludeAllLines = True
            AppUtilities.NameFilter = String.Empty
            AppUtilities.NumberFilter = String.Empty

            GetSearchTextBox().Text = String.Empty
            RefreshMain()

            Me.Text = StringDecoder.Decode(-98555222)

            Return
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try
    End Sub

    Private Sub HandleRenameClick(ByVal sender As Object, ByVal e As EventArgs)
        ApplyRowName()
    End Sub

    ''' <summary>
    ''' Filters the grid by the current row's column 3 name, with one fixed substring replaced by
    ''' another first. NumberFilter is cleared so that only the name filter applies.
    ''' </summary>
    Private Sub ApplyRowName()
        Try
            AppUtilities.NameFilter = CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 3))
            AppUtilities.NameFilter = AppUtilities.NameFilter.Replace(StringDecoder.Decode(-98507294), StringDecoder.Decode(-98537509))
            AppUtilities.NumberFilter = String.Empty

            RefreshMain()

            Return
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then looks up the stored name for the column 5 identifier. If that
    ''' name is empty or already equals column 3, a message is shown and the jump to getout skips
    ''' the rename but still reaches the title check. A second Yes writes the looked-up name through
    ''' UpdateDescription.
    ''' </summary>
    Private Sub ConfirmRename(ByVal sender As Object, ByVal e As EventArgs)
        Dim RecordSaved As Boolean = Nothing
        Dim TrackerIDName As String = String.Empty
        Dim csrNameOriginal As String = String.Empty
        Dim trTrackerIDNameOriginal As String = String.Empty

        Try

            RecordSaved = False

            TrackerIDName = CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5))

            If (MsgBox(StringDecoder.Decode(-98535231) & TrackerIDName, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringDecoder.Decode(-98535270)) = MsgBoxResult.Yes) Then

                csrNameOriginal = AppUtilities.LookupConsumerName(TrackerIDName)

                If csrNameOriginal = String.Empty Then
                    MsgBox(StringDecoder.Decode(-98535259), MsgBoxStyle.OkOnly, StringDecoder.Decode(-98533515))
                    GoTo getout
                End If

                trTrackerIDNameOriginal = CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 3))

                If csrNameOriginal = trTrackerIDNameOriginal Then
                    MsgBox(StringDecoder.Decode(-98533601), MsgBoxStyle.OkOnly, StringDecoder.Decode(-98533515))
                    GoTo getout
                End If

                If MsgBox(StringDecoder.Decode(-98533415) & csrNameOriginal & StringDecoder.Decode(-98533396) & trTrackerIDNameOriginal & StringDecoder.Decode(-98533453), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringDecoder.Decode(-98533515)) = MsgBoxResult.Yes Then
                    RecordStore.UpdateDescription(TrackerIDName, csrNameOriginal)

                    RecordSaved = True
                End If

getout:

                ' AndAlso short-circuits, so the prompt appears only when both earlier tests hold.
                ' Example: with LimitThreshold 30, a value of 45 and a different Title, the user
                ' is asked; a value of exactly 30 asks nothing, because the test is strictly
                ' greater.
                If (LookupHelper.LookupInt(TrackerIDName) > AppUtilities.LimitThreshold) AndAlso
                    (RecordStore.FetchRecord(TrackerIDName).Title <> StringDecoder.Decode(-98504271)) AndAlso
                    (MsgBox(StringDecoder.Decode(-98533798) & CStr(AppUtilities.LimitThreshold) & StringDecoder.Decode(-98533779), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringDecoder.Decode(-98533745)) = MsgBoxResult.Yes) Then

                    RecordStore.UpdateTitle(TrackerIDName, StringDecoder.Decode(-98504271))
                    RecordSaved = True

                End If

            End If

            ' The grid reloads only if a rename or an expiry reset was saved. An exception skips
            ' the reload and is logged.
            If RecordSaved Then
                LoadDataGridView()
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' Filters by the column 5 identifier and clears NameFilter, the reverse of ApplyRowName, so
    ''' that only the identifier applies.
    ''' </summary>
    Private Sub LoadSelectedRow()
        Try
            AppUtilities.NameFilter = String.Empty
            AppUtilities.NumberFilter = CStr(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5))

            RefreshMain()

            Return
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' If reading CurrentRowIndex throws, the error is logged and both labels are left as they
    ''' were.
    ''' </summary>
    Private Sub UpdateRowLabels(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim currentRow As Integer = GetDataGrid().CurrentRowIndex
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Return
        End Try

        Try
            ' A negative index means no current row, so both labels are hidden.
            If GetDataGrid().CurrentRowIndex >= 0 Then
                ' Late-bound CallByName reads a member of the cell value, and then a member of
                ' that result, which is compared with 0. The label text wraps the first result in
                ' a fixed prefix and suffix. Any exception in this block hides both labels.
                If CallByName(CallByName(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5), StringDecoder.Decode(-98535304), CallType.Get), StringDecoder.Decode(-98535325), CallType.Get) > 0 Then
                    GetNumberLabel().Text = StringDecoder.Decode(-98535408) & CallByName(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 5), StringDecoder.Decode(-98535304), CallType.Get) & StringDecoder.Decode(-98535411)
                    GetNumberLabel().Visible = True
                Else
                    GetNumberLabel().Visible = False
                End If

                If CallByName(CallByName(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 3), StringDecoder.Decode(-98535304), CallType.Get), StringDecoder.Decode(-98535325), CallType.Get) > 0 Then
                    GetNameLabel().Text = StringDecoder.Decode(-98535367) & CallByName(GetDataGrid().Item(GetDataGrid().CurrentRowIndex, 3), StringDecoder.Decode(-98535304), CallType.Get) & StringDecoder.Decode(-98535210)
                    GetNameLabel().Visible = True
                Else
                    GetNameLabel().Visible = False
                End If
            Else
                GetNumberLabel().Visible = False
                GetNameLabel().Visible = False
            End If
        Catch ex As Exception
            GetNumberLabel().Visible = False
            GetNameLabel().Visible = False
            Return
        End Try
    End Sub

    Private Sub StopAudio(ByVal sender As Object, ByVal e As EventArgs)
        ' The flag is raised before Audio.Stop, so it stays set even when Stop throws. That
        ' exception is ignored.
        AppUtilities.AudioStopRequested = True
        Try
            My.Computer.Audio.Stop()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleResetSettings(ByVal sender As Object, ByVal e As EventArgs)
        ClearSelection()
    End Sub

    Private Sub HandleLoadSelectedRow(ByVal sender As Object, ByVal e As EventArgs)
        LoadSelectedRow()
    End Sub

    Private Sub HandleApplyRowName(ByVal sender As Object, ByVal e As EventArgs)
        ApplyRowName()
    End Sub

    ''' <summary>
    ''' Each handler below forwards to one command with no arguments. HandleIgpClick and
    ''' HandleIgpAltClick both run MenuCommand3, and the Igq pair both run MenuCommand4, so two menu
    ''' entries share each of these commands.
    ''' </summary>
    Private Sub HandleIgnClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand1()
    End Sub

    Private Sub HandleIgoClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand2()
    End Sub

    Private Sub HandleIgpClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand3()
    End Sub

    Private Sub HandleIgqClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand4()
    End Sub

    Private Sub HandleIhwClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand15()
    End Sub

    Private Sub HandleIgrClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand5()
    End Sub

    Private Sub HandleIgtClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand7()
    End Sub

    Private Sub HandleIhtClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand12()
    End Sub

    Private Sub HandleIgpAltClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand3()
    End Sub

    Private Sub HandleIgqAltClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand4()
    End Sub

    Private Sub HandleIhuClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand13()
    End Sub

    Private Sub HandleIhvClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand14()
    End Sub

    Private Sub HandleIgsClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand6()
    End Sub

    Private Sub HandleIguClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand8()
    End Sub

    Private Sub HandleIhbClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand9()
    End Sub

    ''' <summary>
    ''' Copies _copyText through CopyText. The same empty-text rule on Clipboard.SetText applies.
    ''' </summary>
    Private Sub HandleCopyClick(ByVal sender As Object, ByVal e As EventArgs)
        CopyText()
    End Sub

    Private Sub HandleIhfClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand10()
    End Sub

    Private Sub HandleIhgClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuCommand11()
    End Sub

#End Region

End Class
