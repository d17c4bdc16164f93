''' <summary>
''' The program's shared state: the settings that frmSettings loads and saves, the call being
''' reported, and the records passed between the windows. Defaults are the values a first run
''' starts with (the Defaults button, comments and readers of each value).
''' The encrypted texts and the encryption secrets have no value in the repository.
''' </summary>
Public Module SharedData

    Public Structure gDirectoryRecord
        Public CallerIDNumber As String
        Public CallerIDName As String
        Public DirectoryNumber As String
        Public DirectoryName As String
        Public Block As Boolean
        Public Picture As Image
    End Structure

    Public Structure gHistoryRecord
        Public HistoryPhoneNumber As String
        Public HistoryDate As Date
        Public HistoryTime As Date
        Public HistoryPhoneLine As String
    End Structure

    'Messages and files
    Public gFail As String = " failed: "
    Public gAllDashes As String = New String("-"c, 60)
    Public gSplashMessage As String = "PridaRix is now running."
    Public gSessionLogText As String = ""
    Public gLogCount As Integer
    Public gDebugMessageBox As Boolean
    Public gCriticalCount As Integer
    Public gThisProcessID As String = ""
    Public gPreferencesPathandFileName As String = ""
    Public gDatabaseFileName As String = "PridaRix.mdb"
    Public gDatabasePathName As String = Environment.CurrentDirectory & IO.Path.DirectorySeparatorChar
    Public gDatabasePathAndFileName As String = ""
    Public gDatabaseBackupPathName As String = Environment.CurrentDirectory & IO.Path.DirectorySeparatorChar
    Public gBackupBoth As Boolean = True
    Public gHelpFileName As String = "PridaRix.chm"
    Public gHelpPathName As String = ""
    Public gHelpPathAndFileName As String = ""
    Public gRingFileName As String = ""
    Public gTempRingFileName As String = "~PridaRixRing.tmp"
    Public gTempLastCallFileName As String = "~PridaRixLastCall.tmp"
    Public gTempRevealFileName As String = "~PridaRixReveal.tmp"
    Public gLastPlaceLookedForPicture As String = ""
    Public gWindows2000orAbove As Boolean
    Public AutoSave As Boolean

    'Encryption: no values in the repository
    Public gpassPhrase As String
    Public ginitVector As String
    Public gsaltValue As String
    Public ghashAlgorithm As String
    Public gpasswordIterations As Integer
    Public gkeySize As Integer
    Public gDirectToPridaRixHome As String
    Public gThanks As String
    Public gSharewareEncryptedText As String
    Public gLicenseEncryptedText As String
    Public gInstructionEncryptedText As String
    Public gStandardLicenseOnlyEncryptedText As String
    Public gRedirectToPayPalText As String
    Public gDateText As String
    Public gTemp As String
    Public gTempDateFileName As String

    'Registration
    Public gRegistrationCode As String = ""
    Public gPassedRegistrationCode As String = ""
    Public gLicenceeName As String = ""
    Public gFirstTimeProgramHasRun As Boolean = True

    'Start and stop
    Public gStartup As Boolean = True
    Public gStartupHasChanged As Boolean
    Public gSplash As Boolean = True
    Public gSplashNow As Boolean
    Public gShowIcon As Boolean = True
    Public gConfirmShutDown As Boolean = True
    Public gExitNow As Boolean

    'Pop-up display
    Public gReportSlider As Boolean = True
    Public gReportSliderFrom As Integer = 9
    Public gReportSliderDirection As Integer = 1
    Public gReportSliderFrom_UsedToOpen As Integer
    Public gReportSliderDirection_UsedToOpen As Integer
    Public gSliderFontStyleDefault As Font = New Font("Arial", 15.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Public gSliderFontStyle As Font = gSliderFontStyleDefault
    Public gSliderFontColour As Color = Color.Black
    Public gSliderBackgroundColour As Color = Color.White
    Public gSliderPanelColour As Color = Color.FromArgb(0, 192, 192)
    Public gSliderIncludePicture As Boolean = True
    Public gSliderTransparency As Integer = 10
    Public gSliderStatus As String = "Closed"
    Public gDefaultNumberOfSecondsSliderWillStayOpen As Integer = 10
    Public gAbsoluteDefaultPicture As Image
    Public gDefaultPicture As Image
    Public gEmptyPicture As Image
    Public gPictureToDisplay As Image

    'E-mail
    Public gReportCallViaEmail As Boolean
    Public gEmailFrom As String = ""
    Public gEmailDisplayName As String = "PridaRix"
    Public gEmailTo As String = ""
    Public gEmailPriority As String = "Normal"
    Public gServerRequireAuthentication As Boolean
    Public gEmailSMTP As String = ""
    Public gEmailUserID As String = ""
    Public gEmailPassword As String = ""
    Public gPasswordHasBeenUpdated As Boolean
    Public gEMailNumberFlag As Boolean = True
    Public gEMailNameFlag As Boolean = True
    Public gEMailDateandTimeFlag As Boolean = True
    Public gEMailSubjectOnlyFlag As Boolean

    'Ring and announce
    Public gRing As Boolean = True
    Public gRingWait As Boolean
    Public gLastRingReceived As Date
    Public gAnnounce As Boolean
    Public gAnnounceText As String = "Call from"
    Public gSpeechInProgress As Boolean

    'Call blocking
    Public gCallBlocking As Boolean
    Public gCallBlockingAutoHangup As Boolean
    Public gCallBlockingSurpressDisplay As Boolean = True
    Public gCallBlockingSurpressEMail As Boolean = True
    Public gCallBlockingSurpressRing As Boolean = True
    Public gCallBlockingSurpressAnnounce As Boolean = True
    Public gBlockThisCall As Boolean

    'Modem
    Public gUseTAPI As Boolean
    Public gUseComPort As Boolean
    Public gUseNoModem As Boolean = True
    Public gModemWorks As Boolean
    Public gTAPIModemName As String = ""
    Public gSupportedTAPIModems As Integer = 8
    Public gAvailableTAPIModems(8) As String
    Public gCOMPort As Integer
    Public gCOMPortModemName As String = ""
    Public gPortNumber(8) As Integer
    Public gATCommand As String = ""
    Public gModemResponse As String = ""
    Public gNumberofPossibleCommands As Integer = 5
    Public gPossibleCommands(5, 2) As String
    Public gModemTagDate As String = "DATE="
    Public gModemTagTime As String = "TIME="
    Public gModemTagName As String = "NAME="
    Public gModemTagNumber As String = "NMBR="
    Public gModemTagMessage As String = "MESG="
    Public gEditOn As Boolean

    'The call being reported
    Public gCallerIDName As String = ""
    Public gCallerIDNumber As String = ""
    Public gDirectoryName As String = ""
    Public gDirectoryNumber As String = ""
    Public gDateString As String = ""
    Public gTimeString As String = ""

    'Dial out
    Public gDialOut As Boolean
    Public gAutoScrub As Boolean = True
    Public gNumberToDial As String = ""

    'Logs
    Public gSessionLog As Boolean = True
    Public gReportStartStop As Boolean = True
    Public gReportCallsEMails As Boolean = True
    Public gReportErrors As Boolean = True

    'Directory and history windows
    Public gForcedDirectoryMove As Boolean
    Public gForcedHistoryMove As Boolean
    Public gPassCallerIDPhoneNumberToDirectory As String = ""
    Public gAEFunction As String = ""
    Public gAEResponse As String = ""
    Public gAECallerIDNumber As String = ""
    Public gAECallerIDName As String = ""
    Public gAEDirectoryNumber As String = ""
    Public gAEDirectoryName As String = ""
    Public gAEBlock As Boolean
    Public gAEPicture As Image

End Module
