Option Strict Off
Option Explicit On

Imports AxAgentObjects
Imports System.Threading
Imports System.Net.Mail
Imports System.IO
Imports System.Configuration.Install
Imports System.Text.Encoding
Imports System.Timers
Imports Microsoft.Win32
Imports System.Management
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.HttpUtility

''' <summary>
''' Never shown as a window. It holds the shared state and handlers for TAPI, the COM port, the
''' session file watcher and call reporting. Its fields are read and written from TAPI events, timer
''' ticks, watcher events and the popup and announce threads.
''' </summary>
Public Class frmMaster
    Public Shared frmMain As Object
    Public Shared frmConfirmExit As Windows.Forms.Form
    Public Shared frmAbout As Windows.Forms.Form
    Public Shared frmSettings As Object
    Public Shared frmPasswordEntry As Windows.Forms.Form
    Public Shared frmDirectoryAddEdit As Windows.Forms.Form
    Public Shared frmSlideDisplay As Object
    Public Shared frmDialOut As Windows.Forms.Form
    Public Shared frmSessionLog As Object
    Public Shared frmViewWindowsLog As Object
    Public Shared frmDirectory As Object
    Public Shared frmHistory As Object

    'Common Variables
    Public Shared gSliderWillStayOpenForThisManySeconds As Integer  'counts down
    Public Shared gCallIsBeingReported As Boolean                   'This instance is reporting this call
    Public Shared gReportFromAnotherSession As Boolean = False      'Report call in sliding window from another session
    ''' <summary>
    ''' Set just before this session creates its ring file, and cleared by the next watcher event.
    ''' </summary>
    Public Shared gIgnorThisRingEvent As Boolean = False            'Ignor because event is due to recall from another session
    Public Shared gIgnorThisCallEvent As Boolean = False            'Ignor because event is due to recall from another session
    ''' <summary>
    ''' Set by RecordCall and ReportCallFromAnotherSession, and cleared by CheckForNewCall after a
    ''' gap of more than 15 seconds between rings.
    ''' </summary>
    Public Shared gCallerIDInfoRetrievedForNewCall As Boolean = False  'Caller ID has all been retrieved
    Public Shared fw As New System.IO.FileSystemWatcher

    'TAPI Variables
    Const TAPI3_EVENTS_OF_INTEREST As Integer = 78  'To recieve incoming call & reject events
    Const Type_of_Modem_Needed As Integer = 8       'for incoming calls
    Private Shared TAPI_Object As TAPI3Lib.ITTAPI    'points to the TAPI object we create in this module
    Private Shared gobjcall As TAPI3Lib.ITBasicCallControl 'Used to control call state
    Private Shared gobjAddress As TAPI3Lib.ITAddress 'Used to control call state
    Private Shared glRegistrationToken As Long      'For use when asking TAPI to (un)Register us (as a sink) for incoming call events
    Private Shared gobjReceivedCallInfo As TAPI3Lib.ITCallInfo             'Set a reference to the CInfo object for this call
    Private Shared gobjMediaControl As TAPI3Lib.ITLegacyCallMediaControl
    ''' <summary>
    ''' Holds indexes 0 to 8, and Find_Devices fills it from index 1.
    ''' </summary>
    Private Shared gDevices(8) As String

    'COM port variables
    Private Shared gCallInfo As TAPI3Lib.ITCallInfo
    Private Shared m_CommPort As New Rs232
    Private Shared m_IsModemFound As Boolean = False
    Private Shared lgBaudRate As Integer = 1200
    Private Shared lgDataBits As Integer = 8
    Private Shared lgBufferSize As Integer = 4096
    Private Shared TimerRunningNow As Boolean = False

    'Threads to be defined
    Public Shared RingThread As New System.Threading.Thread(AddressOf CreateAndDeleteRingFile)
    Public Shared ShowSlidingWindowThread As New System.Threading.Thread(AddressOf RecordCallInSlidingWindow)
    Public Shared AnnounceThread As New System.Threading.Thread(AddressOf AnnounceCall)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Shared WithEvents SystemTimer As System.Timers.Timer

    ''' <summary>
    ''' Application.Run with no form runs the message loop until exit, and the tray icon from
    ''' frmMain is the only interface. gCriticalCount makes the modem shutdown run only on the first
    ''' critical error.
    ''' </summary>
    <STAThread()> _
    Shared Sub Main()
        'Handle when application stops
        AddHandler Application.ApplicationExit, AddressOf OnApplicationExit
        Initialization()        'Initializes the app
        'Start up first form and other objects/ threads
        Try
            Application.Run()
        Catch ex As Exception
            Dim errMsg As String
            Beep()
            Beep()
            errMsg = "PridaRix Failed " & vbCrLf & ex.Message & vbCrLf & "Shutting Down Now."
            MsgBox(errMsg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "PridaRix - Critical Error")

            WriteALogEntry("Error", errMsg, 0)
            gCriticalCount = gCriticalCount + 1
            If gCriticalCount = 1 Then
                If gUseTAPI Then TAPI_Shutdown()
                If gUseComPort Then COMPort_Shutdown()
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' End stops the process at once, including ring, popup and announce threads that would
    ''' otherwise keep it running after the message loop exits.
    ''' </summary>
    Private Shared Sub OnApplicationExit(ByVal sender As Object, ByVal e As EventArgs)
        Application.Exit()
        End
    End Sub
    ''' <summary>
    ''' The order matters. InitVariables sets gThisProcessID and the database folder that
    ''' ConfirmStartup needs for the reveal file. CreateCoreForms builds frmMain and the default
    ''' picture that Splash uses. The watcher starts last, so only a copy that stays running
    ''' listens. Errors are only logged, so start-up goes on past a failed step.
    ''' </summary>
    Private Shared Sub Initialization()
        Try
            InitVariables()                 'Declare variables.
            ConfirmStartup()                'do we run or not
            CreateCoreForms()               'Initialize Forms
            Splash()                        'Handle startup slider (if need be)
            FileWatcher()                   'keeps sessions in sync if > 1 version runnning at the same time
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Shared Sub InitVariables()
        'This sub confirms the initial values of variable.
        Dim iResponse As Integer
        Try
            'encryption initVector & gpassPhrase are necessary.
            gpassPhrase = "<passphrase>"
            ginitVector = "<init-vector>"
            gThisProcessID = System.Convert.ToString(Diagnostics.Process.GetCurrentProcess.Id)

            gPreferencesPathandFileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & "PridaRix\" & "PridaRix.dat"
            ' The value already in gDatabasePathName is the default when no preference is stored.
            gDatabasePathName = GetPreference("Database.Path", gDatabasePathName)
            ' The folder and file name are joined with no separator, so the stored folder must end
            ' in a backslash, or the file name must begin with one.
            gDatabasePathAndFileName = gDatabasePathName & gDatabaseFileName
            gLastPlaceLookedForPicture = gDatabasePathName

            'get location and filename for the help file
            gHelpPathName = Environment.CurrentDirectory
            ' The help file and ring sound paths come from the current directory at start-up,
            ' which depends on how the program was launched.
            gHelpPathAndFileName = gHelpPathName & "\" & gHelpFileName

            'building date file name
            gTempDateFileName = EncryptDecrypt("Encrypt", Environment.GetEnvironmentVariable(EncryptDecrypt("Decrypt", gTemp)) & EncryptDecrypt("Decrypt", gTempDateFileName))

            'Check if the database is present, if not give the opportunity to abort before proceeding
            Dim strConfirmMessage As String
            Dim strConfirmTitle As String
            strConfirmTitle = "PridaRix - database not found."
            strConfirmMessage = "Warning - PridaRix could not access the PridaRix database!" & vbCrLf & vbCrLf & "If the PridaRix database is on a network drive please check that you are connected to that drive." & vbCrLf & vbCrLf & "The database file PridaRix is looking for is:" & vbCrLf & gDatabasePathAndFileName & vbCrLf & vbCrLf & "This location can be changed on the PridaRix - Settings - Database window." & vbCrLf & vbCrLf & "PridaRix can continue to run without its database however the directory and history log will be unavailable and not updated."
            iResponse = 0
            ' Retry checks for the file again, Ignore carries on without the database, and Abort
            ' ends the process.
            Do While Not File.Exists(gDatabasePathAndFileName)
                iResponse = MsgBox(strConfirmMessage, MsgBoxStyle.ApplicationModal + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Exclamation, strConfirmTitle)
                If iResponse = vbAbort Then
                    MsgBox("PridaRix will be stopped.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PridaRix - Alert")
                    End
                End If
                If iResponse = vbIgnore Then Exit Do
            Loop
            Dim strDatabaseVersion As String
            strDatabaseVersion = modCommonFunctions.ConfirmDatabaseVersion()
            ' "Unknown" is the only version value treated as a corrupt database. OK carries on
            ' without it.
            If strDatabaseVersion = "Unknown" Then
                strConfirmTitle = "PridaRix - database not found."
                strConfirmMessage = "Warning - The PridaRix appears corrupt." & vbCrLf & vbCrLf & "PridaRix can continue to run without its database however the directory and history log will be unavailable and not updated." & vbCrLf & vbCrLf & "Click OK to continue or Cancel to halt PridaRix."
                iResponse = MsgBox(strConfirmMessage, MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, strConfirmTitle)
                If iResponse = vbCancel Then
                    MsgBox("PridaRix will be stopped.", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "PridaRix - Alert")
                    End
                End If
            End If


            'Build location and file name for the default winmedia wav file.
            gRingFileName = CurDir() & "\Ring.wav"

            'variables used in receiving incoming calls
            gCallIsBeingReported = False

            'pre-define Hayes Standard compatable caller ID commands
            'These values will be over written with modem specific commands in areas where incoming call VID reports have been disabled
            gPossibleCommands(1, 1) = "+VCID=1"
            ' The first index picks the command form and the second the value sent, 1 or 2,
            ' matching the second try described in SendModemCommand.
            gPossibleCommands(2, 1) = "#CID=1"
            gPossibleCommands(3, 1) = "%CCID=1"
            gPossibleCommands(4, 1) = "#CC1"
            gPossibleCommands(5, 1) = "*ID1"
            gPossibleCommands(1, 2) = "+VCID=2"
            gPossibleCommands(2, 2) = "#CID=2"
            gPossibleCommands(3, 2) = "%CCID=2"
            gPossibleCommands(4, 2) = "#CC2"
            gPossibleCommands(5, 2) = "*ID2"

            'used to stagger rings if ring wait enabled
            gLastRingReceived = Now.AddMinutes(-1)

            ' A major version above 4 means Windows 2000 or later.
            gWindows2000orAbove = Environment.OSVersion.Version.Major > 4

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Private Shared Sub ConfirmStartup()
        'This routine verifies if the program is to start and where. If not, it aborts
        'Was PridaRix run from the command line? If so, did this happen with the words "hide" or "debug" after it?
        Dim candidate As String
        Dim doNotRun As Boolean
        Try
            ' Switches are matched as substrings anywhere on the command line, ignoring case, so
            ' "/hide" and "-Hide" both hide the icon.
            candidate = UCase(Command().ToString())
            If InStr(UCase(candidate), "HIDE") > 0 Then
                gShowIcon = False
            Else
                gShowIcon = True
            End If
            If InStr(UCase(candidate), "DEBUG") > 0 Then
                gDebugMessageBox = True
            Else
                gDebugMessageBox = False
            End If

            ' Cases 1 and 3 end this copy after asking the copy already running in this session to
            ' show its icon. Case 2 lets a different user session run its own copy. Case 4 falls
            ' back to counting processes by name and refuses to start when more than one exists.
            Select Case IsProgramRuningElseWhere()
                Case 0
                    doNotRun = False    'Always run: it is the first instance of PridaRix in this session
                Case 1
                    doNotRun = True     'Do not run: PridaRix is already running in this session
                Case 2
                    doNotRun = False    'Run: PridaRix is already running in a different session
                Case 3
                    doNotRun = True     'Do not run; PridaRix is already running in this session & another session
                Case 4
                    If UBound(Process.GetProcessesByName _
                    (Process.GetCurrentProcess.ProcessName)) > 0 Then
                        Beep()
                        MsgBox("PridaRix is already active" & vbCrLf & "and can not be started a second time.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "PridaRix - Critical Error")
                        End
                    End If

            End Select
            If doNotRun Then
                CreateRevealFile()
                End
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns only the first other copy found with the same process name and session ID. Otherwise
    ''' it returns the literal "Not Found", which matches no process ID in RevealThisVersion.
    ''' </summary>
    Private Shared Function FindProcessIDofOtherPridaRixInThisSession() As String
        Dim MOC As ManagementObject
        Dim objMOS As ManagementObjectSearcher
        Dim strSessionID As String = ""
        Dim strProcessName As String = ""

        objMOS = New ManagementObjectSearcher("SELECT * FROM Win32_Process")

        For Each MOC In objMOS.Get()                                            'Get this processes Session
            If gThisProcessID = MOC("ProcessId").ToString Then
                strSessionID = MOC("SessionId").ToString()
                strProcessName = MOC("Name").ToString()
                Exit For
            End If
        Next

        For Each MOC In objMOS.Get()
            If strProcessName = MOC("Name").ToString Then                      'got another version of this program running
                If gThisProcessID <> MOC("ProcessId").ToString() Then
                    If strSessionID = MOC("SessionId").ToString() Then        'in the same Session
                        Return MOC("ProcessId").ToString()
                    End If
                End If
            End If
        Next

        Return "Not Found"

    End Function
    ''' <summary>
    ''' Writes the process ID of the other copy in this session, or "Not Found", into the reveal
    ''' file. The copy whose ID matches shows its tray icon. The leading space is removed by Trim on
    ''' the reading side.
    ''' </summary>
    Private Shared Sub CreateRevealFile()
        Try
            Dim strFileName As String = gDatabasePathName & gTempRevealFileName

            If File.Exists(strFileName) Then File.Delete(strFileName)           'Delete if already exists

            ' Found before the file is made, so the copy that reads it at once finds the ID in it;
            ' that copy deletes the file once it has read it.
            Dim strOtherProcessID As String = FindProcessIDofOtherPridaRixInThisSession()
            Dim oFileStream As FileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write)
            Dim sw As New StreamWriter(oFileStream)
            sw.Flush()
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.Write(" " & strOtherProcessID & vbCrLf)
            sw.Flush()
            sw.Close()

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try

    End Sub

    Public Shared Sub DeleteRevealFile()
        '// Call Reveal code
        Try
            Dim strFileName As String = gDatabasePathName & gTempRevealFileName
            If File.Exists(strFileName) Then File.Delete(strFileName)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Flags 1 and 2 are combined with Or. Example: another copy in this session gives 1, another
    ''' copy in a different session gives 2, and both together give 1 Or 2 = 3. 4 is returned when
    ''' this process is not in the WMI list or the query fails.
    ''' </summary>
    Private Shared Function IsProgramRuningElseWhere() As Short

        '// Returns
        '// 0 - Program not running elsewhere
        '// 1 - Process is running elsewhere in the same session
        '// 2 - Process is running elsewhere in another session
        '// 3 - Process is running elsewhere in both current and another session
        '// 4 - Error or Unknown

        Try
            ' With only this process under its name, the array has one element and UBound is 0.
            ' The WMI scan below then finds no other copy and leaves the result at 0.
            If UBound(Process.GetProcessesByName _
            (Process.GetCurrentProcess.ProcessName)) = 0 Then IsProgramRuningElseWhere = 0

            Dim MOC As ManagementObject
            Dim objMOS As ManagementObjectSearcher
            Dim strSessionID As String = ""
            Dim strProcessName As String = ""

            objMOS = New ManagementObjectSearcher("SELECT * FROM Win32_Process")

            For Each MOC In objMOS.Get()                                            'Get this processes Session
                If gThisProcessID = MOC("ProcessId").ToString Then
                    strSessionID = MOC("SessionId").ToString()
                    strProcessName = MOC("Name").ToString()
                    Exit For
                End If
            Next

            If strSessionID = "" Then
                IsProgramRuningElseWhere = 4
                Exit Function
            End If

            For Each MOC In objMOS.Get()
                If strProcessName = MOC("Name").ToString Then                      'got another version of this program running
                    If gThisProcessID <> MOC("ProcessId").ToString() Then
                        If strSessionID = MOC("SessionId").ToString() Then        'in the same Session
                            IsProgramRuningElseWhere = IsProgramRuningElseWhere Or 1S   '   then a program is running elsewhere in this session
                        Else
                            IsProgramRuningElseWhere = IsProgramRuningElseWhere Or 2S   '   another program runing elsewhere in another session
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            IsProgramRuningElseWhere = 4
        End Try
    End Function
    ''' <summary>
    ''' frmMain must exist before the default picture is taken from it, and frmSessionLog before
    ''' frmSettings. With no modem selected, neither TAPI nor the COM port is started. TAPI options
    ''' are loaded again after setup so the devices found by Find_Devices can be chosen.
    ''' </summary>
    Private Shared Sub CreateCoreForms()        '//EstablishDefaultPicture()
        Try

            'Create frmMain, so that it generates and shows the sys tray Icon
            frmMain = New frmMain
            gAbsoluteDefaultPicture = frmMain.picturebox1.Image
            gDefaultPicture = gAbsoluteDefaultPicture

            'Create, load and save the settings file
            AutoSave = False
            frmSessionLog = New frmSessionLog                               'Create this next form, as the settings form needs it
            gSessionLog = GetPreference("SessionLog.SessionLog", gSessionLog)              'We do not load the values to the window yet      

            DebugHandler("PridaRix version 2.0.6 is now starting.")
            DebugHandler("Settings stored in " & gPreferencesPathandFileName)
            DebugHandler("Directory and History records stored in " & gDatabasePathAndFileName)

            frmSettings = New frmSettings
            If gUseNoModem Then
                DebugHandler("No modem was selected in settings.")
            Else
                If gUseTAPI Then                                                'Should we start TAPI or Comm Port?
                    SetupForTAPIOperations() 'TAPI start up
                    frmSettings.LoadTAPIOptions() 'do it again to ensure TAPI info is available for people to select from
                Else
                    SetupForCOMPortOperations() 'start COM port operations
                End If  'TAPI/Com Port
            End If
            If gReportStartStop Then WriteALogEntry("Info", "PridaRix started", 1)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Popup settings are swapped for the splash and restored afterwards. RecordCallInSlidingWindow
    ''' blocks here until the splash closes, so the originals come back only then. Finally sets tray
    ''' icon visibility even if the splash fails.
    ''' </summary>
    Private Shared Sub Splash()                 '// show the wellcome splash message  
        Try
            'Handle if /do we show a splash message at start up.
            If gSplash Then
                Dim orgReportSlider As Integer
                Dim orgSliderTrans As Integer
                Dim orgReportMail As Boolean

                orgReportSlider = gReportSliderFrom
                orgSliderTrans = gSliderTransparency
                orgReportMail = gReportCallViaEmail

                gReportSliderFrom = 5
                gSliderTransparency = 10
                gReportCallViaEmail = False

                ' The splash text goes through gDirectoryName, which the popup shows as the
                ' caller's name.
                gDirectoryName = gSplashMessage

                gLastRingReceived = Now
                gSliderWillStayOpenForThisManySeconds = 5
                gPictureToDisplay = gAbsoluteDefaultPicture
                RecordCallInSlidingWindow()

                gReportSliderFrom = orgReportSlider
                gSliderTransparency = orgSliderTrans
                gReportCallViaEmail = orgReportMail
            End If

            'Handle if / do we show Icon on the system tray.
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        Finally
            frmMain.SysTrayIcon.Visible = gShowIcon
        End Try
    End Sub
    '//Following code implements when database changes by another session
    Public Shared Sub FileWatcher()
        ' Only Created events are watched, only in the database folder itself, and only for names
        ' ending in .tmp. The ring, last-call and reveal signal files must therefore be newly
        ' created in that folder, with that ending, for other sessions to see them. When the
        ' database file is missing, no watcher is set up and this session hears nothing from other
        ' sessions.
        If File.Exists(gDatabasePathAndFileName) Then
            Try
                Dim newFw As New System.IO.FileSystemWatcher
                With newFw
                    .Path = gDatabasePathName
                    .IncludeSubdirectories = False
                    .Filter = "*.tmp"
                End With
                AddHandler newFw.Created, AddressOf FileWatcherFileChange
                newFw.EnableRaisingEvents = True
                fw = newFw                                                      'kept where ResetFileWatcher looks for it

            Catch ex As Exception
                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Errors from removing the handler are ignored so the watcher is still recreated.
    ''' </summary>
    Public Shared Sub ResetFileWatcher()
        '// This may not do what is hoped for with AddHandler
        Try
            Try                                                                 '// May need to remove the event handler from this version of the object
                RemoveHandler fw.Created, AddressOf FileWatcherFileChange
            Catch ex As Exception

            End Try
            FileWatcher()                                                       'May need to recreate it to watch the database

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only the interface in use is shut down, and this happens before the stop entry is logged.
    ''' </summary>
    Public Shared Sub Application_ShutDown()
        Try
            If gUseTAPI Then TAPI_Shutdown()
            If gUseComPort Then COMPort_Shutdown()
            If gReportStartStop Then WriteALogEntry("Info", "PridaRix stopped", 2)
            gSessionLog = False
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The skip flag is cleared by the first watcher event that arrives after it is set, whatever
    ''' that event's file name. The watcher raises this handler on a thread-pool thread, so it runs
    ''' alongside TAPI events, timer ticks and the popup and announce threads, and all of them share
    ''' the same global fields.
    ''' </summary>
    Private Shared Sub FileWatcherFileChange(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        If gIgnorThisRingEvent Then
            gIgnorThisRingEvent = False
            Exit Sub
        End If

        If e.Name = gTempRingFileName Then                                      'Has an incoming call ring'd
            ReportRingFromAnotherSession()
        ElseIf e.Name = gTempLastCallFileName Then                              'Lets see if this call is being reported from another session
            ReportCallFromAnotherSession()
        ElseIf e.Name = gTempRevealFileName Then                                'Have been told to change to the active session
            RevealThisVersion()
        End If
    End Sub
    ''' <summary>
    ''' The file may still be locked, or already deleted, when the event arrives. Failed opens are
    ''' retried at once, with no pause, for up to 20 seconds. Only the copy whose process ID is in
    ''' the file acts; every other session reads it and does nothing.
    ''' </summary>
    Private Shared Sub RevealThisVersion()
        '// Call Reveal code
        Try
            Dim strFileName As String = gDatabasePathName & gTempRevealFileName
            Dim oFileStream As FileStream

            Dim endTime As Date = Now.AddSeconds(20)
            Dim strPriorProccessID As String
            While 1 = 1
                Try
                    oFileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)

                    Dim sr As StreamReader = New StreamReader(oFileStream)
                    strPriorProccessID = Trim(sr.ReadLine)
                    sr.Close()


                    If strPriorProccessID = gThisProcessID Then
                        gShowIcon = True                                       'Need to show the icon on the sys tray
                        If CType(frmMain.visible, Boolean) Then
                        Else
                            frmMain.SysTrayIcon.Visible = True
                            gShowIcon = True
                            Beep()
                            Windows.Forms.Application.DoEvents()
                        End If
                        File.Delete(strFileName)
                    End If

                    Exit While                  'File read
                Catch ex As Exception
                    If Now < endTime Then
                        Exit Try
                    Else
                        DebugHandler(ex.TargetSite.Name & "-a" & gFail & ex.Message)
                        Exit While
                    End If
                End Try
            End While

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & "-b" & gFail & ex.Message)
        End Try
    End Sub

    Private Shared WithEvents TAPI_ObjectWithEvents As TAPI3Lib.ITTAPIDispatchEventNotification_Event
    ''' <summary>
    ''' TAPI_Object must exist before devices are listed, and TAPI_Register looks up gTAPIModemName
    ''' among those addresses.
    ''' </summary>
    Public Shared Sub SetupForTAPIOperations()                  'Private
        'Startup TAPI, register for incoming calls
        Try
            TAPI_Initialize()       'EstablishTAPIObjectAndEventHandler() 
            Find_Devices()
            TAPI_Register()         'RegisterTAPIForReceivingCalls() 
            DebugHandler("PridaRix started using TAPI modem: " & frmSettings.cbtapi.text)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Assigning TAPI_Object to the WithEvents field is what connects TAPI_ObjectWithEvents_Event.
    ''' The event filter must include each event type that handler's Select Case expects, or that
    ''' case never runs.
    ''' </summary>
    Public Shared Sub TAPI_Initialize()
        Try
            TAPI_Object = New TAPI3Lib.TAPI         '// Create a new instance of the TAPI Objec
            TAPI_Object.Initialize()                                            'Get TAPI ready to play along         
            TAPI_Object.EventFilter = TAPI3_EVENTS_OF_INTEREST                  'Register (sink) for incoming calls

            TAPI_ObjectWithEvents = TAPI_Object                                 'Part of setting up for events

            DebugHandler("TAPI Initialization successful.")
        Catch ex As Exception
            WriteALogEntry("Error", "Problem with TAPI Initialization.", 200)
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' TAPI collections start at index 1. Only unimdm.tsp devices that accept an owner registration
    ''' are stored, from index 1 upward. Once w reaches gSupportedTAPIModems it stays there, so each
    ''' further device overwrites the last slot and logs error 203 again. A failure while listing
    ''' devices is logged as error 202, and start-up goes on.
    ''' </summary>
    Public Shared Sub Find_Devices()
        'Grabs names of all TAPI supported devices, store only devices that have TAPI drivers
        Try
            Dim Collection_Of_Addresses As TAPI3Lib.ITCollection                'To grab the names of available devices
            Dim w As Integer
            Dim h As Integer
            Try
                Collection_Of_Addresses = TAPI_Object.Addresses        ' Set Collection to list of communications devices
                If Collection_Of_Addresses.Count = 0 Then                       'none found
                    WriteALogEntry("Error", "Could not find any TAPI modems.", 201)
                Else
                    For w = 1 To gSupportedTAPIModems
                        gAvailableTAPIModems(w) = ""                            '//Initiliaze
                    Next w

                    w = 1               'Set default of one
                    For h = 1 To Collection_Of_Addresses.Count
                        If TheDeviceIsAModem(Collection_Of_Addresses, h) Then
                            If TheDeviceCanBeRegistered(Collection_Of_Addresses.Item(h)) Then
                                gDevices(w) = Collection_Of_Addresses.Item(h).AddressName
                                gAvailableTAPIModems(w) = gDevices(w)
                                w = w + 1                                       '//increment devices only if we store its name, 
                                If w > gSupportedTAPIModems Then                '//there is a max size to this collection
                                    w = gSupportedTAPIModems
                                    WriteALogEntry("Error", "Exceeded number of supported TAPI devices. ", 203)
                                End If
                            End If
                        End If
                    Next h 'End of new count TAPI
                End If 'if devices are found

            Catch ex As Exception
                WriteALogEntry("Error", "Problem finding TAPI modems. " & ex.Message, 202)
            End Try
            If gFirstTimeProgramHasRun Then
                If w > 0 Then
                    gTAPIModemName = gDevices(0)            'Set default device
                End If
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' On an exception the result stays False, so an unreadable address is never treated as a
    ''' modem.
    ''' </summary>
    Private Shared Function TheDeviceIsAModem(ByVal Collection_Of_Addresses As TAPI3Lib.ITCollection, ByVal y As Integer) As Boolean
        '//Devices that are modems are all of the same service provider name - unimdm.tsp)
        Try
            Dim WorkingAddress As TAPI3Lib.ITAddress = Collection_Of_Addresses.Item(y)
            If WorkingAddress.ServiceProviderName = "unimdm.tsp" Then TheDeviceIsAModem = True Else TheDeviceIsAModem = False
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' The test registration uses the same owner flag, media mode and privilege as TAPI_Register
    ''' and releases the registration at once. If these values change in one place, they should
    ''' change in the other too, or a listed device may fail to register. Any exception leaves the
    ''' device out.
    ''' </summary>
    Private Shared Function TheDeviceCanBeRegistered(ByVal WorkingAddress As TAPI3Lib.ITAddress) As Boolean
        'There are some devices that have both modem and TAPI drivers, but that are not modems.
        Try
            Dim lTest As Long
            Dim bMonitor As Boolean = False
            Dim bOwner As Boolean = True
            Dim dwMediaModes As Long = 8        'Hard coded to correlate with gPaMediaType(0)
            Dim dwPrivilege As Long = 1
            lTest = TAPI_Object.RegisterCallNotifications(WorkingAddress, bMonitor, bOwner, dwMediaModes, dwPrivilege)
            TAPI_Object.UnregisterNotifications(lTest)
            TheDeviceCanBeRegistered = True
        Catch ex As Exception
            TheDeviceCanBeRegistered = False
        End Try

    End Function
    ''' <summary>
    ''' Unregistering first stops repeated calls, after every call state event and every hang-up,
    ''' from stacking registrations. A token of 0 means none is held. On a first run, the first
    ''' address becomes the selected modem. If no address name matches, h is one past Count when the
    ''' loop ends, and a failed assignment below logs error 204.
    ''' </summary>
    Public Shared Sub TAPI_Register()
        Try
            Dim Collection_Of_Addresses As TAPI3Lib.ITCollection                'To grab the names of available devices

            'Unregister if already registered
            Try
                If glRegistrationToken <> 0 Then
                    TAPI_Object.UnregisterNotifications(glRegistrationToken)    'Then stop monitor of previous modem
                    glRegistrationToken = 0
                End If
            Catch

            End Try

            Collection_Of_Addresses = TAPI_Object.Addresses        ' Set Collection to list of communications devices
            If gFirstTimeProgramHasRun Then
                gTAPIModemName = Collection_Of_Addresses.Item(1).AddressName        'Set first available device as the default
            End If

            Dim bFound As Boolean = False
            Dim h As Integer
            For h = 1 To Collection_Of_Addresses.Count
                If Collection_Of_Addresses.Item(h).AddressName = gTAPIModemName Then
                    bFound = True                                               '   then stop looking
                    Exit For
                End If
            Next h
            Try
                gobjAddress = Collection_Of_Addresses.Item(h)                   'Address set to state it in TAPI, State it to receive calls on selected device
            Catch
                WriteALogEntry("Error", "Problem with assignmet of TAPI collection of addresses", 204)
            End Try
            Try                                                                 '//TAPI registration
                Dim bMonitor As Boolean = False
                Dim bOwner As Boolean = True
                Dim dwMediaModes As Long = 8                                   'Hard coded to correlate with gPaMediaType(0)
                Dim dwPrivilege As Long = 1
                glRegistrationToken = TAPI_Object.RegisterCallNotifications(gobjAddress, bMonitor, bOwner, dwMediaModes, dwPrivilege)
                gModemWorks = True
            Catch
                gModemWorks = False
                WriteALogEntry("Error", "Registering for receiving calls through TAPI failed." & vbCrLf & "Two possible causes are:" & vbCrLf & "   1. Another program is using your modem and PridaRix and that program are unable to share the modem." & vbCrLf & "   2. Your modem does not fully support TAPI communications.", 205)
            End Try
            'Report status - earlier end session
            If gFirstTimeProgramHasRun Then
                Exit Sub
            End If

            If bFound Then
                If gModemWorks Then
                Else
                    DebugHandler("The modem identified in your settings (" & gTAPIModemName & ") could not be registered." & vbCrLf & "Another may currently be using it." & vbCrLf & "If another program is using it, then you will have to either:" & vbCrLf & "Exit that other program, or if possible," & vbCrLf & "select another modem in your settings.")
                End If
            Else
                DebugHandler("The modem identified in your settings was not found.")
            End If

            If bFound And gModemWorks Then DebugHandler("Started TAPI Monitoring.")

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ProcessRing is called before caller ID is read, so the ring is handled even when no caller
    ''' ID is available yet. Caller ID that arrives later comes through TE_CALLINFOCHANGE.
    ''' </summary>
    Private Shared Sub TAPI_ObjectWithEvents_Event(ByVal TapiEvent As TAPI3Lib.TAPI_EVENT, ByVal pEvent As Object) Handles TAPI_ObjectWithEvents.Event
        'When an incomming call is detected all incomming calls go here to determine what to do.
        '// This event handler only handles the inbound ring detection.
        Dim oCallInfo As TAPI3Lib.ITCallInfo
        Try
            Dim TEC As TAPI3Lib.TAPI_EVENT = TapiEvent
            Select Case TEC
                Case TAPI3Lib.TAPI_EVENT.TE_CALLNOTIFICATION                    'Address object event notifications     
                    DebugHandler(gAllDashes)
                    DebugHandler("Call Notification Event.")
                    ProcessRing()
                    With CType(pEvent, TAPI3Lib.ITCallNotificationEvent)
                        oCallInfo = .Call
                        ' Kept so AutoHangup can answer and drop this same call.
                        gobjReceivedCallInfo = oCallInfo                        '// Create a reference to this commObjects Call Info object.
                        GetCallerID(oCallInfo)
                        oCallInfo = Nothing                                     '// We seem to have to explicity set the object to nothing here. Probably because TAPI goes off accidently
                    End With
                Case TAPI3Lib.TAPI_EVENT.TE_CALLSTATE                           'Call object event notifications
                    With CType(pEvent, TAPI3Lib.ITCallStateEvent)
                        Select Case .Cause
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_BADADDRESS
                                DebugHandler("Call State Event: Disconnect Bad Adrress.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_BUSY
                                DebugHandler("Call State Event: Disconnect Busy.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_CANCELLED
                                DebugHandler("Call State Event: Disconnect Cancelled.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_FAILED
                                DebugHandler("Call State Event: Disconnect Failed.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_NOANSWER
                                DebugHandler("Call State Event: Disconnect No Answer.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_NORMAL
                                DebugHandler("Call State Event: Disconnect Normal.")
                                gSliderWillStayOpenForThisManySeconds = 0
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_REJECTED
                                DebugHandler("Call State Event: Disconnect Rejected.")
                            Case TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_NONE
                                DebugHandler("Call State Event: None.")
                        End Select
                        If .Cause <> TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_NONE Then TAPI_Register() '//After a call the inbound notifications are often interrupted
                    End With
                Case TAPI3Lib.TAPI_EVENT.TE_CALLINFOCHANGE                      'Call object event notifications
                    With CType(pEvent, TAPI3Lib.ITCallInfoChangeEvent)
                        If .Cause = TAPI3Lib.CALLINFOCHANGE_CAUSE.CIC_CALLERID Then
                            DebugHandler("Call Info Change Event, for Caller ID.")
                            ProcessRing()
                            oCallInfo = .Call
                            GetCallerID(oCallInfo)
                            oCallInfo = Nothing                                 '// We seem to have to explicity set the object to nothing here. Probably because TAPI goes off accidently
                        Else
                            DebugHandler("Call Info Change Event, but not for Caller ID.")
                        End If
                    End With

                Case TAPI3Lib.TAPI_EVENT.TE_ADDRESS                              'Address object event notifications
                    With CType(pEvent, TAPI3Lib.ITAddressEvent)
                        ' Compares the enum member name as text, so this depends on the interop
                        ' name AE_RINGING.
                        If .Event.ToString = "AE_RINGING" Then
                            ProcessRing()
                        End If
                    End With
                Case Else                                                       'have never seen any other event arrive yet
                    DebugHandler("Unknown Event - no action taken.")
            End Select

            pEvent = Nothing                                                    'release event object so that we are ready to accept another event without necessarily deallocating the event object.
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The name is trimmed but the number is not. If both are missing, nothing is recorded. If only
    ''' one is missing, it becomes "Unknown", so RecordCall looks up "Unknown" in the directory. A
    ''' read that throws means that item has not arrived yet, and a later CIC_CALLERID event tries
    ''' again.
    ''' </summary>
    Public Shared Sub GetCallerID(ByRef oCallInfo As TAPI3Lib.ITCallInfo)
        'An incoming call has been detected. Now get confirm the required caller ID information.
        Try
            'Check if already got the caller ID. Some stacks will fire the event twice
            If gCallIsBeingReported Then
                DebugHandler("GetCallerID: Call showing as already reported, it will not be report again.")
                Exit Sub
            End If
            gCallInfo = oCallInfo

            '//Gets the calling party's name    gCallInfo is a global object, hence can be picked up via other subs
            Try
                gCallerIDName = Trim(gCallInfo.CallInfoString(TAPI3Lib.CALLINFO_STRING.CIS_CALLERIDNAME)) '//readonly - have some callerIDs report the name as a string of spaces - these are trimmed
                DebugHandler("CallerID Name: " & gCallerIDName)
            Catch caller_ID_name_error As Exception                     'Can throw return throws an error but at this point call is still being reported
                gCallerIDName = ""
                DebugHandler("GetCallerID: CallerID Name not yet sent.")
            End Try
            'Gets the calling party's number
            Try
                gCallerIDNumber = gCallInfo.CallInfoString(TAPI3Lib.CALLINFO_STRING.CIS_CALLERIDNUMBER)    'readonly
                DebugHandler("CallerID Number: " & gCallerIDNumber)
            Catch caller_ID_number_error As Exception                   'Error will occure, but not yet (this second)
                gCallerIDNumber = ""
                DebugHandler("GetCallerID: CallerID Number not yet sent.")
            End Try

            If gCallerIDName = "" Then
                If gCallerIDNumber = "" Then
                    DebugHandler("There is nothing to report.")
                    Exit Sub
                End If
            End If

            'The CallerIDNumber should show something, so as not to be confused with a Ring Only
            If gCallerIDNumber = "" Then gCallerIDNumber = "Unknown"
            If gCallerIDName = "" Then gCallerIDName = "Unknown"
            Try
                RecordCall()
            Catch ex As Exception
                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            End Try

            Exit Sub
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' "Hangup" is a command word, not a number. After dropping the call, TAPI is torn down and
    ''' rebuilt in the same order as start-up so incoming-call notifications resume. Outgoing calls
    ''' use the address chosen in TAPI_Register, and gobjcall stays the current call for the next
    ''' "Hangup".
    ''' </summary>
    Public Shared Sub MakeATAPICall(ByVal PhoneNumber As String)
        Try
            If PhoneNumber = "Hangup" Then
                Try
                    gobjcall.Disconnect(TAPI3Lib.DISCONNECT_CODE.DC_NORMAL)
                    TAPI_Shutdown()
                    TAPI_Initialize()
                    Find_Devices()
                    TAPI_Register()
                Catch ex As Exception
                    DebugHandler("Problem with TAPI Re-initialization" & ex.Message)
                End Try
            Else
                Try
                    gobjcall = gobjAddress.CreateCall(PhoneNumber, 0, 0)         'Make a call, Set a call info object to a new outgoing call
                    gobjcall.Connect(False)                                      'Make the call
                Catch ex As Exception
                    DebugHandler("Problem with MakeATAPICall " & ex.Message)
                End Try
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After Shutdown no events arrive until TAPI_Initialize and TAPI_Register run again.
    ''' </summary>
    Public Shared Sub TAPI_Shutdown()
        Try
            TAPI_Object.Shutdown()                                             'First disconnect from TAPI, prevents any further events
            DebugHandler("TAPI monitoring stopped; TAPI Shutdown.")
        Catch ex As Exception
            WriteALogEntry("Error", "Problem with TAPI Shutdown", 206)
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Shared WithEvents tmrRead As New System.Timers.Timer
    ''' <summary>
    ''' The port must be open before the timer starts reading and before the caller ID command is
    ''' sent.
    ''' </summary>
    Public Shared Sub SetupForCOMPortOperations()               'Private
        'Open port, set to listen
        Try
            OpenPort()
            SetPortListening("On")
            SendModemCommand(gATCommand)
            DebugHandler("PridaRix started using COM Port modem: " & gCOMPortModemName)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' 1200 baud, 8 data bits, no parity, 1 stop bit and a 4096-byte buffer.
    ''' </summary>
    Public Shared Sub OpenPort()
        Try
            m_CommPort.Open(gCOMPort, lgBaudRate, lgDataBits, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, lgBufferSize)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Any value other than "On" stops listening. When on, the port is checked every 350 ms.
    ''' </summary>
    Public Shared Sub SetPortListening(ByVal Command As String)
        'Set the port to listen
        Try
            If Command = "On" Then
                If CType(frmMain, Form).Handle <> IntPtr.Zero Then tmrRead.SynchronizingObject = frmMain ' ticks on the window thread (its handle made here): Mono's X11 driver hangs on window calls from other threads
                tmrRead.Interval = 350
                tmrRead.AutoReset = True
                tmrRead.Enabled = True              'Checks for a change to the enable setting in the Elapsed event-handling method
                tmrRead.Start()
            Else
                tmrRead.Stop()                      'Halt reading the com port
                tmrRead.Enabled = False             'Checks for a change to the enable setting in the Elapsed event-handling method
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The leading "AT" is removed whatever its letter case, and "AT " is always put back, so every
    ''' command goes out with exactly one AT prefix and a trailing CR. Example: "ath" becomes "h"
    ''' and is sent as "AT h" plus CR, and "+VCID=1" is sent as "AT +VCID=1" plus CR. Empty input
    ''' sends nothing. Each call blocks for one second after writing.
    ''' </summary>
    Public Shared Sub SendModemCommand(ByVal ATUserCommand As String)
        'The ATUserCommand can come in two forms
        'Form 1 - AT commandString - it is supposed to be of this form but for a while was not
        'Form 2 - that the AT is missing and hence only the commandString is at the outset

        'The only command strings called for by the app at present are:
        '(a) +VCID=value ;query modem to turn on caller ID and send caller id to the app
        '       if modem does not accept value as 1 then it can be set to 2
        '       if not one of these makes it work then we are in trouble
        '(b) A  ;query modem in a more general way
        '(c) H   ;to hangup on the caller
        '(d) Other commands for auto dialling ....

        Try
            If ATUserCommand = "" Then Exit Sub

            'Check if the modem doesn't lead with AT, if so add it on - note that most modems do not care if AT is omitted or not, and
            'that commands like "AT H" work just the same as their command string counterparts like "H" work fine for modems like Zoom USB.
            If UCase(Microsoft.VisualBasic.Left(ATUserCommand, 2)) = "AT" Then                 'check if this is a command string lacking the AT
                ATUserCommand = Microsoft.VisualBasic.Right(ATUserCommand, (Len(ATUserCommand) - 2))
            Else
            End If

            'Ensures the the command string ends with a carriage return
            If (Microsoft.VisualBasic.Right(ATUserCommand, 1) = vbCr) Then                        'Check that the command string ends with a cr
            Else
                ATUserCommand = ATUserCommand & vbCr
            End If

            DebugHandler("Sending command to modem: " & "AT " & ATUserCommand)

            Try
                m_CommPort.Write(ASCII.GetBytes("AT " & ATUserCommand))      'send it . ASCII.GetBytes returns a byte array, which is what needs to be sent to the rs232 object
            Catch ex As Exception
                DebugHandler("Unable to communicate with Modem." & vbCrLf & ex.Message)
            End Try

            WaitxSeconds(1)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on thread-pool threads, so ticks can overlap. An
    ''' overlapping tick finds TimerRunningNow set, stops the timer and leaves, and the running tick
    ''' restarts the timer when it is done. Read errors are swallowed, and whatever was gathered
    ''' before the error is still handled.
    ''' </summary>
    Private Shared Sub Listen(ByVal source As Object, ByVal e As ElapsedEventArgs) Handles tmrRead.Elapsed
        'Listen for a respone from the modem
        Try
            If TimerRunningNow Then
                tmrRead.Stop()
                Exit Sub
            End If
            TimerRunningNow = True

            Dim strAllNewData As String = ""
            Try
                Do Until m_CommPort.Read(1) = -1                                'Read data on the input stream while there is still some data there
                    strAllNewData &= Chr(m_CommPort.InputStream(0))             'Keep the character that the test above read.
                    Do While m_CommPort.Read(1) <> -1                           'Check whether the input stream is still appending information.
                        strAllNewData &= Chr(m_CommPort.InputStream(0))         'Add each input stream character.
                    Loop                                                        'If so, wait a while then read it again.
                    ' After input stops, a 400 ms pause lets the rest of a split message arrive,
                    ' so one caller ID block is handled as one string.
                    System.Threading.Thread.Sleep(400)
                Loop
            Catch ex As Exception
            End Try

            If strAllNewData = "" Then                                          'Responce ends here if the check did not run the loop even once 
            Else
                HandleFullResponse(strAllNewData)
            End If

            TimerRunningNow = False
            tmrRead.Start()                                                     'Start listening again

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' CR and LF each become one separator, so a CRLF pair yields an empty piece, which
    ''' HandleResponse skips. Example: "RING" CRLF CRLF "NMBR=5550100" CRLF splits into "RING", "",
    ''' "", "", "NMBR=5550100", "", "". At most 50 pieces are handled. Reading past the end of the
    ''' array throws, and that ends the loop.
    ''' </summary>
    Private Shared Sub HandleFullResponse(ByVal FullResponse As String)
        'handles the full response in the arrived at by adding stray pieces together as they arrive and wait for a longer time than the front timer
        'Deal with the full response
        Dim arrResponses() As String
        Dim x As Integer
        Try
            x = 0                                                               'Start with the first phrase in line       
            FullResponse = Replace(FullResponse, vbCr, Chr(255))                'Chr(255) is never expected to be inthe input stream
            FullResponse = Replace(FullResponse, vbLf, Chr(255))                'Chr(255) is never expected to be inthe input stream
            arrResponses = FullResponse.Split(Chr(255))                         '//Break it into responses
            Do Until x >= 50
                Try
                    If arrResponses(x) = Chr(255) Then                          '//weve come to the end
                    Else
                        HandleResponse(arrResponses(x))                         '//decode the response
                    End If
                    x = x + 1
                Catch
                    '//End of the array, time to exit this loop
                    x = 51
                End Try
            Loop
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first match wins: OK or ERROR, RING, lines under 5
    ''' characters, user name and number tags, built-in NAME and NMBR forms, date and time
    ''' (ignored), the user message tag, hex text starting 04 or 80, then raw data whose first
    ''' character code is 4 or 128. User tags are tried before the built-in forms. Example: "NMBR =
    ''' 5550100" fails the 5-character test and matches "NMBR =", giving number "5550100".
    ''' </summary>
    Private Shared Sub HandleResponse(ByVal Response As String)
        'Handle a single response line from the modem and send to the COMPortModemName start name on the response line
        'Responses are times when a CID block comes through and when other return codes are sent by the modem (OK, ERROR etc
        'It is also possible that messages will be sent by the modem that are meant for routing to other programs like terminal.exe
        '       as happens when AT+GMR is sent
        Dim CIDRecord As CallerIDRecord
        Dim CIDRecordType As String
        Try
            If Response = "" Then Exit Sub
            DebugHandler(Response)

            'respond to return codes  [to be added to as needed, the purpose is to determine if the modem was responsive to command operations
            If UCase(Response) = "OK" Or UCase(Response) = "ERROR" Then
                ' Only OK and ERROR are stored, so gModemResponse tells whether the last command
                ' was accepted.
                gModemResponse = UCase(Response)
                Exit Sub
            End If

            If UCase(Response) = "RING" Then
                'respond to RING, more general stage displaying response on the screen
                ProcessRing()
                Exit Sub
            End If

            ' Fewer than 5 characters cannot hold "NAME=" or "NMBR=" plus a value.
            If Len(Response) < 5 Then
                'get rid of identity length responses for now, until we sort them out
                Exit Sub
            End If

            If Len(gModemTagName) > 0 Then                                      '//setting is present in the settings form
                If Len(gModemTagName) < Len(Response) Then
                    If Microsoft.VisualBasic.Left(UCase(Response), Len(gModemTagName)) = UCase(gModemTagName) Then    'the ID for the start name of call is same as that set by the user on the settings form
                        gCallerIDName = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - Len(gModemTagName)))
                        DecideToRecordCall()
                        Exit Sub
                    End If
                End If
            End If
            If Len(gModemTagNumber) > 0 Then
                If Len(gModemTagName) < Len(Response) Then
                    If Microsoft.VisualBasic.Left(UCase(Response), Len(gModemTagNumber)) = UCase(gModemTagNumber) Then    'the ID for the start of number is same as that set by the user on the settings form
                        gCallerIDNumber = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - Len(gModemTagNumber)))
                        DecideToRecordCall()
                        Exit Sub
                    End If
                End If
            End If

            Dim Response_Left_5 As String
            Dim Response_Left_6 As String
            Response_Left_5 = Microsoft.VisualBasic.Left$(UCase(Response), 5)
            Response_Left_6 = Microsoft.VisualBasic.Left$(UCase(Response), 6)

            If Response_Left_5 = "NAME=" Then
                gCallerIDName = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - 5))
                DecideToRecordCall()
                Exit Sub
            End If

            If Response_Left_6 = "NAME =" Then
                gCallerIDName = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - 6))
                DecideToRecordCall()
                Exit Sub
            End If

            If Response_Left_5 = "NUMB=" Or Response_Left_5 = "NMBR=" Then             'happens on US Robotics
                gCallerIDNumber = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - 5))
                DecideToRecordCall()
                Exit Sub
            End If
            If Response_Left_6 = "NUMB =" Or Response_Left_6 = "NMBR =" Then           'happens on US Robotics
                gCallerIDNumber = Trim(Microsoft.VisualBasic.Right(Response, Len(Response) - 6))
                DecideToRecordCall()
                Exit Sub
            End If

            If Response_Left_5 = "DATE=" Or Response_Left_6 = "DATE =" Then            'not used
                'We currently do not use DateAndTime information from these Inputs
                Exit Sub
            End If
            If Len(gModemTagDate) > 0 Then                                      '//setting is present in the settings form
                If Len(gModemTagName) < Len(Response) Then
                    If Microsoft.VisualBasic.Left(UCase(Response), Len(gModemTagDate)) = UCase(gModemTagDate) Then    'the ID for the date info is same as that set by the user on the settings form
                        'We currently do not use DateAndTime information from these Inputs
                        Exit Sub
                    End If
                End If
            End If

            If Response_Left_5 = "TIME=" Or Response_Left_6 = "TIME =" Then            'not used
                'We currently do not use DateAndTime information from these Inputs
                Exit Sub
            End If
            If Len(gModemTagTime) > 0 Then                                      '//setting is present in the settings form
                If Len(gModemTagName) < Len(Response) Then
                    If Microsoft.VisualBasic.Left(UCase(Response), Len(gModemTagTime)) = UCase(gModemTagTime) Then    'the ID for the time info is same as that set by the user on the settings form
                        'We currently do not use DateAndTime information from these Inputs
                        Exit Sub
                    End If
                End If
            End If

            If Len(gModemTagMessage) > 0 Then                                   '//setting is present in the settings form
                If Len(gModemTagMessage) < Len(Response) Then
                    If Microsoft.VisualBasic.Left(UCase(Response), Len(gModemTagMessage)) = UCase(gModemTagMessage) Then  'the ID for the message delivered by the modem is same as that set by the user on the settings form
                        ConvertFromUnformatedString(Response, CIDRecord)    'for Zoom USB device, decodes incorrectly as the +VID field only delivers every other character
                        Exit Sub
                    End If
                End If
            End If

            'For some modems, the response isn't preceded by a modem prefixed string. Instead the messages are sent on
            'directly with no prefix as if the modem is in raw message send mode. In TMI modem mode 4 modems delviver
            'messages with 04 prepended to them. Modes 2 and 3  in some modems are said to deliver messages with 80.
            If Microsoft.VisualBasic.Left$(Response, 2) = "04" Or Microsoft.VisualBasic.Left$(Response, 2) = "80" Then      'if the first two characters are 04 or 80
                ConvertFromUnformatedString(Response, CIDRecord)            'find out how much is stream and deliver it to callerid procesing code
                Exit Sub
            End If

            'If the messsage doesn't start with either of the above 2 cases then it would occur if there is no lead leader data before the message
            CIDRecordType = Microsoft.VisualBasic.Left$(Response, 1)    'relate this to ASCII value 4 / 128
            If Asc(CIDRecordType) = 4 Or Asc(CIDRecordType) = 128 Then
                ConvertFromUnformatedString(Response, CIDRecord)     'find out how much is stream and deliver it to callerid procesing code
                Exit Sub
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A call is recorded when both number and name are present, or when a number is present and no
    ''' name tag is configured. A name alone waits for the number line. Both values are cleared
    ''' after recording so the next call starts empty.
    ''' </summary>
    Private Shared Sub DecideToRecordCall()
        If gCallerIDNumber <> "" Then
            If gCallerIDName <> "" Then                                         'If we have both number and name
                RecordCall()
                gCallerIDName = ""                                              'then clear both optional and permanent callerid name and number information and exit
                gCallerIDNumber = ""
                Exit Sub
            End If
        End If
        'if number is present but other identifiers not - then use a one line wait as the other half will come
        If gCallerIDNumber <> "" Then
            If gModemTagName = "" Then
                RecordCall()
                gCallerIDName = ""                                              'then clear both optional and permanent callerid name and number information and exit
                gCallerIDNumber = ""
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the message tag when the line starts with it; a line with no tag (the 04 and 80
    ''' cases) is decoded whole. A call is recorded only when the decoded character count
    ''' is under 20.
    ''' </summary>
    Private Shared Sub ConvertFromUnformatedString(ByVal response As String, ByRef aCallerIDRecord As CallerIDRecord)
        'Called when a caller ID stream unidentified as to its lead in string. The lead inn strings here are 04 and 80 for demodulation modes 4,3,2 and
        'a return received by the spoken code of Len(response)-Len(gStream1Identifier) wich itself is typically AT+VID, depending on the exact modem used.
        Dim CallerIDRecord_RecordCharacterCount As Integer = 0
        Dim CallerIDRecord_RecordType As String = ""
        Try
            Dim sRecord As String
            sRecord = Trim(Microsoft.VisualBasic.Right(response, Len(response) - Len(gModemTagMessage)))
            If UCase(Microsoft.VisualBasic.Left(response, Len(gModemTagMessage))) <> UCase(gModemTagMessage) Then sRecord = Trim(response)
            EnsureInputStreamIsInHex(sRecord)
            DecodeCallerIDString(sRecord, aCallerIDRecord, CallerIDRecord_RecordCharacterCount, CallerIDRecord_RecordType)

            If CallerIDRecord_RecordCharacterCount < 20 Then
                gCallerIDName = aCallerIDRecord.CallerName                      'Ensure caller name stored in this record is transferred to the global variable
                gCallerIDNumber = aCallerIDRecord.CallerNumber                  'Ensure caller number stored in this record is transferred to the global variable
                RecordCall()
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The timer stops before the port closes, so no tick reads from a closed port.
    ''' </summary>
    Public Shared Sub COMPort_Shutdown()
        Try
            SetPortListening("Off")             'Turn off listening, prevents any further responses
            ClosePort()                         'Then close the port in operation
            DebugHandler("COM Port monitoring stopped; COM Port Shutdown.")
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    Public Shared Sub ClosePort()
        Try
            m_CommPort.Close()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A ring more than 15 seconds after the previous one starts a new call and clears the
    ''' caller-ID-retrieved flag. Rings closer together belong to the same call. Example: rings at
    ''' 0, 6 and 12 seconds are one call, and a ring at 40 seconds starts another. gLastRingReceived
    ''' starts one minute in the past, so the first ring after start-up always counts as a new call.
    ''' </summary>
    Private Shared Sub CheckForNewCall()
        'If tired of ringing we will reset the flag and unless info comes whents again in 15 seconds, call forget it.
        If gLastRingReceived.AddSeconds(15) < Now Then gCallerIDInfoRetrievedForNewCall = False
        gLastRingReceived = Now
        Exit Sub
    End Sub

    ''' <summary>
    ''' Called for TAPI rings and COM port rings alike. Suppression checks run in order: ring
    ''' disabled, waiting for caller ID, blocked caller, popup closed. The popup countdown is reset
    ''' on every ring, even suppressed ones. When gRing is off, CheckForNewCall is skipped, so the
    ''' 15-second call window is not refreshed. The ring file thread starts only when the sound
    ''' plays, so other sessions hear only the rings this one plays. All errors are ignored
    ''' silently.
    ''' </summary>
    Public Shared Sub ProcessRing()
        'Determine if local computer is ring, only then start the ring WAV file.
        'if PC's sound blaster is used, then the beep code is also played. If ring flag is set
        Try
            gSliderWillStayOpenForThisManySeconds = gDefaultNumberOfSecondsSliderWillStayOpen

            If gRing Then
                CheckForNewCall()
            Else
                DebugHandler("Ring Surpressed - enable ring setting disabled in settings.")
                Exit Sub                        'ignor other ringing before the 15 seconds for 1 call finishes   
            End If

            If gRingWait And Not gCallerIDInfoRetrievedForNewCall Then 'If Ring Wait in settings is enabled and we have not yet retrieved the CallerID information then 
                DebugHandler("Ring Surpressed - awaiting Caller ID information.")
                Exit Sub
            End If

            'Ring surpressed if blocked call setting
            If gCallBlocking And gCallBlockingSurpressRing And gCallerIDInfoRetrievedForNewCall And gBlockThisCall Then
                DebugHandler("Ring Surpressed - call blocked.")
                Exit Sub
            End If

            'Ring surpressed if sliding window has been closed
            If gCallerIDInfoRetrievedForNewCall Then                            'checks if we already have the caller ID - we avoid repeated ringing
                If gReportSlider = True Then
                    If gSliderStatus = "Closed" Then
                        If gCallBlocking And gCallBlockingSurpressDisplay And gBlockThisCall Then
                            'If settings dictate to show a blocked call in this state
                        Else
                            DebugHandler("Ring Surpressed - as display window has been closed.")
                            Exit Sub
                        End If                        'Do not try  to ring
                    End If
                End If
            End If
            'Play the ring sound now
            PlayRingSound()

            'Refresh thread (if I understand what I just did correctly)
            'Exit abort thread and start fresh thread - to make sure spare files are removed
            RingThread = Nothing                           'As a thread variable the inside chron cannot be aborted by disposing it
            GC.Collect()
            ' Dropping the old reference does not stop an earlier ring thread; it runs until its
            ' method returns.
            RingThread = New System.Threading.Thread(AddressOf CreateAndDeleteRingFile)
            RingThread.Start()
            DebugHandler("Ring")

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deleting any leftover file first makes the write below raise Created rather than Changed in
    ''' every watcher, and FileWatcher listens for Created only. The file is removed again straight
    ''' away, so other sessions must react to its creation, not to its content.
    ''' </summary>
    Public Shared Sub CreateAndDeleteRingFile()
        'Creates and deletes the ring file so that other sessions are told of the ring.
        Dim strFileName As String = gDatabasePathName & gTempRingFileName
        Try
            If File.Exists(strFileName) Then File.Delete(strFileName)           'Delete if already exists

            gIgnorThisRingEvent = True                                          'Adding a ring file causes a changed event which is then reported as a change in the database file. This varible ignors the change
            Dim oFileStream As FileStream = New FileStream(strFileName, FileMode.Create, FileAccess.Write)
            Dim sw As New StreamWriter(oFileStream)
            Dim RingText As Object = " Ring" & vbCrLf
            sw.Flush()
            sw.BaseStream.Seek(0, SeekOrigin.End)
            sw.Write(" " & RingText)
            sw.Flush()
            sw.Close()

        Catch ex As Exception
        End Try
        Try
            If File.Exists(strFileName) Then File.Delete(strFileName)           'Delete file 
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike ProcessRing, this ignores ring-wait and blocking, and plays the ring unless the popup
    ''' is enabled and closed. Resetting gLastRingReceived keeps this session's 15-second call
    ''' window in step with the other session's rings.
    ''' </summary>
    Private Shared Sub ReportRingFromAnotherSession()
        'Time now, so that we can time the open and close response times
        Try
            'Make that the last received ring occurred now so the sliding window reporting period, if enabled, is reset
            gLastRingReceived = Now
            gSliderWillStayOpenForThisManySeconds = gDefaultNumberOfSecondsSliderWillStayOpen

            'If ring is active then play ring sound
            If gRing = True Then
                If gReportSlider = True Then
                    If gSliderStatus = "Closed" Then
                        Exit Sub
                    End If
                End If
                PlayRingSound()
                DebugHandler("Ring (from another session)")
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The last-call file is read in a fixed line order: process ID, directory number, directory
    ''' name, date, time, block flag, caller ID number, via-email flag, from-this-session flag.
    ''' Whatever writes it must keep that order. A flag counts as True only when its line reads
    ''' "True" in any letter case, so a missing line leaves it False.
    ''' </summary>
    Private Shared Sub ReportCallFromAnotherSession()
        Try
            ' Set before anything else, so a local ring during the same call is treated as already
            ' identified, even when the report below is skipped.
            gCallerIDInfoRetrievedForNewCall = True

            If gIgnorThisCallEvent Then                                         'When deleting file in _Tick no need to presume a call just came in
                gIgnorThisCallEvent = False
            Else
                'The event comes too early, as the file is in the process of being writen. On restricted condition im assuming, the delay here is long enough for the file to be written
                'Consequently the file is available on my main PC holding the database, but another worker either : 
                '   was waiting for VPN response
                '   was also still updating the lastcall.tmp file or 
                '   the lastcall.tmp file was still come through Windows security check or some such as this delay is different at different times
                System.Threading.Thread.Sleep(500)
                Dim strFileName As String = gDatabasePathName & gTempLastCallFileName
                Dim oFileStream As FileStream
                Dim endTime As Date = Now.AddSeconds(10)
                Dim strPriorProccessID As String
                Dim strCallerIDNumber As String
                Dim blnViaEmail As Boolean
                Dim blnFromThisSession As Boolean

                While 1 = 1
                    Try
                        oFileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)

                        Dim sr As StreamReader = New StreamReader(oFileStream)
                        strPriorProccessID = Trim(sr.ReadLine)

                        ' A session skips a file it wrote itself, because it has already reported
                        ' the call locally.
                        If strPriorProccessID = gThisProcessID Then
                            sr.Close()
                            Exit Sub
                        End If

                        gDirectoryNumber = Trim(sr.ReadLine)
                        gDirectoryName = Trim(sr.ReadLine)
                        gDateString = Trim(sr.ReadLine)
                        gTimeString = Trim(sr.ReadLine)

                        gBlockThisCall = (UCase(Trim(sr.ReadLine)) = UCase("True"))                             'gBlockThisCall as a bollean should equal "true" or "false", if not it is consided a false

                        strCallerIDNumber = Trim(sr.ReadLine)                   'Should be recorded using a function
                        blnViaEmail = (UCase(Trim(sr.ReadLine)) = UCase("True"))
                        blnFromThisSession = (UCase(Trim(sr.ReadLine)) = UCase("True"))

                        sr.Close()

                        Exit While      'File read
                    Catch ex As Exception
                        If Now < endTime Then
                            'Will wait up to 10 second for the file to come through the antivirus and other security programs
                        Else
                            'else problem with the Lastcall.tmp file - presume it cannot be read
                            DebugHandler("ReportCallFromAnotherSession - could not read LastCallFile - " & ex.Message)
                            Exit Sub
                        End If
                    End Try
                End While

                'Report call in sliding window, if active and preferences permit
                If gReportSlider Then
                    If gBlockThisCall And gCallBlocking And gCallBlockingSurpressDisplay Then
                        'If settings dictate to show a blocked call in this state
                    Else
                        Try
                            ShowSlidingWindowThread = Nothing               'See commens in function 'ProcessRing'
                            GC.Collect()
                            ShowSlidingWindowThread = New System.Threading.Thread(AddressOf RecordCallInSlidingWindow)
                            gSliderWillStayOpenForThisManySeconds = gDefaultNumberOfSecondsSliderWillStayOpen
                            gReportFromAnotherSession = True
                            gSliderWillStayOpenForThisManySeconds = gDefaultNumberOfSecondsSliderWillStayOpen
                            DebugHandler("Call being reported from another session.")
                            ShowSlidingWindowThread.Start()
                            System.Threading.Thread.Sleep(500)              'Stops things cuting in too early and reporting things incorrectly to chance
                        Catch ex As Exception
                            DebugHandler("ReportCallFromAnotherSession: starting sliding window thread failed -- " & ex.Message)
                        End Try
                    End If
                End If

                'If announce, only then throw off thread to announce name.
                If gAnnounce Then
                    If gBlockThisCall And gCallBlocking And gCallBlockingSurpressAnnounce Then
                        'If settings dictate not to announce a blocked call in this state
                    Else
                        Try
                            AnnounceThread = Nothing                    'See commens in function 'ProcessRing'
                            GC.Collect()
                            AnnounceThread = New System.Threading.Thread(AddressOf AnnounceCall)
                            AnnounceThread.Start()
                            System.Threading.Thread.Sleep(500)          'Stops things cuting in too early and reporting things incorrectly to chance
                        Catch ex As Exception
                            DebugHandler("RecordCall: Problem with refreshing AnnounceCall thread -- " & ex.Message)
                        End Try
                    End If
                End If

                'If the number is the configured call to number don't sent an email notice
                If gReportCallViaEmail Then
                    If gBlockThisCall And gCallBlocking And gCallBlockingSurpressEMail Then
                        'If settings dictate not to email on this call while in this state
                    Else
                        ' No email is sent when the file's via-email flag is set and the caller ID
                        ' number equals the recipient setting, compared trimmed and ignoring case.
                        If blnViaEmail And (UCase(Trim(strCallerIDNumber)) = UCase(Trim(gEmailTo))) Then
                        Else
                            RecordCallViaEMail()
                        End If
                    End If
                End If

                'Log Event in Windows event log - if gUserEventLogSetFromConf and if flag is turned on
                If blnFromThisSession Then
                Else                                                        'Don't do it on the session that reported the call to the database
                    RecordCallIntheWindowsApplicationsLog()
                End If
                System.Threading.Thread.Sleep(500)
                UpdateIcon()
                RefreshDirectoryAndHistoryWindows()                         'Ensure directory and history windows are shown correctly
                gCallerIDName = ""                                          'refresh variables and wait for a new incoming call
                gCallerIDNumber = ""
            End If

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Steps run in this order: directory lookup or add, popup thread, auto hang-up for blocked
    ''' callers, announce thread, email, call history entry, event log, tray text, window refresh,
    ''' then clearing the caller ID globals. This runs on the thread that delivered the call, either
    ''' the TAPI event or a timer tick. Each thread it starts is followed by a 500 ms sleep, and
    ''' AutoHangup blocks here as well, so with popup and announce on, the email waits at least one
    ''' second. A number not found in the directory is added with block False, so the first call
    ''' from it is never blocked.
    ''' </summary>
    Public Shared Sub RecordCall()
        'We have the call number, so let's look up the database and if the number is found display the coresponding callerid name

        'First find out time and data info
        Dim strCallDataTime As DateTime
        Dim strBlockCallEmailTime As DateTime

        Try
            ' Set even when the call is skipped below, so ring-wait mode in ProcessRing stops
            ' holding back rings once caller ID has arrived.
            gCallerIDInfoRetrievedForNewCall = True

            'Check if the call is being reported by this instance
            If gCallIsBeingReported Then
                DebugHandler("RecordCall: Call showing as already reported, it will not be report again.")
                Exit Sub
            End If

            GetCurrentDateAndTime(strCallDataTime, strBlockCallEmailTime)
            ' Example: 15:07:09 becomes "3:07:09 pm", and the date string is always 10 characters.
            ' The popup, tray text, email and event log all use these strings.
            gTimeString = LCase(Format$(Now, "h:mm:ss tt"))
            gDateString = Format$(Now, "yyyy-MM-dd")

            'Is the number corresponding CallerID already stored in the directory
            Dim NumberStoredinDirectory As SharedData.gDirectoryRecord
            NumberStoredinDirectory = ReadDirectory(gCallerIDNumber)            'ReadDirectory goes to the database app specific function.

            ' This is exact string equality on the raw caller ID number, including the "Unknown"
            ' placeholder.
            If NumberStoredinDirectory.CallerIDNumber = gCallerIDNumber Then
                'Yes, the number is already stored in the directory
                gDirectoryNumber = NumberStoredinDirectory.DirectoryNumber  'Since this call is from a number already stored in the directory the number stored in the database is displayed
                gDirectoryName = NumberStoredinDirectory.DirectoryName      'Since this call is from a number already stored in the directory the callerid name stored in the database is displayed
                gBlockThisCall = NumberStoredinDirectory.Block              'Since this call is from a number already stored in the database the blocking flag settin in the database is shown
                If NumberStoredinDirectory.Picture Is Nothing Then  'If there is no picture then show the empty picture. Note: desginer decided to say there is no default picture for all callers if this set. Only individual callers without pictures. The available default picture image is pulled into the picturebox in the main form and only referred to when it is used for a slide display
                    gPictureToDisplay = gEmptyPicture                       'gPictureToDisplay is the picture used by the slide display form
                Else
                    gPictureToDisplay = NumberStoredinDirectory.Picture     'We used a stored picture if a caller is already stored with a specific picture
                End If
            Else
                'Caller ID Number is not stored in the directory
                If gReportFromAnotherSession Then
                    'Report from another Session does not have to record the call in the database
                    gBlockThisCall = False
                Else
                    'Add a new name and number to the database
                    AddEntrytoDirectory(gCallerIDNumber, gCallerIDName, "", "", False, Nothing)   'Name, number, picture - all optional items are omitted and defaulted to empty setting, block set to false
                    gDirectoryNumber = FormatCallerIDNumber(gCallerIDNumber)    'Since the number is not stored in the directory the callerid number (gDirectoryNumber) is set equal to the caller id number
                    gDirectoryName = gCallerIDName                              'Since the number is not stored in the directory the callerid name (gDirectoryName) is set equal to the caller id name
                    gBlockThisCall = False                                      'Since this call is not from a number already stored in the directory the blocking flag should not be on
                End If
            End If

            'Report call in sliding window, if active and preferences permit
            If gReportSlider Then
                If gBlockThisCall And gCallBlocking And gCallBlockingSurpressDisplay Then
                    'If settings dictate that you do not announce a blocked call
                Else
                    Try
                        ShowSlidingWindowThread = Nothing
                        GC.Collect()
                        ShowSlidingWindowThread = New System.Threading.Thread(AddressOf RecordCallInSlidingWindow)
                        gSliderWillStayOpenForThisManySeconds = gDefaultNumberOfSecondsSliderWillStayOpen
                        ShowSlidingWindowThread.Start()

                        System.Threading.Thread.Sleep(500)                  'Stops things cuting in too early and reporting things incorrectly to chance
                    Catch ex As Exception
                        DebugHandler("RecordCall - Problem with refreshing sliding window thread. " & ex.Message)
                    End Try
                End If
            End If

            'If flag is set to auto hangup on a caller who is set to blocked in the directory or if ringwait is not used - hang up on the call.
            If gBlockThisCall And gCallBlocking And gCallBlockingAutoHangup Then AutoHangup()

            'If announce, only then throw off thread to announce name.
            If gAnnounce Then
                If gBlockThisCall And gCallBlocking And gCallBlockingSurpressAnnounce Then
                    'If settings dictate that you not announce a blocked call
                Else
                    Try
                        AnnounceThread = Nothing
                        GC.Collect()
                        AnnounceThread = New System.Threading.Thread(AddressOf AnnounceCall)
                        AnnounceThread.Start()
                        System.Threading.Thread.Sleep(500)                  'Stops things cuting in too early and reporting things incorrectly to chance
                    Catch ex As Exception
                        DebugHandler("RecordCall: Problem with refreshing AnnounceCall thread -- " & ex.Message)
                    End Try
                End If
            End If

            'If sendEmail
            If gReportCallViaEmail Then
                If gBlockThisCall And gCallBlocking And gCallBlockingSurpressEMail Then
                    'If settings dictate that you don't make send an E-mail on a blocked call for this state (regardless of if they are send when blocked or not)
                Else
                    RecordCallViaEMail()
                End If
            End If

            'Add a call record entry about the incoming call to the calllog file/table, always recorded regardless of the setting
            AddEntryToHistory(gCallerIDNumber, strCallDataTime, strBlockCallEmailTime, "Line 1")

            'Log Event in Windows event log - if gUserEventLogSetFromConf and if flag is turned on
            RecordCallIntheWindowsApplicationsLog()

            'Update the icon text on the systray so the most recent call can be seen if the Icon is accessed
            UpdateIcon()

            RefreshDirectoryAndHistoryWindows()                         'Ensure directory and history windows are shown correctly

            'Update id with new name and number information and wait further for the call through ringing until the phone is hung up
            gCallerIDName = ""
            gCallerIDNumber = ""

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Worked example of the length limit: "PridaRix" plus CRLF is 11 characters, and the date, a
    ''' space and "3:07:09 pm" make 21. That leaves 60 - 11 - 21 = 28 characters for the name, so a
    ''' 40-character name is cut to 28 and the text totals 11 + 28 + 2 + 21 = 62. When 5 or fewer
    ''' characters remain, the name line is dropped. All errors are swallowed, so a tray text
    ''' failure never stops call handling.
    ''' </summary>
    Private Shared Sub UpdateIcon()
        'lets first set the information to be held in the Icon's systray
        Dim strIcon As String                                                   'We will be building the icon systray information here
        Dim strAppInfo As String                                                'String to be held in Icon systray
        Dim strCallerNameInfo As String                                         'Second element to be held in icon systray
        Dim strCallInfo As String                                               'Last element to be held in the icon system
        Dim intLenAvailable As Integer                                          'Avaiable length
        Try
            If gShowIcon Then                                                   'Even if the call is blocked the system tray should stillshow the most recent call

                'The icon text has a maximum length of 63 characters
                'While the application name and time and date take up the same number of characters each the caller ID name can have 50 character which is far too much to display.
                'So there will need to be a truncation
                strAppInfo = "PridaRix" & vbCrLf                               'App name will be the first element in the caller ID systray and it is static so will be fixed at the start of the task

                strCallerNameInfo = gDirectoryName & vbCrLf                     'We are displaying the last caller by name (not by number) - note that we know the database will return the number if the name was  not in the directory

                'Time and date will be the same if the info comes from this session or from another session reporting that a call was received
                'Save the time and date the call was received
                If gBlockThisCall Then                                          'Just as a service to the user So they don't worry about the window not showing the call they can see it here.
                    strCallInfo = "BLOCKED"
                Else
                    strCallInfo = gDateString & " " & gTimeString
                End If

                'Name the system tray text before the length is prepared to be truncated 
                strIcon = strAppInfo & strCallerNameInfo & strCallInfo

                'Time to truncate out the caller's name so that the time shows up
                If Len(strIcon) > 63 Then                                       'Figure out how much room we have left because of the length of the system tray caller element
                    intLenAvailable = 60 - Len(strAppInfo) - Len(strCallInfo)   'Maximum 60 characters the variable can hold

                    If intLenAvailable > 5 Then
                        strCallerNameInfo = Microsoft.VisualBasic.Left(gDirectoryName, intLenAvailable) & vbCrLf       'Truncate the caller's name display
                    Else
                        strCallerNameInfo = ""
                    End If
                    strIcon = strAppInfo & strCallerNameInfo & strCallInfo          'Reset the icon hover text now that the caller's name is corrected      
                End If

                'Now update the icon window hover text with what PridaRix thinks just came through.
                frmMain.UpdateSystrayIcon(strIcon)
            End If

        Catch
            '//Nothing for now
        End Try
    End Sub

    Public Shared Sub RefreshDirectoryAndHistoryWindows()
        'Next update the history and directory windows. First refresh the information in the database in case the operation was from another session.
        If frmDirectory Is Nothing OrElse frmDirectory.IsDisposed = True Then
        Else
            Try
                frmDirectory.RefreshDataGrid()
            Catch ex As Exception
            End Try
        End If
        If frmHistory Is Nothing OrElse frmHistory.IsDisposed = True Then
        Else
            Try
                frmHistory.RefreshDataGrid()
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The popup is created on the window thread: a worker thread started by RecordCall hands this
    ''' method over to it when frmMain has a window handle. The DoEvents loop is its
    ''' message pump and keeps this thread busy until the form hides. Settings controls stay
    ''' disabled while it shows. gBlockThisCall is cleared afterwards so a blocked call does not
    ''' carry over to the next one.
    ''' </summary>
    Public Shared Sub RecordCallInSlidingWindow()                       'Record call in sliding window - might have to be moved to another place
        If frmMain IsNot Nothing AndAlso frmMain.InvokeRequired Then frmMain.BeginInvoke(New MethodInvoker(AddressOf RecordCallInSlidingWindow)) : Exit Sub ' on the window thread, as Mono's X11 driver needs
        Try
            'prevent settings from being changed. Can not make settings change and it trigger the refreshing of the sliding window while it is rendered
            If frmSettings Is Nothing OrElse frmSettings.IsDisposed = True Then
            Else
                frmSettings.EnableControlsOnSettingsWindow(False)
            End If

            'To conserve real estate on the desktop allow irtems to be covered (the actual requirement is actually that the form be specifically of the slider display type)
            If frmSlideDisplay Is Nothing OrElse frmSlideDisplay.IsDisposed = True Then
                frmSlideDisplay = New FrmSlidingDisplay
            End If
            frmSlideDisplay.Show()

            Do While frmSlideDisplay.visible = True 'Loop until user touches the close form in systray or form self closes on lost focus or timeout (3-15 seconds)
                Windows.Forms.Application.DoEvents()
            Loop

            frmSlideDisplay.Dispose()
            frmSlideDisplay = Nothing
            GC.Collect()

            'Allow settings on the settings form to be changed
            If frmSettings Is Nothing OrElse frmSettings.IsDisposed = True Then
            Else
                frmSettings.EnableControlsOnSettingsWindow(True)
            End If
            gBlockThisCall = False

            Exit Sub
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' For a caller not in the directory, the name and number here are the caller ID name and
    ''' formatted number set in RecordCall.
    ''' </summary>
    Public Shared Sub RecordCallIntheWindowsApplicationsLog()           '// Write to  the applications event log
        Try
            'Only if events are to be logged
            'Note that access to the event log is restricted when not running as admin is OS is windows 7 or later.
            If gReportCallsEMails = True Then
                Dim outputStr As String
                Dim FirstSplitter As String
                Dim SecondSplitter As String
                Dim ThirdSplitter As String

                FirstSplitter = "Call Received" & vbCrLf & "Date and Time: " & vbTab
                SecondSplitter = vbCrLf & "CallerID Name: " & vbTab
                ThirdSplitter = vbCrLf & "CallerID Number: " & vbTab
                outputStr = FirstSplitter & gDateString & " " & gTimeString & SecondSplitter & gDirectoryName & ThirdSplitter & gDirectoryNumber
                WriteALogEntry("Info", outputStr, 3)
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A blank gEmailTo sends nothing. Example subjects: with name, number and time flags, "Call
    ''' recieved from NAME, NUMBER, at 3:07:09 pm"; with only the time flag, "Call recieved at
    ''' 3:07:09 pm". The comma before " at" is added only when the number flag is set. With the
    ''' number flag off, numberLine stays Nothing, which &amp; joins as an empty string. A send
    ''' failure is logged as error 207 and call handling goes on.
    ''' </summary>
    Public Shared Sub RecordCallViaEMail()
        Dim strSubject As String                                                'subject of the email
        Dim strBody As String                                                   'Body of the email
        Dim nameLine As String
        Dim numberLine As String
        Try
            'skip if no recipient is selected
            If Trim(gEmailTo) = "" Then Exit Sub

            strSubject = "Call recieved"
            If gEMailNameFlag Or gEMailNumberFlag Then                          'If one is available print from and then without concatination try each data item
                strSubject &= " from"
                If gEMailNameFlag Then
                    strSubject = strSubject & " " & gDirectoryName              'Last caller's name
                End If
                If gEMailNumberFlag Then
                    If gEMailNameFlag Then
                        strSubject = strSubject & ", " & gDirectoryNumber       'Last caller's number
                    Else
                        strSubject = strSubject & " " & gDirectoryNumber        'Last caller's number
                    End If
                End If
            End If

            If gEMailDateandTimeFlag Then                                         'When the last call was received
                If gEMailNumberFlag Then strSubject &= ","
                strSubject = strSubject & " at " & gTimeString                  'Last call's time
            End If
            If gEMailSubjectOnlyFlag Then
                strBody = " "
            Else
                If gEMailDateandTimeFlag Then
                    nameLine = "Call received on " & gDateString & " at " & gTimeString & vbCrLf
                Else
                    nameLine = "Call received" & vbCrLf
                End If
                If gEMailNameFlag Then
                    nameLine &= "Name:   " & vbTab & gDirectoryName & vbCrLf
                End If
                If gEMailNumberFlag Then
                    numberLine = "Number: " & vbTab & FormatCallerIDNumber(gDirectoryNumber)
                End If
                strBody = nameLine & numberLine
            End If

            ModSendEmail.modSendEmailNotification(gEmailSMTP, gEmailUserID, gServerRequireAuthentication, gEmailPassword, gEmailFrom, gEmailDisplayName, gEmailTo, gEmailPriority, strSubject, strBody)
            DebugHandler("Sending E-mail:" & vbCrLf & "To: " & gEmailTo & vbCrLf & strBody)
            WriteALogEntry("Info", "Sending E-mail:" & vbCrLf & strBody, 5)
            Exit Sub
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            'Something went wrong
            WriteALogEntry("Error", "Sending E-mail / Blog failed.", 207)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A space is added only when the prefix is longer than one character. Example: "Call from"
    ''' with name "ACME" gives "Call from ACME", and an empty name gives "Call from an unknown
    ''' caller". The Speak result is not used and all errors are swallowed.
    ''' </summary>
    Private Shared Sub AnnounceCall()                                           'Building the text to say back to the user
        Try
            Dim blnAnnounceReadSucessfully As Boolean                           'Did the computer ready the text to be announced?
            Dim datTextBeforeName As Object                                     'Need to Concatinate to the text a field before Announcing the name

            'Build announce text. Announcment text dialog is set to limit the text to 50 charcters (?now changed to 80 characters)
            datTextBeforeName = gAnnounceText                                   'Announce text the user wants prepended before the user's name

            If Len(datTextBeforeName) > 1 Then                                  'Is there anything in the datatText field
                If Microsoft.VisualBasic.Right(datTextBeforeName, 1) = " " Then
                Else
                    datTextBeforeName = datTextBeforeName & " "                 '//Force a space in case user did not put one in
                End If
            End If

            If gDirectoryName = "" Then
                datTextBeforeName = datTextBeforeName & "an unknown caller"
            Else
                datTextBeforeName = datTextBeforeName & gDirectoryName          'text to announce will just be the caller's name
            End If
            blnAnnounceReadSucessfully = Speak(datTextBeforeName)               'Request the announcement text to be converted into a wav file and played on the default sound card
            Exit Sub
        Catch
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the thread that called RecordCall, which waits until it finishes. On TAPI: answer,
    ''' wait 1 second, disconnect, wait 1 second, then TAPI is rebuilt from scratch so incoming-call
    ''' notifications resume. On a COM port it takes about 6 seconds: 1 second inside each
    ''' SendModemCommand plus the two 2-second waits.
    ''' </summary>
    Private Shared Sub AutoHangup()
        'Is an incoming auto hangup is trigger the following is done
        Try

            '//If No_Modem then end this session now.
            If gUseNoModem Then
                DebugHandler("Auto hang up bypassed as there is currently no modem is selected.")
                Exit Sub
            End If

            DebugHandler("Attempting Auto Hangup.")

            If gUseTAPI Then
                ' The call info kept from the last TE_CALLNOTIFICATION is used through its
                ' call-control interface, so the call that is answered and dropped is the one just
                ' reported.
                gobjcall = gobjReceivedCallInfo
                gobjcall.Answer()
                System.Threading.Thread.Sleep(1000)                             'allows 1/2 rings, then hangup
                gobjcall = gobjReceivedCallInfo
                gobjcall.Disconnect(TAPI3Lib.DISCONNECT_CODE.DC_NORMAL)
                System.Threading.Thread.Sleep(1000)
                TAPI_Object = Nothing
                GC.Collect()
                TAPI_Initialize()
                Find_Devices()
                TAPI_Register()
            Else
                SendModemCommand("AT A")                                        'Answers the incoming call
                WaitxSeconds(2)
                SendModemCommand("AT H")                                        'Hangs up the call
                WaitxSeconds(2)
            End If
            DebugHandler("Attempting Auto Hangup success.")

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            Exit Sub
        End Try
    End Sub

End Class
