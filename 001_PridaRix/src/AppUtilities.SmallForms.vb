''' <summary>
''' The members of AppUtilities (and the small helper modules) that the other versions' smaller
''' forms use, each in the plainest form its uses need.
''' </summary>
Partial Module AppUtilities

    Friend Enum ActionKind
        Idle
        AutoPrint
        ManualPrint
        ShowLicense
        HideLicense
        EnableMenus
        ShowTrayIcon
        HideTrayIcon
        EnableWindow
        DisableWindow
    End Enum

    Friend ActionMode As ActionKind
    Friend AlertActive, AppOptionsOpen, ExitConfirmed, ExitRequested, FontViewerIsNew, ForceImageEditor, FolderChosen, gPlayClick, gSplashShow As Boolean
    Friend ImageEditorEnabled, IsPrefixedNumberMode, OfflineComponents, QuietMode, refreshPending, ScanButtonActive, ScanCancelled, ScanStarted As Boolean
    Friend showCalendar, ShowExitDialog, UseExtendedFormat, UseSevenDigitFormat, UseSubscriberFormat, UseTenDigitFormat, WarningActive As Boolean
    Friend gnCursor, gnPageNo, gPlayTickStep, gPlayTickVolume As Integer
    Friend ASC_Exchange_From_Email_Address, CurrentSkin, CurrentTextColor, DoubleClickAction, FontViewerResult, FromWhere, gcPageNo As String
    Friend GLastTFName, GLastTFNumber, GLastTFRegion, git, grf, grg, grh, gri, grj, ChosenFolder, ImageEditorFile, RegisteredEmail, ScheduleText, SelectedDefaultField As String
    Friend gnScanOpt As String = String.Empty
    Friend CurrentBackgroundColor, cc_ColorFrom, cc_ColorTo, cc_ColorMissed, cc_ColorBusyX, cc_ColorCallBack, vf_ColorFrom, vf_ColorTo, vf_ColorMissed, vf_ColorBusyX, vf_ColorCallBack As Color

    Partial Friend NotInheritable Class AutomationFactory
        Friend Shared CurrentForm, hwq, MainWindowForm, MainFormInstance, StartupForm, ViewerFormInstance, WelcomeDialogForm, RegistrationFormInstance As Form
        Friend Shared FontViewer, FontViewerInstance, MainForm3Instance, ImageEditorInstance, PageStampWindow, ScanRequestForm As Form
        Friend Shared ActivityMonitor, PrimaryForm, Scanner, CallLogWindow, FloatWindow, FloatDetailWindow As Object
    End Class

    Partial Friend NotInheritable Class ClientSession
        Friend Shared Sub ResetState()
            Refresh()
        End Sub
        Friend Shared Sub ClearLog()
            Refresh()
        End Sub
    End Class

    Friend Function CCLDatabaseExists() As Boolean
        Return IO.File.Exists(DatabasePath)
    End Function

    Friend Function System_Get_Email_SendTo() As String
        Return DefaultSender
    End Function

    Friend Sub EndApplication()
        Application.Exit()
    End Sub

    Friend Function BuildDiagnosticReport() As String
        Return String.Join(vbCrLf, {Application.ProductName & " " & Application.ProductVersion, Environment.OSVersion.ToString(), Environment.Version.ToString(), DatabasePath})
    End Function

    ''' <summary>Sets the main window's override check box (read by name, as PageStampForm does).</summary>
    Friend Sub ApplyOverride(ByVal value As Boolean)
        AutomationFactory.MainForm.OverrideCheck.Checked = value
    End Sub

    Friend Sub WriteActivityLog(ByVal activity As String, ByVal text As String, ByVal level As Integer)
        WriteLog(activity & ": " & text, level > 0, False)
    End Sub

    ''' <summary>Adds one imported phone number with the contact's name (and picture) to the record store.</summary>
    Friend Sub ImportContactNumber(ByVal number As String, ByVal name As String, ByVal phoneType As String, ByVal filter As String, ByVal destination As String, ByVal group As String, ByVal mode As String, ByVal logDetails As Boolean, ByVal includePicture As Boolean, ByVal picture As Image)
        RecordStore.SaveRecord(number, phoneType, String.Empty, name, String.Empty, If(includePicture, picture, Nothing), False, String.Empty, False, String.Empty, String.Empty, String.Empty, mode, logDetails)
    End Sub

End Module

Partial Module ConfigGuard
    Friend ItemCount As Integer
    Friend ItemTable(0, 1) As String
    ''' <summary>No item source is known here, so the table holds no items.</summary>
    Friend Sub LoadItems()
        ItemCount = 0
    End Sub
End Module

Partial Module DateChecker
    Private LastClrNo As Integer
    Friend ReadOnly ImageDeleted, DocumentDeleted As New Dictionary(Of Integer, Boolean)
    Friend ReadOnly ExpiryDates As New Dictionary(Of Integer, Date)
    Friend Function setClrNo() As Integer
        LastClrNo += 1
        Return LastClrNo
    End Function
    Friend Sub initUpdtImgDel(ByVal clrNo As Integer, ByVal deleted As Boolean)
        ImageDeleted(clrNo) = deleted
    End Sub
    Friend Sub initUpdtDocDel(ByVal clrNo As Integer, ByVal deleted As Boolean)
        DocumentDeleted(clrNo) = deleted
    End Sub
    Friend Sub updtExpDat(ByVal clrNo As Integer)
        ExpiryDates(clrNo) = Today
    End Sub
End Module

''' <summary>Keeps a copy of a scanned file under its number in the Archive folder.</summary>
Friend Module ArchiveWriter
    Friend Sub bwtUpdt(ByVal clrNo As Integer, ByVal fileName As String)
        Dim folder As String = IO.Path.Combine(AppUtilities.AppFolder, "Archive")
        IO.Directory.CreateDirectory(folder)
        IO.File.Copy(fileName, IO.Path.Combine(folder, clrNo & IO.Path.GetExtension(fileName)), True)
    End Sub
End Module

Partial Friend Module ConfigModule
    Partial Friend NotInheritable Class ConfigReader
        Friend Shared Sub Reload(ByVal quiet As Boolean)
            FetchPreferences(AppUtilities.gs_upreferences)
        End Sub
    End Class
End Module

Namespace ge
    Friend NotInheritable Class TextTransformer
        ''' <summary>Hands the stored text back as it is.</summary>
        Friend Shared Function djy(ByVal text As String, ByVal flag As Boolean) As String
            Return text
        End Function
    End Class
End Namespace

Partial Public NotInheritable Class modUserPreferences
    Friend Const GSPLASH As String = "gSplashShow"
End Class
