''' <summary>
''' The members of AppUtilities that MainForm2 and MainForm3 use, each in the plainest form its
''' uses need.
''' </summary>
Partial Module AppUtilities

    Friend Enum ViewMode
        Active
        Inactive
        Standby
    End Enum

    Friend CurrentViewMode As ViewMode
    Friend AudioStopRequested, AutoBackupEnabled, AutoBackupRunning, AutoBackupSuspended, AutoRestartOnError, BackupCallListEnabled, BackupDue, BackupInProgress, BackupMenusEnabled As Boolean
    Friend DeleteOldBackupsEnabled, FileMaintenanceEnabled, HideOptionalFeature, IncludeAllCalls, IncludeAllLines, IntervalInProgress, IsAlertShown, IsAnswered, IsAutoAnswerEnabled, IsCallActive As Boolean
    Friend IsCallInProgress, IsClosePending, IsClosing, IsEditing, IsElevated, IsFaxReceiving, IsFaxSending, IsFeatureAvailable, IsFirstShownHandled, IsInputLocked, IsLineOpen As Boolean
    Friend IsLookupDone, IsLookupQueued, IsLoopPlayback, IsMenuEnabled, IsMenuLocked, IsOnHold, IsPlayingMessage, IsRecording, IsRecoveryAllowed, IsReloadPending, IsRinging As Boolean
    Friend IsSoundEnabled, IsSoundPlaying, IsSuspended, IsUpdatePending, KeyAlertActive, KeyAlertsEnabled, PurgeOldRecordsEnabled, RecordPurgeDue, SaveRequested, ScheduledBackupEnabled As Boolean
    Friend ScreenSetupEnabled, ShowExtraColumns, ShowViewOption1, ShowViewOption2, ShowViewOption3, StartupOption, SecondaryReady As Boolean
    Friend PrimaryKeyAlert, PrimaryAlertBeep, PrimaryFlashCapsLock, PrimaryFlashNumLock, PrimaryFlashScrollLock As Boolean
    Friend SecondaryKeyAlert, SecondaryAlertBeep, SecondaryFlashCapsLock, SecondaryFlashNumLock, SecondaryFlashScrollLock As Boolean
    Friend CapsLockToggle, NumLockToggle, ScrollLockToggle As Boolean
    Friend ActivationCount, AnswerDelay, AutoBackupMinuteCount, AutoBackupMinutes, BackupIntervalDays, BackupRetentionDays, CallDuration, CallId, PurgeRecordsAfterDays, RingCount, SilenceSeconds As Integer
    Friend ApplicationPath, CachedFilePath, CachedFolderPath, ChangedFilePath, ColorDialogTitle, ColorSelection, ConfigFileName, DatabaseFileName, DefaultCaptionText, DefaultDatabaseFile As String
    Friend DefaultLabelText, DefaultStatusText, EmailErrorFolder, EnhancedLogFile, ErrorProcessingFolder, FileFilter, FileMaintenanceFrequency, InstallFilePath, InstallationInfoFileName As String
    Friend LocalDriveCurrent, LocalDriveFrom, LocalDriveTo, MenusFilePath, PendingTaskText, PopWordFileName, PrimaryLabel, PrimaryTarget, ProcessIdText, ReportFileName, ReportPath As String
    Friend SecondaryLabel, SecondaryTarget, SecurityImportFile, SharedFile, SharedFolder, SourceFilePath, StatisticsFileName, SummaryFileName, SummaryReportPath, TempFilePath As String
    Friend TempFolder, TempVariableName, UpgradeFileName, UpgradeTempFileName, WordFile, WorkingFilePath, CallerName, CallerNumber As String
    Friend NameFilter As String = String.Empty
    Friend NumberFilter As String = String.Empty
    Friend ServiceAccount As String = String.Empty
    Friend ServiceKey As String = String.Empty
    Friend LastActivityTime, LastBackupDate, LastCheckTime, LastFileMaintenanceDate, LastResetTime, LastRunDate, LastStatusReportTime, LastUpdateCheckDate, NextRefreshAllowed, StartDate As Date
    Friend HeaderBackColor, HeaderForeColor, HighlightBackColor, ListBackColor, ListForeColor, NotesBackColor, NotesForeColor, PanelBackColor, SelectedColor As Color
    Friend ColumnTitles(5, 2) As String

    Partial Friend NotInheritable Class ClientSession
        Friend Shared Sub LoadSessionFile()
            Refresh()
        End Sub
        Friend Shared Sub NotifyBackupComplete()
            Refresh()
        End Sub
        Friend Shared Sub Synchronize()
            Refresh()
        End Sub
    End Class

    Partial Friend NotInheritable Class AutomationFactory
        Friend Shared ColorOptionsDialog, CurrentMainForm, LogWindow, PbxPhonesEditor As Form
        Friend Shared ChildWindow, FormRegistry, OptionsWindow, PrimaryWindow, StatusWindow As Object
        Friend Shared ReadOnly VoipConnector As New List(Of Object)
    End Class

    Friend Sub SetProcessPriority(ByVal priority As ProcessPriorityClass)
        Process.GetCurrentProcess().PriorityClass = priority
    End Sub

    Friend Sub SetRecorder(ByVal value As WAVEEXCONTROLLib.WaveExCtrl)
        Recorder = value
    End Sub

    Friend Sub InitializeRecorder()
        IsRecording = False
        IsSoundPlaying = False
    End Sub

    Friend Sub PlayAlert(ByVal count As Integer)
        IsSoundPlaying = True
        For i = 1 To count
            Beep()
        Next
        IsSoundPlaying = False
    End Sub

    Friend Sub StopSound()
        My.Computer.Audio.Stop()
        IsSoundPlaying = False
    End Sub

    Friend Sub HandleIncomingRing()
        IsRinging = True
        WriteLog("Ring " & RingCount, True, False)
    End Sub

    Friend Sub HangUpLine()
        IsPlayingMessage = False
        IsCallInProgress = False
        WriteLog("Hang up", True, False)
    End Sub

    Friend Sub ApplyUpdate()
        RunUpdateCycle()
    End Sub

    Friend Sub ReloadSettings()
        FetchPreferences(gs_upreferences)
    End Sub

    Friend Sub ShowStandbyView()
        If TypeOf AutomationFactory.PrimaryWindow Is Form Then CType(AutomationFactory.PrimaryWindow, Form).Show()
    End Sub

    Friend Sub ReportFailure(ByVal task As String, ByVal detail As String)
        WriteLog(task & " failed " & detail, True, False)
    End Sub

    Friend Sub Set_Upload_Download_Defaults()
        LocalDriveFrom = LocalDriveCurrent
        LocalDriveTo = LocalDriveCurrent
    End Sub

End Module
