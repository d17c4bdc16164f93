' Handles the dial-out, modem command, database location, backup, restore and compaction parts of
' the settings form, and marks the form as edited when any setting control changes. The handlers
' share global state: the database paths, the backup folder, the gEditOn flag and the window
' references held on frmMaster. Backup calls CompactNow before it copies the database. Restore
' checks that the chosen file reports version "v2", copies it over the live database, and then
' reloads preferences and default values. Results are reported with message boxes, and exceptions
' are logged through DebugHandler rather than raised.
Option Strict Off
Option Explicit On

Imports ADODB
Imports JRO
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The modem probe runs only while gEditOn is True, so changing the selection while the form is
    ''' not in edit mode does nothing here.
    ''' </summary>
    Private Sub cbCOMPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If gEditOn = True Then ValidateModemSupportsCallerID()


        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Sends each candidate command in gPossibleCommands to the modem in turn, 1-based, and stops
    ''' at the first one that gets an "OK" reply. When nothing answers OK, the AT command list is
    ''' left exactly as it was. With 3 candidates that all fail, the loop waits about 6 seconds in
    ''' total.
    ''' </summary>
    Private Sub ValidateModemSupportsCallerID()
        'test each option to find one that works
        Dim TestResult As Date
        Dim strModemCommand As String
        Dim counter As Integer

        Try
            ' The send button stays disabled while the probe runs, so a manual command cannot be
            ' sent between the probe's own commands.
            BtnSendCommand.Enabled = False

            For counter = 1 To gNumberofPossibleCommands
                ' Column 1 of each row holds the command text, and the "AT " prefix is added only
                ' when it is sent.
                strModemCommand = "AT " & gPossibleCommands(counter, 1)
                frmMaster.SendModemCommand(strModemCommand)
                ' The reply is read from gModemResponse after a fixed 2-second pause rather than
                ' awaited, so a reply slower than that counts as a failure.
                WaitxSeconds(2)

                If gModemResponse = "OK" Then
                    ' On success, the list is cut down to the working command and its column-2
                    ' partner, and the working one becomes the current text.
                    cbATCommand.Items.Clear()
                    cbATCommand.Text = gPossibleCommands(counter, 1)
                    cbATCommand.Items.Add(gPossibleCommands(counter, 1)) 'enables all options for testing
                    cbATCommand.Items.Add(gPossibleCommands(counter, 2)) 'enables all options for testing
                    Exit For
                End If
            Next counter

            BtnSendCommand.Enabled = True


        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Refills the AT command list with both columns of every row, so N rows give 2N items, and
    ''' shows the first row's column-1 command as the current choice.
    ''' </summary>
    Private Sub ReloadATCommandTable()

        Dim counter As Integer

        Try

            cbATCommand.Items.Clear()

            For counter = 1 To gNumberofPossibleCommands
                cbATCommand.Items.Add(gPossibleCommands(counter, 1))
                cbATCommand.Items.Add(gPossibleCommands(counter, 2))
            Next counter

            cbATCommand.Text = gPossibleCommands(1, 1)

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Four handlers in this form are attached to cbDialout.CheckedChanged, including
    ''' AFieldChanged. This one stores the setting in gDialOut and enables the test button only
    ''' while dial-out is on.
    ''' </summary>
    Private Sub cbDialout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDialout.CheckedChanged
        Try

            gDialOut = cbDialout.Checked

            btnTestDialOut.Enabled = cbDialout.Checked

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try
    End Sub

    Private Sub BtnTestDialOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDialOut.Click
        Try

            ' A window that was closed has been disposed and cannot be shown again, so a new one
            ' is created both when none exists and when the old one is disposed.
            If frmMaster.frmDialOut Is Nothing Then
                frmMaster.frmDialOut = New FrmDialOut
            ElseIf frmMaster.frmDialOut.IsDisposed Then
                frmMaster.frmDialOut = New FrmDialOut
            End If


            frmMaster.frmDialOut.Show()
            frmMaster.frmDialOut.BringToFront()

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the dial entries on the main window's menu and its tray menu in step with the dial-out
    ''' checkbox. Unlike DialoutChanged, it does not check that frmMain exists.
    ''' </summary>
    Private Sub UpdateDialOutAvailability(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDialout.CheckedChanged


        Try
            frmMaster.frmMain.MenuDial.enabled = cbDialout.Checked
            frmMaster.frmMain.SysTrayClipBoardDial.enabled = cbDialout.Checked
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try

    End Sub

    Private Sub btnChangeDatabaseLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDatabaseLocation.Click

        Try
            With OpenFileDialog1
                .Title = "PridaRix - Database locate"
                ' The filter accepts only files whose name matches gDatabaseFileName, so the user
                ' picks a folder that holds a database of the expected name.
                .Filter = "PridaRix Database | " & gDatabaseFileName
                .InitialDirectory = gDatabasePathName
                .Multiselect = False

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    tbDatabasePathAndFile.Text = OpenFileDialog1.FileName
                    ' Strip the chosen file name from the end of the chosen path to keep the
                    ' folder. For example, a 30-character path ending in a 10-character file name
                    ' keeps the first 20 characters, trailing backslash included.
                    gDatabasePathName = Microsoft.VisualBasic.Left(tbDatabasePathAndFile.Text, Microsoft.VisualBasic.Len(tbDatabasePathAndFile.Text) - Microsoft.VisualBasic.Len(System.IO.Path.GetFileName(tbDatabasePathAndFile.Text)))
                    ' The full path is rebuilt from the folder and gDatabaseFileName instead of
                    ' the chosen name, which keeps the file name fixed while the folder changes.
                    gDatabasePathAndFileName = gDatabasePathName & gDatabaseFileName
                    tbDatabasePathAndFile.Text = gDatabasePathAndFileName

                    ' After the path changes, the file watcher and the directory and history
                    ' windows are refreshed so they point at the new database, and the shareware
                    ' check is run again against it.
                    frmMaster.ResetFileWatcher()
                    DebugHandler("Database location updated to " & tbDatabasePathAndFile.Text)

                    frmMaster.RefreshDirectoryAndHistoryWindows()
                    SharewareLockCheck()
                    Me.BringToFront()

                End If

            End With

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' A manual compaction shows the size saved, unlike the silent compaction that runs before a
    ''' backup.
    ''' </summary>
    Private Sub btnCompact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompact.Click
        CompactNow(True)

    End Sub

    ''' <summary>
    ''' Compacts the database, copies it to a name the user picks, and can also copy the preferences
    ''' file into the same folder. A summary of both outcomes is always shown at the end, including
    ''' when a step was skipped or failed.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        'compact database 
        'save copy of database to new name
        'also save copy of preferences file to new name

        Dim BackupOK As Boolean = False
        Dim DefaultBackupName As String
        Dim PreferencesBackupOK As Boolean = False
        Dim DatabaseBackUpName As String = ""
        Dim PreferencesBackupName As String

        Dim BackupMessage As String
        Dim PrefBackupMessage As String

        Try

            ' Exit Try skips the rest of the backup but still reaches the summary below, which
            ' then reports that neither file was backed up.
            If System.IO.File.Exists(gDatabasePathAndFileName) = True Then 'check the files are there then backup
            Else
                MsgBox("The PridaRix Database could not be found and as such could not be backed up.", MsgBoxStyle.Exclamation, "PridaRix - Backup Confirmation")
                Exit Try
            End If

            ' Compacting first means the copy is taken from the compacted file. A compaction
            ' failure still shows its own message, because DisplayResults only controls the
            ' success message.
            CompactNow(False) 'compact before backup operation - do not display results

            ' The default name is the database folder plus a date stamped as year-month-day with
            ' an .mdb extension, so backups made on different days do not collide.
            DefaultBackupName = gDatabasePathName & "PridaRix Backup " & Format(Now.Date, "yyyy-MM-dd") & ".mdb"


            With SaveFileDialog1
                .Title = "PridaRix - Database Backup"
                .Filter = "PridaRix Database | *.mdb"
                .FileName = DefaultBackupName
                .OverwritePrompt = True
                .InitialDirectory = gDatabasePathName


                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Cursor.Current = Cursors.WaitCursor

                    ' The overwrite prompt has already been answered, so an existing file is
                    ' deleted first because File.Copy will not overwrite.
                    If System.IO.File.Exists(.FileName) = True Then System.IO.File.Delete(.FileName)

                    System.IO.File.Copy(gDatabasePathAndFileName, .FileName)
                    BackupOK = True
                    ' The result is used as a folder prefix, both for later restores and for the
                    ' preferences backup name.
                    DatabaseBackUpName = FindPath(.FileName)

                    gDatabaseBackupPathName = DatabaseBackUpName 'capture default backup location for future restore use

                    If cbBackupBoth.Checked = True Then
                        If System.IO.File.Exists(gPreferencesPathandFileName) = True Then
                            ' The preferences copy is named by date in the chosen folder, not
                            ' after the chosen database name. Restore pairs the files by base
                            ' name, so they match only when the database kept its default
                            ' date-based name.
                            PreferencesBackupName = DatabaseBackUpName & "PridaRix Backup " & Format(Now.Date, "yyyy-MM-dd") & ".dat"
                            If System.IO.File.Exists(PreferencesBackupName) = True Then System.IO.File.Delete(PreferencesBackupName)
                            System.IO.File.Copy(gPreferencesPathandFileName, PreferencesBackupName)
                            PreferencesBackupOK = True


                        Else
                            MsgBox("The PridaRix Preference file could not be found and as such could not be backed up.", MsgBoxStyle.Exclamation, "PridaRix - Backup Confirmation")
                            Exit Try
                        End If
                    End If
                End If
                Me.BringToFront()

            End With

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

        ' These flags are set only after each copy completes, so an exception or Exit Try part way
        ' through reports the affected file as not backed up.
        If BackupOK = True Then
            BackupMessage = "The PridaRix Database was backed up successfully." & vbCrLf
            DebugHandler("Database Backed up.")

        Else
            BackupMessage = "The PridaRix Database was not backed up." & vbCrLf

        End If

        If PreferencesBackupOK = True Then
            PrefBackupMessage = "The PridaRix Preference File was backed up successfully."
            DebugHandler("Preferences File Backed up.")

        Else
            PrefBackupMessage = "The PridaRix Preference File was not backed up."
        End If


        ' The wait cursor is reset only after the summary box is closed.
        MsgBox("Backup Summary:" & vbCrLf & BackupMessage & PrefBackupMessage, MsgBoxStyle.OKOnly, "PridaRix - Back up Confirmation")
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Replaces the live database, and optionally the preferences file, with a backup chosen by the
    ''' user. Confirmation is asked before anything happens, and a summary is shown at the end.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click


        'make sure ok to overwrite
        'user to choose database file to copy across
        'also copy preferences file

        Dim RestoreOK As Boolean = False
        Dim PreferencesRestoreOK As Boolean = False
        Dim RestoreMessage As String
        Dim PrefRestoreMessage As String
        Dim BackupPrefFileName As String
        Dim ReaderResult As Integer

        Dim SelectedVersion As String
        Dim originalDatabasePathAndFileName As String


        ' Answering No leaves the method before the Try block, so no summary is shown.
        If cbBackupBoth.Checked = True Then
            ReaderResult = MsgBox("Are you sure you want to restore the PridaRix database and preference file?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "PridaRix - Restore")
            If ReaderResult = vbNo Then Exit Sub 'do not restore
        Else
            ReaderResult = MsgBox("Are you sure you want to restore the PridaRix database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "PridaRix - Restore")
            If ReaderResult = vbNo Then Exit Sub 'do not restore
        End If

        Try
            With OpenFileDialog1
                .Title = "PridaRix - Database Restore"
                .Filter = "PridaRix Database | *.mdb"
                .InitialDirectory = gDatabaseBackupPathName
                .Multiselect = False

                If .ShowDialog = Windows.Forms.DialogResult.OK Then 'get the filename
                    Cursor.Current = Cursors.WaitCursor

                    ' Each failed check uses Exit Try, which skips the copying but still shows the
                    ' summary with the not-restored messages.
                    If System.IO.File.Exists(OpenFileDialog1.FileName) = True Then 'check the file is there then restore
                    Else
                        MsgBox("The specified PridaRix backup file for this database was not found;" & vbCrLf & "Restore will not proceed.", MsgBoxStyle.Information, "PridaRix - Restore Warning")
                        Exit Try
                    End If

                    'determine database version of the selected backup file
                    originalDatabasePathAndFileName = gDatabasePathAndFileName
                    ' ConfirmDatabaseVersion reads the path from the shared setting, so the path
                    ' is pointed at the backup file for the check and then set back. It has to be
                    ' set back before the copy below, because that copy uses
                    ' gDatabasePathAndFileName as its target.
                    SharedData.gDatabasePathAndFileName = .FileName
                    SelectedVersion = ConfirmDatabaseVersion()
                    SharedData.gDatabasePathAndFileName = originalDatabasePathAndFileName

                    ' Any version other than "v2", including an empty result, stops the restore.
                    If SelectedVersion = "v2" Then 'ok to proceed with restore
                    Else
                        MsgBox("The specified PridaRix backup file is not a valid PridaRix database;" & vbCrLf & "Restore will not proceed.", MsgBoxStyle.Information, "PridaRix - Restore Warning")
                        Exit Try
                    End If


                    If cbBackupBoth.Checked = True Then
                        ' The matching preferences file is the backup's path with its last four
                        ' characters replaced by ".dat", so "Saved.mdb" pairs with "Saved.dat".
                        BackupPrefFileName = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, OpenFileDialog1.FileName.Length - 4) & ".dat"

                        If System.IO.File.Exists(BackupPrefFileName) = True Then 'check the files are there then restore
                        Else
                            MsgBox("The coresponding PridaRix preference file for this database was not found;" & vbCrLf & "Restore will not proceed.", MsgBoxStyle.Information, "PridaRix - Restore Warning")
                            Exit Try
                        End If

                        ' The preferences file is replaced before the database, so a failure in
                        ' the database copy can leave only the preferences restored.
                        If System.IO.File.Exists(gPreferencesPathandFileName) = True Then System.IO.File.Delete(gPreferencesPathandFileName)
                        System.IO.File.Copy(BackupPrefFileName, gPreferencesPathandFileName)
                        PreferencesRestoreOK = True

                    End If

                    ' File.Copy does not overwrite, so the live database is deleted first and then
                    ' replaced with the backup.
                    If System.IO.File.Exists(gDatabasePathAndFileName) = True Then System.IO.File.Delete(gDatabasePathAndFileName)
                    System.IO.File.Copy(OpenFileDialog1.FileName, gDatabasePathAndFileName)
                    RestoreOK = True


                    ' Preferences and defaults are reloaded so the form and the globals reflect
                    ' the restored files, and the shareware check is run again against the
                    ' restored data.
                    FetchPreferences("")
                    LoadDefaultValues()
                    SharewareLockCheck()
                    Me.BringToFront()

                End If
            End With

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

        If RestoreOK = True Then
            RestoreMessage = "The PridaRix Database was restored successfully." & vbCrLf
            DebugHandler("Database Restored.")

        Else
            RestoreMessage = "The PridaRix Database was not restored." & vbCrLf

        End If

        If PreferencesRestoreOK = True Then
            PrefRestoreMessage = "The PridaRix Preference File was restored sucessfully."
            DebugHandler("Preferences Restored.")

        Else
            PrefRestoreMessage = "The PridaRix Preference File was not restored."
        End If

        MsgBox("Restore Summary:" & vbCrLf & RestoreMessage & PrefRestoreMessage, MsgBoxStyle.OKOnly, "PridaRix - Back up Confirmation")
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Compacts the Jet database by writing a compacted copy to a temporary file and copying it
    ''' back over the original. A fallback copy of the original is kept until the compaction
    ''' succeeds.
    ''' </summary>
    Private Sub CompactNow(ByVal DisplayResults As Boolean)
        'in:  boolean to display results or not
        'called by compact database and backup

        Dim CurrentDatabase As String
        Dim FallBackDatabase As String
        Dim NewDatabase As String
        Dim LongTemp As Long
        Dim OriginalLength As Long


        ' All three paths are built from the current settings, so the temporary files sit in the
        ' database's own folder.
        CurrentDatabase = gDatabasePathAndFileName 'this driven from user preference window allows database swap
        FallBackDatabase = gDatabasePathName & "~FallBack.mdb"
        NewDatabase = gDatabasePathName & "~NewFile.mdb"

        btnCompact.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        If System.IO.File.Exists(CurrentDatabase) = True Then
            Try

                DebugHandler("Compacting Database Start")
                ' The original size is taken before compaction so the bytes saved can be worked
                ' out afterwards.
                OriginalLength = FileLen(CurrentDatabase)

                'copy current database as fall back incase of error
                If System.IO.File.Exists(FallBackDatabase) Then System.IO.File.Delete(FallBackDatabase)
                ' The fallback copy is what the Catch block restores if any later step throws.
                System.IO.File.Copy(CurrentDatabase, FallBackDatabase)

                'delete any old new temp database files
                If System.IO.File.Exists(NewDatabase) Then System.IO.File.Delete(NewDatabase)

                Dim strConnect As String
                Dim strNewConnect As String
                Dim lReturn As Integer

                Dim DBEngine As JRO.JetEngine

                strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CurrentDatabase
                ' Engine Type=5 asks Jet to write the new file in the Jet 4.0 format.
                strNewConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & NewDatabase & ";Jet OLEDB:Engine Type=5"

                DBEngine = New JRO.JetEngine

                ' CompactDatabase writes to the new file and leaves the source in place. The
                ' source is replaced only if the new file was actually created.
                Call DBEngine.CompactDatabase(strConnect, strNewConnect)
                If System.IO.File.Exists(NewDatabase) = True Then
                    LongTemp = FileLen(NewDatabase)
                    System.IO.File.Delete(CurrentDatabase)
                    System.IO.File.Copy(NewDatabase, CurrentDatabase)
                End If

                'delete temp copies
                If System.IO.File.Exists(CurrentDatabase) = True Then
                    ' The temporary and fallback copies are removed only when the live database
                    ' exists, so the fallback survives if the replacement left nothing in place.
                    System.IO.File.Delete(NewDatabase)
                    System.IO.File.Delete(FallBackDatabase)
                End If

                DebugHandler("Compacting Database Finish - Success")

                If DisplayResults = True Then
                    ' The saving is reported in whole kilobytes. For example, shrinking from
                    ' 2,048,000 to 1,024,000 bytes gives Int(1,024,000 / 1024) = 1000 KB.
                    lReturn = Int((OriginalLength - LongTemp) / (1024))
                    MsgBox("Finished Compacting Database!" & vbCrLf & CStr(lReturn) & " KBs saved.", MsgBoxStyle.Information, "PridaRix - Compacting Status")
                End If

            Catch ex As Exception

                'do without error report

                If System.IO.File.Exists(FallBackDatabase) = True Then
                    ' The failure path deletes whatever is left at the live path and copies the
                    ' fallback back over it. The fallback itself is deleted only once that copy is
                    ' in place.
                    If System.IO.File.Exists(CurrentDatabase) Then System.IO.File.Delete(CurrentDatabase)
                    System.IO.File.Copy(FallBackDatabase, CurrentDatabase)
                    If System.IO.File.Exists(CurrentDatabase) Then System.IO.File.Delete(FallBackDatabase)
                End If

                ' This message is shown even for the silent pre-backup compaction, because
                ' DisplayResults is checked only on the success path.
                MsgBox("Problem Encountered compacting Database!" & vbCrLf & "Original file has been restored", MsgBoxStyle.Information, "PridaRix - Compacting Status")
                DebugHandler("Compacting Database Problem: " & ex.Message)

            End Try
        Else
            MsgBox("The PridaRix Database could not be found and as such could not be compacted.", MsgBoxStyle.Exclamation, "PridaRix - Warning")

        End If

        Cursor.Current = Cursors.Default
        btnCompact.Enabled = True

    End Sub

    ''' <summary>
    ''' One shared handler for most setting controls: any change enables Apply and Cancel. Changes
    ''' made while gEditOn is False, such as values set from code, do not enable the buttons.
    ''' </summary>
    Private Sub AFieldChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles tbSMTP.TextChanged, rbLow.CheckedChanged, rbNormal.CheckedChanged, rbUrgent.CheckedChanged, _
tbEMailTo.TextChanged, tbEMailDisplayName.TextChanged, tbEMailFrom.TextChanged, cbReportCallViaEmail.CheckedChanged, _
Picture2.Click, Picture1.Click, cbReportSlider.CheckedChanged, cbSessionLog.CheckedChanged, cbRing.CheckedChanged, _
btnDefaults.Click, cbIncludePicture.Click, btnPanel.Click, btnBackGroundColour.Click, btnFontColour.Click, btnFont.Click, _
rbComPort.CheckedChanged, rbTAPI.CheckedChanged, tbNumber.TextChanged, _
tbName.TextChanged, tbTime.TextChanged, tbDate.TextChanged, tbMessage.TextChanged, SlideDirection_1.CheckedChanged, _
SlideDirection_2.CheckedChanged, SlideStartPosition_5.CheckedChanged, SlideStartPosition_9.CheckedChanged, SlideStartPosition_6.CheckedChanged, _
SlideStartPosition_3.CheckedChanged, SlideStartPosition_8.CheckedChanged, SlideStartPosition_2.CheckedChanged, SlideStartPosition_7.CheckedChanged, _
SlideStartPosition_4.CheckedChanged, SlideStartPosition_1.CheckedChanged, cbATCommand.SelectedValueChanged, cbDialout.CheckedChanged, cbAutoScrub.CheckedChanged, tbarTransparency.Scroll, _
 cbStartup.CheckedChanged, cbSplash.CheckedChanged, BtnChangePassword.Click, tbUserID.TextChanged, cbServerRequireAuthentication.CheckedChanged, _
 cbTAPI.SelectedIndexChanged, cbReportErrors.CheckedChanged, cbReportStartStop.CheckedChanged, cbReportCallsEMails.CheckedChanged, cbCOMPortModemName.SelectedIndexChanged, _
rbNoModem.CheckedChanged, cbShutDown.CheckedChanged, cbCallBlocking.CheckedChanged, cbCallBlockingSurpressEMail.CheckedChanged, cbCallBlockingSurpressRing.CheckedChanged, cbCallBlockingAutoHangup.CheckedChanged, cbCallBlockingSurpressDisplay.CheckedChanged, cbRingWait.CheckedChanged, _
 btnDefaultPicture.Click, tbAnnounceText.TextChanged, cbAnnounce.CheckedChanged, cbCallBlockingSurpressAnnounce.CheckedChanged, btnChangeDatabaseLocation.Click, cbBackupBoth.CheckedChanged, _
 cbEMailDateandTimeFlag.CheckedChanged, cbEMailNumberFlag.CheckedChanged, cbEMailNameFlag.CheckedChanged, cbEMailSubjectOnlyFlag.CheckedChanged
        Try
            If gEditOn = True Then
                btnApply.Enabled = True
                btnCancel.Enabled = True
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The history and directory windows may never have been opened, or may already be closed, so
    ''' each one is updated only when it exists and is not disposed.
    ''' </summary>
    Private Sub DialoutChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDialout.CheckedChanged

        Try

            frmMaster.frmMain.MenuDial.enabled = cbDialout.Checked

            If frmMaster.frmHistory Is Nothing = False AndAlso frmMaster.frmHistory.IsDisposed = False Then
                frmMaster.frmHistory.MenuDial.enabled = cbDialout.Checked
            End If

            If frmMaster.frmDirectory Is Nothing = False AndAlso frmMaster.frmDirectory.IsDisposed = False Then
                frmMaster.frmDirectory.MenuDial.enabled = cbDialout.Checked
            End If

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Shows the registration dialog modally and disposes it before checking the registration code.
    ''' When the code is valid, the trial button is swapped for Apply and the shareware check runs
    ''' again.
    ''' </summary>
    Private Sub btnTrialExpired_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrialExpired.Click

        Try

            Dim dlg As New frmRegister

            dlg.ShowDialog()
            dlg.Dispose()

            If IsRegistrationCodeValid(gRegistrationCode) = True Then
                btnTrialExpired.Visible = False
                btnApply.Visible = True
                SharewareLockCheck()

            End If


            ' Only an About window that exists, is not disposed and is currently visible is closed
            ' and shown again.
            If frmMaster.frmAbout Is Nothing = False AndAlso frmMaster.frmAbout.IsDisposed = False Then
                If frmMaster.frmAbout.Visible = True Then
                    frmMaster.frmAbout.Close()
                    frmMaster.frmAbout.Show()
                End If
            End If

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)


        End Try
    End Sub


    ''' <summary>
    ''' Speak reports success as a Boolean, and only a failure produces a message, which points the
    ''' user to the session log.
    ''' </summary>
    Private Sub btnAnnounceTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnounceTest.Click

        Try
            If Speak(tbAnnounceText.Text) = True Then
                'speack success
            Else
                MsgBox("Problem with text-to-speach. " & vbCrLf & "Please see session log for more details.", MsgBoxStyle.Information, "PridaRix - Announce Test Results")
                'speak failure
            End If

        Catch ex As Exception

            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' When gWindows2000orAbove is False, the announce and application log settings are disabled
    ''' and switched off. Both the checkboxes and their global flags are cleared, so the form and
    ''' the stored state agree.
    ''' </summary>
    Private Sub TestForWindows2000orAbove()
        ' if not disable and close
        'restrict log and other options to 2000 and XP users only


        If gWindows2000orAbove = True Then
            'dont bother
        Else
            ' When the flag is True, nothing is changed and the settings keep whatever values were
            ' loaded.
            Try
                lblAnnounceRestriction.Visible = True
                gbAnnounceSettings.Enabled = False
                cbAnnounce.Checked = False
                gAnnounce = False


                lblAppLogRestriction.Visible = True
                gbAppLog.Enabled = False
                cbReportStartStop.Checked = False
                cbReportCallsEMails.Checked = False
                cbReportErrors.Checked = False

                gReportStartStop = False
                gReportCallsEMails = False
                gReportErrors = False

            Catch ex As Exception

                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            End Try
        End If
    End Sub

End Class
