' Event handlers and helpers behind the call-log screen of MainForm: they trim the file name,
' switch the content profile, fill and search the content list, enforce billing and minimum-time
' prompts, list call numbers, drive page setup and printing, and export or back up the database
' and log files. State is shared through static members of AppUtilities (content ids and names,
' the current call index, the backup folder and date, the billing flags) and through the form
' flags _isLoading, Flag2 and _isRefreshing. Calls into call records, the image editor and the
' print engine are late-bound, with member names resolved at run time. Most handlers catch every
' exception and log it as ErrorPrefix, the failing method name, " - " and the message, so a
' failure never leaves the handler.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visual Basic Trim removes only spaces from both ends, so "  log.txt " becomes "log.txt"
    ''' while tabs are kept.
    ''' </summary>
    Private Sub OnFileNameChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            GetFileNameBox().Text = Trim(GetFileNameBox().Text)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when a call is loaded and the chosen entry maps to a different id. ContentIds is
    ''' indexed by the combo's SelectedIndex, so it must stay in the same order as the combo items;
    ''' an index of -1 or one past the array throws and is logged.
    ''' </summary>
    Private Sub OnProfileChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If (AppUtilities.IsCallLoaded) Then
                'if the index has changed, save the record.
                If (AppUtilities.CurrentContentId <> AppUtilities.ContentIds(GetProfileCombo().SelectedIndex)) Then
                    'disable the screen - we want no user interaction while saving the
                    'current record
                    Me.Enabled = False
                    ' Runs while CurrentContentId and CurrentContentName still hold the previous
                    ' profile, so the save and the reload with argument 2 both happen before the
                    ' switch.
                    AppUtilities.SaveCallDetail()

                    AppUtilities.ReloadCallDetail(2)

                    'reload the current call detail, then load the new columns
                    AppUtilities.CurrentContentName = GetProfileCombo().Text
                    ' The new id is taken from the same SelectedIndex as the earlier comparison,
                    ' so it equals the value that triggered the change; LoadContentColumns runs
                    ' only after the id is updated.
                    AppUtilities.CurrentContentId = AppUtilities.ContentIds(GetProfileCombo().SelectedIndex)
                    AppUtilities.LoadContentColumns()

                    Me.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Re-enabled here as well, so a failed save does not leave the whole form disabled.
            Me.Enabled = True
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with every content, then selects each in turn and reloads the call detail to
    ''' test ContentText. On the first hit the combo is cut down to that content's two names and
    ''' True is returned; with no hit the full list from LoadContentList stays and False is
    ''' returned.
    ''' </summary>
    Private Function FindMatchingContent() As Boolean
        Dim iCount As Integer
        Dim iIndex As Integer = 0

        Dim bFound As Boolean = False

        Try
            LoadContentList()

            ' The group is disabled for the search and enabled again on every exit path: a match,
            ' a finished loop, or an exception.
            GetContentGroup().Enabled = False
            ' The reload argument stays at 2 for each candidate, the same value OnProfileChanged
            ' passes.
            iIndex = 2
            'look for a match
            For iCount = 1 To AppUtilities.ContentCount
                ' Cleared before each selection so every candidate is selected with an empty
                ' filter rather than one left by the previous pass.
                AppUtilities.ContentFilter = String.Empty
                AppUtilities.SelectContent(StringDecoder.Decode(-98377533) & AppUtilities.ContentNames(iCount, 1))
                AppUtilities.ReloadCallDetail(iIndex)

                ' Only the trimmed text's ending is tested, so trailing spaces after the marker do
                ' not prevent a match.
                If AppUtilities.ContentText.Trim.EndsWith(StringDecoder.Decode(-98522287)) = True Then
                    'if we find a match, display it
                    GetContentCombo().Items.Clear()
                    GetContentCombo().Text = AppUtilities.ContentNames(iCount, 1)
                    Me.GetContentCombo().Items.Add(AppUtilities.ContentNames(iCount, 1))
                    Me.GetContentCombo().Items.Add(AppUtilities.ContentNames(iCount, 2))
                    GetContentGroup().Enabled = True
                    bFound = True
                    Exit For
                End If
            Next iCount
            GetContentGroup().Enabled = True
        Catch ex As Exception
            GetContentGroup().Enabled = True
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
        ' With ContentCount at zero the loop never runs and False is returned.
        Return bFound
    End Function

    ''' <summary>
    ''' Both name columns of each content are added in pairs, in order (i,1) then (i,2), so three
    ''' contents give six items. The arrays are read from index 1, and the visible text is set to
    ''' the first content's first name.
    ''' </summary>
    Private Sub LoadContentList()
        Dim iCount As Integer
        Try
            GetContentCombo().Items.Clear()

            For iCount = 1 To AppUtilities.ContentCount
                Me.GetContentCombo().Items.Add(AppUtilities.ContentNames(iCount, 1))
                Me.GetContentCombo().Items.Add(AppUtilities.ContentNames(iCount, 2))
            Next iCount

            'set the drop down to the FIRST item in the list
            GetContentCombo().Text = AppUtilities.ContentNames(1, 1)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try


    End Sub

    ''' <summary>
    ''' Warns when the form is not loading, there is no import data, billing is not exempt and the
    ''' value is below 2; for example 1 warns and 2 does not. The handler only informs the user and
    ''' cannot cancel validation, so the entered value stays.
    ''' </summary>
    Private Sub OnTimeLimitValidating(ByVal sender As Object, ByVal e As System.EventArgs)
        Const sComment1 As String = "Please pause a moment and review the conversation with your Client, then please type a description of your solution into the memo box located at the top of this form!"

        If _isLoading = False Then
            'the message is shown only once, so the user is not forced to enter the time twice
            Static bLoopTrap As Boolean = False
            If AppUtilities.HasImportData = False Then
                If (AppUtilities.IsBillingExempt = False) Then
                    If (GetNumericUpDown1().Value < 2) Then
                        If bLoopTrap = False Then
                            bLoopTrap = True
                            Beep()
                            MsgBox(sComment1, MsgBoxStyle.Information, "Billing requires manditory 2 minutes of minimum time.")
                            ' Setting DialogResult to None keeps a modally shown form open after
                            ' the message box closes; the other handlers reset it for the same
                            ' reason.
                            Me.DialogResult = System.Windows.Forms.DialogResult.None
                        End If
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Passes a fixed memo name and two empty strings to OpenFilesSequentially. Unlike the other
    ''' handlers, any exception is dropped without being logged.
    ''' </summary>
    Private Sub OnMemoRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim sMemo As String = "memo form 82"
            Dim sFEC As String = String.Empty
            Dim sACC As String = String.Empty

            AppUtilities.OpenFilesSequentially(sMemo, sFEC, sACC)

        Catch ex As Exception
            'ignore this exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the combo and rebuilds it from the call records. The item count is read through two
    ''' nested late-bound property gets; with a count of 3 the loop fetches indexes 0, 1 and 2. With
    ''' no records, a single fixed entry is added instead.
    ''' </summary>
    Private Sub LoadCallNumbers()
        Dim i As Integer
        Dim sCallNumber As String
        Dim iLast As Integer
        Dim oArgs As Object()
        Dim bCopyBack As Boolean()
        Dim oResult As Object
        Dim iResult As Integer
        Try
            GetComboBox1().Items.Clear()
            sCallNumber = String.Empty
            If CallByName(CallByName(AppUtilities.AutomationFactory.CallRecords, StringDecoder.Decode(-98375938), CallType.Get), StringDecoder.Decode(-98375967), CallType.Get) > 0 Then
                iLast = CInt(CallByName(CallByName(AppUtilities.AutomationFactory.CallRecords, StringDecoder.Decode(-98376034), CallType.Get), StringDecoder.Decode(-98375967), CallType.Get) - 1)
                For i = 0 To iLast
                    ' The index and the previous call number are passed as arguments, and both
                    ' copy-back flags are True, so LateGet writes any by-reference results back
                    ' into oArgs.
                    oArgs = New Object() {i, sCallNumber}
                    bCopyBack = New Boolean() {True, True}
                    oResult = NewLateBinding.LateGet(CallByName(AppUtilities.AutomationFactory.CallRecords, StringDecoder.Decode(-98376063), CallType.Get), Nothing, StringDecoder.Decode(-98376012), oArgs, Nothing, Nothing, bCopyBack)
                    If bCopyBack(0) Then
                        ' If the callee changes the index argument, the loop variable i is changed
                        ' too, which would shift the rest of the loop.
                        i = CInt(oArgs(0))
                    End If
                    If bCopyBack(1) Then
                        sCallNumber = CStr(oArgs(1))
                    End If
                    iResult = CInt(oResult)

                    ' The value added is whatever the call wrote back into the second argument for
                    ' this index.
                    GetComboBox1().Items.Add(sCallNumber)
                Next i
            Else
                GetComboBox1().Items.Add(StringDecoder.Decode(-98504956))
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

