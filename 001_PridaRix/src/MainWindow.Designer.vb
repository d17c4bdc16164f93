<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OpenMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RefreshMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LoginMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents RecentMenuItem As System.Windows.Forms.MenuItem
    Public WithEvents StatusMenuItem As System.Windows.Forms.MenuItem
    Public WithEvents TrayOpenItem As System.Windows.Forms.MenuItem
    Public WithEvents TrayContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents TrayTopSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents SettingsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SessionMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReloadMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LogoutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Public WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Public WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents FileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents StatusDetailMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpDetailMenuItem As System.Windows.Forms.MenuItem
    Public WithEvents TrayExitItem As System.Windows.Forms.MenuItem
    Friend WithEvents PreferencesMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DiagnosticsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ReportSubmitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents LogMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpRootMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpFindMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpIndexMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuGroup As System.Windows.Forms.MenuItem
    Friend WithEvents HelpAboutItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpContentsItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpSearchItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpSupportItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpFeedbackItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpUpdatesItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpExportItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpSpacerItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpLicenseItem As System.Windows.Forms.MenuItem
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Public WithEvents BannerPictureBox As System.Windows.Forms.PictureBox
    Public WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayStatusItem As System.Windows.Forms.MenuItem
    Friend WithEvents TrayHelpItem As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.RefreshMenuItem = New System.Windows.Forms.MenuItem
        Me.ReportMenuItem = New System.Windows.Forms.MenuItem
        Me.LoginMenuItem = New System.Windows.Forms.MenuItem
        Me.RecentMenuItem = New System.Windows.Forms.MenuItem
        Me.StatusMenuItem = New System.Windows.Forms.MenuItem
        Me.TrayOpenItem = New System.Windows.Forms.MenuItem
        Me.TrayContextMenu = New System.Windows.Forms.ContextMenu
        Me.TrayTopSeparator = New System.Windows.Forms.MenuItem
        Me.SettingsMenuItem = New System.Windows.Forms.MenuItem
        Me.ToolsMenuItem = New System.Windows.Forms.MenuItem
        Me.SearchMenuItem = New System.Windows.Forms.MenuItem
        Me.SessionMenuItem = New System.Windows.Forms.MenuItem
        Me.ReloadMenuItem = New System.Windows.Forms.MenuItem
        Me.LogoutMenuItem = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.FileMenuItem = New System.Windows.Forms.MenuItem
        Me.StatusDetailMenuItem = New System.Windows.Forms.MenuItem
        Me.TrayStatusItem = New System.Windows.Forms.MenuItem
        Me.HelpDetailMenuItem = New System.Windows.Forms.MenuItem
        Me.TrayExitItem = New System.Windows.Forms.MenuItem
        Me.PreferencesMenuItem = New System.Windows.Forms.MenuItem
        Me.UpdateMenuItem = New System.Windows.Forms.MenuItem
        Me.DiagnosticsMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem
        Me.ReportSubmitMenuItem = New System.Windows.Forms.MenuItem
        Me.LogMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpRootMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpFindMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpIndexMenuItem = New System.Windows.Forms.MenuItem
        Me.HelpMenuGroup = New System.Windows.Forms.MenuItem
        Me.HelpAboutItem = New System.Windows.Forms.MenuItem
        Me.HelpContentsItem = New System.Windows.Forms.MenuItem
        Me.HelpSearchItem = New System.Windows.Forms.MenuItem
        Me.HelpSupportItem = New System.Windows.Forms.MenuItem
        Me.HelpFeedbackItem = New System.Windows.Forms.MenuItem
        Me.HelpUpdatesItem = New System.Windows.Forms.MenuItem
        Me.HelpExportItem = New System.Windows.Forms.MenuItem
        Me.TrayHelpItem = New System.Windows.Forms.MenuItem
        Me.HelpSpacerItem = New System.Windows.Forms.MenuItem
        Me.HelpLicenseItem = New System.Windows.Forms.MenuItem
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.HelpProvider = New System.Windows.Forms.HelpProvider
        Me.BannerPictureBox = New System.Windows.Forms.PictureBox
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BannerPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Index = 7
        Me.OpenMenuItem.Text = StringDecoder.Decode(-98565379)
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Index = 6
        Me.CloseMenuItem.Text = StringDecoder.Decode(-98565478)
        '
        'RefreshMenuItem
        '
        Me.RefreshMenuItem.Index = 5
        Me.RefreshMenuItem.Text = StringDecoder.Decode(-98531558)
        '
        'ReportMenuItem
        '
        Me.ReportMenuItem.Index = 11
        Me.ReportMenuItem.Text = StringDecoder.Decode(-98565451)
        '
        'LoginMenuItem
        '
        Me.LoginMenuItem.Index = 10
        Me.LoginMenuItem.Text = StringDecoder.Decode(-98565446)
        '
        'RecentMenuItem
        '
        Me.RecentMenuItem.Index = 8
        Me.RecentMenuItem.Text = StringDecoder.Decode(-98502160)
        '
        'StatusMenuItem
        '
        Me.StatusMenuItem.Enabled = False
        Me.StatusMenuItem.Index = 1
        Me.StatusMenuItem.Text = StringDecoder.Decode(-98565462)
        '
        'TrayOpenItem
        '
        Me.TrayOpenItem.Index = 0
        Me.TrayOpenItem.Text = StringDecoder.Decode(-98532656)
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TrayOpenItem, Me.StatusMenuItem, Me.TrayTopSeparator, Me.SettingsMenuItem, Me.ToolsMenuItem, Me.RefreshMenuItem, Me.CloseMenuItem, Me.OpenMenuItem, Me.RecentMenuItem, Me.SearchMenuItem, Me.LoginMenuItem, Me.ReportMenuItem, Me.SessionMenuItem, Me.ReloadMenuItem, Me.LogoutMenuItem, Me.AboutMenuItem})
        '
        'TrayTopSeparator
        '
        Me.TrayTopSeparator.Index = 2
        Me.TrayTopSeparator.Text = StringDecoder.Decode(-98502160)
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Index = 3
        Me.SettingsMenuItem.Text = StringDecoder.Decode(-98565810)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.Index = 4
        Me.ToolsMenuItem.Text = StringDecoder.Decode(-98544689)
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Index = 9
        Me.SearchMenuItem.Text = StringDecoder.Decode(-98517325)
        '
        'SessionMenuItem
        '
        Me.SessionMenuItem.Index = 12
        Me.SessionMenuItem.Text = StringDecoder.Decode(-98502160)
        '
        'ReloadMenuItem
        '
        Me.ReloadMenuItem.Index = 13
        Me.ReloadMenuItem.Text = StringDecoder.Decode(-98565767)
        '
        'LogoutMenuItem
        '
        Me.LogoutMenuItem.Index = 14
        Me.LogoutMenuItem.Text = StringDecoder.Decode(-98502160)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 15
        Me.AboutMenuItem.Text = StringDecoder.Decode(-98518644)
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject(StringDecoder.Decode(-98565782)), System.Drawing.Image)
        Me.LogoPictureBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LogoPictureBox.Location = New System.Drawing.Point(255, 197)
        Me.LogoPictureBox.Name = StringDecoder.Decode(-98565885)
        Me.HelpProvider.SetShowHelp(Me.LogoPictureBox, False)
        Me.LogoPictureBox.Size = New System.Drawing.Size(1, 1)
        Me.LogoPictureBox.TabIndex = 17
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.AccessibleDescription = StringDecoder.Decode(-98565826)
        Me.CancelButton.AccessibleName = StringDecoder.Decode(-98565634)
        Me.CancelButton.BackColor = System.Drawing.Color.White
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancelButton.Location = New System.Drawing.Point(131, 137)
        Me.CancelButton.Name = StringDecoder.Decode(-98502967)
        Me.HelpProvider.SetShowHelp(Me.CancelButton, False)
        Me.CancelButton.Size = New System.Drawing.Size(80, 32)
        Me.CancelButton.TabIndex = 15
        Me.CancelButton.Text = StringDecoder.Decode(-98502915)
        Me.CancelButton.UseVisualStyleBackColor = False
        Me.CancelButton.Visible = False
        '
        'CaptionLabel
        '
        Me.CaptionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CaptionLabel.Location = New System.Drawing.Point(116, 27)
        Me.CaptionLabel.Name = StringDecoder.Decode(-98547342)
        Me.HelpProvider.SetShowHelp(Me.CaptionLabel, False)
        Me.CaptionLabel.Size = New System.Drawing.Size(72, 96)
        Me.CaptionLabel.TabIndex = 14
        Me.CaptionLabel.Text = StringDecoder.Decode(-98565656)
        Me.CaptionLabel.Visible = False
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenuItem, Me.ViewMenuItem, Me.HelpMenuGroup})
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Index = 0
        Me.FileMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.StatusDetailMenuItem, Me.TrayStatusItem, Me.HelpDetailMenuItem, Me.TrayExitItem, Me.PreferencesMenuItem, Me.UpdateMenuItem, Me.DiagnosticsMenuItem})
        Me.FileMenuItem.Text = StringDecoder.Decode(-98521774)
        '
        'StatusDetailMenuItem
        '
        Me.StatusDetailMenuItem.Index = 0
        Me.StatusDetailMenuItem.Text = StringDecoder.Decode(-98565446)
        '
        'TrayStatusItem
        '
        Me.TrayStatusItem.Index = 1
        Me.TrayStatusItem.Text = StringDecoder.Decode(-98566050)
        '
        'HelpDetailMenuItem
        '
        Me.HelpDetailMenuItem.Index = 2
        Me.HelpDetailMenuItem.Text = StringDecoder.Decode(-98502160)
        '
        'TrayExitItem
        '
        Me.TrayExitItem.Index = 3
        Me.TrayExitItem.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.TrayExitItem.ShowShortcut = False
        Me.TrayExitItem.Text = StringDecoder.Decode(-98539971)
        '
        'PreferencesMenuItem
        '
        Me.PreferencesMenuItem.Index = 4
        Me.PreferencesMenuItem.Text = StringDecoder.Decode(-98502160)
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Index = 5
        Me.UpdateMenuItem.Text = StringDecoder.Decode(-98521734)
        '
        'DiagnosticsMenuItem
        '
        Me.DiagnosticsMenuItem.Index = 6
        Me.DiagnosticsMenuItem.Text = StringDecoder.Decode(-98566031)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Index = 1
        Me.ViewMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ReportSubmitMenuItem, Me.LogMenuItem, Me.HelpRootMenuItem})
        Me.ViewMenuItem.Text = StringDecoder.Decode(-98540092)
        '
        'ReportSubmitMenuItem
        '
        Me.ReportSubmitMenuItem.Index = 0
        Me.ReportSubmitMenuItem.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ReportSubmitMenuItem.ShowShortcut = False
        Me.ReportSubmitMenuItem.Text = StringDecoder.Decode(-98566043)
        '
        'LogMenuItem
        '
        Me.LogMenuItem.Index = 1
        Me.LogMenuItem.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.LogMenuItem.ShowShortcut = False
        Me.LogMenuItem.Text = StringDecoder.Decode(-98555825)
        '
        'HelpRootMenuItem
        '
        Me.HelpRootMenuItem.Index = 2
        Me.HelpRootMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpFindMenuItem, Me.HelpIndexMenuItem})
        Me.HelpRootMenuItem.Text = StringDecoder.Decode(-98566127)
        '
        'HelpFindMenuItem
        '
        Me.HelpFindMenuItem.Index = 0
        Me.HelpFindMenuItem.Text = StringDecoder.Decode(-98566139)
        '
        'HelpIndexMenuItem
        '
        Me.HelpIndexMenuItem.Index = 1
        Me.HelpIndexMenuItem.Text = StringDecoder.Decode(-98565379)
        '
        'HelpMenuGroup
        '
        Me.HelpMenuGroup.Index = 2
        Me.HelpMenuGroup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpAboutItem, Me.HelpContentsItem, Me.HelpSearchItem, Me.HelpSupportItem, Me.HelpFeedbackItem, Me.HelpUpdatesItem, Me.HelpExportItem, Me.TrayHelpItem, Me.HelpSpacerItem, Me.HelpLicenseItem})
        Me.HelpMenuGroup.Text = StringDecoder.Decode(-98517325)
        '
        'HelpAboutItem
        '
        Me.HelpAboutItem.Index = 0
        Me.HelpAboutItem.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.HelpAboutItem.ShowShortcut = False
        Me.HelpAboutItem.Text = StringDecoder.Decode(-98540385)
        '
        'HelpContentsItem
        '
        Me.HelpContentsItem.Index = 1
        Me.HelpContentsItem.Text = StringDecoder.Decode(-98540364)
        '
        'HelpSearchItem
        '
        Me.HelpSearchItem.Index = 2
        Me.HelpSearchItem.Text = StringDecoder.Decode(-98540359)
        '
        'HelpSupportItem
        '
        Me.HelpSupportItem.Index = 3
        Me.HelpSupportItem.Text = StringDecoder.Decode(-98502160)
        '
        'HelpFeedbackItem
        '
        Me.HelpFeedbackItem.Index = 4
        Me.HelpFeedbackItem.Text = StringDecoder.Decode(-98565451)
        '
        'HelpUpdatesItem
        '
        Me.HelpUpdatesItem.Index = 5
        Me.HelpUpdatesItem.Text = StringDecoder.Decode(-98566096)
        '
        'HelpExportItem
        '
        Me.HelpExportItem.Index = 6
        Me.HelpExportItem.Text = StringDecoder.Decode(-98566104)
        '
        'TrayHelpItem
        '
        Me.TrayHelpItem.Index = 7
        Me.TrayHelpItem.Text = StringDecoder.Decode(-98565950)
        '
        'HelpSpacerItem
        '
        Me.HelpSpacerItem.Index = 8
        Me.HelpSpacerItem.Text = StringDecoder.Decode(-98502160)
        '
        'HelpLicenseItem
        '
        Me.HelpLicenseItem.Index = 9
        Me.HelpLicenseItem.Text = StringDecoder.Decode(-98565915)
        '
        'VersionLabel
        '
        Me.VersionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.VersionLabel.Location = New System.Drawing.Point(116, 9)
        Me.VersionLabel.Name = StringDecoder.Decode(-98503297)
        Me.HelpProvider.SetShowHelp(Me.VersionLabel, False)
        Me.VersionLabel.Size = New System.Drawing.Size(72, 96)
        Me.VersionLabel.TabIndex = 18
        Me.VersionLabel.Text = StringDecoder.Decode(-98565995)
        Me.VersionLabel.Visible = False
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = StringDecoder.Decode(-98565978)
        '
        'BannerPictureBox
        '
        Me.BannerPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BannerPictureBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BannerPictureBox.Location = New System.Drawing.Point(1, 5)
        Me.BannerPictureBox.Name = StringDecoder.Decode(-98502945)
        Me.HelpProvider.SetShowHelp(Me.BannerPictureBox, False)
        Me.BannerPictureBox.Size = New System.Drawing.Size(140, 140)
        Me.BannerPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.BannerPictureBox.TabIndex = 19
        Me.BannerPictureBox.TabStop = False
        Me.BannerPictureBox.Visible = False
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenu = Me.TrayContextMenu
        Me.TrayIcon.Icon = CType(resources.GetObject(StringDecoder.Decode(-98564259)), System.Drawing.Icon)
        Me.TrayIcon.Text = StringDecoder.Decode(-98556737)
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(215, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.BannerPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject(StringDecoder.Decode(-98521164)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(235, 235)
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(20, 43)
        Me.Name = StringDecoder.Decode(-98564236)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = StringDecoder.Decode(-98564236)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BannerPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
