' Builds the settings window and brings it to its starting state: restoring its saved position,
' loading defaults, running one-time first-run actions or a port check, and recording a first-use
' date preference. Shared globals drive the flow: gFirstTimeProgramHasRun picks the branch,
' gUseNoModem gates the port check, and gUseComPort and gUseTAPI decide which connection group
' boxes show. The constructor's order matters, since the Apply button and the group box visibility
' are set after the loading and first-run calls. Option Strict Off lets values such as
' GetPreference results pass through implicit or late-bound conversion, with CDate converting
' explicitly where a Date is compared.
Option Strict Off
Option Explicit On 
Imports System.Management
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Security.Principal 'CIPHER
Imports System.Security.Cryptography 'CIPHER
Imports System.Text 'CIPHER
Imports System.IO 'CIPHER

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs InitializeComponent before anything else, so every control field below exists before
    ''' its Text, Font, Enabled or Visible is touched.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' TITLECHANGE
        Me.Text = "PridaRix - Settings"

        ' Manual start position is what makes the Location assignment on the next line take effect
        ' instead of the form's default placement.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = LoadFormPositions(Me.Name)

        ' Cleared on every construction, so a startup change is tracked only from this form
        ' instance onward.
        gStartupHasChanged = False

        Call LoadDefaultValues()

        ' Disabled after LoadDefaultValues, so Apply starts off no matter what state the loading
        ' left it in.
        btnApply.Enabled = False

        ' First-run path: sets the sliding display font to its default, calls ShortCut with "Add",
        ' runs AutoSetModem and writes False to the Initial.Execution preference. Then it clears
        ' the global flag, so a later construction in the same session takes the Else branch.
        ' CheckForPorts is not called on this path.
        If gFirstTimeProgramHasRun Then
            SlidingDisplay.Font = gSliderFontStyleDefault
            Call ShortCut("Add")
            Call AutoSetModem()
            Call SetPreference("Initial.Execution", False, True)
            gFirstTimeProgramHasRun = False
        Else
            ' Ports are only checked when a modem is in use; with gUseNoModem set, this step is
            ' skipped entirely.
            If Not gUseNoModem Then Call CheckForPorts()
        End If

        ' Captured once so the fallback and the comparison use the identical value; Date equality
        ' is exact, so calling Now twice would almost never match.
        Dim rightNow As Date = Now
        ' The current moment is passed as the fallback. The comparison holds only when
        ' GetPreference returns that same moment, and only then is Initial.Date written. An
        ' earlier stored date compares unequal and is left as it is.
        If CDate(GetPreference("Initial.Date", rightNow)) = rightNow Then
            Call SetPreference("Initial.Date", rightNow, True)
        End If

        ' Set last, after the first-run and port-check branch, so visibility reflects the flag
        ' values as they stand once AutoSetModem or CheckForPorts has run.
        gbCOMPort.Visible = gUseComPort
        gbTAPI.Visible = gUseTAPI

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; the base class Dispose runs
        ' in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' TabSlider is declared Public while the other tab pages are Friend, so it can be reached from
    ''' outside the assembly.
    ''' </summary>
    Public WithEvents TabSlider As System.Windows.Forms.TabPage
    Friend WithEvents TabSound As System.Windows.Forms.TabPage
    Friend WithEvents TabEMail As System.Windows.Forms.TabPage
    Friend WithEvents TabWindowsLog As System.Windows.Forms.TabPage
    Friend WithEvents TabModem As System.Windows.Forms.TabPage
    Friend WithEvents TabDialOut As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Declared WithEvents so handlers elsewhere in the class can bind to these controls' events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCompact As System.Windows.Forms.Button
    Friend WithEvents cbATCommand As System.Windows.Forms.ComboBox
    Friend WithEvents cbDialout As System.Windows.Forms.CheckBox
    Friend WithEvents cbAutoScrub As System.Windows.Forms.CheckBox
    Friend WithEvents tbarTransparency As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCallBlockingSurpressAnnounce As System.Windows.Forms.CheckBox
    Friend WithEvents tbDatabasePathAndFile As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeDatabaseLocation As System.Windows.Forms.Button
    Friend WithEvents TabStartUp As System.Windows.Forms.TabPage
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cbBackupBoth As System.Windows.Forms.CheckBox
    Friend WithEvents cbEMailDateandTimeFlag As System.Windows.Forms.CheckBox
    Friend WithEvents cbEMailNumberFlag As System.Windows.Forms.CheckBox
    Friend WithEvents cbEMailNameFlag As System.Windows.Forms.CheckBox
    Friend WithEvents tbEMailDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents tbEMailFrom As System.Windows.Forms.TextBox
    Friend WithEvents cbReportCallViaEmail As System.Windows.Forms.CheckBox
    Friend WithEvents cbStartup As System.Windows.Forms.CheckBox
    Friend WithEvents btnTestEmail As System.Windows.Forms.Button
    Friend WithEvents cbEMailSubjectOnlyFlag As System.Windows.Forms.CheckBox
    Friend WithEvents gbWhatToEMail As System.Windows.Forms.GroupBox
    Friend WithEvents btnTestDialOut As System.Windows.Forms.Button
    Friend WithEvents gbEMailService As System.Windows.Forms.GroupBox
    Friend WithEvents btnTestSlider As System.Windows.Forms.Button
    Friend WithEvents cbSplash As System.Windows.Forms.CheckBox
    Friend WithEvents cbReportSlider As System.Windows.Forms.CheckBox
    Friend WithEvents gbEMailAddressing As System.Windows.Forms.GroupBox
    Friend WithEvents lblAnnounceRestriction As System.Windows.Forms.Label
    Friend WithEvents cbAnnounce As System.Windows.Forms.CheckBox
    Friend WithEvents gbAnnounceSettings As System.Windows.Forms.GroupBox
    Friend WithEvents gbAppLog As System.Windows.Forms.GroupBox
    Friend WithEvents lblAppLogRestriction As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbAnnounceText As System.Windows.Forms.TextBox
    Friend WithEvents gbModemSettings As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnounceTest As System.Windows.Forms.Button
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents TabAnnounce As System.Windows.Forms.TabPage
    Friend WithEvents btnDefaultPicture As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbRingWait As System.Windows.Forms.CheckBox
    Friend WithEvents tbMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnAutoSet As System.Windows.Forms.Button
    Friend WithEvents gbBlockRecognized As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnChangePassword As System.Windows.Forms.Button
    Friend WithEvents FontFrame As System.Windows.Forms.GroupBox
    Friend WithEvents btnTestSound As System.Windows.Forms.Button
    Friend WithEvents btnViewWindowsAppLog As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCallBlockingSurpressDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCallBlockingAutoHangup As System.Windows.Forms.CheckBox
    Friend WithEvents cbCallBlockingSurpressRing As System.Windows.Forms.CheckBox
    Friend WithEvents cbCallBlockingSurpressEMail As System.Windows.Forms.CheckBox
    Friend WithEvents cbCallBlocking As System.Windows.Forms.CheckBox
    Friend WithEvents tbUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbShutDown As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabBlock As System.Windows.Forms.TabPage
    Friend WithEvents cbReportErrors As System.Windows.Forms.CheckBox
    Friend WithEvents cbSessionLog As System.Windows.Forms.CheckBox
    Friend WithEvents cbServerRequireAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents PictureFrame As System.Windows.Forms.GroupBox
    Friend WithEvents rbNoModem As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TabDatabase As System.Windows.Forms.TabPage
    Friend WithEvents StartupFrame As System.Windows.Forms.GroupBox
    Friend WithEvents cbReportStartStop As System.Windows.Forms.CheckBox
    Friend WithEvents tbAT As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tbSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbDate As System.Windows.Forms.TextBox
    Friend WithEvents tbTime As System.Windows.Forms.TextBox
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents rbLow As System.Windows.Forms.RadioButton
    Friend WithEvents tbNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblWorking As System.Windows.Forms.Label
    ''' <summary>
    ''' Private flag that starts True for each new form instance; nothing in the constructor changes
    ''' it.
    ''' </summary>
    Private OKtoChange As Boolean = True
    ''' <summary>
    ''' Public, so code outside this assembly can reach the Apply button; the constructor leaves it
    ''' disabled.
    ''' </summary>
    Public WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSendCommand As System.Windows.Forms.Button
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnTestLog As System.Windows.Forms.Button
    ''' <summary>
    ''' Shown or hidden by the constructor from gUseComPort.
    ''' </summary>
    Friend WithEvents gbCOMPort As System.Windows.Forms.GroupBox
    Friend WithEvents TransparancyFrame As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shown or hidden by the constructor from gUseTAPI.
    ''' </summary>
    Friend WithEvents gbTAPI As System.Windows.Forms.GroupBox
    Friend WithEvents rbTAPI As System.Windows.Forms.RadioButton
    Friend WithEvents rbUrgent As System.Windows.Forms.RadioButton
    Friend WithEvents rbComPort As System.Windows.Forms.RadioButton
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents btnViewSessionLog As System.Windows.Forms.Button
    Friend WithEvents btnFontColour As System.Windows.Forms.Button
    Friend WithEvents ColoursFrame As System.Windows.Forms.GroupBox
    Friend WithEvents cbRing As System.Windows.Forms.CheckBox
    Friend WithEvents btnBackGroundColour As System.Windows.Forms.Button
    Friend WithEvents btnPanel As System.Windows.Forms.Button
    Friend WithEvents cbIncludePicture As System.Windows.Forms.CheckBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Public sliding display box; on first run the constructor sets its Font to
    ''' gSliderFontStyleDefault.
    ''' </summary>
    Public WithEvents SlidingDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox11 As Windows.Forms.GroupBox
    Friend WithEvents cbReportCallsEMails As Windows.Forms.CheckBox
    Friend WithEvents DesignFrame As Windows.Forms.GroupBox
    Friend WithEvents btnDefaults As Windows.Forms.Button
    Friend WithEvents tbEMailTo As Windows.Forms.TextBox
End Class
