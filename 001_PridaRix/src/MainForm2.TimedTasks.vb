' Runs the form's timer-driven background work: a minute counter that triggers automatic backups,
' a daily pass that does dated backups, backup-folder cleanup, record purging and file
' maintenance, a Caps/Num/Scroll Lock flashing alert, and status reports timed around midnight.
' Timer handlers run on the UI thread, and the public Invoke methods let other code post work
' there through BeginInvoke. Before a backup or daily task, CanRunTask is consulted; a True result
' means the work is skipped and retried later. The flashing alert keeps expected key states in
' AppUtilities toggles, and RestoreKeyLocks ends the alert as soon as a real key state departs
' from them.
Imports System.IO

Partial Public NotInheritable Class MainForm2
    Inherits Form

    Private _refreshStatusInvoker As MethodInvoker
    Private _backupInvoker As MethodInvoker
    ''' <summary>
    ''' Holds the text for the status-message delegate, because that delegate takes no arguments;
    ''' SetPendingStatus overwrites it before each post.
    ''' </summary>
    Private _pendingStatusText As String
    Private _statusMessageInvoker As MethodInvoker
    Private _checkTasksInvoker As MethodInvoker
    ''' <summary>
    ''' Lock states that RestoreKeyLocks puts the keyboard back to when a flashing alert ends; a key
    ''' is pressed only where its current state differs from these.
    ''' </summary>
    Friend CapsLockOn As Boolean
    Friend NumLockOn As Boolean
    Friend ScrollLockOn As Boolean
    ''' <summary>
    ''' Cleared by RestoreKeyLocks together with _keyCheckBusy, so a new alert starts from a clean
    ''' state.
    ''' </summary>
    Private _keyRestorePending As Boolean
    ''' <summary>
    ''' Re-entrancy guard for OnKeyLockTick; it is released at the end of a normal tick or inside
    ''' RestoreKeyLocks on every early exit.
    ''' </summary>
    Private _keyCheckBusy As Boolean
    Private _keyCheckInvoker As MethodInvoker
    Private _keyRestoreInvoker As MethodInvoker
    Private _idleCheckInvoker As MethodInvoker
    Private _shutdownInvoker As MethodInvoker
    ''' <summary>
    ''' Written only by RecordLastActivity, on every event that handler receives.
    ''' </summary>
    Private _lastActivityTime As Date

    Public Sub InvokeStatusRefresh()
        ' BeginInvoke queues the delegate on the form's UI thread and returns at once, so these
        ' Invoke methods can be called from worker threads without blocking.
        BeginInvoke(_refreshStatusInvoker)
    End Sub

    Public Sub InvokeBackupCheck()
        BeginInvoke(_backupInvoker)
    End Sub

    Public Sub SetPendingStatus(statusText As String)
        ' Empty text is ignored, so nothing is posted; a Nothing argument would throw on the
        ' Length check.
        If statusText.Length > 0 Then
            _pendingStatusText = statusText
            BeginInvoke(_statusMessageInvoker)
        End If
    End Sub

    Public Sub InvokeTaskCheck()
        BeginInvoke(_checkTasksInvoker)
    End Sub

    Private Sub UpdateAutoSaveTimer()
        Try
            ' Does nothing while auto backup is disabled or suspended, so the timer keeps whatever
            ' state it had.
            If AppUtilities.AutoBackupEnabled = False Then
                Exit Sub
            End If
            If AppUtilities.AutoBackupSuspended = True Then
                Exit Sub
            End If
            AppUtilities.WriteLog("Starting 15 minute countdown to automatic backup at " & Int(AppUtilities.AutoBackupMinutes) & ".", True, False)
            ' A positive minute setting runs the counter timer with one tick per 60,000 ms, which
            ' is one minute; zero or less stops it and clears the count, so a later restart counts
            ' from zero.
            If AppUtilities.AutoBackupMinutes > 0 Then
                AutoBackupTimer.Start()
                AutoBackupTimer.Interval = 60000
            Else
                AutoBackupTimer.Stop()
                AppUtilities.AutoBackupMinuteCount = 0
            End If
            AutoBackupTimer.Enabled = (AppUtilities.AutoBackupMinutes > 0)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub OnCounterTick(ByVal sender As Object, ByVal e As EventArgs)
        ' Each tick counts one minute, and the backup fires once the count reaches
        ' AutoBackupMinutes.
        If AppUtilities.AutoBackupSuspended = True Then Exit Sub
        Try
            If AppUtilities.IsClosing = True Then Exit Sub
            If AppUtilities.AutoBackupEnabled = False Then Exit Sub
            AppUtilities.AutoBackupMinuteCount += 1
            If AppUtilities.AutoBackupMinutes > 0 AndAlso AppUtilities.AutoBackupMinuteCount >= AppUtilities.AutoBackupMinutes Then
                ' CanRunTask returning True means the backup must be skipped. The count is rewound
                ' so that the retry comes five ticks later: with 30 minutes set, the count becomes
                ' 25 and the next attempt is five minutes away. With 3 minutes set, 3 - 5 = -2 is
                ' clamped to 0, so the retry waits the full 3 minutes.
                If CanRunTask("Auto Backup") = True Then
                    AppUtilities.AutoBackupMinuteCount = AppUtilities.AutoBackupMinutes - 5
                    If AppUtilities.AutoBackupMinuteCount < 0 Then AppUtilities.AutoBackupMinuteCount = 0
                    Exit Sub
                End If
                AppUtilities.AutoBackupRunning = True
                AppUtilities.SaveRequested = True
                ' The Finally clears the running flag and the count even when RunAutoBackup
                ' throws; the outer Catch then logs the error, and NotifyBackupComplete is skipped
                ' on that path.
                Try
                    ConfigGuard.RunAutoBackup()
                Finally
                    AppUtilities.AutoBackupRunning = False
                    AppUtilities.AutoBackupMinuteCount = 0
                End Try
                AppUtilities.ClientSession.NotifyBackupComplete()
                AppUtilities.AutoBackupMinuteCount = 0
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try
    End Sub

    Private Sub StartPeriodicTimers()
        ' The first daily pass runs five minutes after the timers start; RunDailyChecks then
        ' reschedules it.
        DailyChecksTimer.Interval = 5 * 60000
        DailyChecksTimer.Enabled = True
        DailyChecksTimer.Start()
    End Sub

    Private Sub RunDailyChecks(ByVal sender As Object, ByVal e As EventArgs)
        ' Static, so the flag persists between ticks and blocks a second pass while one is still
        ' running.
        Static _dailyChecksRunning As Boolean = False
        If _dailyChecksRunning = True Then Exit Sub
        _dailyChecksRunning = True
        Dim tasksSkipped As Boolean = False
        Try
            AppUtilities.WriteLog("Update is now.", True, False)
            ' The first pass on a new day stores the date and marks the backup and the record
            ' purge as due, so each of them runs at most once per day.
            If AppUtilities.LastUpdateCheckDate <> Today Then
                modUserPreferences.SetPreference("[audit]last_update_date", Today, True)
                modUserPreferences.SavePreferences(String.Empty)
                AppUtilities.LastUpdateCheckDate = Today
                AppUtilities.RecordPurgeDue = True
                AppUtilities.BackupDue = True
            End If
            ' A short three-minute interval is set first, so if the tasks are skipped the pass is
            ' retried soon; a pass that is not skipped replaces it near the end of this method.
            DailyChecksTimer.Interval = 3 * 60000
            ' True from CanRunTask skips the backup, old-backup deletion and purge below; file
            ' maintenance further down runs either way.
            tasksSkipped = CanRunTask("Update")
            If tasksSkipped = False Then
                Try
                    If AppUtilities.ScheduledBackupEnabled = True Then
                        If AppUtilities.BackupDue = True Then
                            ' The backup waits until BackupIntervalDays have passed since
                            ' LastBackupDate. For example, with an interval of 7 and a last backup
                            ' on day 1, days 2 to 7 only log, and the backup runs on day 8.
                            If AppUtilities.LastBackupDate.AddDays(AppUtilities.BackupIntervalDays) > Today Then
                                AppUtilities.WriteLog("Not enough days have passed since the last backup.  We will next run a backup after " & Format(AppUtilities.LastBackupDate.AddDays(AppUtilities.BackupIntervalDays), AppUtilities.DateFormat), True, False)
                            Else
                                modUserPreferences.SetPreference("[audit]backup_date", Today, True)
                                modUserPreferences.SavePreferences(String.Empty)
                                AppUtilities.WriteLog("Enough days have passed since the last backup.", True, False)
                                BackupDatabaseFiles()
                                AppUtilities.WriteLog("End of auto backup procedures.", True, False)
                            End If
                            ' BackupDue is cleared whether the backup ran or was too early, so the
                            ' interval is checked again only after the next day change.
                            AppUtilities.BackupDue = False
                        End If
                    Else
                        AppUtilities.WriteLog("Automatic backups are not enabled.", True, False)
                    End If
                Catch ex As Exception
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
                    AppUtilities.WriteLog("Automatic Backup method:failed", True, False)
                End Try
                Try
                    If AppUtilities.DeleteOldBackupsEnabled = True Then
                        Dim deletedAny As Boolean
                        Dim currentFile As String
                        Dim backupFiles As FileInfo()
                        Dim backupFile As FileInfo
                        AppUtilities.WriteLog("Deleting older backups method:enabled", True, False)
                        deletedAny = False
                        ' BackupNamePrefix is used as the backup folder here, the same folder
                        ' BackupDatabaseFiles writes into, and every file in it is a candidate for
                        ' deletion.
                        Dim backupFolder As New DirectoryInfo(AppUtilities.BackupNamePrefix)
                        backupFiles = backupFolder.GetFiles("*.*")
                        If backupFiles.Length > 0 Then
                            currentFile = String.Empty
                            For Each backupFile In backupFiles
                                Try
                                    currentFile = backupFile.FullName
                                    ' The cutoff is midnight BackupRetentionDays days ago, by
                                    ' creation time. With 30 days, a file created 31 days ago is
                                    ' deleted and one created 29 days ago is kept.
                                    If backupFile.CreationTime < Today.AddDays(AppUtilities.BackupRetentionDays * -1) Then
                                        AppUtilities.DeleteFileSafely(currentFile)
                                        AppUtilities.WriteLog(currentFile & " deleted:success", True, False)
                                        deletedAny = True
                                    End If
                                Catch ex As Exception
                                    AppUtilities.WriteLog("File delete attempt failed: " & currentFile, True, False)
                                End Try
                            Next
                        End If
                        If deletedAny = False Then
                            If AppUtilities.BackupRetentionDays = 1 Then
                                AppUtilities.WriteLog("No archived backup files are older than 1 day.", True, False)
                            Else
                                AppUtilities.WriteLog("No archived backup files are older than " & AppUtilities.NumberToText(AppUtilities.BackupRetentionDays, True) & " days.", True, False)
                            End If
                        End If
                        AppUtilities.WriteLog("End of deleting older backups method", True, False)
                    Else
                        AppUtilities.WriteLog("Deleting older backups method:disabled", True, False)
                    End If
                Catch ex As Exception
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
                    AppUtilities.WriteLog("Delete older backups method:failed", True, False)
                End Try
                Try
                    If AppUtilities.PurgeOldRecordsEnabled = True Then
                        If AppUtilities.RecordPurgeDue = True Then
                            ' The flag is cleared before the purge runs, so a failed purge is not
                            ' retried until the next day change sets it again.
                            AppUtilities.RecordPurgeDue = False
                            Dim purgeDate As Date
                            ' The cutoff keeps PurgeRecordsAfterDays days including today. With 90
                            ' days, purgeDate is today minus 89 days.
                            purgeDate = Today.AddDays((-1 * AppUtilities.PurgeRecordsAfterDays) + 1)
                            AppUtilities.WriteLog("Deleting backups older than " & AppUtilities.PurgeRecordsAfterDays & " days method:enabled", True, False)
                            If DateChecker.PurgeRecordsBefore(purgeDate) = True Then
                                AppUtilities.WriteLog("Deleting older backups:success", True, False)
                                ' The database is closed only after a purge that reported
                                ' deletions.
                                AppUtilities.CloseDatabase()
                            Else
                                AppUtilities.WriteLog("Deleting older backups:nothing to delete", True, False)
                            End If
                        End If
                    Else
                        AppUtilities.WriteLog("Deleting backups older than method:disabled", True, False)
                    End If
                Catch ex As Exception
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
                    AppUtilities.WriteLog("Delete backups older than method:failed", True, False)
                End Try
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try
        Try
            If AppUtilities.FileMaintenanceEnabled = True Then
                Dim defaultDate As Date
                Dim nextMaintenanceDate As Date
                nextMaintenanceDate = Today
                ' When no maintenance date is stored, the default of 45 days ago is older than
                ' every interval below, so maintenance is due at once.
                defaultDate = Today.AddDays(-45)
                AppUtilities.LastFileMaintenanceDate = CDate(modUserPreferences.GetPreference("[audit]last_file_maint_date", defaultDate))
                If AppUtilities.LastFileMaintenanceDate = Today Then
                    AppUtilities.WriteLog("File maintenance:done today", True, False)
                Else
                    ' An unlisted frequency leaves nextMaintenanceDate at Today, and the
                    ' comparison below then treats maintenance as due.
                    Select Case AppUtilities.FileMaintenanceFrequency
                        Case "Weekly"
                            nextMaintenanceDate = AppUtilities.LastFileMaintenanceDate.AddDays(7)
                        Case "Bi-weekly"
                            nextMaintenanceDate = AppUtilities.LastFileMaintenanceDate.AddDays(14)
                        Case "Monthly"
                            nextMaintenanceDate = AppUtilities.LastFileMaintenanceDate.AddMonths(1)
                    End Select
                    If Today >= nextMaintenanceDate Then
                        Dim maintenanceResult As String
                        AppUtilities.WriteLog("File maintenance:necessary", True, False)
                        maintenanceResult = ConfigModule.ConfigReader.RunFileMaintenance(False)
                        ' Only "Ok" records today as the maintenance date. "Cancel" stores
                        ' nothing, so maintenance is attempted again on the next pass, and "Error"
                        ' also reports a failure.
                        Select Case maintenanceResult
                            Case "Ok"
                                Dim maintenanceDate As Date
                                maintenanceDate = Today
                                modUserPreferences.SetPreference("[audit]last_file_maint_date", maintenanceDate, True)
                                modUserPreferences.SavePreferences(String.Empty)
                            Case "Cancel"
                            Case "Error"
                                AppUtilities.ReportFailure("Maintain files", String.Empty)
                        End Select
                        AppUtilities.WriteLog("File maintenance:completed", True, False)
                    Else
                        AppUtilities.WriteLog("Next file maintenance:" & Format(nextMaintenanceDate, AppUtilities.DateFormat), True, False)
                    End If
                End If
            Else
                AppUtilities.WriteLog("File maintenance:disabled", True, False)
            End If
        Catch ex As Exception
            AppUtilities.WriteLog("File maintenance process:failed", True, False)
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try
        AppUtilities.PendingTaskText = String.Empty
        ' Unless the tasks were skipped, schedules the next run five minutes after the coming
        ' midnight, so the date check at the top sees the new day. At 22:00 that is 2 h + 5 min,
        ' or 7,500,000 ms, firing at 00:05.
        If tasksSkipped = False Then DailyChecksTimer.Interval = GetMillisecondsUntilMidnight() + 5 * 60000
        ' The next run time is logged in both configured date formats.
        AppUtilities.WriteLog("Interval timer will be " & Format(Now().AddMilliseconds(DailyChecksTimer.Interval), AppUtilities.DateFormat) & " (or " & Format(Now().AddMilliseconds(DailyChecksTimer.Interval), AppUtilities.DateFormat2), True, False)
        ' The guard is released last; every task above sits in its own Try, so this line is
        ' reached after a failed task.
        _dailyChecksRunning = False
    End Sub

    Private Function GetMillisecondsUntilMidnight() As Integer
        Dim remaining As TimeSpan
        ' The remaining time is the gap between the coming midnight and now. At 18:00 that is 6
        ' hours, or 21,600,000 ms; the largest value, 86,400,000, fits in an Integer.
        remaining = Today.AddDays(1).Subtract(Now())
        Return CInt(remaining.TotalMilliseconds)
    End Function

    Private Sub BackupDatabaseFiles()

        ' BackupInProgress stays set and the process priority stays lowered for the whole copy.
        ' Both are restored after the Catch, so they are restored on failure too.
        AppUtilities.BackupInProgress = True
        AppUtilities.SetProcessPriority(ProcessPriorityClass.BelowNormal)
        ' Both flags start True, so a part that is disabled counts as copied and does not block
        ' the LastBackupDate update.
        Dim callListCopied As Boolean = True
        Dim menusCopied As Boolean = True
        Try
            Dim backupPath As String
            If AppUtilities.BackupCallListEnabled = True Then
                ' The database is closed before copying, after a wait for the file to become
                ' accessible.
                If AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                    AppUtilities.CloseDatabase()
                    ' The yyyyMMdd stamp gives one file of each kind per day. An earlier copy from
                    ' the same day is deleted first, because File.Copy without the overwrite flag
                    ' throws when the target exists.
                    backupPath = AppUtilities.BackupNamePrefix & "\" & AppUtilities.BackupNameSuffix & Format(Now().Date, "yyyyMMdd") & ".call_list"
                    AppUtilities.DeleteFileSafely(backupPath)
                    File.Copy(AppUtilities.DatabasePath, backupPath)
                    AppUtilities.WriteLog(AppUtilities.DatabasePath & " copied to " & backupPath, True, False)
                Else
                    callListCopied = False
                    AppUtilities.WriteLog("Auto backup attempt:File " & AppUtilities.DatabasePath & " is in use and could not be copied.", True, False)
                End If
            End If
            If AppUtilities.BackupMenusEnabled = True Then
                If AppUtilities.WaitForFileAccess(AppUtilities.MenusFilePath, 500, 100) Then
                    backupPath = AppUtilities.BackupNamePrefix & "\" & AppUtilities.BackupNameSuffix & Format(Now().Date, "yyyyMMdd") & ".menus"
                    AppUtilities.DeleteFileSafely(backupPath)
                    File.Copy(AppUtilities.MenusFilePath, backupPath)
                    AppUtilities.WriteLog(AppUtilities.MenusFilePath & " copied to " & backupPath, True, False)
                Else
                    menusCopied = False
                    AppUtilities.WriteLog("Auto backup attempt:The menus file is in use and could not be copied.", True, False)

                End If
            End If
            ' LastBackupDate advances only when every enabled part was copied; after a partial
            ' backup it stays as it was.
            If callListCopied = True And menusCopied = True Then
                AppUtilities.LastBackupDate = Today
                modUserPreferences.SetPreference("[audit]backup_date", AppUtilities.LastBackupDate, True)
                modUserPreferences.SavePreferences(String.Empty)
            End If
        Catch ex As Exception
            ' Any exception during the copies is reported, along with the backup path setting
            ' name, and logged.
            AppUtilities.ReportFailure("[audit]backup_path", String.Empty)
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try

        AppUtilities.SetProcessPriority(ProcessPriorityClass.Normal)
        AppUtilities.BackupInProgress = False
    End Sub

    Private Sub StartHourlyTimers()
        ' The first tick comes three minutes after start; the handler for this timer is elsewhere
        ' in the class.
        HourlyTimer.Interval = 3 * 60000
        HourlyTimer.Enabled = True
        HourlyTimer.Start()
    End Sub

    ''' <summary>
    ''' Returns False only when no blocking condition holds. True means the caller must skip its
    ''' task, and that includes an active stop request and any exception raised while checking.
    ''' </summary>
    Private Function CanRunTask(ByVal taskName As String) As Boolean
        Dim intervalText As String
        Try
            intervalText = " interval"
            If AppUtilities.IsStopRequested = True Then
                AppUtilities.WriteLog(taskName & intervalText & " occurred.", True, False)
            ElseIf ConnectionMonitor.IsConnected = True Then
                AppUtilities.WriteLog(taskName & intervalText & " skipped:Deferring to phone server.", True, False)
            ElseIf ConfigGuard.IsUserEditing = True Then
                AppUtilities.WriteLog(taskName & intervalText & " skipped:Deferring to end user.", True, False)
            ElseIf AppUtilities.IntervalInProgress = True Then
                AppUtilities.WriteLog(taskName & intervalText & " skipped:Another interval is already in process.", True, False)
            ElseIf Not (AppUtilities.AutomationFactory.PbxPhonesEditor Is Nothing OrElse AppUtilities.AutomationFactory.PbxPhonesEditor.IsDisposed) AndAlso AppUtilities.AutomationFactory.PbxPhonesEditor.Visible Then
                AppUtilities.WriteLog(taskName & intervalText & " skipped:Editing of PBX phones in use.", True, False)
            Else
                Return False
            End If

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " method error: " & ex.Message, True, False)
        End Try
        Return True
    End Function

    Public Sub InvokeKeyCheck()
        BeginInvoke(_keyCheckInvoker)
    End Sub

    Public Sub InvokeKeyRestore()
        BeginInvoke(_keyRestoreInvoker)
    End Sub

    Private Sub RestoreKeyLocks()
        ' The timer is stopped first, so no further flashing tick runs while the keys are put
        ' back.
        KeyLockTimer.Stop()
        KeyLockTimer.Enabled = False
        Dim keyOn As Boolean
        If AppUtilities.PrimaryKeyAlert = True Then
            AppUtilities.PrimaryKeyAlert = False
            If AppUtilities.PrimaryFlashCapsLock = True Then
                ' A nonzero GetKeyState result counts as on. A key is pressed only when its state
                ' differs from the saved state, so keys that already match are left alone.
                keyOn = (GetKeyState(Keys.CapsLock) <> 0)
                If CapsLockOn <> keyOn Then
                    PressKey(Keys.CapsLock)
                End If
            End If
            If AppUtilities.PrimaryFlashNumLock = True Then
                keyOn = (GetKeyState(Keys.NumLock) <> 0)
                If NumLockOn <> keyOn Then
                    PressKey(Keys.NumLock)
                End If
            End If
            If AppUtilities.PrimaryFlashScrollLock = True Then
                keyOn = (GetKeyState(Keys.Scroll) <> 0)
                If ScrollLockOn <> keyOn Then
                    PressKey(Keys.Scroll)
                End If
            End If
        End If
        ' The secondary alert is restored separately. When both alerts flash the same key, the
        ' second check reads the state again, so the key is not pressed twice.
        If AppUtilities.SecondaryKeyAlert = True Then
            AppUtilities.SecondaryKeyAlert = False
            If AppUtilities.SecondaryFlashCapsLock = True Then
                keyOn = (GetKeyState(Keys.CapsLock) <> 0)
                If CapsLockOn <> keyOn Then
                    PressKey(Keys.CapsLock)
                End If
            End If
            If AppUtilities.SecondaryFlashNumLock = True Then
                keyOn = (GetKeyState(Keys.NumLock) <> 0)
                If NumLockOn <> keyOn Then
                    PressKey(Keys.NumLock)
                End If
            End If
            If AppUtilities.SecondaryFlashScrollLock = True Then
                keyOn = (GetKeyState(Keys.Scroll) <> 0)
                If ScrollLockOn <> keyOn Then
                    PressKey(Keys.Scroll)
                End If
            End If
        End If
        AppUtilities.KeyAlertActive = False
        _keyRestorePending = False
        _keyCheckBusy = False
    End Sub

    Private Sub OnKeyLockTick(ByVal sender As Object, ByVal e As EventArgs)
        ' The busy flag stops overlapping ticks; RestoreKeyLocks clears it on the early-exit
        ' paths.
        If _keyCheckBusy = True Then Exit Sub
        _keyCheckBusy = True
        Dim scrollOn As Boolean
        scrollOn = (GetKeyState(Keys.Scroll) <> 0)
        ' When a beep alert is active, a Scroll Lock state that differs from the expected toggle
        ' is taken as the user's acknowledgement, and the alert ends.
        If AppUtilities.PrimaryAlertBeep = True Or AppUtilities.SecondaryAlertBeep = True Then
            If AppUtilities.ScrollLockToggle <> scrollOn Then
                RestoreKeyLocks()
                Exit Sub
            End If
        End If
        ' Each flashing key's real state is compared with its expected toggle. A match flips the
        ' expectation, and ApplyKeyLockChanges then presses the key to make it true. For example,
        ' with the toggle False and Caps Lock off, the toggle becomes True and Caps Lock is turned
        ' on. If the user had changed Caps Lock in between, the states differ and the alert is
        ' restored instead.
        If (AppUtilities.PrimaryKeyAlert = True And AppUtilities.PrimaryFlashCapsLock = True) Or (AppUtilities.SecondaryKeyAlert = True And AppUtilities.SecondaryFlashCapsLock = True) Then
            Dim capsOn As Boolean
            capsOn = (GetKeyState(Keys.CapsLock) <> 0)
            If AppUtilities.CapsLockToggle = capsOn Then
                AppUtilities.CapsLockToggle = Not AppUtilities.CapsLockToggle
            Else
                RestoreKeyLocks()
                Exit Sub
            End If
        End If
        If (AppUtilities.PrimaryKeyAlert = True And AppUtilities.PrimaryFlashNumLock = True) Or (AppUtilities.SecondaryKeyAlert = True And AppUtilities.SecondaryFlashNumLock = True) Then
            Dim numOn As Boolean
            numOn = (GetKeyState(Keys.NumLock) <> 0)
            If AppUtilities.NumLockToggle = numOn Then
                AppUtilities.NumLockToggle = Not AppUtilities.NumLockToggle
            Else
                RestoreKeyLocks()
                Exit Sub
            End If
        End If
        If (AppUtilities.PrimaryKeyAlert = True And AppUtilities.PrimaryFlashScrollLock = True) Or (AppUtilities.SecondaryKeyAlert = True And AppUtilities.SecondaryFlashScrollLock = True) Then
            ' Scroll Lock uses the state read at the top of the tick, the same value the beep
            ' check used.
            If AppUtilities.ScrollLockToggle = scrollOn Then
                AppUtilities.ScrollLockToggle = Not AppUtilities.ScrollLockToggle
            Else
                RestoreKeyLocks()
                Exit Sub
            End If
        End If
        ApplyKeyLockChanges()
        _keyCheckBusy = False
    End Sub


    Private Sub ApplyKeyLockChanges()
        ' Static, so the beep schedule persists across ticks; it starts at the time of the first
        ' call.
        Static _nextBeepTime As Date = Now()
        ' While key alerts are disabled, no key is pressed and no beep sounds, even though
        ' OnKeyLockTick has already flipped the toggles.
        If AppUtilities.KeyAlertsEnabled = False Then Exit Sub
        If (AppUtilities.PrimaryKeyAlert AndAlso AppUtilities.PrimaryFlashCapsLock) OrElse (AppUtilities.SecondaryKeyAlert AndAlso AppUtilities.SecondaryFlashCapsLock) Then
            PressKey(Keys.CapsLock)
        End If
        If (AppUtilities.PrimaryKeyAlert AndAlso AppUtilities.PrimaryFlashNumLock) OrElse (AppUtilities.SecondaryKeyAlert AndAlso AppUtilities.SecondaryFlashNumLock) Then
            PressKey(Keys.NumLock)
        End If
        If (AppUtilities.PrimaryKeyAlert AndAlso AppUtilities.PrimaryFlashScrollLock) OrElse (AppUtilities.SecondaryKeyAlert AndAlso AppUtilities.SecondaryFlashScrollLock) Then
            PressKey(Keys.Scroll)
        End If
        If (AppUtilities.PrimaryKeyAlert AndAlso AppUtilities.PrimaryAlertBeep) OrElse (AppUtilities.SecondaryKeyAlert AndAlso AppUtilities.SecondaryAlertBeep) Then
            ' A beep sounds at most once per minute, however often the timer ticks.
            If Now > _nextBeepTime Then
                _nextBeepTime = Now.AddMinutes(1)
                Beep()
            End If
        End If
    End Sub

    Private Sub PressKey(ByVal keyCode As Byte)
        Try
            ' The Keys value is narrowed to a Byte virtual-key code. The first call presses the
            ' key and the second, with the key-up bit also set, releases it, which flips the lock
            ' state once.
            keybd_event(keyCode, &H45, 1, 0)
            keybd_event(keyCode, &H45, 3, 0)
            ' The following calls send key-up events for Shift (&H10) and Alt (&H12).
            keybd_event(&H10, 0, 2, 0)
            keybd_event(&H12, 0, 3, 0)
            keybd_event(&H12, 0, 2, 0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StartKeyTimers()
        ' The interval is reassigned just after Start, so the first report is timed from the
        ' second value: 3 seconds after the coming midnight.
        StatusReportTimer.Interval = 10000
        StatusReportTimer.Enabled = True
        StatusReportTimer.Start()
        StatusReportTimer.Interval = GetMillisecondsUntilMidnight() + 3000
    End Sub

    Private Sub OnIdleTick(ByVal sender As Object, ByVal e As EventArgs)
        ' Each report reschedules the timer for 30 seconds after the next midnight. Fired at
        ' 00:00:03, that is about 86,397,000 + 30,000 ms, so the next report comes at about
        ' 00:00:30 the following night.
        AppUtilities.LastStatusReportTime = Now()
        AppUtilities.ReportSessionStatus()
        StatusReportTimer.Interval = GetMillisecondsUntilMidnight() + 30000
    End Sub

    Public Sub InvokeIdleCheck()
        BeginInvoke(_idleCheckInvoker)
    End Sub

    Private Sub StartIdleTimers()
        ' The timer ticks every 90 seconds.
        IdleTimer.Interval = 90000
        IdleTimer.Enabled = True
        IdleTimer.Start()
    End Sub

    Public Sub InvokeShutdown()
        BeginInvoke(_shutdownInvoker)
    End Sub

    Private Sub RecordLastActivity(ByVal sender As Object, ByVal e As EventArgs)
        _lastActivityTime = Now()
    End Sub

    Private Sub OnShutdownTick(ByVal sender As Object, ByVal e As EventArgs)
        AppUtilities.WriteLog("RESTART CheckVoipConnector timersequence", True, False)
        ' The connector is cleared and the timer is stopped, so each start of ShutdownTimer
        ' produces a single tick.
        AppUtilities.AutomationFactory.VoipConnector.Clear()
        ShutdownTimer.Stop()
        ShutdownTimer.Enabled = False
    End Sub

End Class
