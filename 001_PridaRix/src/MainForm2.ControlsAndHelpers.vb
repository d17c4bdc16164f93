''' <summary>
''' The MainForm2 members that its pieces use.
''' </summary>
Partial NotInheritable Class MainForm2

    Private ReadOnly AutomationTimer, AutoBackupTimer, DailyChecksTimer, HourlyTimer, KeyLockTimer, StatusReportTimer, IdleTimer, ShutdownTimer As New Timer
    Private ReadOnly lblSplashStatus, CallerNameLabel, CallerNumberLabel, CallerLocationLabel, CallerNoteLabel As New Label
    Private ReadOnly dlgOpenFile As New OpenFileDialog
    Private ReadOnly ConnectionMonitor, FaxController, LineMonitor As New LineControl

    Private Sub EnsureDirectoryPath(ByVal path As String)
        IO.Directory.CreateDirectory(path)
    End Sub

    ''' <summary>Keeps a copy of a file of the program's folder next to it.</summary>
    Private Sub BackupFile(ByVal fileName As String)
        Dim source As String = AppUtilities.AppFolder & fileName
        If IO.File.Exists(source) Then IO.File.Copy(source, source & ".bak", True)
    End Sub

    Private Sub RemoveStaleFile(ByVal fileName As String, ByVal staleName As String)
        AppUtilities.DeleteFileSafely(AppUtilities.AppFolder & staleName)
    End Sub

    ''' <summary>The window's phone, fax and voice line controls: the members it uses.</summary>
    Friend NotInheritable Class LineControl
        Friend IsConnected As Boolean
        Friend SilenceDetectionSeconds As Integer
        Friend Function GetErrorMsg(ByVal msgId As Integer) As String
            Return "Error " & msgId
        End Function
        Friend Sub FaxStop()
            IsConnected = False
        End Sub
    End Class

    ''' <summary>Turns call handling off when on and on when off, as the enable and disable keys do.</summary>
    Private Sub ToggleEnabled()
        AppUtilities.CallHandlingDisabled = Not AppUtilities.CallHandlingDisabled
        AppUtilities.BlockingDisabled = AppUtilities.CallHandlingDisabled
        AppUtilities.RunThirdCommand()
        AppUtilities.AlertPending = False
        AppUtilities.AnswerPending = False
    End Sub

    Private Sub ToggleAnswer()
        AppUtilities.AnswerPending = Not AppUtilities.AnswerPending
    End Sub

    Private Sub ReverseLastMatch()
    End Sub

End Class

' The helper modules' members that MainForm2 calls.
Partial Friend Module ConfigGuard
    Friend IsUserEditing As Boolean
    Friend Sub RunAutoBackup()
        IO.File.Copy(AppUtilities.DatabasePath, AppUtilities.BackupNamePrefix & "\" & AppUtilities.BackupNameSuffix & Format(Now, "yyyyMMddHHmm") & ".bak", True)
    End Sub
End Module

Partial Friend Module DateChecker
    ''' <summary>Deletes the backups written before the date; True when any was deleted.</summary>
    Friend Function PurgeRecordsBefore(ByVal purgeDate As Date) As Boolean
        Dim purged As Boolean = False
        For Each backup In New IO.DirectoryInfo(AppUtilities.BackupNamePrefix).GetFiles()
            If backup.LastWriteTime < purgeDate Then backup.Delete() : purged = True
        Next
        Return purged
    End Function
End Module

Partial Friend Module ApplicationHost
    Friend Sub ResetDevice()
        Prepare()
    End Sub
End Module

Partial Friend Module ConfigModule
    Partial Friend NotInheritable Class ConfigReader
        ''' <summary>Clears the program's temporary files: "Ok", or "Error" when that fails.</summary>
        Friend Shared Function RunFileMaintenance(ByVal interactive As Boolean) As String
            Try
                AppUtilities.DeleteAllTempFiles()
                Return "Ok"
            Catch ex As Exception
                Return "Error"
            End Try
        End Function
    End Class
End Module