#Region " Phase SIX "

    ''' <summary>
    ''' Must run after LoadCallNumbers, because the loop bound is the combo's item count. Each call
    ''' number is fetched the same way as when loading, and the first index whose number equals the
    ''' combo's Text is stored. With no match CurrentCallIndex stays 0, which cannot be told apart
    ''' from a match at index 0.
    ''' </summary>
    Friend Sub FindCurrentCallIndex()
        '
        ' created to find the current call number in this list

        Dim i As Integer
        Dim sCallNumber As String
        Dim oArgs As Object()
        Dim bCopyBack As Boolean()
        Dim oResult As Object
        Dim iResult As Integer
        Try
            AppUtilities.CurrentCallIndex = 0
            sCallNumber = String.Empty
            For i = 0 To GetComboBox1().Items.Count - 1
                oArgs = New Object() {i, sCallNumber}
                bCopyBack = New Boolean() {True, True}
                oResult = NewLateBinding.LateGet(CallByName(AppUtilities.AutomationFactory.CallRecords, StringDecoder.Decode(-98376025), CallType.Get), Nothing, StringDecoder.Decode(-98376012), oArgs, Nothing, Nothing, bCopyBack)
                If bCopyBack(0) Then
                    i = CInt(oArgs(0))
                End If
                If bCopyBack(1) Then
                    sCallNumber = CStr(oArgs(1))
                End If
                iResult = CInt(oResult)

                If GetComboBox1().Text = sCallNumber Then
                    ' Returning here keeps the first match when the same call number appears
                    ' twice.
                    AppUtilities.CurrentCallIndex = i
                    Return
                End If
            Next
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The check state is copied into IsBillingOn, and the hour and minute combos are enabled only
    ''' while billing is checked. The warning appears only when Flag2 is False, billing is unlocked
    ''' and on, IsFaulted is set, and the size radio is checked; the checkbox itself is left as the
    ''' user set it.
    ''' </summary>
    Private Sub OnBillingChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            AppUtilities.IsBillingOn = GetBillingCheck().Checked
            GetBilledHoursCombo().Enabled = GetBillingCheck().Checked
            GetBilledMinutesCombo().Enabled = GetBillingCheck().Checked

            If (Me.Flag2 = False) Then
                If AppUtilities.IsBillingLocked = False Then
                    If (AppUtilities.IsBillingOn = True) Then
                        If (AppUtilities.IsFaulted And GetSizeRadio().Checked = True) Then
                            'raise warning
                            Beep()
                            MsgBox("Billing requires that an authorizor is entered!", MsgBoxStyle.Information, "Billing - Required authorizor field not entered!")
                            Me.DialogResult = System.Windows.Forms.DialogResult.None
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

