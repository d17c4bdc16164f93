Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents SysTraySettings As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayExitApp As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayAbout As System.Windows.Forms.MenuItem
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents MenuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSessionLog As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayHideIcon As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuWindowsLog As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDirectory As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHistory As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayDirectory As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayHistory As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Public WithEvents SysTrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelpIndex As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelpSearch As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuClose As System.Windows.Forms.MenuItem
    Public WithEvents mnuCtx As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayMainMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SysTraySessionLog As System.Windows.Forms.MenuItem
    Friend WithEvents SysTrayAppLog As System.Windows.Forms.MenuItem
    Public WithEvents mnuMain As System.Windows.Forms.MainMenu
    Public WithEvents MenuDial As System.Windows.Forms.MenuItem
    Public WithEvents SysTrayClipBoardDial As System.Windows.Forms.MenuItem
    Public WithEvents MenuRegisterSeperator As System.Windows.Forms.MenuItem
    Public WithEvents MenuRegister As System.Windows.Forms.MenuItem
    Friend WithEvents SystrayHelp As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents EmptyPicture As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.MenuSettings = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuDial = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuClose = New System.Windows.Forms.MenuItem
        Me.MenuExit = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuHistory = New System.Windows.Forms.MenuItem
        Me.MenuDirectory = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuSessionLog = New System.Windows.Forms.MenuItem
        Me.MenuWindowsLog = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuHelpContents = New System.Windows.Forms.MenuItem
        Me.MenuHelpIndex = New System.Windows.Forms.MenuItem
        Me.MenuHelpSearch = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuAbout = New System.Windows.Forms.MenuItem
        Me.MenuRegisterSeperator = New System.Windows.Forms.MenuItem
        Me.MenuRegister = New System.Windows.Forms.MenuItem
        Me.SysTrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuCtx = New System.Windows.Forms.ContextMenu
        Me.SysTrayClipBoardDial = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.SysTrayMainMenu = New System.Windows.Forms.MenuItem
        Me.SysTrayDirectory = New System.Windows.Forms.MenuItem
        Me.SysTrayHistory = New System.Windows.Forms.MenuItem
        Me.SysTraySessionLog = New System.Windows.Forms.MenuItem
        Me.SysTrayAppLog = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.SystrayHelp = New System.Windows.Forms.MenuItem
        Me.SysTraySettings = New System.Windows.Forms.MenuItem
        Me.SysTrayAbout = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.SysTrayHideIcon = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.SysTrayExitApp = New System.Windows.Forms.MenuItem
        Me.btnOK = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.EmptyPicture = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.MenuItem1, Me.mnuHelp})
        Me.mnuMain.RightToLeft = CType(resources.GetObject("mnuMain.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'mnuFile
        '
        Me.mnuFile.Enabled = CType(resources.GetObject("mnuFile.Enabled"), Boolean)
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuSettings, Me.MenuItem8, Me.MenuDial, Me.MenuItem2, Me.MenuClose, Me.MenuExit})
        Me.mnuFile.Shortcut = CType(resources.GetObject("mnuFile.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuFile.ShowShortcut = CType(resources.GetObject("mnuFile.ShowShortcut"), Boolean)
        Me.mnuFile.Text = resources.GetString("mnuFile.Text")
        Me.mnuFile.Visible = CType(resources.GetObject("mnuFile.Visible"), Boolean)
        '
        'MenuSettings
        '
        Me.MenuSettings.Enabled = CType(resources.GetObject("MenuSettings.Enabled"), Boolean)
        Me.MenuSettings.Index = 0
        Me.MenuSettings.Shortcut = CType(resources.GetObject("MenuSettings.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuSettings.ShowShortcut = CType(resources.GetObject("MenuSettings.ShowShortcut"), Boolean)
        Me.MenuSettings.Text = resources.GetString("MenuSettings.Text")
        Me.MenuSettings.Visible = CType(resources.GetObject("MenuSettings.Visible"), Boolean)
        '
        'MenuItem8
        '
        Me.MenuItem8.Enabled = CType(resources.GetObject("MenuItem8.Enabled"), Boolean)
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Shortcut = CType(resources.GetObject("MenuItem8.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem8.ShowShortcut = CType(resources.GetObject("MenuItem8.ShowShortcut"), Boolean)
        Me.MenuItem8.Text = resources.GetString("MenuItem8.Text")
        Me.MenuItem8.Visible = CType(resources.GetObject("MenuItem8.Visible"), Boolean)
        '
        'MenuDial
        '
        Me.MenuDial.Enabled = CType(resources.GetObject("MenuDial.Enabled"), Boolean)
        Me.MenuDial.Index = 2
        Me.MenuDial.Shortcut = CType(resources.GetObject("MenuDial.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuDial.ShowShortcut = CType(resources.GetObject("MenuDial.ShowShortcut"), Boolean)
        Me.MenuDial.Text = resources.GetString("MenuDial.Text")
        Me.MenuDial.Visible = CType(resources.GetObject("MenuDial.Visible"), Boolean)
        '
        'MenuItem2
        '
        Me.MenuItem2.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem2.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me.MenuItem2.Text = resources.GetString("MenuItem2.Text")
        Me.MenuItem2.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        'MenuClose
        '
        Me.MenuClose.Enabled = CType(resources.GetObject("MenuClose.Enabled"), Boolean)
        Me.MenuClose.Index = 4
        Me.MenuClose.Shortcut = CType(resources.GetObject("MenuClose.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuClose.ShowShortcut = CType(resources.GetObject("MenuClose.ShowShortcut"), Boolean)
        Me.MenuClose.Text = resources.GetString("MenuClose.Text")
        Me.MenuClose.Visible = CType(resources.GetObject("MenuClose.Visible"), Boolean)
        '
        'MenuExit
        '
        Me.MenuExit.Enabled = CType(resources.GetObject("MenuExit.Enabled"), Boolean)
        Me.MenuExit.Index = 5
        Me.MenuExit.Shortcut = CType(resources.GetObject("MenuExit.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuExit.ShowShortcut = CType(resources.GetObject("MenuExit.ShowShortcut"), Boolean)
        Me.MenuExit.Text = resources.GetString("MenuExit.Text")
        Me.MenuExit.Visible = CType(resources.GetObject("MenuExit.Visible"), Boolean)
        '
        'MenuItem1
        '
        Me.MenuItem1.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHistory, Me.MenuDirectory, Me.MenuItem6})
        Me.MenuItem1.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem1.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me.MenuItem1.Text = resources.GetString("MenuItem1.Text")
        Me.MenuItem1.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        'MenuHistory
        '
        Me.MenuHistory.Enabled = CType(resources.GetObject("MenuHistory.Enabled"), Boolean)
        Me.MenuHistory.Index = 0
        Me.MenuHistory.Shortcut = CType(resources.GetObject("MenuHistory.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuHistory.ShowShortcut = CType(resources.GetObject("MenuHistory.ShowShortcut"), Boolean)
        Me.MenuHistory.Text = resources.GetString("MenuHistory.Text")
        Me.MenuHistory.Visible = CType(resources.GetObject("MenuHistory.Visible"), Boolean)
        '
        'MenuDirectory
        '
        Me.MenuDirectory.Enabled = CType(resources.GetObject("MenuDirectory.Enabled"), Boolean)
        Me.MenuDirectory.Index = 1
        Me.MenuDirectory.Shortcut = CType(resources.GetObject("MenuDirectory.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuDirectory.ShowShortcut = CType(resources.GetObject("MenuDirectory.ShowShortcut"), Boolean)
        Me.MenuDirectory.Text = resources.GetString("MenuDirectory.Text")
        Me.MenuDirectory.Visible = CType(resources.GetObject("MenuDirectory.Visible"), Boolean)
        '
        'MenuItem6
        '
        Me.MenuItem6.Enabled = CType(resources.GetObject("MenuItem6.Enabled"), Boolean)
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuSessionLog, Me.MenuWindowsLog})
        Me.MenuItem6.Shortcut = CType(resources.GetObject("MenuItem6.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem6.ShowShortcut = CType(resources.GetObject("MenuItem6.ShowShortcut"), Boolean)
        Me.MenuItem6.Text = resources.GetString("MenuItem6.Text")
        Me.MenuItem6.Visible = CType(resources.GetObject("MenuItem6.Visible"), Boolean)
        '
        'MenuSessionLog
        '
        Me.MenuSessionLog.Enabled = CType(resources.GetObject("MenuSessionLog.Enabled"), Boolean)
        Me.MenuSessionLog.Index = 0
        Me.MenuSessionLog.Shortcut = CType(resources.GetObject("MenuSessionLog.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuSessionLog.ShowShortcut = CType(resources.GetObject("MenuSessionLog.ShowShortcut"), Boolean)
        Me.MenuSessionLog.Text = resources.GetString("MenuSessionLog.Text")
        Me.MenuSessionLog.Visible = CType(resources.GetObject("MenuSessionLog.Visible"), Boolean)
        '
        'MenuWindowsLog
        '
        Me.MenuWindowsLog.Enabled = CType(resources.GetObject("MenuWindowsLog.Enabled"), Boolean)
        Me.MenuWindowsLog.Index = 1
        Me.MenuWindowsLog.Shortcut = CType(resources.GetObject("MenuWindowsLog.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuWindowsLog.ShowShortcut = CType(resources.GetObject("MenuWindowsLog.ShowShortcut"), Boolean)
        Me.MenuWindowsLog.Text = resources.GetString("MenuWindowsLog.Text")
        Me.MenuWindowsLog.Visible = CType(resources.GetObject("MenuWindowsLog.Visible"), Boolean)
        '
        'mnuHelp
        '
        Me.mnuHelp.Enabled = CType(resources.GetObject("mnuHelp.Enabled"), Boolean)
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuHelpContents, Me.MenuHelpIndex, Me.MenuHelpSearch, Me.MenuItem11, Me.MenuAbout, Me.MenuRegisterSeperator, Me.MenuRegister})
        Me.mnuHelp.Shortcut = CType(resources.GetObject("mnuHelp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.mnuHelp.ShowShortcut = CType(resources.GetObject("mnuHelp.ShowShortcut"), Boolean)
        Me.mnuHelp.Text = resources.GetString("mnuHelp.Text")
        Me.mnuHelp.Visible = CType(resources.GetObject("mnuHelp.Visible"), Boolean)
        '
        'MenuHelpContents
        '
        Me.MenuHelpContents.Enabled = CType(resources.GetObject("MenuHelpContents.Enabled"), Boolean)
        Me.MenuHelpContents.Index = 0
        Me.MenuHelpContents.Shortcut = CType(resources.GetObject("MenuHelpContents.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuHelpContents.ShowShortcut = CType(resources.GetObject("MenuHelpContents.ShowShortcut"), Boolean)
        Me.MenuHelpContents.Text = resources.GetString("MenuHelpContents.Text")
        Me.MenuHelpContents.Visible = CType(resources.GetObject("MenuHelpContents.Visible"), Boolean)
        '
        'MenuHelpIndex
        '
        Me.MenuHelpIndex.Enabled = CType(resources.GetObject("MenuHelpIndex.Enabled"), Boolean)
        Me.MenuHelpIndex.Index = 1
        Me.MenuHelpIndex.Shortcut = CType(resources.GetObject("MenuHelpIndex.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuHelpIndex.ShowShortcut = CType(resources.GetObject("MenuHelpIndex.ShowShortcut"), Boolean)
        Me.MenuHelpIndex.Text = resources.GetString("MenuHelpIndex.Text")
        Me.MenuHelpIndex.Visible = CType(resources.GetObject("MenuHelpIndex.Visible"), Boolean)
        '
        'MenuHelpSearch
        '
        Me.MenuHelpSearch.Enabled = CType(resources.GetObject("MenuHelpSearch.Enabled"), Boolean)
        Me.MenuHelpSearch.Index = 2
        Me.MenuHelpSearch.Shortcut = CType(resources.GetObject("MenuHelpSearch.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuHelpSearch.ShowShortcut = CType(resources.GetObject("MenuHelpSearch.ShowShortcut"), Boolean)
        Me.MenuHelpSearch.Text = resources.GetString("MenuHelpSearch.Text")
        Me.MenuHelpSearch.Visible = CType(resources.GetObject("MenuHelpSearch.Visible"), Boolean)
        '
        'MenuItem11
        '
        Me.MenuItem11.Enabled = CType(resources.GetObject("MenuItem11.Enabled"), Boolean)
        Me.MenuItem11.Index = 3
        Me.MenuItem11.Shortcut = CType(resources.GetObject("MenuItem11.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem11.ShowShortcut = CType(resources.GetObject("MenuItem11.ShowShortcut"), Boolean)
        Me.MenuItem11.Text = resources.GetString("MenuItem11.Text")
        Me.MenuItem11.Visible = CType(resources.GetObject("MenuItem11.Visible"), Boolean)
        '
        'MenuAbout
        '
        Me.MenuAbout.Enabled = CType(resources.GetObject("MenuAbout.Enabled"), Boolean)
        Me.MenuAbout.Index = 4
        Me.MenuAbout.Shortcut = CType(resources.GetObject("MenuAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuAbout.ShowShortcut = CType(resources.GetObject("MenuAbout.ShowShortcut"), Boolean)
        Me.MenuAbout.Text = resources.GetString("MenuAbout.Text")
        Me.MenuAbout.Visible = CType(resources.GetObject("MenuAbout.Visible"), Boolean)
        '
        'MenuRegisterSeperator
        '
        Me.MenuRegisterSeperator.Enabled = CType(resources.GetObject("MenuRegisterSeperator.Enabled"), Boolean)
        Me.MenuRegisterSeperator.Index = 5
        Me.MenuRegisterSeperator.Shortcut = CType(resources.GetObject("MenuRegisterSeperator.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuRegisterSeperator.ShowShortcut = CType(resources.GetObject("MenuRegisterSeperator.ShowShortcut"), Boolean)
        Me.MenuRegisterSeperator.Text = resources.GetString("MenuRegisterSeperator.Text")
        Me.MenuRegisterSeperator.Visible = CType(resources.GetObject("MenuRegisterSeperator.Visible"), Boolean)
        '
        'MenuRegister
        '
        Me.MenuRegister.Enabled = CType(resources.GetObject("MenuRegister.Enabled"), Boolean)
        Me.MenuRegister.Index = 6
        Me.MenuRegister.Shortcut = CType(resources.GetObject("MenuRegister.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuRegister.ShowShortcut = CType(resources.GetObject("MenuRegister.ShowShortcut"), Boolean)
        Me.MenuRegister.Text = resources.GetString("MenuRegister.Text")
        Me.MenuRegister.Visible = CType(resources.GetObject("MenuRegister.Visible"), Boolean)
        '
        'SysTrayIcon
        '
        Me.SysTrayIcon.ContextMenu = Me.mnuCtx
        Me.SysTrayIcon.Icon = CType(resources.GetObject("SysTrayIcon.Icon"), System.Drawing.Icon)
        Me.SysTrayIcon.Text = resources.GetString("SysTrayIcon.Text")
        Me.SysTrayIcon.Visible = CType(resources.GetObject("SysTrayIcon.Visible"), Boolean)
        '
        'mnuCtx
        '
        Me.mnuCtx.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SysTrayClipBoardDial, Me.MenuItem7, Me.SysTrayMainMenu, Me.SysTrayDirectory, Me.SysTrayHistory, Me.SysTraySessionLog, Me.SysTrayAppLog, Me.MenuItem3, Me.SystrayHelp, Me.SysTraySettings, Me.SysTrayAbout, Me.MenuItem5, Me.SysTrayHideIcon, Me.MenuItem4, Me.SysTrayExitApp})
        Me.mnuCtx.RightToLeft = CType(resources.GetObject("mnuCtx.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'SysTrayClipBoardDial
        '
        Me.SysTrayClipBoardDial.Enabled = CType(resources.GetObject("SysTrayClipBoardDial.Enabled"), Boolean)
        Me.SysTrayClipBoardDial.Index = 0
        Me.SysTrayClipBoardDial.Shortcut = CType(resources.GetObject("SysTrayClipBoardDial.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayClipBoardDial.ShowShortcut = CType(resources.GetObject("SysTrayClipBoardDial.ShowShortcut"), Boolean)
        Me.SysTrayClipBoardDial.Text = resources.GetString("SysTrayClipBoardDial.Text")
        Me.SysTrayClipBoardDial.Visible = CType(resources.GetObject("SysTrayClipBoardDial.Visible"), Boolean)
        '
        'MenuItem7
        '
        Me.MenuItem7.Enabled = CType(resources.GetObject("MenuItem7.Enabled"), Boolean)
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Shortcut = CType(resources.GetObject("MenuItem7.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem7.ShowShortcut = CType(resources.GetObject("MenuItem7.ShowShortcut"), Boolean)
        Me.MenuItem7.Text = resources.GetString("MenuItem7.Text")
        Me.MenuItem7.Visible = CType(resources.GetObject("MenuItem7.Visible"), Boolean)
        '
        'SysTrayMainMenu
        '
        Me.SysTrayMainMenu.Enabled = CType(resources.GetObject("SysTrayMainMenu.Enabled"), Boolean)
        Me.SysTrayMainMenu.Index = 2
        Me.SysTrayMainMenu.Shortcut = CType(resources.GetObject("SysTrayMainMenu.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayMainMenu.ShowShortcut = CType(resources.GetObject("SysTrayMainMenu.ShowShortcut"), Boolean)
        Me.SysTrayMainMenu.Text = resources.GetString("SysTrayMainMenu.Text")
        Me.SysTrayMainMenu.Visible = CType(resources.GetObject("SysTrayMainMenu.Visible"), Boolean)
        '
        'SysTrayDirectory
        '
        Me.SysTrayDirectory.Enabled = CType(resources.GetObject("SysTrayDirectory.Enabled"), Boolean)
        Me.SysTrayDirectory.Index = 3
        Me.SysTrayDirectory.Shortcut = CType(resources.GetObject("SysTrayDirectory.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayDirectory.ShowShortcut = CType(resources.GetObject("SysTrayDirectory.ShowShortcut"), Boolean)
        Me.SysTrayDirectory.Text = resources.GetString("SysTrayDirectory.Text")
        Me.SysTrayDirectory.Visible = CType(resources.GetObject("SysTrayDirectory.Visible"), Boolean)
        '
        'SysTrayHistory
        '
        Me.SysTrayHistory.Enabled = CType(resources.GetObject("SysTrayHistory.Enabled"), Boolean)
        Me.SysTrayHistory.Index = 4
        Me.SysTrayHistory.Shortcut = CType(resources.GetObject("SysTrayHistory.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayHistory.ShowShortcut = CType(resources.GetObject("SysTrayHistory.ShowShortcut"), Boolean)
        Me.SysTrayHistory.Text = resources.GetString("SysTrayHistory.Text")
        Me.SysTrayHistory.Visible = CType(resources.GetObject("SysTrayHistory.Visible"), Boolean)
        '
        'SysTraySessionLog
        '
        Me.SysTraySessionLog.Enabled = CType(resources.GetObject("SysTraySessionLog.Enabled"), Boolean)
        Me.SysTraySessionLog.Index = 5
        Me.SysTraySessionLog.Shortcut = CType(resources.GetObject("SysTraySessionLog.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTraySessionLog.ShowShortcut = CType(resources.GetObject("SysTraySessionLog.ShowShortcut"), Boolean)
        Me.SysTraySessionLog.Text = resources.GetString("SysTraySessionLog.Text")
        Me.SysTraySessionLog.Visible = CType(resources.GetObject("SysTraySessionLog.Visible"), Boolean)
        '
        'SysTrayAppLog
        '
        Me.SysTrayAppLog.Enabled = CType(resources.GetObject("SysTrayAppLog.Enabled"), Boolean)
        Me.SysTrayAppLog.Index = 6
        Me.SysTrayAppLog.Shortcut = CType(resources.GetObject("SysTrayAppLog.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayAppLog.ShowShortcut = CType(resources.GetObject("SysTrayAppLog.ShowShortcut"), Boolean)
        Me.SysTrayAppLog.Text = resources.GetString("SysTrayAppLog.Text")
        Me.SysTrayAppLog.Visible = CType(resources.GetObject("SysTrayAppLog.Visible"), Boolean)
        '
        'MenuItem3
        '
        Me.MenuItem3.Enabled = CType(resources.GetObject("MenuItem3.Enabled"), Boolean)
        Me.MenuItem3.Index = 7
        Me.MenuItem3.Shortcut = CType(resources.GetObject("MenuItem3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem3.ShowShortcut = CType(resources.GetObject("MenuItem3.ShowShortcut"), Boolean)
        Me.MenuItem3.Text = resources.GetString("MenuItem3.Text")
        Me.MenuItem3.Visible = CType(resources.GetObject("MenuItem3.Visible"), Boolean)
        '
        'SystrayHelp
        '
        Me.SystrayHelp.Enabled = CType(resources.GetObject("SystrayHelp.Enabled"), Boolean)
        Me.SystrayHelp.Index = 8
        Me.SystrayHelp.Shortcut = CType(resources.GetObject("SystrayHelp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SystrayHelp.ShowShortcut = CType(resources.GetObject("SystrayHelp.ShowShortcut"), Boolean)
        Me.SystrayHelp.Text = resources.GetString("SystrayHelp.Text")
        Me.SystrayHelp.Visible = CType(resources.GetObject("SystrayHelp.Visible"), Boolean)
        '
        'SysTraySettings
        '
        Me.SysTraySettings.Enabled = CType(resources.GetObject("SysTraySettings.Enabled"), Boolean)
        Me.SysTraySettings.Index = 9
        Me.SysTraySettings.Shortcut = CType(resources.GetObject("SysTraySettings.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTraySettings.ShowShortcut = CType(resources.GetObject("SysTraySettings.ShowShortcut"), Boolean)
        Me.SysTraySettings.Text = resources.GetString("SysTraySettings.Text")
        Me.SysTraySettings.Visible = CType(resources.GetObject("SysTraySettings.Visible"), Boolean)
        '
        'SysTrayAbout
        '
        Me.SysTrayAbout.Enabled = CType(resources.GetObject("SysTrayAbout.Enabled"), Boolean)
        Me.SysTrayAbout.Index = 10
        Me.SysTrayAbout.Shortcut = CType(resources.GetObject("SysTrayAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayAbout.ShowShortcut = CType(resources.GetObject("SysTrayAbout.ShowShortcut"), Boolean)
        Me.SysTrayAbout.Text = resources.GetString("SysTrayAbout.Text")
        Me.SysTrayAbout.Visible = CType(resources.GetObject("SysTrayAbout.Visible"), Boolean)
        '
        'MenuItem5
        '
        Me.MenuItem5.Enabled = CType(resources.GetObject("MenuItem5.Enabled"), Boolean)
        Me.MenuItem5.Index = 11
        Me.MenuItem5.Shortcut = CType(resources.GetObject("MenuItem5.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem5.ShowShortcut = CType(resources.GetObject("MenuItem5.ShowShortcut"), Boolean)
        Me.MenuItem5.Text = resources.GetString("MenuItem5.Text")
        Me.MenuItem5.Visible = CType(resources.GetObject("MenuItem5.Visible"), Boolean)
        '
        'SysTrayHideIcon
        '
        Me.SysTrayHideIcon.Enabled = CType(resources.GetObject("SysTrayHideIcon.Enabled"), Boolean)
        Me.SysTrayHideIcon.Index = 12
        Me.SysTrayHideIcon.Shortcut = CType(resources.GetObject("SysTrayHideIcon.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayHideIcon.ShowShortcut = CType(resources.GetObject("SysTrayHideIcon.ShowShortcut"), Boolean)
        Me.SysTrayHideIcon.Text = resources.GetString("SysTrayHideIcon.Text")
        Me.SysTrayHideIcon.Visible = CType(resources.GetObject("SysTrayHideIcon.Visible"), Boolean)
        '
        'MenuItem4
        '
        Me.MenuItem4.Enabled = CType(resources.GetObject("MenuItem4.Enabled"), Boolean)
        Me.MenuItem4.Index = 13
        Me.MenuItem4.Shortcut = CType(resources.GetObject("MenuItem4.Shortcut"), System.Windows.Forms.Shortcut)
        Me.MenuItem4.ShowShortcut = CType(resources.GetObject("MenuItem4.ShowShortcut"), Boolean)
        Me.MenuItem4.Text = resources.GetString("MenuItem4.Text")
        Me.MenuItem4.Visible = CType(resources.GetObject("MenuItem4.Visible"), Boolean)
        '
        'SysTrayExitApp
        '
        Me.SysTrayExitApp.Enabled = CType(resources.GetObject("SysTrayExitApp.Enabled"), Boolean)
        Me.SysTrayExitApp.Index = 14
        Me.SysTrayExitApp.Shortcut = CType(resources.GetObject("SysTrayExitApp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SysTrayExitApp.ShowShortcut = CType(resources.GetObject("SysTrayExitApp.ShowShortcut"), Boolean)
        Me.SysTrayExitApp.Text = resources.GetString("SysTrayExitApp.Text")
        Me.SysTrayExitApp.Visible = CType(resources.GetObject("SysTrayExitApp.Visible"), Boolean)
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = resources.GetString("btnOK.AccessibleDescription")
        Me.btnOK.AccessibleName = resources.GetString("btnOK.AccessibleName")
        Me.btnOK.Anchor = CType(resources.GetObject("btnOK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.White
        Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Dock = CType(resources.GetObject("btnOK.Dock"), System.Windows.Forms.DockStyle)
        Me.btnOK.Enabled = CType(resources.GetObject("btnOK.Enabled"), Boolean)
        Me.btnOK.FlatStyle = CType(resources.GetObject("btnOK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnOK.Font = CType(resources.GetObject("btnOK.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.btnOK, resources.GetString("btnOK.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.btnOK, CType(resources.GetObject("btnOK.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.btnOK, resources.GetString("btnOK.HelpString"))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = CType(resources.GetObject("btnOK.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnOK.ImageIndex = CType(resources.GetObject("btnOK.ImageIndex"), Integer)
        Me.btnOK.ImeMode = CType(resources.GetObject("btnOK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnOK.Location = CType(resources.GetObject("btnOK.Location"), System.Drawing.Point)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = CType(resources.GetObject("btnOK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.btnOK, CType(resources.GetObject("btnOK.ShowHelp"), Boolean))
        Me.btnOK.Size = CType(resources.GetObject("btnOK.Size"), System.Drawing.Size)
        Me.btnOK.TabIndex = CType(resources.GetObject("btnOK.TabIndex"), Integer)
        Me.btnOK.Text = resources.GetString("btnOK.Text")
        Me.btnOK.TextAlign = CType(resources.GetObject("btnOK.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnOK.Visible = CType(resources.GetObject("btnOK.Visible"), Boolean)
        '
        'label2
        '
        Me.label2.AccessibleDescription = resources.GetString("label2.AccessibleDescription")
        Me.label2.AccessibleName = resources.GetString("label2.AccessibleName")
        Me.label2.Anchor = CType(resources.GetObject("label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.label2.AutoSize = CType(resources.GetObject("label2.AutoSize"), Boolean)
        Me.label2.Dock = CType(resources.GetObject("label2.Dock"), System.Windows.Forms.DockStyle)
        Me.label2.Enabled = CType(resources.GetObject("label2.Enabled"), Boolean)
        Me.label2.Font = CType(resources.GetObject("label2.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.label2, resources.GetString("label2.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.label2, CType(resources.GetObject("label2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.label2, resources.GetString("label2.HelpString"))
        Me.label2.Image = CType(resources.GetObject("label2.Image"), System.Drawing.Image)
        Me.label2.ImageAlign = CType(resources.GetObject("label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.label2.ImageIndex = CType(resources.GetObject("label2.ImageIndex"), Integer)
        Me.label2.ImeMode = CType(resources.GetObject("label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.label2.Location = CType(resources.GetObject("label2.Location"), System.Drawing.Point)
        Me.label2.Name = "label2"
        Me.label2.RightToLeft = CType(resources.GetObject("label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.label2, CType(resources.GetObject("label2.ShowHelp"), Boolean))
        Me.label2.Size = CType(resources.GetObject("label2.Size"), System.Drawing.Size)
        Me.label2.TabIndex = CType(resources.GetObject("label2.TabIndex"), Integer)
        Me.label2.Text = resources.GetString("label2.Text")
        Me.label2.TextAlign = CType(resources.GetObject("label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.label2.Visible = CType(resources.GetObject("label2.Visible"), Boolean)
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = resources.GetString("PictureBox2.AccessibleDescription")
        Me.PictureBox2.AccessibleName = resources.GetString("PictureBox2.AccessibleName")
        Me.PictureBox2.Anchor = CType(resources.GetObject("PictureBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Dock = CType(resources.GetObject("PictureBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox2.Enabled = CType(resources.GetObject("PictureBox2.Enabled"), Boolean)
        Me.PictureBox2.Font = CType(resources.GetObject("PictureBox2.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.PictureBox2, resources.GetString("PictureBox2.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.PictureBox2, CType(resources.GetObject("PictureBox2.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.PictureBox2, resources.GetString("PictureBox2.HelpString"))
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = CType(resources.GetObject("PictureBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox2.Location = CType(resources.GetObject("PictureBox2.Location"), System.Drawing.Point)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = CType(resources.GetObject("PictureBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.PictureBox2, CType(resources.GetObject("PictureBox2.ShowHelp"), Boolean))
        Me.PictureBox2.Size = CType(resources.GetObject("PictureBox2.Size"), System.Drawing.Size)
        Me.PictureBox2.SizeMode = CType(resources.GetObject("PictureBox2.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox2.TabIndex = CType(resources.GetObject("PictureBox2.TabIndex"), Integer)
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Text = resources.GetString("PictureBox2.Text")
        Me.PictureBox2.Visible = CType(resources.GetObject("PictureBox2.Visible"), Boolean)
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = resources.GetString("HelpProvider.HelpNamespace")
        '
        'EmptyPicture
        '
        Me.EmptyPicture.AccessibleDescription = resources.GetString("EmptyPicture.AccessibleDescription")
        Me.EmptyPicture.AccessibleName = resources.GetString("EmptyPicture.AccessibleName")
        Me.EmptyPicture.Anchor = CType(resources.GetObject("EmptyPicture.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.EmptyPicture.BackgroundImage = CType(resources.GetObject("EmptyPicture.BackgroundImage"), System.Drawing.Image)
        Me.EmptyPicture.Dock = CType(resources.GetObject("EmptyPicture.Dock"), System.Windows.Forms.DockStyle)
        Me.EmptyPicture.Enabled = CType(resources.GetObject("EmptyPicture.Enabled"), Boolean)
        Me.EmptyPicture.Font = CType(resources.GetObject("EmptyPicture.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.EmptyPicture, resources.GetString("EmptyPicture.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.EmptyPicture, CType(resources.GetObject("EmptyPicture.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.EmptyPicture, resources.GetString("EmptyPicture.HelpString"))
        Me.EmptyPicture.Image = CType(resources.GetObject("EmptyPicture.Image"), System.Drawing.Image)
        Me.EmptyPicture.ImeMode = CType(resources.GetObject("EmptyPicture.ImeMode"), System.Windows.Forms.ImeMode)
        Me.EmptyPicture.Location = CType(resources.GetObject("EmptyPicture.Location"), System.Drawing.Point)
        Me.EmptyPicture.Name = "EmptyPicture"
        Me.EmptyPicture.RightToLeft = CType(resources.GetObject("EmptyPicture.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.EmptyPicture, CType(resources.GetObject("EmptyPicture.ShowHelp"), Boolean))
        Me.EmptyPicture.Size = CType(resources.GetObject("EmptyPicture.Size"), System.Drawing.Size)
        Me.EmptyPicture.SizeMode = CType(resources.GetObject("EmptyPicture.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.EmptyPicture.TabIndex = CType(resources.GetObject("EmptyPicture.TabIndex"), Integer)
        Me.EmptyPicture.TabStop = False
        Me.EmptyPicture.Text = resources.GetString("EmptyPicture.Text")
        Me.EmptyPicture.Visible = CType(resources.GetObject("EmptyPicture.Visible"), Boolean)
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.Label1, resources.GetString("Label1.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.Label1, CType(resources.GetObject("Label1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.Label1, resources.GetString("Label1.HelpString"))
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
        Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
        Me.HelpProvider.SetHelpKeyword(Me.PictureBox1, resources.GetString("PictureBox1.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me.PictureBox1, CType(resources.GetObject("PictureBox1.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me.PictureBox1, resources.GetString("PictureBox1.HelpString"))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me.PictureBox1, CType(resources.GetObject("PictureBox1.ShowHelp"), Boolean))
        Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
        Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
        Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnOK
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.EmptyPicture)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.Label1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpProvider.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.HelpProvider.SetHelpString(Me, resources.GetString("$this.HelpString"))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.Menu = Me.mnuMain
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmMain"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.HelpProvider.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
