Imports System.IO
Imports System.Reflection
Imports System.Threading

Partial Public NotInheritable Class MainForm2
    Inherits System.Windows.Forms.Form

    Private _launchThread As Thread

#Region "Startup Routine"

    ''' <summary>
    ''' Resolves the program and data paths, loads saved preferences and makes sure the database can
    ''' be opened. Only after that does it back up working files and set up logging and the
    ''' recorder. Errors in most steps are caught locally so that later steps still run.
    ''' </summary>
    Private Sub InitializeApplication()
        Try
            ' CodeBase is a file URI, so its path has to be unescaped (for example "%20" becomes a
            ' space) before it can be used as a folder.
            Dim ap_Uri As New UriBuilder(Assembly.GetCallingAssembly.CodeBase())
            Dim ap_Path As String
            ap_Path = System.IO.Path.GetDirectoryName(Uri.UnescapeDataString(ap_Uri.Path))
            AppUtilities.ApplicationPath = ap_Path
        Catch excError As Exception
            AppUtilities.ApplicationPath = Environment.CurrentDirectory
        End Try

        Try
            ' Remove(2) keeps only the first two characters of the application path, for example
            ' "C:" from "C:\Apps\Clerk". A path shorter than that throws, and the drive values are
            ' then left as they were.
            Dim cDrive As String = AppUtilities.ApplicationPath.Remove(2) & StringDecoder.Decode(-98551499)
            AppUtilities.LocalDriveFrom = cDrive
            AppUtilities.LocalDriveTo = cDrive
            AppUtilities.LocalDriveCurrent = cDrive
        Catch excError As Exception
            'NOP
        End Try

        AppUtilities.SetupSettingsPaths()
        Try
            AutomationTimer.Interval = 1000

            ' AppFolder is the base for all of the per-user file names below, so it has to be set
            ' and created before them.
            AppUtilities.AppFolder = System.Environment.GetFolderPath(
                                   Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98561650)
            AppUtilities.LogFilePath = AppUtilities.AppFolder & StringDecoder.Decode(-98561608)
            EnsureDirectoryPath(AppUtilities.AppFolder)
            AppUtilities.BackupNamePrefix = AppUtilities.AppFolder
            AppUtilities.EmailErrorFolder = AppUtilities.AppFolder & StringDecoder.Decode(-98561963)

            Try
                AppUtilities.StartupOption = CBool(GetPreference(StringDecoder.Decode(-98561983), AppUtilities.StartupOption))
                AppUtilities.SetProcessPriority(ProcessPriorityClass.AboveNormal)
                AppUtilities.ProcessIdText = Convert.ToString(Process.GetCurrentProcess().Id)
            Catch ex As Exception
            End Try

            AppUtilities.ErrorProcessingFolder = AppUtilities.AppFolder & StringDecoder.Decode(-98561923)
            AppUtilities.EnhancedLogFile = AppUtilities.AppFolder & StringDecoder.Decode(-98562031)
            AppUtilities.WordFile = AppUtilities.AppFolder & StringDecoder.Decode(-98561987)
            AppUtilities.SecurityImportFile = AppUtilities.AppFolder & StringDecoder.Decode(-98561829)
            AppUtilities.ExportFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98561818)
            AppUtilities.ImportFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98561889)
            AppUtilities.SettingsFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98561910)
            AppUtilities.BackupFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98561882)
            AppUtilities.PrimaryTarget = AppUtilities.AppFolder & StringDecoder.Decode(-98560163)
            AppUtilities.TempFilePath = AppUtilities.AppFolder & StringDecoder.Decode(-98560184)
            AppUtilities.SecondaryTarget = AppUtilities.AppFolder & StringDecoder.Decode(-98560153)
            AppUtilities.UpgradeFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560225)
            AppUtilities.ScreenshotFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560206)
            AppUtilities.ThumbnailFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560214)
            AppUtilities.DraftFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560062)
            AppUtilities.ArchiveFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560006)
            AppUtilities.UpgradeTempFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560110)
            AppUtilities.StatusFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560118)
            AppUtilities.PopWordFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560094)
            AppUtilities.PreviewFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560422)
            AppUtilities.ExportTempFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560398)
            AppUtilities.DumpFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560405)
            AppUtilities.ShortcutFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560509)
            AppUtilities.HelpFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560453)
            AppUtilities.PrimaryLogFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560301)
            AppUtilities.RecentFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560311)
            AppUtilities.LockFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560284)
            AppUtilities.CrashFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560368)
            AppUtilities.InstallationInfoFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560372)
            AppUtilities.ConfigFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560352)
            AppUtilities.StatisticsFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560679)
            AppUtilities.ReportFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560643)
            AppUtilities.SourceFilePath = AppUtilities.AppFolder & StringDecoder.Decode(-98560744)
            AppUtilities.SummaryFileName = AppUtilities.AppFolder & StringDecoder.Decode(-98560710)

            AppUtilities.BaseDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98561650)
            ' A saved preference takes priority over the default AppData location, so the database
            ' may live anywhere the user chose earlier.
            AppUtilities.BaseDirectory = CStr(GetPreference(StringDecoder.Decode(-98560571), AppUtilities.BaseDirectory))
            ' The parts are joined directly and no separator is added here.
            AppUtilities.DatabasePath = AppUtilities.BaseDirectory & AppUtilities.DatabaseFileName
            AppUtilities.ChangedFilePath = AppUtilities.BaseDirectory & AppUtilities.FileFilter
            AppUtilities.BackupNameSuffix = StringDecoder.Decode(-98560527) & AppUtilities.KeepOnlyChars(Environment.MachineName, StringDecoder.Decode(-98560544)) & StringDecoder.Decode(-98504956)

            AppUtilities.SharedFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98560595)
            AppUtilities.SharedFile = AppUtilities.SharedFolder & StringDecoder.Decode(-98560956)
            AppUtilities.DefaultDatabaseFile = AppUtilities.ApplicationPath & StringDecoder.Decode(-98560951)
            AppUtilities.ReportPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98560902)
            AppUtilities.SummaryReportPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98560996)
            ' This replaces the drive values set above from the application path. Left(..., 3)
            ' keeps a root such as "C:\" taken from the current directory.
            AppUtilities.LocalDriveCurrent = Strings.Left(System.Environment.CurrentDirectory, 3)
            AppUtilities.LocalDriveFrom = AppUtilities.LocalDriveCurrent
            AppUtilities.LocalDriveTo = AppUtilities.LocalDriveCurrent

            AppUtilities.Set_Upload_Download_Defaults()

            Try
                AppUtilities.StartDate = DateAndTime.Today
                Try
                    ' If the stored value cannot be read as a date, this falls back to today
                    ' instead of failing startup.
                    AppUtilities.LastRunDate = CDate(GetPreference(StringDecoder.Decode(-98560971), DateAndTime.Today))
                Catch ex As Exception
                    AppUtilities.LastRunDate = DateAndTime.Today
                End Try

                Dim csFlag As Boolean = True
                ' The command line is upper-cased first, so the switch is matched regardless of
                ' the case the user typed.
                Dim csCmd As String = Command.ToString.Trim()
                If csCmd.Length > 0 Then
                    csCmd = csCmd.ToUpper
                    If csCmd.IndexOf(StringDecoder.Decode(-98560992)) > -1 Then
                        csFlag = False
                    End If
                End If
                If csFlag Then
                    ' _launchThread must already have been created here. Otherwise the exception
                    ' lands in the handler below and the last-run date is not saved. Join waits at
                    ' most 5 seconds, and the thread may still be running after the reference is
                    ' dropped.
                    _launchThread.Start()
                    _launchThread.Join(5000)
                    _launchThread = Nothing
                End If

                ' The previous run date is only available between reading it above and this point.
                ' After this it is overwritten with today.
                SetPreference(StringDecoder.Decode(-98560971), DateAndTime.Today, True)
                SavePreferences(String.Empty)
                AppUtilities.LastRunDate = DateAndTime.Today
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try

            Try
                AppUtilities.ScreenSetupEnabled = CBool(GetPreference(StringDecoder.Decode(-98560814), True))
                If AppUtilities.ScreenSetupEnabled Then
                    AppUtilities.DetectPrimaryScreen()
                    Dim screenArea As Rectangle
                    ' A ScreenIndex of 0 selects the first screen. Any other value is treated as
                    ' 1-based.
                    If AppUtilities.ScreenIndex = 0 Then
                        screenArea = AppUtilities.Screens(0).WorkingArea
                    Else
                        screenArea = AppUtilities.Screens(AppUtilities.ScreenIndex - 1).WorkingArea
                    End If
                    Dim screenWidth As Integer = screenArea.Width
                    AppUtilities.SelectFontForScreen(lblSplashStatus.Font)
                    ' The default database is copied only if the configured one cannot be
                    ' accessed. File.Copy does not overwrite, so an existing but locked file makes
                    ' the copy throw, and that is ignored.
                    If Not AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                        EnsureDirectoryPath(AppUtilities.BaseDirectory)
                        Try
                            If AppUtilities.WaitForFileAccess(AppUtilities.DefaultDatabaseFile, 500, 100) Then
                                File.Copy(AppUtilities.DefaultDatabaseFile, AppUtilities.DatabasePath)
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                If Not File.Exists(AppUtilities.SharedFolder & StringDecoder.Decode(-98560822)) Then
                    EnsureDirectoryPath(AppUtilities.SharedFolder)
                    ' The shared file is seeded only when the folder holds no matching files at
                    ' all. The source is the current directory, not the application path.
                    If Directory.GetFiles(AppUtilities.SharedFolder, StringDecoder.Decode(-98560773)).Length = 0 Then
                        File.Copy(System.Environment.CurrentDirectory & StringDecoder.Decode(-98560822), AppUtilities.SharedFolder & StringDecoder.Decode(-98560822))
                    End If
                End If
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try

            AppUtilities.DefaultLabelText = StringDecoder.Decode(-98560785)
            AppUtilities.DefaultStatusText = StringDecoder.Decode(-98560867)
            AppUtilities.DefaultCaptionText = StringDecoder.Decode(-98560889)
            Randomize()
            ' Rnd returns a value from 0 up to just below 1, so the result lies between 0 and
            ' 1,000,000,000.
            Dim csRandom As Integer = CInt(Rnd() * 1000000000)
            AppUtilities.StoredVersion = Trim(csRandom.ToString())
            AppUtilities.LocalDriveFrom = AppUtilities.BaseDirectory
            AppUtilities.LogPrefix = AppUtilities.ApplicationPath
            AppUtilities.InstallFilePath = AppUtilities.LogPrefix & StringDecoder.Decode(-98560834)
            AppUtilities.LocalFilePath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & StringDecoder.Decode(-98560855)
            ' A saved preference replaces the AppFolder default assigned earlier.
            AppUtilities.BackupNamePrefix = CStr(GetPreference(StringDecoder.Decode(-98559116), AppUtilities.BackupNamePrefix))

            ' This waits up to about 30 seconds for the database to appear: 30 tries with a 1
            ' second sleep plus up to 500 ms of access waiting each. Messages are pumped so the
            ' splash screen keeps repainting.
            For csAttempt As Integer = 1 To 30
                Try
                    If File.Exists(AppUtilities.DatabasePath) AndAlso AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                        Exit For
                    End If
                    Thread.Sleep(1000)
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Next

            ' Each check waits up to 15 seconds. The options dialog keeps coming back until the
            ' database is accessible or the user picks a choice that leaves the loop.
            Do While Not AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 15000, 100)
                Dim optionsForm As New HelpOptionsForm
                optionsForm.ShowDialog()
                optionsForm.Dispose()
                Application.DoEvents()
                Try
                    Select Case AppUtilities.SelectedDefaultField
                        ' This choice does nothing, so the loop simply checks access again.
                        Case StringDecoder.Decode(-98517967)
                        Case StringDecoder.Decode(-98517983)
                            With dlgOpenFile
                                .Title = StringDecoder.Decode(-98559122)
                                .Filter = StringDecoder.Decode(-98559224) & AppUtilities.DatabaseFileName
                                .InitialDirectory = AppUtilities.BackupNamePrefix
                                .Multiselect = False
                                If .ShowDialog() = DialogResult.OK Then
                                    ' Base directory and database path both follow the chosen
                                    ' file, and they are saved so the next start opens it
                                    ' directly.
                                    AppUtilities.BaseDirectory = AppUtilities.GetFolderPath(.FileName)
                                    AppUtilities.DatabasePath = .FileName
                                    AppUtilities.RunUpdateSequence()
                                    SetPreference(StringDecoder.Decode(-98560571), AppUtilities.BaseDirectory, True)
                                    SetPreference(StringDecoder.Decode(-98559116), AppUtilities.BackupNamePrefix, True)
                                    SavePreferences(String.Empty)
                                    AppUtilities.DetachCreatedHandler()
                                    AppUtilities.WriteLog(StringDecoder.Decode(-98559011) & .FileName, True, False)
                                End If
                            End With
                        Case StringDecoder.Decode(-98517804)
                            With dlgOpenFile
                                .Title = StringDecoder.Decode(-98558983)
                                .Filter = StringDecoder.Decode(-98559085)
                                .FileName = String.Empty
                                .InitialDirectory = AppUtilities.BackupNamePrefix
                                .Multiselect = False
                                If .ShowDialog() = DialogResult.OK Then
                                    AppUtilities.BackupNamePrefix = AppUtilities.GetFolderPath(.FileName)
                                    Cursor.Current = Cursors.WaitCursor
                                    ' The last 4 characters of the selected name (for example
                                    ' ".bak") are replaced by a different suffix, and that file is
                                    ' copied. For example, "C:\B\data.bak" becomes "C:\B\data"
                                    ' plus the suffix.
                                    Dim restoreFile As String = Strings.Left(.FileName, .FileName.Length - 4) & StringDecoder.Decode(-98559069)
                                    If Not AppUtilities.WaitForFileAccess(.FileName, 500, 100) Then
                                        MsgBox(StringDecoder.Decode(-98559402), MsgBoxStyle.Information, StringDecoder.Decode(-98559476))
                                        DialogResult = DialogResult.None
                                        Exit Select
                                    End If
                                    ' File.Copy does not overwrite. If the database file exists,
                                    ' this throws, the handler below beeps, and the dialog is
                                    ' shown again.
                                    File.Copy(restoreFile, AppUtilities.DatabasePath)
                                    AppUtilities.WriteLog(StringDecoder.Decode(-98559442), True, False)
                                    AppUtilities.RunUpdateSequence()
                                    SetPreference(StringDecoder.Decode(-98559116), AppUtilities.BackupNamePrefix, True)
                                    SavePreferences(String.Empty)
                                End If
                            End With
                        Case StringDecoder.Decode(-98517798)
                            EnsureDirectoryPath(AppUtilities.BaseDirectory)
                            Try
                                If AppUtilities.WaitForFileAccess(AppUtilities.DefaultDatabaseFile, 500, 100) Then
                                    File.Copy(AppUtilities.DefaultDatabaseFile, AppUtilities.DatabasePath)
                                    ' The loop is left right after the copy, without checking
                                    ' access again.
                                    Exit Do
                                End If
                                MsgBox(StringDecoder.Decode(-98559290), MsgBoxStyle.Information, StringDecoder.Decode(-98559257))
                                DialogResult = DialogResult.None
                            Catch ex As Exception
                                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
                                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                            End Try
                        Case StringDecoder.Decode(-98517776)
                            ' The loop is left even though the database may still be inaccessible.
                            Exit Do
                        Case StringDecoder.Decode(-98517787)
                            End
                    End Select
                Catch ex As Exception
                    Beep()
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
            Loop

            Try
                If Not Directory.Exists(AppUtilities.AppFolder) Then
                    EnsureDirectoryPath(AppUtilities.AppFolder)
                End If
                ' Stale files are removed before backups are taken. Everything here shares one
                ' handler, so a failure stops the remaining backups.
                RemoveStaleFile(StringDecoder.Decode(-98559329), StringDecoder.Decode(-98559303))
                RemoveStaleFile(StringDecoder.Decode(-98559680), StringDecoder.Decode(-98559636))
                BackupFile(StringDecoder.Decode(-98559329))
                BackupFile(StringDecoder.Decode(-98559680))
                BackupFile(StringDecoder.Decode(-98559733))
                BackupFile(StringDecoder.Decode(-98559687))
                BackupFile(StringDecoder.Decode(-98559697))
                BackupFile(StringDecoder.Decode(-98559527))
                BackupFile(StringDecoder.Decode(-98559500))
                BackupFile(StringDecoder.Decode(-98559514))
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try

            AppUtilities.AutomationFactory.LogWindow = New LogForm()
            AppUtilities.RunUpdateSequence()
            ' CurDir is the current directory, which can differ from ApplicationPath.
            AppUtilities.WorkingFilePath = CurDir() & StringDecoder.Decode(-98559598)
            AppUtilities.IsStopRequested = False
            ' ColumnTitles is filled for columns 1 to 5 in sets 1 and 2. Index 0 is not used here.
            AppUtilities.ColumnTitles(1, 1) = StringDecoder.Decode(-98559614)
            AppUtilities.ColumnTitles(2, 1) = StringDecoder.Decode(-98559568)
            AppUtilities.ColumnTitles(3, 1) = StringDecoder.Decode(-98559579)
            AppUtilities.ColumnTitles(4, 1) = StringDecoder.Decode(-98559573)
            AppUtilities.ColumnTitles(5, 1) = StringDecoder.Decode(-98559906)
            AppUtilities.ColumnTitles(1, 2) = StringDecoder.Decode(-98559935)
            AppUtilities.ColumnTitles(2, 2) = StringDecoder.Decode(-98559881)
            AppUtilities.ColumnTitles(3, 2) = StringDecoder.Decode(-98559900)
            AppUtilities.ColumnTitles(4, 2) = StringDecoder.Decode(-98559894)
            AppUtilities.ColumnTitles(5, 2) = StringDecoder.Decode(-98559971)
            AppUtilities.PrimaryLabel = StringDecoder.Decode(-98560000)
            AppUtilities.SecondaryLabel = StringDecoder.Decode(-98559949)
            ' Activity and check times start one minute in the past, so the first comparison
            ' already sees a minute elapsed.
            AppUtilities.LastActivityTime = Now.AddMinutes(-1)
            AppUtilities.LastCheckTime = AppUtilities.LastActivityTime
            ' If the variable is unset, its missing value joins as an empty string, so the
            ' relative TempFolder is kept as is.
            AppUtilities.TempFolder = Environment.GetEnvironmentVariable(AppUtilities.TempVariableName) & AppUtilities.TempFolder
            ' Setting this 20 seconds in the past allows a refresh immediately. The cache, by
            ' contrast, expires one minute from now.
            AppUtilities.NextRefreshAllowed = Now.AddSeconds(-20)
            AppUtilities.CacheExpiry = Now.AddMinutes(1)
            AppUtilities.LastActivityTime = Now.AddMinutes(-1)
            LineMonitor.SilenceDetectionSeconds = AppUtilities.SilenceSeconds
            AppUtilities.InitializeRecorder()
            ' The license key is set on whatever GetRecorder returns, so it must come after
            ' SetRecorder.
            AppUtilities.SetRecorder(New WAVEEXCONTROLLib.WaveExCtrl())
            AppUtilities.GetRecorder().AboutLicenseKey = StringDecoder.Decode(-98559747)
        Catch ex As Exception
            ' Any exception that reaches here skips every step after the failing one.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        ' This runs outside the handler, so it runs even after an earlier failure, and its own
        ' exceptions reach the caller.
        AppUtilities.ClientSession.LoadSessionFile()

    End Sub

#End Region

End Class