#Region " Paging setup code "

    ''' <summary>
    ''' Refuses to run while OkButton is enabled. A new ImageEditorForm is created when none exists,
    ''' or when a late-bound Boolean property of the current one returns True; otherwise the
    ''' existing instance is reused. Two late-bound methods are then invoked on it, in this order.
    ''' </summary>
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bCreateEditor As Boolean

        Try
            If (OkButton.Enabled = True) Then
                Beep()
                MsgBox("Please press continue to page up before you can see page setup", MsgBoxStyle.Information, "Cannot display page setup.")
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Return
            End If

            ' Cleared before the editor is shown, so no job name from an earlier print carries
            ' over.
            AppUtilities.PrintJobName = String.Empty
            If AppUtilities.AutomationFactory.ImageEditorInstance Is Nothing Then
                bCreateEditor = True
            Else
                bCreateEditor = CBool(CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98376597), CallType.Get))
            End If
            If bCreateEditor Then
                AppUtilities.AutomationFactory.ImageEditorInstance = New ImageEditorForm
            End If
            CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98376674), CallType.Method)
            CallByName(AppUtilities.AutomationFactory.ImageEditorInstance, StringDecoder.Decode(-98376703), CallType.Method)

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses ActionMode from the billing check: unchecked gives ManualPrint; checked and not
    ''' faulted gives AutoPrint; checked and faulted gives AutoPrint only when BillOnSave is set,
    ''' otherwise ManualPrint. The mode is set before the late-bound print engine method is invoked.
    ''' </summary>
    Private Sub OnPrintModeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If (GetBillingCheck().Checked = True) Then
                If (AppUtilities.IsFaulted = True) Then
                    If (AppUtilities.BillOnSave = True) Then
                        AppUtilities.ActionMode = AppUtilities.ActionKind.AutoPrint
                    Else
                        AppUtilities.ActionMode = AppUtilities.ActionKind.ManualPrint
                    End If
                Else
                    AppUtilities.ActionMode = AppUtilities.ActionKind.AutoPrint
                End If
            Else
                AppUtilities.ActionMode = AppUtilities.ActionKind.ManualPrint
            End If

            CallByName(AppUtilities.AutomationFactory.PrintEngine, StringDecoder.Decode(-98376652), CallType.Method)

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try

    End Sub

