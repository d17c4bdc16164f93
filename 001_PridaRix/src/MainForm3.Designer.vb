Option Explicit On

Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

#Region "Code Listeners"

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm3))
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.lblKillNames = New System.Windows.Forms.Label()
        Me.lblKillAmount = New System.Windows.Forms.Label()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.DataGrid = New System.Windows.Forms.DataGrid()
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me._components)
        Me.FileMenuItem = New System.Windows.Forms.MenuItem()
        Me.ActiveMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileSeparator1 = New System.Windows.Forms.MenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileSeparator2 = New System.Windows.Forms.MenuItem()
        Me.IntegrationMenuItem = New System.Windows.Forms.MenuItem()
        Me.GoogleCalendarMenuItem = New System.Windows.Forms.MenuItem()
        Me.OutlookCalendarMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileSeparator3 = New System.Windows.Forms.MenuItem()
        Me.RemoteControlMenuItem = New System.Windows.Forms.MenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemindersMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemindersSoonMenuItem = New System.Windows.Forms.MenuItem()
        Me.RemindersTwoMonthsMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileExtraMenuItem = New System.Windows.Forms.MenuItem()
        Me.FileSeparator4 = New System.Windows.Forms.MenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditMenuItem = New System.Windows.Forms.MenuItem()
        Me.RefreshClientsMenuItem = New System.Windows.Forms.MenuItem()
        Me.UndoRefreshMenuItem = New System.Windows.Forms.MenuItem()
        Me.SearchClientsMenuItem = New System.Windows.Forms.MenuItem()
        Me.EditSeparator1 = New System.Windows.Forms.MenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewHeadlinesMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewAllCallsMenuItem = New System.Windows.Forms.MenuItem()
        Me.ScreenfulMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewSeparator1 = New System.Windows.Forms.MenuItem()
        Me.RefreshMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewSeparator2 = New System.Windows.Forms.MenuItem()
        Me.CancelMenuItem = New System.Windows.Forms.MenuItem()
        Me.AppointmentMenuItem = New System.Windows.Forms.MenuItem()
        Me.ResetMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewSeparator3 = New System.Windows.Forms.MenuItem()
        Me.DeleteCallMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewSeparator4 = New System.Windows.Forms.MenuItem()
        Me.SortHeadlinesMenuItem = New System.Windows.Forms.MenuItem()
        Me.PriorityMenuItem = New System.Windows.Forms.MenuItem()
        Me.ViewSeparator5 = New System.Windows.Forms.MenuItem()
        Me.StartMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ExtrasSeparator1 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem3 = New System.Windows.Forms.MenuItem()
        Me.ExtrasSeparator2 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem5 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem6 = New System.Windows.Forms.MenuItem()
        Me.ExtrasSeparator3 = New System.Windows.Forms.MenuItem()
        Me.ExtrasMenuItem7 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ToolsSeparator1 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem3 = New System.Windows.Forms.MenuItem()
        Me.ToolsSeparator2 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem4 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem5 = New System.Windows.Forms.MenuItem()
        Me.ToolsSeparator3 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem6 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem7 = New System.Windows.Forms.MenuItem()
        Me.ToolsSeparator4 = New System.Windows.Forms.MenuItem()
        Me.ToolsMenuItem8 = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpTopicMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.saveResults = New System.Windows.Forms.SaveFileDialog()
        Me.timerPrintPages = New System.Windows.Forms.Timer(Me._components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btnCancelDownload = New System.Windows.Forms.Button()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActionButton
        '
        Me.ActionButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ActionButton.Location = New System.Drawing.Point(632, 464)
        Me.ActionButton.Name = "btnCloseForm"
        Me.ActionButton.Size = New System.Drawing.Size(112, 32)
        Me.ActionButton.TabIndex = 2
        Me.ActionButton.Text = "View &Calls"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.lblKillNames)
        Me.OptionsGroup.Controls.Add(Me.lblKillAmount)
        Me.OptionsGroup.Controls.Add(Me.NoticeLabel)
        Me.OptionsGroup.Controls.Add(Me.FooterLabel)
        Me.OptionsGroup.Controls.Add(Me.HeaderLabel)
        Me.OptionsGroup.Controls.Add(Me.DataGrid)
        Me.OptionsGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionsGroup.Location = New System.Drawing.Point(15, 15)
        Me.OptionsGroup.Name = "grp_kill_contact"
        Me.OptionsGroup.Size = New System.Drawing.Size(729, 441)
        Me.OptionsGroup.TabIndex = 3
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "List of Clients"
        '
        'lblKillNames
        '
        Me.lblKillNames.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblKillNames.Location = New System.Drawing.Point(458, 154)
        Me.lblKillNames.Name = "lblKillNames"
        Me.lblKillNames.Size = New System.Drawing.Size(216, 16)
        Me.lblKillNames.TabIndex = 8
        Me.lblKillNames.Text = "spacer"
        Me.lblKillNames.Visible = False
        '
        'lblKillAmount
        '
        Me.lblKillAmount.BackColor = System.Drawing.Color.White
        Me.lblKillAmount.Location = New System.Drawing.Point(458, 205)
        Me.lblKillAmount.Name = "lblKillAmount"
        Me.lblKillAmount.Size = New System.Drawing.Size(216, 16)
        Me.lblKillAmount.TabIndex = 7
        Me.lblKillAmount.Text = "spacer"
        Me.lblKillAmount.Visible = False
        '
        'NoticeLabel
        '
        Me.NoticeLabel.ForeColor = System.Drawing.Color.Red
        Me.NoticeLabel.Location = New System.Drawing.Point(328, 32)
        Me.NoticeLabel.Name = "lblKillEmail"
        Me.NoticeLabel.Size = New System.Drawing.Size(128, 32)
        Me.NoticeLabel.TabIndex = 6
        Me.NoticeLabel.Text = "KillEmail"
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(256, 248)
        Me.FooterLabel.Name = "lblKillPhone"
        Me.FooterLabel.Size = New System.Drawing.Size(136, 96)
        Me.FooterLabel.TabIndex = 0
        Me.FooterLabel.Text = "zzzz"
        Me.FooterLabel.Visible = False
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.LightCyan
        Me.HeaderLabel.Location = New System.Drawing.Point(458, 179)
        Me.HeaderLabel.Name = "lblKillID"
        Me.HeaderLabel.Size = New System.Drawing.Size(216, 16)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = "Label1"
        Me.HeaderLabel.Visible = False
        '
        'DataGrid
        '
        Me.DataGrid.DataMember = ""
        Me.DataGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid.Location = New System.Drawing.Point(10, 16)
        Me.DataGrid.Name = "dtgrContact_Details"
        Me.DataGrid.ReadOnly = True
        Me.DataGrid.Size = New System.Drawing.Size(711, 416)
        Me.DataGrid.TabIndex = 1
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenuItem, Me.EditMenuItem, Me.ViewMenuItem, Me.ExtrasMenuItem, Me.ToolsMenuItem, Me.HelpMenuItem})
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Index = 0
        Me.FileMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ActiveMenuItem, Me.FileSeparator1, Me.OpenMenuItem, Me.FileSeparator2, Me.IntegrationMenuItem, Me.FileSeparator3, Me.RemoteControlMenuItem, Me.SaveMenuItem, Me.RemindersMenuItem, Me.FileExtraMenuItem, Me.FileSeparator4, Me.ExitMenuItem})
        Me.FileMenuItem.Text = "&F"
        '
        'ActiveMenuItem
        '
        Me.ActiveMenuItem.Index = 0
        Me.ActiveMenuItem.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.ActiveMenuItem.ShowShortcut = False
        Me.ActiveMenuItem.Text = "Refresh &Headlines"
        '
        'FileSeparator1
        '
        Me.FileSeparator1.Index = 1
        Me.FileSeparator1.Text = "-"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Index = 2
        Me.OpenMenuItem.Text = "Sa&ve Call"
        '
        'FileSeparator2
        '
        Me.FileSeparator2.Index = 3
        Me.FileSeparator2.Text = "-"
        '
        'IntegrationMenuItem
        '
        Me.IntegrationMenuItem.Index = 4
        Me.IntegrationMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.GoogleCalendarMenuItem, Me.OutlookCalendarMenuItem})
        Me.IntegrationMenuItem.Text = "&Integration with Google && Outlook"
        '
        'GoogleCalendarMenuItem
        '
        Me.GoogleCalendarMenuItem.Index = 0
        Me.GoogleCalendarMenuItem.Text = "Configure Your Google Calender"
        '
        'OutlookCalendarMenuItem
        '
        Me.OutlookCalendarMenuItem.Index = 1
        Me.OutlookCalendarMenuItem.Text = "Configure Your Outlook Calendar"
        '
        'FileSeparator3
        '
        Me.FileSeparator3.Index = 5
        Me.FileSeparator3.Text = "-"
        '
        'RemoteControlMenuItem
        '
        Me.RemoteControlMenuItem.Index = 6
        Me.RemoteControlMenuItem.Text = "Remote &Control"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Index = 7
        Me.SaveMenuItem.Text = "-"
        '
        'RemindersMenuItem
        '
        Me.RemindersMenuItem.Index = 8
        Me.RemindersMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.RemindersSoonMenuItem, Me.RemindersTwoMonthsMenuItem})
        Me.RemindersMenuItem.Text = "&Upcoming Reminders"
        '
        'RemindersSoonMenuItem
        '
        Me.RemindersSoonMenuItem.Checked = True
        Me.RemindersSoonMenuItem.Index = 0
        Me.RemindersSoonMenuItem.Text = "As Soon as Possible"
        '
        'RemindersTwoMonthsMenuItem
        '
        Me.RemindersTwoMonthsMenuItem.Index = 1
        Me.RemindersTwoMonthsMenuItem.Text = "Up to Two Months"
        '
        'FileExtraMenuItem
        '
        Me.FileExtraMenuItem.Index = 9
        Me.FileExtraMenuItem.Text = StringDecoder.qj(-98540198)
        '
        'FileSeparator4
        '
        Me.FileSeparator4.Index = 10
        Me.FileSeparator4.Text = "-"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 11
        Me.ExitMenuItem.Text = StringDecoder.qj(-98521734)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Index = 1
        Me.EditMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.RefreshClientsMenuItem, Me.UndoRefreshMenuItem, Me.SearchClientsMenuItem, Me.EditSeparator1, Me.CopyMenuItem})
        Me.EditMenuItem.Text = "&B"
        '
        'RefreshClientsMenuItem
        '
        Me.RefreshClientsMenuItem.Index = 0
        Me.RefreshClientsMenuItem.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.RefreshClientsMenuItem.ShowShortcut = False
        Me.RefreshClientsMenuItem.Text = "&Refresh List of Clients"
        '
        'UndoRefreshMenuItem
        '
        Me.UndoRefreshMenuItem.Enabled = False
        Me.UndoRefreshMenuItem.Index = 1
        Me.UndoRefreshMenuItem.Text = "&Undo Refresh"
        '
        'SearchClientsMenuItem
        '
        Me.SearchClientsMenuItem.Index = 2
        Me.SearchClientsMenuItem.Text = "Search for &Clients by Letter or Word"
        '
        'EditSeparator1
        '
        Me.EditSeparator1.Index = 3
        Me.EditSeparator1.Text = "-"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Index = 4
        Me.CopyMenuItem.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.CopyMenuItem.ShowShortcut = False
        Me.CopyMenuItem.Text = "&Delete Client"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Index = 2
        Me.ViewMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ViewHeadlinesMenuItem, Me.ViewAllCallsMenuItem, Me.ScreenfulMenuItem, Me.ViewSeparator1, Me.RefreshMenuItem, Me.ViewSeparator2, Me.CancelMenuItem, Me.AppointmentMenuItem, Me.ResetMenuItem, Me.ViewSeparator3, Me.DeleteCallMenuItem, Me.ViewSeparator4, Me.SortHeadlinesMenuItem, Me.PriorityMenuItem, Me.ViewSeparator5, Me.StartMenuItem})
        Me.ViewMenuItem.Text = "&H"
        '
        'ViewHeadlinesMenuItem
        '
        Me.ViewHeadlinesMenuItem.Index = 0
        Me.ViewHeadlinesMenuItem.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ViewHeadlinesMenuItem.ShowShortcut = False
        Me.ViewHeadlinesMenuItem.Text = "View &Headlines"
        '
        'ViewAllCallsMenuItem
        '
        Me.ViewAllCallsMenuItem.Index = 1
        Me.ViewAllCallsMenuItem.Shortcut = System.Windows.Forms.Shortcut.ShiftF2
        Me.ViewAllCallsMenuItem.ShowShortcut = False
        Me.ViewAllCallsMenuItem.Text = "View &All Calls"
        '
        'ScreenfulMenuItem
        '
        Me.ScreenfulMenuItem.Index = 2
        Me.ScreenfulMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlF2
        Me.ScreenfulMenuItem.ShowShortcut = False
        Me.ScreenfulMenuItem.Text = "Show Screen&full of Headlines"
        '
        'ViewSeparator1
        '
        Me.ViewSeparator1.Index = 3
        Me.ViewSeparator1.Text = "-"
        '
        'RefreshMenuItem
        '
        Me.RefreshMenuItem.Index = 4
        Me.RefreshMenuItem.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.RefreshMenuItem.ShowShortcut = False
        Me.RefreshMenuItem.Text = "Edit Call"
        '
        'ViewSeparator2
        '
        Me.ViewSeparator2.Index = 5
        Me.ViewSeparator2.Text = "-"
        '
        'CancelMenuItem
        '
        Me.CancelMenuItem.Index = 6
        Me.CancelMenuItem.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.CancelMenuItem.ShowShortcut = False
        Me.CancelMenuItem.Text = "&Cancel"
        '
        'AppointmentMenuItem
        '
        Me.AppointmentMenuItem.Index = 7
        Me.AppointmentMenuItem.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.AppointmentMenuItem.ShowShortcut = False
        Me.AppointmentMenuItem.Text = "Make Appointment"
        '
        'ResetMenuItem
        '
        Me.ResetMenuItem.Index = 8
        Me.ResetMenuItem.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.ResetMenuItem.ShowShortcut = False
        Me.ResetMenuItem.Text = "&Phone"
        '
        'ViewSeparator3
        '
        Me.ViewSeparator3.Index = 9
        Me.ViewSeparator3.Text = "-"
        '
        'DeleteCallMenuItem
        '
        Me.DeleteCallMenuItem.Index = 10
        Me.DeleteCallMenuItem.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.DeleteCallMenuItem.ShowShortcut = False
        Me.DeleteCallMenuItem.Text = "Delete Call"
        '
        'ViewSeparator4
        '
        Me.ViewSeparator4.Index = 11
        Me.ViewSeparator4.Text = "-"
        '
        'SortHeadlinesMenuItem
        '
        Me.SortHeadlinesMenuItem.Index = 12
        Me.SortHeadlinesMenuItem.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.SortHeadlinesMenuItem.ShowShortcut = False
        Me.SortHeadlinesMenuItem.Text = "Sort Headlines By..."
        '
        'PriorityMenuItem
        '
        Me.PriorityMenuItem.Index = 13
        Me.PriorityMenuItem.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.PriorityMenuItem.ShowShortcut = False
        Me.PriorityMenuItem.Text = "Priority"
        '
        'ViewSeparator5
        '
        Me.ViewSeparator5.Index = 14
        Me.ViewSeparator5.Text = "-"
        '
        'StartMenuItem
        '
        Me.StartMenuItem.Index = 15
        Me.StartMenuItem.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.StartMenuItem.ShowShortcut = False
        Me.StartMenuItem.Text = StringDecoder.qj(-98540314)
        '
        'ExtrasMenuItem
        '
        Me.ExtrasMenuItem.Index = 3
        Me.ExtrasMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ExtrasMenuItem1, Me.ExtrasSeparator1, Me.ExtrasMenuItem2, Me.ExtrasMenuItem3, Me.ExtrasSeparator2, Me.ExtrasMenuItem4, Me.ExtrasMenuItem5, Me.ExtrasMenuItem6, Me.ExtrasSeparator3, Me.ExtrasMenuItem7})
        Me.ExtrasMenuItem.Text = StringDecoder.qj(-98555710)
        '
        'ExtrasMenuItem1
        '
        Me.ExtrasMenuItem1.Index = 0
        Me.ExtrasMenuItem1.Text = StringDecoder.qj(-98555657)
        '
        'ExtrasSeparator1
        '
        Me.ExtrasSeparator1.Index = 1
        Me.ExtrasSeparator1.Text = "-"
        '
        'ExtrasMenuItem2
        '
        Me.ExtrasMenuItem2.Index = 2
        Me.ExtrasMenuItem2.Text = StringDecoder.qj(-98555673)
        '
        'ExtrasMenuItem3
        '
        Me.ExtrasMenuItem3.Index = 3
        Me.ExtrasMenuItem3.Text = StringDecoder.qj(-98555745)
        '
        'ExtrasSeparator2
        '
        Me.ExtrasSeparator2.Index = 4
        Me.ExtrasSeparator2.Text = "-"
        '
        'ExtrasMenuItem4
        '
        Me.ExtrasMenuItem4.Index = 5
        Me.ExtrasMenuItem4.Text = StringDecoder.qj(-98555725)
        '
        'ExtrasMenuItem5
        '
        Me.ExtrasMenuItem5.Index = 6
        Me.ExtrasMenuItem5.Text = StringDecoder.qj(-98554031)
        '
        'ExtrasMenuItem6
        '
        Me.ExtrasMenuItem6.Index = 7
        Me.ExtrasMenuItem6.Text = StringDecoder.qj(-98553996)
        '
        'ExtrasSeparator3
        '
        Me.ExtrasSeparator3.Index = 8
        Me.ExtrasSeparator3.Text = "-"
        '
        'ExtrasMenuItem7
        '
        Me.ExtrasMenuItem7.Index = 9
        Me.ExtrasMenuItem7.Text = StringDecoder.qj(-98554004)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.Index = 4
        Me.ToolsMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ToolsMenuItem1, Me.ToolsMenuItem2, Me.ToolsSeparator1, Me.ToolsMenuItem3, Me.ToolsSeparator2, Me.ToolsMenuItem4, Me.ToolsMenuItem5, Me.ToolsSeparator3, Me.ToolsMenuItem6, Me.ToolsMenuItem7, Me.ToolsSeparator4, Me.ToolsMenuItem8})
        Me.ToolsMenuItem.Text = StringDecoder.qj(-98554082)
        '
        'ToolsMenuItem1
        '
        Me.ToolsMenuItem1.Index = 0
        Me.ToolsMenuItem1.Text = StringDecoder.qj(-98534272)
        '
        'ToolsMenuItem2
        '
        Me.ToolsMenuItem2.Enabled = False
        Me.ToolsMenuItem2.Index = 1
        Me.ToolsMenuItem2.Text = StringDecoder.qj(-98554098)
        '
        'ToolsSeparator1
        '
        Me.ToolsSeparator1.Index = 2
        Me.ToolsSeparator1.Text = "-"
        '
        'ToolsMenuItem3
        '
        Me.ToolsMenuItem3.Index = 3
        Me.ToolsMenuItem3.Text = StringDecoder.qj(-98554054)
        '
        'ToolsSeparator2
        '
        Me.ToolsSeparator2.Index = 4
        Me.ToolsSeparator2.Text = "-"
        '
        'ToolsMenuItem4
        '
        Me.ToolsMenuItem4.Index = 5
        Me.ToolsMenuItem4.Text = StringDecoder.qj(-98555673)
        '
        'ToolsMenuItem5
        '
        Me.ToolsMenuItem5.Index = 6
        Me.ToolsMenuItem5.Text = StringDecoder.qj(-98555745)
        '
        'ToolsSeparator3
        '
        Me.ToolsSeparator3.Index = 7
        Me.ToolsSeparator3.Text = "-"
        '
        'ToolsMenuItem6
        '
        Me.ToolsMenuItem6.Index = 8
        Me.ToolsMenuItem6.Text = StringDecoder.qj(-98553893)
        '
        'ToolsMenuItem7
        '
        Me.ToolsMenuItem7.Index = 9
        Me.ToolsMenuItem7.Text = StringDecoder.qj(-98553883)
        '
        'ToolsSeparator4
        '
        Me.ToolsSeparator4.Index = 10
        Me.ToolsSeparator4.Text = "-"
        '
        'ToolsMenuItem8
        '
        Me.ToolsMenuItem8.Index = 11
        Me.ToolsMenuItem8.Text = StringDecoder.qj(-98553959)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 5
        Me.HelpMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AboutMenuItem, Me.SettingsMenuItem, Me.HelpTopicMenuItem})
        Me.HelpMenuItem.Text = "Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 0
        Me.AboutMenuItem.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.AboutMenuItem.ShowShortcut = False
        Me.AboutMenuItem.Text = StringDecoder.qj(-98540385)
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Index = 1
        Me.SettingsMenuItem.Text = StringDecoder.qj(-98540364)
        '
        'HelpTopicMenuItem
        '
        Me.HelpTopicMenuItem.Index = 2
        Me.HelpTopicMenuItem.Text = StringDecoder.qj(-98540359)
        '
        'HelpProvider
        '
        Me.HelpProvider.HelpNamespace = StringDecoder.qj(-98540369)
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(241, 469)
        Me.ProgressBar.Name = "pgb_Main"
        Me.ProgressBar.Size = New System.Drawing.Size(375, 22)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 10
        Me.ProgressBar.Visible = False
        '
        'timerPrintPages
        '
        Me.timerPrintPages.Interval = 250
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Font = New System.Drawing.Font("Ink Free", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(56, 469)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(179, 23)
        Me.TextBox1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(27, 469)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'btnCancelDownload
        '
        Me.btnCancelDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelDownload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelDownload.Location = New System.Drawing.Point(422, 464)
        Me.btnCancelDownload.Name = "btnCancelDownload"
        Me.btnCancelDownload.Size = New System.Drawing.Size(194, 32)
        Me.btnCancelDownload.TabIndex = 15
        Me.btnCancelDownload.Text = "Cancel &Downloading"
        Me.btnCancelDownload.Visible = False
        '
        'MainForm3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(752, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelDownload)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.ActionButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "MainForm3"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Company List"
        Me.OptionsGroup.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

#End Region

End Class