#End Region

#Region " Export to disk "

    ''' <summary>
    ''' Does nothing while the form is loading, refreshing or Flag2 is set. IsExportCancelled is
    ''' asked in both branches, but its answer only matters when the mode check is ticked: then it
    ''' gates both save and email, and when unticked SaveExport always runs.
    ''' </summary>
    Private Sub OnExportClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bCancelled As Boolean

        If _isLoading = True Then Exit Sub
        If Flag2 = True Then Exit Sub
        If _isRefreshing = True Then Exit Sub

        Try
            Beep()
            MsgBox("Do you want to export the file or send by email?" & vbCrLf & vbCrLf &
                   "Click yes then select either Disk for CD, Email or Save" & vbCrLf &
                   "All export options preserve original Call Log file", MsgBoxStyle.Information, "Export or Save Customer Call Log - V6.51")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            bCancelled = AppUtilities.IsExportCancelled()
            If (GetModeCheck().Checked = True) Then
                If (bCancelled = False) Then
                    AppUtilities.SaveExport()
                    AppUtilities.EmailExport()
                End If
            Else
                AppUtilities.SaveExport()
            End If

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the database and the log file into backup files, chosen by OptionCheck3 and
    ''' OptionCheck6. Both source files are checked for access first, and any failure sets bAbort.
    ''' Exit Try leaves only the inner block, so an abort or a declined overwrite still reaches the
    ''' summary message, the preference saving and the status update below.
    ''' </summary>
    Private Sub OnSaveBackupClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim bAbort As Boolean
        Dim sLogCopyPath As String
        Dim iReminderDays As Integer
        Dim bSavedDatabase As Boolean = False
        Dim bSavedLog As Boolean = False
        Dim sSelectedFolder As String = String.Empty

        Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the form is disabled and the slow file work
        ' begins.
        Application.DoEvents()

        Enabled = False

        Try
            Dim sDatabaseResult As String
            Dim sLogResult As String
            Try
                bAbort = False

                If (OptionCheck3.Checked = True) Then
                    If AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                        MsgBox(StringDecoder.Decode(-98376540), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98374881))
                        Me.DialogResult = System.Windows.Forms.DialogResult.None
                    Else
                        Beep()
                        MsgBox(StringDecoder.Decode(-98374875), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98374881))
                        Me.DialogResult = System.Windows.Forms.DialogResult.None
                        bAbort = True
                    End If
                End If

                If (OptionCheck6.Checked = True) AndAlso (AppUtilities.WaitForFileAccess(AppUtilities.LogFilePath, 500, 100) = False) Then
                    Beep()
                    MsgBox(StringDecoder.Decode(-98374767), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98374881))
                    Me.DialogResult = System.Windows.Forms.DialogResult.None
                    bAbort = True
                End If

                If bAbort Then
                    Beep()
                    MsgBox(StringDecoder.Decode(-98375094), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98374881))
                    Me.DialogResult = System.Windows.Forms.DialogResult.None
                    Exit Try
                End If

                'copy the database to the folder the user selects
                If (OptionCheck3.Checked = True) Then
                    ' CompactDatabase2 runs before the dialog, so the copy is taken from the
                    ' database after that call.
                    CompactDatabase2(False)
                    With SaveDialog
                        .Reset()
                        .Title = StringDecoder.Decode(-98375058)
                        .Filter = StringDecoder.Decode(-98375160)
                        .FileName = StringDecoder.Decode(-98556737) & AppUtilities.BackupNameSuffix & Format(Now.Date, StringDecoder.Decode(-98522992)) & StringDecoder.Decode(-98559069)
                        .OverwritePrompt = True
                        .InitialDirectory = AppUtilities.BackupNamePrefix
                        If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' The chosen folder is stored in BackupNamePrefix, which serves as the
                            ' dialog's starting folder and is saved as a preference further down.
                            ' It is also kept in sSelectedFolder so the log copy can follow it.
                            AppUtilities.BackupNamePrefix = AppUtilities.GetFolderPath(.FileName)
                            sSelectedFolder = AppUtilities.GetFolderPath(.FileName)
                            Cursor.Current = Cursors.WaitCursor
                            If AppUtilities.WaitForFileAccess(.FileName, 500, 100) Then
                                ' File.Copy without an overwrite argument throws if the target
                                ' exists, so an existing backup is deleted first.
                                File.Delete(.FileName)
                            End If
                            File.Copy(AppUtilities.DatabasePath, .FileName)
                            bSavedDatabase = True
                        End If
                    End With
                End If

                'copy the log file
                If (OptionCheck6.Checked = True) Then
                    ' When the database went to a chosen folder, the log copy uses the same folder
                    ' and date-based name with a different ending. If that file exists the user is
                    ' asked, and answering No leaves the inner block without copying.
                    If sSelectedFolder.Length > 0 Then
                        sLogCopyPath = sSelectedFolder & StringDecoder.Decode(-98556737) & AppUtilities.BackupNameSuffix & Format(Now.Date, StringDecoder.Decode(-98522992)) & StringDecoder.Decode(-98459581)
                        If AppUtilities.WaitForFileAccess(sLogCopyPath, 500, 100) Then
                            If MsgBox(sLogCopyPath & StringDecoder.Decode(-98374960), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringDecoder.Decode(-98374941)) = MsgBoxResult.Yes Then
                                File.Delete(sLogCopyPath)
                                Me.DialogResult = System.Windows.Forms.DialogResult.None
                            Else
                                Me.DialogResult = System.Windows.Forms.DialogResult.None
                                Exit Try
                            End If
                        End If
                    Else
                        ' Without a database folder the default path lies under BaseDirectory. If
                        ' the dialog below is cancelled, sLogCopyPath keeps that default and the
                        ' copy still writes there.
                        sLogCopyPath = AppUtilities.BaseDirectory & StringDecoder.Decode(-98556737) & AppUtilities.BackupNameSuffix & Format(Now.Date, StringDecoder.Decode(-98522992)) & StringDecoder.Decode(-98459581)
                        With SaveDialog
                            .Title = StringDecoder.Decode(-98375036)
                            .Filter = StringDecoder.Decode(-98375008)
                            .FileName = sLogCopyPath
                            .OverwritePrompt = True
                            .InitialDirectory = AppUtilities.BackupNamePrefix
                            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                AppUtilities.BackupNamePrefix = AppUtilities.GetFolderPath(.FileName)
                                If AppUtilities.WaitForFileAccess(.FileName, 500, 100) Then
                                    File.Delete(.FileName)
                                End If
                                Cursor.Current = Cursors.WaitCursor
                                sLogCopyPath = .FileName
                            End If
                        End With
                    End If

                    Application.DoEvents()
                    File.Copy(AppUtilities.LogFilePath, sLogCopyPath)
                    bSavedLog = True
                End If
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
            End Try

            If bSavedDatabase Then
                sDatabaseResult = StringDecoder.Decode(-98375349)
                AppUtilities.WriteLog(StringDecoder.Decode(-98375410), True, False)
            Else
                sDatabaseResult = StringDecoder.Decode(-98375385)
            End If
            If bSavedLog Then
                sLogResult = StringDecoder.Decode(-98375183)
                AppUtilities.WriteLog(StringDecoder.Decode(-98375241), True, False)
            Else
                sLogResult = StringDecoder.Decode(-98375595)
            End If
            Beep()
            MsgBox(StringDecoder.Decode(-98375582) & sDatabaseResult & sLogResult, MsgBoxStyle.OkOnly, StringDecoder.Decode(-98374881))
            Me.DialogResult = System.Windows.Forms.DialogResult.None

            Try
                ' Adding 1 and then subtracting 1 leaves the rounded spinner value, for example 7
                ' becomes 8 and then 7 again. If reading it fails, the reminder interval falls
                ' back to 0.
                iReminderDays = CInt(GetLimitInput().Value + 1)
                iReminderDays = iReminderDays - 1
            Catch exDays As Exception
                iReminderDays = 0
            End Try

            'remember the date of the last complete backup
            If OptionCheck3.Checked And OptionCheck6.Checked Then
                If bSavedDatabase And bSavedLog Then
                    AppUtilities.LastBackupDate = Today
                    PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98444016), AppUtilities.LastBackupDate, True)
                    AppUtilities.IsBackupDue = False
                End If
            Else
                If OptionCheck3.Checked Then
                    If bSavedDatabase Then
                        AppUtilities.LastBackupDate = Today
                        PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98444016), AppUtilities.LastBackupDate, True)
                        AppUtilities.IsBackupDue = False
                    End If
                End If
                If OptionCheck6.Checked Then
                    If bSavedLog Then
                        AppUtilities.LastBackupDate = Today
                        PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98444016), AppUtilities.LastBackupDate, True)
                        AppUtilities.IsBackupDue = False
                    End If
                End If
            End If

            ' The last folder is saved as a preference even when nothing was copied.
            PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98559116), AppUtilities.BackupNamePrefix, True)
            PridaRix.modUserPreferences.SavePreferences(String.Empty)

            ' With the last backup today and an interval of 7, the date plus 7 days is after
            ' Today, so the due date is shown. With an interval of 0 the comparison is False and
            ' the second message is used.
            If AppUtilities.LastBackupDate.AddDays(iReminderDays) > Today Then
                GetStatusLabel2().Text = StringDecoder.Decode(-98494625) & Format(AppUtilities.LastBackupDate.AddDays(iReminderDays), AppUtilities.DateFormat) & StringDecoder.Decode(-98507082)
            Else
                GetStatusLabel2().Text = StringDecoder.Decode(-98494595)
            End If
        Catch exErr As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & exErr.TargetSite.Name & " - " & exErr.Message, True, False)
        End Try

        ' Reached even after an exception, because both try blocks catch, so the form is always
        ' re-enabled and the cursor restored.
        Me.Enabled = True

        Cursor = Cursors.Default
        Me.BringToFront()

        Cursor.Current = Cursors.Default

    End Sub

#End Region

    ''' <summary>
    ''' Beeps, shows the failure message, and resets DialogResult so a modal form stays open.
    ''' </summary>
    Private Sub ShowExportFailed()
        Beep()
        MsgBox("Export Failed, audio files to be emailed were not deleted, an error may have occured!", MsgBoxStyle.Information, StringDecoder.Decode(-98374203))

        DialogResult = System.Windows.Forms.DialogResult.None
    End Sub

End Class
