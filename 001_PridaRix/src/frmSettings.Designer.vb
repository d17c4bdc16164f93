Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSettings))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabStartUp = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.cbShutDown = New System.Windows.Forms.CheckBox
        Me.StartupFrame = New System.Windows.Forms.GroupBox
        Me.cbStartup = New System.Windows.Forms.CheckBox
        Me.cbSplash = New System.Windows.Forms.CheckBox
        Me.TabSound = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cbRingWait = New System.Windows.Forms.CheckBox
        Me.btnTestSound = New System.Windows.Forms.Button
        Me.cbRing = New System.Windows.Forms.CheckBox
        Me.TabSlider = New System.Windows.Forms.TabPage
        Me.PridaRixOverallDisplayFrame = New System.Windows.Forms.GroupBox
        Me.cbReportSlider = New System.Windows.Forms.CheckBox
        Me.ScreenPositionFrame = New System.Windows.Forms.GroupBox
        Me.SlideStartPosition_1 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_2 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_3 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_4 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_5 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_6 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_7 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_8 = New System.Windows.Forms.RadioButton
        Me.SlideStartPosition_9 = New System.Windows.Forms.RadioButton
        Me.DirectionFrame = New System.Windows.Forms.GroupBox
        Me.SlideDirection_1 = New System.Windows.Forms.RadioButton
        Me.SlideDirection_2 = New System.Windows.Forms.RadioButton
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.Picture2 = New System.Windows.Forms.PictureBox
        Me.DesignFrame = New System.Windows.Forms.GroupBox
        Me.TransparancyFrame = New System.Windows.Forms.GroupBox
        Me.tbarTransparency = New System.Windows.Forms.TrackBar
        Me.FontFrame = New System.Windows.Forms.GroupBox
        Me.btnFont = New System.Windows.Forms.Button
        Me.ColoursFrame = New System.Windows.Forms.GroupBox
        Me.btnFontColour = New System.Windows.Forms.Button
        Me.btnBackGroundColour = New System.Windows.Forms.Button
        Me.btnPanel = New System.Windows.Forms.Button
        Me.PictureFrame = New System.Windows.Forms.GroupBox
        Me.btnDefaultPicture = New System.Windows.Forms.Button
        Me.cbIncludePicture = New System.Windows.Forms.CheckBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.PhonePicture = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SlidingDisplay = New System.Windows.Forms.TextBox
        Me.btnDefaults = New System.Windows.Forms.Button
        Me.btnTestSlider = New System.Windows.Forms.Button
        Me.TabEMail = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.gbWhatToEMail = New System.Windows.Forms.GroupBox
        Me.cbEMailSubjectOnlyFlag = New System.Windows.Forms.CheckBox
        Me.cbEMailDateandTimeFlag = New System.Windows.Forms.CheckBox
        Me.cbEMailNumberFlag = New System.Windows.Forms.CheckBox
        Me.cbEMailNameFlag = New System.Windows.Forms.CheckBox
        Me.btnTestEmail = New System.Windows.Forms.Button
        Me.gbEMailService = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.cbServerRequireAuthentication = New System.Windows.Forms.CheckBox
        Me.tbUserID = New System.Windows.Forms.TextBox
        Me.BtnChangePassword = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbSMTP = New System.Windows.Forms.TextBox
        Me.gbEMailAddressing = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbLow = New System.Windows.Forms.RadioButton
        Me.rbNormal = New System.Windows.Forms.RadioButton
        Me.rbUrgent = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbEMailTo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbEMailDisplayName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbEMailFrom = New System.Windows.Forms.TextBox
        Me.cbReportCallViaEmail = New System.Windows.Forms.CheckBox
        Me.TabDialOut = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.btnTestDialOut = New System.Windows.Forms.Button
        Me.cbAutoScrub = New System.Windows.Forms.CheckBox
        Me.cbDialout = New System.Windows.Forms.CheckBox
        Me.TabAnnounce = New System.Windows.Forms.TabPage
        Me.gbAnnounceSettings = New System.Windows.Forms.GroupBox
        Me.btnAnnounceTest = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.tbAnnounceText = New System.Windows.Forms.TextBox
        Me.cbAnnounce = New System.Windows.Forms.CheckBox
        Me.TabBlock = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.gbBlockRecognized = New System.Windows.Forms.GroupBox
        Me.cbCallBlockingSurpressAnnounce = New System.Windows.Forms.CheckBox
        Me.cbCallBlockingSurpressDisplay = New System.Windows.Forms.CheckBox
        Me.cbCallBlockingAutoHangup = New System.Windows.Forms.CheckBox
        Me.cbCallBlockingSurpressRing = New System.Windows.Forms.CheckBox
        Me.cbCallBlockingSurpressEMail = New System.Windows.Forms.CheckBox
        Me.cbCallBlocking = New System.Windows.Forms.CheckBox
        Me.TabWindowsLog = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.gbAppLog = New System.Windows.Forms.GroupBox
        Me.cbReportErrors = New System.Windows.Forms.CheckBox
        Me.btnTestLog = New System.Windows.Forms.Button
        Me.btnViewWindowsAppLog = New System.Windows.Forms.Button
        Me.cbReportStartStop = New System.Windows.Forms.CheckBox
        Me.cbReportCallsEMails = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.btnViewSessionLog = New System.Windows.Forms.Button
        Me.cbSessionLog = New System.Windows.Forms.CheckBox
        Me.TabModem = New System.Windows.Forms.TabPage
        Me.rbNoModem = New System.Windows.Forms.RadioButton
        Me.btnAutoSet = New System.Windows.Forms.Button
        Me.rbTAPI = New System.Windows.Forms.RadioButton
        Me.rbComPort = New System.Windows.Forms.RadioButton
        Me.gbCOMPort = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.tbMessage = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.tbNumber = New System.Windows.Forms.TextBox
        Me.tbName = New System.Windows.Forms.TextBox
        Me.tbTime = New System.Windows.Forms.TextBox
        Me.tbDate = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.tbAT = New System.Windows.Forms.TextBox
        Me.cbATCommand = New System.Windows.Forms.ComboBox
        Me.BtnSendCommand = New System.Windows.Forms.Button
        Me.cbCOMPortModemName = New System.Windows.Forms.ComboBox
        Me.gbTAPI = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbTAPI = New System.Windows.Forms.ComboBox
        Me.gbModemSettings = New System.Windows.Forms.GroupBox
        Me.lblWorking = New System.Windows.Forms.Label
        Me.TabDatabase = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.btnChangeDatabaseLocation = New System.Windows.Forms.Button
        Me.tbDatabasePathAndFile = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.btnCompact = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.cbBackupBoth = New System.Windows.Forms.CheckBox
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnBackup = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnTrialExpired = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.lblAnnounceRestriction = New System.Windows.Forms.Label
        Me.lblAppLogRestriction = New System.Windows.Forms.Label
        Me.TabControl.SuspendLayout()
        Me.TabStartUp.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.StartupFrame.SuspendLayout()
        Me.TabSound.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabSlider.SuspendLayout()
        Me.PridaRixOverallDisplayFrame.SuspendLayout()
        Me.ScreenPositionFrame.SuspendLayout()
        Me.DirectionFrame.SuspendLayout()
        Me.DesignFrame.SuspendLayout()
        Me.TransparancyFrame.SuspendLayout()
        CType(Me.tbarTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FontFrame.SuspendLayout()
        Me.ColoursFrame.SuspendLayout()
        Me.PictureFrame.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabEMail.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbWhatToEMail.SuspendLayout()
        Me.gbEMailService.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.gbEMailAddressing.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabDialOut.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabAnnounce.SuspendLayout()
        Me.gbAnnounceSettings.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabBlock.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.gbBlockRecognized.SuspendLayout()
        Me.TabWindowsLog.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbAppLog.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabModem.SuspendLayout()
        Me.gbCOMPort.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.gbTAPI.SuspendLayout()
        Me.gbModemSettings.SuspendLayout()
        Me.TabDatabase.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(448, 523)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 32)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(11, 523)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 32)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'btnApply
        '
        Me.btnApply.Enabled = False
        Me.btnApply.Location = New System.Drawing.Point(231, 523)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(96, 32)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabStartUp)
        Me.TabControl.Controls.Add(Me.TabSlider)
        Me.TabControl.Controls.Add(Me.TabSound)
        Me.TabControl.Controls.Add(Me.TabAnnounce)
        Me.TabControl.Controls.Add(Me.TabEMail)
        Me.TabControl.Controls.Add(Me.TabBlock)
        Me.TabControl.Controls.Add(Me.TabDialOut)
        Me.TabControl.Controls.Add(Me.TabWindowsLog)
        Me.TabControl.Controls.Add(Me.TabModem)
        Me.TabControl.Controls.Add(Me.TabDatabase)
        Me.TabControl.Location = New System.Drawing.Point(6, 4)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(536, 500)
        Me.TabControl.TabIndex = 4
        '
        'TabStartUp
        '
        Me.TabStartUp.Controls.Add(Me.GroupBox21)
        Me.TabStartUp.Controls.Add(Me.StartupFrame)
        Me.TabStartUp.Location = New System.Drawing.Point(4, 22)
        Me.TabStartUp.Name = "TabStartUp"
        Me.TabStartUp.Size = New System.Drawing.Size(528, 474)
        Me.TabStartUp.TabIndex = 5
        Me.TabStartUp.Text = "Start & Stop"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.cbShutDown)
        Me.GroupBox21.Location = New System.Drawing.Point(8, 240)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(512, 222)
        Me.GroupBox21.TabIndex = 101
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Shut Down Settings"
        '
        'cbShutDown
        '
        Me.cbShutDown.Checked = True
        Me.cbShutDown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShutDown.Location = New System.Drawing.Point(16, 32)
        Me.cbShutDown.Name = "cbShutDown"
        Me.cbShutDown.Size = New System.Drawing.Size(224, 16)
        Me.cbShutDown.TabIndex = 12
        Me.cbShutDown.Text = "Confirm Shut Down when exiting"
        '
        'StartupFrame
        '
        Me.StartupFrame.Controls.Add(Me.cbStartup)
        Me.StartupFrame.Controls.Add(Me.cbSplash)
        Me.StartupFrame.Location = New System.Drawing.Point(8, 8)
        Me.StartupFrame.Name = "StartupFrame"
        Me.StartupFrame.Size = New System.Drawing.Size(512, 222)
        Me.StartupFrame.TabIndex = 100
        Me.StartupFrame.TabStop = False
        Me.StartupFrame.Text = "Startup Settings"
        '
        'cbStartup
        '
        Me.cbStartup.Checked = True
        Me.cbStartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbStartup.Location = New System.Drawing.Point(16, 32)
        Me.cbStartup.Name = "cbStartup"
        Me.cbStartup.Size = New System.Drawing.Size(224, 16)
        Me.cbStartup.TabIndex = 101
        Me.cbStartup.Text = "Start PridaRix when Windows Starts"
        '
        'cbSplash
        '
        Me.cbSplash.Checked = True
        Me.cbSplash.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSplash.Location = New System.Drawing.Point(16, 64)
        Me.cbSplash.Name = "cbSplash"
        Me.cbSplash.Size = New System.Drawing.Size(272, 16)
        Me.cbSplash.TabIndex = 102
        Me.cbSplash.Text = "Show a Splash Window when PridaRix starts"
        '
        'TabSound
        '
        Me.TabSound.Controls.Add(Me.GroupBox7)
        Me.TabSound.Location = New System.Drawing.Point(4, 22)
        Me.TabSound.Name = "TabSound"
        Me.TabSound.Size = New System.Drawing.Size(528, 474)
        Me.TabSound.TabIndex = 3
        Me.TabSound.Text = " Ring"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.cbRingWait)
        Me.GroupBox7.Controls.Add(Me.btnTestSound)
        Me.GroupBox7.Controls.Add(Me.cbRing)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox7.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox7.TabIndex = 300
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ring Setting"
        '
        'cbRingWait
        '
        Me.cbRingWait.Location = New System.Drawing.Point(16, 56)
        Me.cbRingWait.Name = "cbRingWait"
        Me.cbRingWait.Size = New System.Drawing.Size(336, 16)
        Me.cbRingWait.TabIndex = 107
        Me.cbRingWait.Text = "Delay first ring until Caller ID information is known"
        '
        'btnTestSound
        '
        Me.btnTestSound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestSound.Location = New System.Drawing.Point(39, 408)
        Me.btnTestSound.Name = "btnTestSound"
        Me.btnTestSound.Size = New System.Drawing.Size(435, 32)
        Me.btnTestSound.TabIndex = 106
        Me.btnTestSound.Text = "Test"
        '
        'cbRing
        '
        Me.cbRing.Checked = True
        Me.cbRing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRing.Location = New System.Drawing.Point(16, 32)
        Me.cbRing.Name = "cbRing"
        Me.cbRing.Size = New System.Drawing.Size(336, 16)
        Me.cbRing.TabIndex = 27
        Me.cbRing.Text = "Play a ringing sound on an incoming call"
        '
        'TabSlider
        '
        Me.TabSlider.Controls.Add(Me.PridaRixOverallDisplayFrame)
        Me.TabSlider.Location = New System.Drawing.Point(4, 22)
        Me.TabSlider.Name = "TabSlider"
        Me.TabSlider.Size = New System.Drawing.Size(528, 474)
        Me.TabSlider.TabIndex = 9
        Me.TabSlider.Text = "Display"
        '
        'PridaRixOverallDisplayFrame
        '
        Me.PridaRixOverallDisplayFrame.BackColor = System.Drawing.SystemColors.Control
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.cbReportSlider)
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.ScreenPositionFrame)
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.DirectionFrame)
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.DesignFrame)
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.btnDefaults)
        Me.PridaRixOverallDisplayFrame.Controls.Add(Me.btnTestSlider)
        Me.PridaRixOverallDisplayFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PridaRixOverallDisplayFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PridaRixOverallDisplayFrame.Location = New System.Drawing.Point(8, 8)
        Me.PridaRixOverallDisplayFrame.Name = "PridaRixOverallDisplayFrame"
        Me.PridaRixOverallDisplayFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PridaRixOverallDisplayFrame.Size = New System.Drawing.Size(512, 456)
        Me.PridaRixOverallDisplayFrame.TabIndex = 200
        Me.PridaRixOverallDisplayFrame.TabStop = False
        Me.PridaRixOverallDisplayFrame.Text = "Display Settings"
        '
        'cbReportSlider
        '
        Me.cbReportSlider.Checked = True
        Me.cbReportSlider.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReportSlider.Location = New System.Drawing.Point(16, 24)
        Me.cbReportSlider.Name = "cbReportSlider"
        Me.cbReportSlider.Size = New System.Drawing.Size(336, 16)
        Me.cbReportSlider.TabIndex = 4
        Me.cbReportSlider.Text = "Open PridaRix Display on an incoming call"
        '
        'ScreenPositionFrame
        '
        Me.ScreenPositionFrame.BackColor = System.Drawing.SystemColors.Control
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_1)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_2)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_3)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_4)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_5)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_6)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_7)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_8)
        Me.ScreenPositionFrame.Controls.Add(Me.SlideStartPosition_9)
        Me.ScreenPositionFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScreenPositionFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScreenPositionFrame.Location = New System.Drawing.Point(40, 44)
        Me.ScreenPositionFrame.Name = "ScreenPositionFrame"
        Me.ScreenPositionFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScreenPositionFrame.Size = New System.Drawing.Size(104, 73)
        Me.ScreenPositionFrame.TabIndex = 11
        Me.ScreenPositionFrame.TabStop = False
        Me.ScreenPositionFrame.Text = "Screen Position"
        '
        'SlideStartPosition_1
        '
        Me.SlideStartPosition_1.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_1.Location = New System.Drawing.Point(27, 16)
        Me.SlideStartPosition_1.Name = "SlideStartPosition_1"
        Me.SlideStartPosition_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_1.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_1.TabIndex = 11
        Me.SlideStartPosition_1.Tag = "1"
        Me.SlideStartPosition_1.Text = "Option1"
        '
        'SlideStartPosition_2
        '
        Me.SlideStartPosition_2.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_2.Location = New System.Drawing.Point(43, 16)
        Me.SlideStartPosition_2.Name = "SlideStartPosition_2"
        Me.SlideStartPosition_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_2.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_2.TabIndex = 12
        Me.SlideStartPosition_2.Tag = "2"
        Me.SlideStartPosition_2.Text = "Option1"
        '
        'SlideStartPosition_3
        '
        Me.SlideStartPosition_3.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_3.Checked = True
        Me.SlideStartPosition_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_3.Location = New System.Drawing.Point(59, 16)
        Me.SlideStartPosition_3.Name = "SlideStartPosition_3"
        Me.SlideStartPosition_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_3.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_3.TabIndex = 13
        Me.SlideStartPosition_3.TabStop = True
        Me.SlideStartPosition_3.Tag = "3"
        Me.SlideStartPosition_3.Text = "Option1"
        '
        'SlideStartPosition_4
        '
        Me.SlideStartPosition_4.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_4.Location = New System.Drawing.Point(27, 32)
        Me.SlideStartPosition_4.Name = "SlideStartPosition_4"
        Me.SlideStartPosition_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_4.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_4.TabIndex = 14
        Me.SlideStartPosition_4.Tag = "4"
        Me.SlideStartPosition_4.Text = "Option1"
        '
        'SlideStartPosition_5
        '
        Me.SlideStartPosition_5.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_5.Location = New System.Drawing.Point(43, 32)
        Me.SlideStartPosition_5.Name = "SlideStartPosition_5"
        Me.SlideStartPosition_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_5.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_5.TabIndex = 15
        Me.SlideStartPosition_5.Tag = "5"
        Me.SlideStartPosition_5.Text = "Option1"
        '
        'SlideStartPosition_6
        '
        Me.SlideStartPosition_6.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_6.Location = New System.Drawing.Point(59, 32)
        Me.SlideStartPosition_6.Name = "SlideStartPosition_6"
        Me.SlideStartPosition_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_6.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_6.TabIndex = 16
        Me.SlideStartPosition_6.Tag = "6"
        Me.SlideStartPosition_6.Text = "Option1"
        '
        'SlideStartPosition_7
        '
        Me.SlideStartPosition_7.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_7.Location = New System.Drawing.Point(27, 48)
        Me.SlideStartPosition_7.Name = "SlideStartPosition_7"
        Me.SlideStartPosition_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_7.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_7.TabIndex = 17
        Me.SlideStartPosition_7.Tag = "7"
        Me.SlideStartPosition_7.Text = "Option1"
        '
        'SlideStartPosition_8
        '
        Me.SlideStartPosition_8.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_8.Location = New System.Drawing.Point(43, 48)
        Me.SlideStartPosition_8.Name = "SlideStartPosition_8"
        Me.SlideStartPosition_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_8.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_8.TabIndex = 18
        Me.SlideStartPosition_8.Tag = "8"
        Me.SlideStartPosition_8.Text = "Option1"
        '
        'SlideStartPosition_9
        '
        Me.SlideStartPosition_9.BackColor = System.Drawing.SystemColors.Control
        Me.SlideStartPosition_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideStartPosition_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideStartPosition_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideStartPosition_9.Location = New System.Drawing.Point(59, 48)
        Me.SlideStartPosition_9.Name = "SlideStartPosition_9"
        Me.SlideStartPosition_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideStartPosition_9.Size = New System.Drawing.Size(17, 17)
        Me.SlideStartPosition_9.TabIndex = 19
        Me.SlideStartPosition_9.Tag = "9"
        Me.SlideStartPosition_9.Text = "Option1"
        '
        'DirectionFrame
        '
        Me.DirectionFrame.BackColor = System.Drawing.SystemColors.Control
        Me.DirectionFrame.Controls.Add(Me.SlideDirection_1)
        Me.DirectionFrame.Controls.Add(Me.SlideDirection_2)
        Me.DirectionFrame.Controls.Add(Me.Picture1)
        Me.DirectionFrame.Controls.Add(Me.Picture2)
        Me.DirectionFrame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirectionFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DirectionFrame.Location = New System.Drawing.Point(152, 44)
        Me.DirectionFrame.Name = "DirectionFrame"
        Me.DirectionFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DirectionFrame.Size = New System.Drawing.Size(81, 72)
        Me.DirectionFrame.TabIndex = 20
        Me.DirectionFrame.TabStop = False
        Me.DirectionFrame.Text = "Direction"
        '
        'SlideDirection_1
        '
        Me.SlideDirection_1.BackColor = System.Drawing.SystemColors.Control
        Me.SlideDirection_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideDirection_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideDirection_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideDirection_1.Location = New System.Drawing.Point(8, 16)
        Me.SlideDirection_1.Name = "SlideDirection_1"
        Me.SlideDirection_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideDirection_1.Size = New System.Drawing.Size(25, 17)
        Me.SlideDirection_1.TabIndex = 21
        Me.SlideDirection_1.Tag = "1"
        '
        'SlideDirection_2
        '
        Me.SlideDirection_2.BackColor = System.Drawing.SystemColors.Control
        Me.SlideDirection_2.Checked = True
        Me.SlideDirection_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SlideDirection_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlideDirection_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SlideDirection_2.Location = New System.Drawing.Point(8, 40)
        Me.SlideDirection_2.Name = "SlideDirection_2"
        Me.SlideDirection_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlideDirection_2.Size = New System.Drawing.Size(17, 25)
        Me.SlideDirection_2.TabIndex = 22
        Me.SlideDirection_2.TabStop = True
        Me.SlideDirection_2.Tag = "2"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(32, 16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(33, 17)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = False
        Me.Picture1.Tag = "1"
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(41, 36)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(25, 32)
        Me.Picture2.TabIndex = 0
        Me.Picture2.TabStop = False
        Me.Picture2.Tag = "2"
        '
        'DesignFrame
        '
        Me.DesignFrame.Controls.Add(Me.TransparancyFrame)
        Me.DesignFrame.Controls.Add(Me.FontFrame)
        Me.DesignFrame.Controls.Add(Me.ColoursFrame)
        Me.DesignFrame.Controls.Add(Me.PictureFrame)
        Me.DesignFrame.Controls.Add(Me.GroupBox11)
        Me.DesignFrame.Location = New System.Drawing.Point(40, 128)
        Me.DesignFrame.Name = "DesignFrame"
        Me.DesignFrame.Size = New System.Drawing.Size(432, 272)
        Me.DesignFrame.TabIndex = 40
        Me.DesignFrame.TabStop = False
        Me.DesignFrame.Text = "Design PridaRix Display"
        '
        'TransparancyFrame
        '
        Me.TransparancyFrame.Controls.Add(Me.tbarTransparency)
        Me.TransparancyFrame.Location = New System.Drawing.Point(20, 134)
        Me.TransparancyFrame.Name = "TransparancyFrame"
        Me.TransparancyFrame.Size = New System.Drawing.Size(392, 72)
        Me.TransparancyFrame.TabIndex = 40
        Me.TransparancyFrame.TabStop = False
        Me.TransparancyFrame.Text = "Tansparancy"
        '
        'tbarTransparency
        '
        Me.tbarTransparency.Location = New System.Drawing.Point(8, 16)
        Me.tbarTransparency.Minimum = 1
        Me.tbarTransparency.Name = "tbarTransparency"
        Me.tbarTransparency.Size = New System.Drawing.Size(376, 45)
        Me.tbarTransparency.TabIndex = 41
        Me.tbarTransparency.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.tbarTransparency.Value = 10
        '
        'FontFrame
        '
        Me.FontFrame.Controls.Add(Me.btnFont)
        Me.FontFrame.Location = New System.Drawing.Point(24, 216)
        Me.FontFrame.Name = "FontFrame"
        Me.FontFrame.Size = New System.Drawing.Size(72, 48)
        Me.FontFrame.TabIndex = 50
        Me.FontFrame.TabStop = False
        Me.FontFrame.Text = "Font"
        '
        'btnFont
        '
        Me.btnFont.Location = New System.Drawing.Point(13, 16)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(48, 24)
        Me.btnFont.TabIndex = 51
        Me.btnFont.Text = "Font"
        '
        'ColoursFrame
        '
        Me.ColoursFrame.Controls.Add(Me.btnFontColour)
        Me.ColoursFrame.Controls.Add(Me.btnBackGroundColour)
        Me.ColoursFrame.Controls.Add(Me.btnPanel)
        Me.ColoursFrame.Location = New System.Drawing.Point(104, 216)
        Me.ColoursFrame.Name = "ColoursFrame"
        Me.ColoursFrame.Size = New System.Drawing.Size(176, 48)
        Me.ColoursFrame.TabIndex = 60
        Me.ColoursFrame.TabStop = False
        Me.ColoursFrame.Text = "Colours"
        '
        'btnFontColour
        '
        Me.btnFontColour.Location = New System.Drawing.Point(14, 16)
        Me.btnFontColour.Name = "btnFontColour"
        Me.btnFontColour.Size = New System.Drawing.Size(40, 24)
        Me.btnFontColour.TabIndex = 61
        Me.btnFontColour.Text = "Font"
        '
        'btnBackGroundColour
        '
        Me.btnBackGroundColour.Location = New System.Drawing.Point(54, 16)
        Me.btnBackGroundColour.Name = "btnBackGroundColour"
        Me.btnBackGroundColour.Size = New System.Drawing.Size(72, 24)
        Me.btnBackGroundColour.TabIndex = 62
        Me.btnBackGroundColour.Text = "Background"
        '
        'btnPanel
        '
        Me.btnPanel.Location = New System.Drawing.Point(126, 16)
        Me.btnPanel.Name = "btnPanel"
        Me.btnPanel.Size = New System.Drawing.Size(40, 24)
        Me.btnPanel.TabIndex = 63
        Me.btnPanel.Text = "Panel"
        '
        'PictureFrame
        '
        Me.PictureFrame.Controls.Add(Me.btnDefaultPicture)
        Me.PictureFrame.Controls.Add(Me.cbIncludePicture)
        Me.PictureFrame.Location = New System.Drawing.Point(287, 216)
        Me.PictureFrame.Name = "PictureFrame"
        Me.PictureFrame.Size = New System.Drawing.Size(128, 48)
        Me.PictureFrame.TabIndex = 70
        Me.PictureFrame.TabStop = False
        Me.PictureFrame.Text = "Picture"
        '
        'btnDefaultPicture
        '
        Me.btnDefaultPicture.Location = New System.Drawing.Point(63, 16)
        Me.btnDefaultPicture.Name = "btnDefaultPicture"
        Me.btnDefaultPicture.Size = New System.Drawing.Size(52, 24)
        Me.btnDefaultPicture.TabIndex = 72
        Me.btnDefaultPicture.Text = "Change"
        '
        'cbIncludePicture
        '
        Me.cbIncludePicture.Checked = True
        Me.cbIncludePicture.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbIncludePicture.Location = New System.Drawing.Point(8, 19)
        Me.cbIncludePicture.Name = "cbIncludePicture"
        Me.cbIncludePicture.Size = New System.Drawing.Size(64, 16)
        Me.cbIncludePicture.TabIndex = 71
        Me.cbIncludePicture.Text = "Include"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.PhonePicture)
        Me.GroupBox11.Controls.Add(Me.Panel1)
        Me.GroupBox11.Location = New System.Drawing.Point(13, 16)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(395, 110)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        '
        'PhonePicture
        '
        Me.PhonePicture.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PhonePicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PhonePicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PhonePicture.Image = CType(resources.GetObject("PhonePicture.Image"), System.Drawing.Image)
        Me.PhonePicture.Location = New System.Drawing.Point(291, 5)
        Me.PhonePicture.Name = "PhonePicture"
        Me.PhonePicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PhonePicture.Size = New System.Drawing.Size(100, 100)
        Me.PhonePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PhonePicture.TabIndex = 0
        Me.PhonePicture.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.SlidingDisplay)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(399, 110)
        Me.Panel1.TabIndex = 0
        '
        'SlidingDisplay
        '
        Me.SlidingDisplay.AcceptsReturn = True
        Me.SlidingDisplay.AutoSize = False
        Me.SlidingDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.SlidingDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SlidingDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SlidingDisplay.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlidingDisplay.ForeColor = System.Drawing.Color.Black
        Me.SlidingDisplay.Location = New System.Drawing.Point(7, 14)
        Me.SlidingDisplay.MaxLength = 0
        Me.SlidingDisplay.Multiline = True
        Me.SlidingDisplay.Name = "SlidingDisplay"
        Me.SlidingDisplay.ReadOnly = True
        Me.SlidingDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlidingDisplay.Size = New System.Drawing.Size(275, 84)
        Me.SlidingDisplay.TabIndex = 113
        Me.SlidingDisplay.TabStop = False
        Me.SlidingDisplay.Text = "Name" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Phone Number" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "Date and Time" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10)
        Me.SlidingDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(389, 417)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(80, 24)
        Me.btnDefaults.TabIndex = 90
        Me.btnDefaults.Text = "Defaults"
        '
        'btnTestSlider
        '
        Me.btnTestSlider.Location = New System.Drawing.Point(37, 409)
        Me.btnTestSlider.Name = "btnTestSlider"
        Me.btnTestSlider.Size = New System.Drawing.Size(339, 32)
        Me.btnTestSlider.TabIndex = 100
        Me.btnTestSlider.Text = "Test"
        '
        'TabEMail
        '
        Me.TabEMail.Controls.Add(Me.GroupBox4)
        Me.TabEMail.Location = New System.Drawing.Point(4, 22)
        Me.TabEMail.Name = "TabEMail"
        Me.TabEMail.Size = New System.Drawing.Size(528, 474)
        Me.TabEMail.TabIndex = 0
        Me.TabEMail.Text = "E-Mail"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.gbWhatToEMail)
        Me.GroupBox4.Controls.Add(Me.btnTestEmail)
        Me.GroupBox4.Controls.Add(Me.gbEMailService)
        Me.GroupBox4.Controls.Add(Me.gbEMailAddressing)
        Me.GroupBox4.Controls.Add(Me.cbReportCallViaEmail)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "E-Mail / Blog Settings"
        '
        'gbWhatToEMail
        '
        Me.gbWhatToEMail.Controls.Add(Me.cbEMailSubjectOnlyFlag)
        Me.gbWhatToEMail.Controls.Add(Me.cbEMailDateandTimeFlag)
        Me.gbWhatToEMail.Controls.Add(Me.cbEMailNumberFlag)
        Me.gbWhatToEMail.Controls.Add(Me.cbEMailNameFlag)
        Me.gbWhatToEMail.Location = New System.Drawing.Point(31, 208)
        Me.gbWhatToEMail.Name = "gbWhatToEMail"
        Me.gbWhatToEMail.Size = New System.Drawing.Size(451, 40)
        Me.gbWhatToEMail.TabIndex = 6
        Me.gbWhatToEMail.TabStop = False
        Me.gbWhatToEMail.Text = "What to E-Mail"
        '
        'cbEMailSubjectOnlyFlag
        '
        Me.cbEMailSubjectOnlyFlag.Location = New System.Drawing.Point(352, 17)
        Me.cbEMailSubjectOnlyFlag.Name = "cbEMailSubjectOnlyFlag"
        Me.cbEMailSubjectOnlyFlag.Size = New System.Drawing.Size(88, 16)
        Me.cbEMailSubjectOnlyFlag.TabIndex = 3
        Me.cbEMailSubjectOnlyFlag.Text = "Subject only"
        '
        'cbEMailDateandTimeFlag
        '
        Me.cbEMailDateandTimeFlag.Location = New System.Drawing.Point(217, 17)
        Me.cbEMailDateandTimeFlag.Name = "cbEMailDateandTimeFlag"
        Me.cbEMailDateandTimeFlag.Size = New System.Drawing.Size(144, 16)
        Me.cbEMailDateandTimeFlag.TabIndex = 2
        Me.cbEMailDateandTimeFlag.Text = "Date and Time of call"
        '
        'cbEMailNumberFlag
        '
        Me.cbEMailNumberFlag.Location = New System.Drawing.Point(114, 17)
        Me.cbEMailNumberFlag.Name = "cbEMailNumberFlag"
        Me.cbEMailNumberFlag.Size = New System.Drawing.Size(128, 16)
        Me.cbEMailNumberFlag.TabIndex = 1
        Me.cbEMailNumberFlag.Text = "Caller's Number"
        '
        'cbEMailNameFlag
        '
        Me.cbEMailNameFlag.Location = New System.Drawing.Point(18, 17)
        Me.cbEMailNameFlag.Name = "cbEMailNameFlag"
        Me.cbEMailNameFlag.Size = New System.Drawing.Size(96, 16)
        Me.cbEMailNameFlag.TabIndex = 0
        Me.cbEMailNameFlag.Text = "Caller's Name"
        '
        'btnTestEmail
        '
        Me.btnTestEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestEmail.Location = New System.Drawing.Point(39, 408)
        Me.btnTestEmail.Name = "btnTestEmail"
        Me.btnTestEmail.Size = New System.Drawing.Size(435, 32)
        Me.btnTestEmail.TabIndex = 5
        Me.btnTestEmail.Text = "Test"
        '
        'gbEMailService
        '
        Me.gbEMailService.Controls.Add(Me.GroupBox22)
        Me.gbEMailService.Controls.Add(Me.Label1)
        Me.gbEMailService.Controls.Add(Me.tbSMTP)
        Me.gbEMailService.Location = New System.Drawing.Point(31, 256)
        Me.gbEMailService.Name = "gbEMailService"
        Me.gbEMailService.Size = New System.Drawing.Size(451, 144)
        Me.gbEMailService.TabIndex = 3
        Me.gbEMailService.TabStop = False
        Me.gbEMailService.Text = "E-Mail Service"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.cbServerRequireAuthentication)
        Me.GroupBox22.Controls.Add(Me.tbUserID)
        Me.GroupBox22.Controls.Add(Me.BtnChangePassword)
        Me.GroupBox22.Controls.Add(Me.Label2)
        Me.GroupBox22.Controls.Add(Me.Label3)
        Me.GroupBox22.Location = New System.Drawing.Point(8, 38)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(432, 96)
        Me.GroupBox22.TabIndex = 7
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Authentication"
        '
        'cbServerRequireAuthentication
        '
        Me.cbServerRequireAuthentication.Location = New System.Drawing.Point(8, 16)
        Me.cbServerRequireAuthentication.Name = "cbServerRequireAuthentication"
        Me.cbServerRequireAuthentication.Size = New System.Drawing.Size(248, 16)
        Me.cbServerRequireAuthentication.TabIndex = 10
        Me.cbServerRequireAuthentication.Text = "Server requires authenitication"
        '
        'tbUserID
        '
        Me.tbUserID.Location = New System.Drawing.Point(136, 40)
        Me.tbUserID.Name = "tbUserID"
        Me.tbUserID.Size = New System.Drawing.Size(280, 20)
        Me.tbUserID.TabIndex = 9
        Me.tbUserID.Text = ""
        '
        'BtnChangePassword
        '
        Me.BtnChangePassword.Location = New System.Drawing.Point(137, 64)
        Me.BtnChangePassword.Name = "BtnChangePassword"
        Me.BtnChangePassword.Size = New System.Drawing.Size(279, 24)
        Me.BtnChangePassword.TabIndex = 8
        Me.BtnChangePassword.Text = "Change Password"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "User ID:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Password:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SMTP Server:"
        '
        'tbSMTP
        '
        Me.tbSMTP.Location = New System.Drawing.Point(144, 16)
        Me.tbSMTP.Name = "tbSMTP"
        Me.tbSMTP.Size = New System.Drawing.Size(280, 20)
        Me.tbSMTP.TabIndex = 0
        Me.tbSMTP.Text = ""
        '
        'gbEMailAddressing
        '
        Me.gbEMailAddressing.Controls.Add(Me.GroupBox3)
        Me.gbEMailAddressing.Controls.Add(Me.Label4)
        Me.gbEMailAddressing.Controls.Add(Me.tbEMailTo)
        Me.gbEMailAddressing.Controls.Add(Me.Label5)
        Me.gbEMailAddressing.Controls.Add(Me.tbEMailDisplayName)
        Me.gbEMailAddressing.Controls.Add(Me.Label6)
        Me.gbEMailAddressing.Controls.Add(Me.tbEMailFrom)
        Me.gbEMailAddressing.Location = New System.Drawing.Point(31, 40)
        Me.gbEMailAddressing.Name = "gbEMailAddressing"
        Me.gbEMailAddressing.Size = New System.Drawing.Size(451, 160)
        Me.gbEMailAddressing.TabIndex = 0
        Me.gbEMailAddressing.TabStop = False
        Me.gbEMailAddressing.Text = "E-Mail Addressing"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbLow)
        Me.GroupBox3.Controls.Add(Me.rbNormal)
        Me.GroupBox3.Controls.Add(Me.rbUrgent)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 40)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Priority"
        '
        'rbLow
        '
        Me.rbLow.Location = New System.Drawing.Point(168, 16)
        Me.rbLow.Name = "rbLow"
        Me.rbLow.Size = New System.Drawing.Size(48, 16)
        Me.rbLow.TabIndex = 6
        Me.rbLow.Text = "Low"
        '
        'rbNormal
        '
        Me.rbNormal.Checked = True
        Me.rbNormal.Location = New System.Drawing.Point(88, 16)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(64, 16)
        Me.rbNormal.TabIndex = 15
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "Normal"
        '
        'rbUrgent
        '
        Me.rbUrgent.Location = New System.Drawing.Point(16, 16)
        Me.rbUrgent.Name = "rbUrgent"
        Me.rbUrgent.Size = New System.Drawing.Size(56, 16)
        Me.rbUrgent.TabIndex = 4
        Me.rbUrgent.Text = "Urgent"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "E-Mail To:"
        '
        'tbEMailTo
        '
        Me.tbEMailTo.Location = New System.Drawing.Point(144, 88)
        Me.tbEMailTo.Name = "tbEMailTo"
        Me.tbEMailTo.Size = New System.Drawing.Size(280, 20)
        Me.tbEMailTo.TabIndex = 3
        Me.tbEMailTo.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "E-Mail Display Name:"
        '
        'tbEMailDisplayName
        '
        Me.tbEMailDisplayName.Location = New System.Drawing.Point(144, 56)
        Me.tbEMailDisplayName.Name = "tbEMailDisplayName"
        Me.tbEMailDisplayName.Size = New System.Drawing.Size(280, 20)
        Me.tbEMailDisplayName.TabIndex = 2
        Me.tbEMailDisplayName.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "E-Mail From:"
        '
        'tbEMailFrom
        '
        Me.tbEMailFrom.Location = New System.Drawing.Point(144, 24)
        Me.tbEMailFrom.Name = "tbEMailFrom"
        Me.tbEMailFrom.Size = New System.Drawing.Size(280, 20)
        Me.tbEMailFrom.TabIndex = 1
        Me.tbEMailFrom.Text = ""
        '
        'cbReportCallViaEmail
        '
        Me.cbReportCallViaEmail.Location = New System.Drawing.Point(16, 24)
        Me.cbReportCallViaEmail.Name = "cbReportCallViaEmail"
        Me.cbReportCallViaEmail.Size = New System.Drawing.Size(368, 16)
        Me.cbReportCallViaEmail.TabIndex = 1
        Me.cbReportCallViaEmail.Text = "Report incoming call via e-mail / post to a blog"
        '
        'TabDialOut
        '
        Me.TabDialOut.Controls.Add(Me.GroupBox18)
        Me.TabDialOut.Location = New System.Drawing.Point(4, 22)
        Me.TabDialOut.Name = "TabDialOut"
        Me.TabDialOut.Size = New System.Drawing.Size(528, 474)
        Me.TabDialOut.TabIndex = 5
        Me.TabDialOut.Text = "Dial Out"
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.btnTestDialOut)
        Me.GroupBox18.Controls.Add(Me.cbAutoScrub)
        Me.GroupBox18.Controls.Add(Me.cbDialout)
        Me.GroupBox18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox18.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox18.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox18.TabIndex = 700
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Dial Out Settings"
        '
        'btnTestDialOut
        '
        Me.btnTestDialOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestDialOut.Location = New System.Drawing.Point(39, 408)
        Me.btnTestDialOut.Name = "btnTestDialOut"
        Me.btnTestDialOut.Size = New System.Drawing.Size(435, 32)
        Me.btnTestDialOut.TabIndex = 107
        Me.btnTestDialOut.Text = "Test"
        '
        'cbAutoScrub
        '
        Me.cbAutoScrub.Checked = True
        Me.cbAutoScrub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAutoScrub.Location = New System.Drawing.Point(16, 56)
        Me.cbAutoScrub.Name = "cbAutoScrub"
        Me.cbAutoScrub.Size = New System.Drawing.Size(336, 16)
        Me.cbAutoScrub.TabIndex = 106
        Me.cbAutoScrub.Text = "Auto Filter"
        '
        'cbDialout
        '
        Me.cbDialout.Location = New System.Drawing.Point(16, 32)
        Me.cbDialout.Name = "cbDialout"
        Me.cbDialout.Size = New System.Drawing.Size(336, 16)
        Me.cbDialout.TabIndex = 105
        Me.cbDialout.Text = "Allow Dial Out"
        '
        'TabAnnounce
        '
        Me.TabAnnounce.Controls.Add(Me.gbAnnounceSettings)
        Me.TabAnnounce.Location = New System.Drawing.Point(4, 22)
        Me.TabAnnounce.Name = "TabAnnounce"
        Me.TabAnnounce.Size = New System.Drawing.Size(528, 474)
        Me.TabAnnounce.TabIndex = 12
        Me.TabAnnounce.Text = "Announce"
        '
        'gbAnnounceSettings
        '
        Me.gbAnnounceSettings.Controls.Add(Me.lblAnnounceRestriction)
        Me.gbAnnounceSettings.Controls.Add(Me.btnAnnounceTest)
        Me.gbAnnounceSettings.Controls.Add(Me.GroupBox14)
        Me.gbAnnounceSettings.Controls.Add(Me.cbAnnounce)
        Me.gbAnnounceSettings.Location = New System.Drawing.Point(8, 8)
        Me.gbAnnounceSettings.Name = "gbAnnounceSettings"
        Me.gbAnnounceSettings.Size = New System.Drawing.Size(512, 456)
        Me.gbAnnounceSettings.TabIndex = 101
        Me.gbAnnounceSettings.TabStop = False
        Me.gbAnnounceSettings.Text = "Announce Settings"
        '
        'btnAnnounceTest
        '
        Me.btnAnnounceTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnounceTest.Location = New System.Drawing.Point(39, 408)
        Me.btnAnnounceTest.Name = "btnAnnounceTest"
        Me.btnAnnounceTest.Size = New System.Drawing.Size(435, 32)
        Me.btnAnnounceTest.TabIndex = 107
        Me.btnAnnounceTest.Text = "Test"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.tbAnnounceText)
        Me.GroupBox14.Location = New System.Drawing.Point(16, 64)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(488, 64)
        Me.GroupBox14.TabIndex = 102
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Annoucement starts with"
        '
        'tbAnnounceText
        '
        Me.tbAnnounceText.Location = New System.Drawing.Point(16, 28)
        Me.tbAnnounceText.Name = "tbAnnounceText"
        Me.tbAnnounceText.Size = New System.Drawing.Size(456, 20)
        Me.tbAnnounceText.TabIndex = 0
        Me.tbAnnounceText.Text = "You have an incoming call from "
        '
        'cbAnnounce
        '
        Me.cbAnnounce.Checked = True
        Me.cbAnnounce.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAnnounce.Location = New System.Drawing.Point(16, 32)
        Me.cbAnnounce.Name = "cbAnnounce"
        Me.cbAnnounce.Size = New System.Drawing.Size(224, 16)
        Me.cbAnnounce.TabIndex = 101
        Me.cbAnnounce.Text = "Announce incoming call with a voice"
        '
        'TabBlock
        '
        Me.TabBlock.Controls.Add(Me.GroupBox12)
        Me.TabBlock.Location = New System.Drawing.Point(4, 22)
        Me.TabBlock.Name = "TabBlock"
        Me.TabBlock.Size = New System.Drawing.Size(528, 474)
        Me.TabBlock.TabIndex = 11
        Me.TabBlock.Text = "Call Blocking"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.gbBlockRecognized)
        Me.GroupBox12.Controls.Add(Me.cbCallBlocking)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox12.TabIndex = 101
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Call Blocking Settings"
        '
        'gbBlockRecognized
        '
        Me.gbBlockRecognized.Controls.Add(Me.cbCallBlockingSurpressAnnounce)
        Me.gbBlockRecognized.Controls.Add(Me.cbCallBlockingSurpressDisplay)
        Me.gbBlockRecognized.Controls.Add(Me.cbCallBlockingAutoHangup)
        Me.gbBlockRecognized.Controls.Add(Me.cbCallBlockingSurpressRing)
        Me.gbBlockRecognized.Controls.Add(Me.cbCallBlockingSurpressEMail)
        Me.gbBlockRecognized.Location = New System.Drawing.Point(32, 64)
        Me.gbBlockRecognized.Name = "gbBlockRecognized"
        Me.gbBlockRecognized.Size = New System.Drawing.Size(448, 176)
        Me.gbBlockRecognized.TabIndex = 103
        Me.gbBlockRecognized.TabStop = False
        Me.gbBlockRecognized.Text = "When a call to be blocked is recognized"
        '
        'cbCallBlockingSurpressAnnounce
        '
        Me.cbCallBlockingSurpressAnnounce.Checked = True
        Me.cbCallBlockingSurpressAnnounce.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlockingSurpressAnnounce.Location = New System.Drawing.Point(16, 108)
        Me.cbCallBlockingSurpressAnnounce.Name = "cbCallBlockingSurpressAnnounce"
        Me.cbCallBlockingSurpressAnnounce.Size = New System.Drawing.Size(272, 16)
        Me.cbCallBlockingSurpressAnnounce.TabIndex = 107
        Me.cbCallBlockingSurpressAnnounce.Text = "Surpress Announce"
        '
        'cbCallBlockingSurpressDisplay
        '
        Me.cbCallBlockingSurpressDisplay.Checked = True
        Me.cbCallBlockingSurpressDisplay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlockingSurpressDisplay.Location = New System.Drawing.Point(16, 52)
        Me.cbCallBlockingSurpressDisplay.Name = "cbCallBlockingSurpressDisplay"
        Me.cbCallBlockingSurpressDisplay.Size = New System.Drawing.Size(272, 16)
        Me.cbCallBlockingSurpressDisplay.TabIndex = 106
        Me.cbCallBlockingSurpressDisplay.Text = "Surpress Display"
        '
        'cbCallBlockingAutoHangup
        '
        Me.cbCallBlockingAutoHangup.Checked = True
        Me.cbCallBlockingAutoHangup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlockingAutoHangup.Location = New System.Drawing.Point(16, 24)
        Me.cbCallBlockingAutoHangup.Name = "cbCallBlockingAutoHangup"
        Me.cbCallBlockingAutoHangup.Size = New System.Drawing.Size(272, 16)
        Me.cbCallBlockingAutoHangup.TabIndex = 105
        Me.cbCallBlockingAutoHangup.Text = "Auto Hang-up"
        '
        'cbCallBlockingSurpressRing
        '
        Me.cbCallBlockingSurpressRing.Checked = True
        Me.cbCallBlockingSurpressRing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlockingSurpressRing.Location = New System.Drawing.Point(16, 80)
        Me.cbCallBlockingSurpressRing.Name = "cbCallBlockingSurpressRing"
        Me.cbCallBlockingSurpressRing.Size = New System.Drawing.Size(272, 16)
        Me.cbCallBlockingSurpressRing.TabIndex = 104
        Me.cbCallBlockingSurpressRing.Text = "Surpress Ring"
        '
        'cbCallBlockingSurpressEMail
        '
        Me.cbCallBlockingSurpressEMail.Checked = True
        Me.cbCallBlockingSurpressEMail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlockingSurpressEMail.Location = New System.Drawing.Point(16, 136)
        Me.cbCallBlockingSurpressEMail.Name = "cbCallBlockingSurpressEMail"
        Me.cbCallBlockingSurpressEMail.Size = New System.Drawing.Size(272, 16)
        Me.cbCallBlockingSurpressEMail.TabIndex = 103
        Me.cbCallBlockingSurpressEMail.Text = "Surpress E-Mail"
        '
        'cbCallBlocking
        '
        Me.cbCallBlocking.Checked = True
        Me.cbCallBlocking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCallBlocking.Location = New System.Drawing.Point(16, 32)
        Me.cbCallBlocking.Name = "cbCallBlocking"
        Me.cbCallBlocking.Size = New System.Drawing.Size(224, 16)
        Me.cbCallBlocking.TabIndex = 101
        Me.cbCallBlocking.Text = "Enable Call Blocking"
        '
        'TabWindowsLog
        '
        Me.TabWindowsLog.Controls.Add(Me.GroupBox5)
        Me.TabWindowsLog.Location = New System.Drawing.Point(4, 22)
        Me.TabWindowsLog.Name = "TabWindowsLog"
        Me.TabWindowsLog.Size = New System.Drawing.Size(528, 474)
        Me.TabWindowsLog.TabIndex = 1
        Me.TabWindowsLog.Text = " Logs"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.gbAppLog)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox5.TabIndex = 500
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Logging Settings"
        '
        'gbAppLog
        '
        Me.gbAppLog.Controls.Add(Me.lblAppLogRestriction)
        Me.gbAppLog.Controls.Add(Me.cbReportErrors)
        Me.gbAppLog.Controls.Add(Me.btnTestLog)
        Me.gbAppLog.Controls.Add(Me.btnViewWindowsAppLog)
        Me.gbAppLog.Controls.Add(Me.cbReportStartStop)
        Me.gbAppLog.Controls.Add(Me.cbReportCallsEMails)
        Me.gbAppLog.Location = New System.Drawing.Point(272, 32)
        Me.gbAppLog.Name = "gbAppLog"
        Me.gbAppLog.Size = New System.Drawing.Size(216, 408)
        Me.gbAppLog.TabIndex = 8
        Me.gbAppLog.TabStop = False
        Me.gbAppLog.Text = "Windows Application Log"
        '
        'cbReportErrors
        '
        Me.cbReportErrors.Checked = True
        Me.cbReportErrors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReportErrors.Location = New System.Drawing.Point(8, 72)
        Me.cbReportErrors.Name = "cbReportErrors"
        Me.cbReportErrors.Size = New System.Drawing.Size(200, 16)
        Me.cbReportErrors.TabIndex = 12
        Me.cbReportErrors.Text = "Report errors"
        '
        'btnTestLog
        '
        Me.btnTestLog.Location = New System.Drawing.Point(15, 152)
        Me.btnTestLog.Name = "btnTestLog"
        Me.btnTestLog.Size = New System.Drawing.Size(184, 32)
        Me.btnTestLog.TabIndex = 11
        Me.btnTestLog.Text = "Test"
        '
        'btnViewWindowsAppLog
        '
        Me.btnViewWindowsAppLog.Location = New System.Drawing.Point(14, 104)
        Me.btnViewWindowsAppLog.Name = "btnViewWindowsAppLog"
        Me.btnViewWindowsAppLog.Size = New System.Drawing.Size(184, 32)
        Me.btnViewWindowsAppLog.TabIndex = 10
        Me.btnViewWindowsAppLog.Text = "View"
        '
        'cbReportStartStop
        '
        Me.cbReportStartStop.Checked = True
        Me.cbReportStartStop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReportStartStop.Location = New System.Drawing.Point(8, 24)
        Me.cbReportStartStop.Name = "cbReportStartStop"
        Me.cbReportStartStop.Size = New System.Drawing.Size(184, 16)
        Me.cbReportStartStop.TabIndex = 9
        Me.cbReportStartStop.Text = "Report start-up and shut-down"
        '
        'cbReportCallsEMails
        '
        Me.cbReportCallsEMails.Checked = True
        Me.cbReportCallsEMails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReportCallsEMails.Location = New System.Drawing.Point(8, 48)
        Me.cbReportCallsEMails.Name = "cbReportCallsEMails"
        Me.cbReportCallsEMails.Size = New System.Drawing.Size(200, 16)
        Me.cbReportCallsEMails.TabIndex = 8
        Me.cbReportCallsEMails.Text = "Report calls and emails"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.btnViewSessionLog)
        Me.GroupBox9.Controls.Add(Me.cbSessionLog)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 32)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(216, 408)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Session Log"
        '
        'btnViewSessionLog
        '
        Me.btnViewSessionLog.Location = New System.Drawing.Point(8, 104)
        Me.btnViewSessionLog.Name = "btnViewSessionLog"
        Me.btnViewSessionLog.Size = New System.Drawing.Size(184, 32)
        Me.btnViewSessionLog.TabIndex = 10
        Me.btnViewSessionLog.Text = "View"
        '
        'cbSessionLog
        '
        Me.cbSessionLog.Checked = True
        Me.cbSessionLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbSessionLog.Location = New System.Drawing.Point(8, 48)
        Me.cbSessionLog.Name = "cbSessionLog"
        Me.cbSessionLog.Size = New System.Drawing.Size(184, 16)
        Me.cbSessionLog.TabIndex = 9
        Me.cbSessionLog.Text = "Record in Session Log"
        '
        'TabModem
        '
        Me.TabModem.Controls.Add(Me.rbNoModem)
        Me.TabModem.Controls.Add(Me.btnAutoSet)
        Me.TabModem.Controls.Add(Me.rbTAPI)
        Me.TabModem.Controls.Add(Me.rbComPort)
        Me.TabModem.Controls.Add(Me.gbCOMPort)
        Me.TabModem.Controls.Add(Me.gbTAPI)
        Me.TabModem.Controls.Add(Me.gbModemSettings)
        Me.TabModem.Location = New System.Drawing.Point(4, 22)
        Me.TabModem.Name = "TabModem"
        Me.TabModem.Size = New System.Drawing.Size(528, 474)
        Me.TabModem.TabIndex = 4
        Me.TabModem.Text = "Modem"
        '
        'rbNoModem
        '
        Me.rbNoModem.Location = New System.Drawing.Point(144, 72)
        Me.rbNoModem.Name = "rbNoModem"
        Me.rbNoModem.Size = New System.Drawing.Size(196, 24)
        Me.rbNoModem.TabIndex = 606
        Me.rbNoModem.Text = "No Modem"
        '
        'btnAutoSet
        '
        Me.btnAutoSet.Location = New System.Drawing.Point(24, 24)
        Me.btnAutoSet.Name = "btnAutoSet"
        Me.btnAutoSet.TabIndex = 604
        Me.btnAutoSet.Text = "Auto Set"
        '
        'rbTAPI
        '
        Me.rbTAPI.Checked = True
        Me.rbTAPI.Location = New System.Drawing.Point(144, 24)
        Me.rbTAPI.Name = "rbTAPI"
        Me.rbTAPI.Size = New System.Drawing.Size(72, 24)
        Me.rbTAPI.TabIndex = 600
        Me.rbTAPI.TabStop = True
        Me.rbTAPI.Text = "Use TAPI"
        '
        'rbComPort
        '
        Me.rbComPort.Location = New System.Drawing.Point(144, 48)
        Me.rbComPort.Name = "rbComPort"
        Me.rbComPort.Size = New System.Drawing.Size(196, 24)
        Me.rbComPort.TabIndex = 601
        Me.rbComPort.Text = "Use modem directly (COM Port)"
        '
        'gbCOMPort
        '
        Me.gbCOMPort.Controls.Add(Me.GroupBox16)
        Me.gbCOMPort.Controls.Add(Me.GroupBox15)
        Me.gbCOMPort.Controls.Add(Me.cbCOMPortModemName)
        Me.gbCOMPort.Location = New System.Drawing.Point(52, 112)
        Me.gbCOMPort.Name = "gbCOMPort"
        Me.gbCOMPort.Size = New System.Drawing.Size(424, 336)
        Me.gbCOMPort.TabIndex = 603
        Me.gbCOMPort.TabStop = False
        Me.gbCOMPort.Text = "Modem Configuration"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Controls.Add(Me.GroupBox8)
        Me.GroupBox16.Location = New System.Drawing.Point(210, 72)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(208, 248)
        Me.GroupBox16.TabIndex = 7
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Modem Response Tags"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.tbMessage)
        Me.GroupBox17.Controls.Add(Me.Label7)
        Me.GroupBox17.Location = New System.Drawing.Point(8, 176)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox17.TabIndex = 7
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Unformatted Presentation"
        '
        'tbMessage
        '
        Me.tbMessage.Location = New System.Drawing.Point(64, 23)
        Me.tbMessage.Name = "tbMessage"
        Me.tbMessage.Size = New System.Drawing.Size(104, 20)
        Me.tbMessage.TabIndex = 5
        Me.tbMessage.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Message:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.tbNumber)
        Me.GroupBox8.Controls.Add(Me.tbName)
        Me.GroupBox8.Controls.Add(Me.tbTime)
        Me.GroupBox8.Controls.Add(Me.tbDate)
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(192, 144)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Formatted Presentation"
        '
        'tbNumber
        '
        Me.tbNumber.Location = New System.Drawing.Point(64, 104)
        Me.tbNumber.Name = "tbNumber"
        Me.tbNumber.Size = New System.Drawing.Size(104, 20)
        Me.tbNumber.TabIndex = 10
        Me.tbNumber.Text = ""
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(64, 80)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(104, 20)
        Me.tbName.TabIndex = 9
        Me.tbName.Text = ""
        '
        'tbTime
        '
        Me.tbTime.Location = New System.Drawing.Point(64, 56)
        Me.tbTime.Name = "tbTime"
        Me.tbTime.Size = New System.Drawing.Size(104, 20)
        Me.tbTime.TabIndex = 8
        Me.tbTime.Text = ""
        '
        'tbDate
        '
        Me.tbDate.Location = New System.Drawing.Point(64, 32)
        Me.tbDate.Name = "tbDate"
        Me.tbDate.Size = New System.Drawing.Size(104, 20)
        Me.tbDate.TabIndex = 7
        Me.tbDate.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(27, 59)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Time:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(24, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Name:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Number:"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(27, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 16)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Date:"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.tbAT)
        Me.GroupBox15.Controls.Add(Me.cbATCommand)
        Me.GroupBox15.Controls.Add(Me.BtnSendCommand)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(192, 248)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "AT Command to enable CallerID"
        '
        'tbAT
        '
        Me.tbAT.BackColor = System.Drawing.Color.White
        Me.tbAT.Location = New System.Drawing.Point(6, 36)
        Me.tbAT.Name = "tbAT"
        Me.tbAT.ReadOnly = True
        Me.tbAT.Size = New System.Drawing.Size(24, 20)
        Me.tbAT.TabIndex = 0
        Me.tbAT.Text = "AT"
        '
        'cbATCommand
        '
        Me.cbATCommand.Items.AddRange(New Object() {"+VCID=1", "#CID=1", "%CCID=1", "#CC1", "*ID1", "+VCID=2", "#CID=2", "%CCID=2", "#CC2", "*ID2"})
        Me.cbATCommand.Location = New System.Drawing.Point(30, 36)
        Me.cbATCommand.Name = "cbATCommand"
        Me.cbATCommand.Size = New System.Drawing.Size(148, 21)
        Me.cbATCommand.TabIndex = 7
        '
        'BtnSendCommand
        '
        Me.BtnSendCommand.Location = New System.Drawing.Point(8, 64)
        Me.BtnSendCommand.Name = "BtnSendCommand"
        Me.BtnSendCommand.Size = New System.Drawing.Size(168, 24)
        Me.BtnSendCommand.TabIndex = 5
        Me.BtnSendCommand.Text = "Send Command Now"
        '
        'cbCOMPortModemName
        '
        Me.cbCOMPortModemName.Location = New System.Drawing.Point(8, 28)
        Me.cbCOMPortModemName.Name = "cbCOMPortModemName"
        Me.cbCOMPortModemName.Size = New System.Drawing.Size(408, 21)
        Me.cbCOMPortModemName.TabIndex = 1
        '
        'gbTAPI
        '
        Me.gbTAPI.Controls.Add(Me.Label15)
        Me.gbTAPI.Controls.Add(Me.cbTAPI)
        Me.gbTAPI.Location = New System.Drawing.Point(52, 112)
        Me.gbTAPI.Name = "gbTAPI"
        Me.gbTAPI.Size = New System.Drawing.Size(424, 336)
        Me.gbTAPI.TabIndex = 3
        Me.gbTAPI.TabStop = False
        Me.gbTAPI.Text = "Modem Configuration"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(8, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(408, 128)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Note there is another group box below this one; click on this group box and selec" & _
        "t 'send to back' to see it."
        Me.Label15.Visible = False
        '
        'cbTAPI
        '
        Me.cbTAPI.Location = New System.Drawing.Point(8, 28)
        Me.cbTAPI.Name = "cbTAPI"
        Me.cbTAPI.Size = New System.Drawing.Size(408, 21)
        Me.cbTAPI.Sorted = True
        Me.cbTAPI.TabIndex = 0
        '
        'gbModemSettings
        '
        Me.gbModemSettings.Controls.Add(Me.lblWorking)
        Me.gbModemSettings.Location = New System.Drawing.Point(8, 8)
        Me.gbModemSettings.Name = "gbModemSettings"
        Me.gbModemSettings.Size = New System.Drawing.Size(512, 456)
        Me.gbModemSettings.TabIndex = 605
        Me.gbModemSettings.TabStop = False
        Me.gbModemSettings.Text = "Modem Settings"
        '
        'lblWorking
        '
        Me.lblWorking.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorking.ForeColor = System.Drawing.Color.Red
        Me.lblWorking.Location = New System.Drawing.Point(15, 48)
        Me.lblWorking.Name = "lblWorking"
        Me.lblWorking.Size = New System.Drawing.Size(72, 16)
        Me.lblWorking.TabIndex = 0
        Me.lblWorking.Text = "Working ..."
        Me.lblWorking.Visible = False
        '
        'TabDatabase
        '
        Me.TabDatabase.Controls.Add(Me.GroupBox10)
        Me.TabDatabase.Location = New System.Drawing.Point(4, 22)
        Me.TabDatabase.Name = "TabDatabase"
        Me.TabDatabase.Size = New System.Drawing.Size(528, 474)
        Me.TabDatabase.TabIndex = 10
        Me.TabDatabase.Text = "Database"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GroupBox24)
        Me.GroupBox10.Controls.Add(Me.GroupBox23)
        Me.GroupBox10.Controls.Add(Me.GroupBox20)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(512, 456)
        Me.GroupBox10.TabIndex = 101
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Database Management"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.btnChangeDatabaseLocation)
        Me.GroupBox24.Controls.Add(Me.tbDatabasePathAndFile)
        Me.GroupBox24.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(488, 136)
        Me.GroupBox24.TabIndex = 22
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Database Location"
        '
        'btnChangeDatabaseLocation
        '
        Me.btnChangeDatabaseLocation.Location = New System.Drawing.Point(16, 96)
        Me.btnChangeDatabaseLocation.Name = "btnChangeDatabaseLocation"
        Me.btnChangeDatabaseLocation.Size = New System.Drawing.Size(456, 24)
        Me.btnChangeDatabaseLocation.TabIndex = 20
        Me.btnChangeDatabaseLocation.Text = "Change Database Location"
        '
        'tbDatabasePathAndFile
        '
        Me.tbDatabasePathAndFile.Location = New System.Drawing.Point(16, 24)
        Me.tbDatabasePathAndFile.Multiline = True
        Me.tbDatabasePathAndFile.Name = "tbDatabasePathAndFile"
        Me.tbDatabasePathAndFile.ReadOnly = True
        Me.tbDatabasePathAndFile.Size = New System.Drawing.Size(456, 64)
        Me.tbDatabasePathAndFile.TabIndex = 19
        Me.tbDatabasePathAndFile.Text = ""
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.btnCompact)
        Me.GroupBox23.Location = New System.Drawing.Point(12, 184)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(488, 64)
        Me.GroupBox23.TabIndex = 21
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Compact Database"
        '
        'btnCompact
        '
        Me.btnCompact.Location = New System.Drawing.Point(16, 24)
        Me.btnCompact.Name = "btnCompact"
        Me.btnCompact.Size = New System.Drawing.Size(456, 24)
        Me.btnCompact.TabIndex = 20
        Me.btnCompact.Text = "Compact Database"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.cbBackupBoth)
        Me.GroupBox20.Controls.Add(Me.btnRestore)
        Me.GroupBox20.Controls.Add(Me.btnBackup)
        Me.GroupBox20.Location = New System.Drawing.Point(12, 264)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(488, 120)
        Me.GroupBox20.TabIndex = 20
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Database Backup and Restore"
        '
        'cbBackupBoth
        '
        Me.cbBackupBoth.Checked = True
        Me.cbBackupBoth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBackupBoth.Location = New System.Drawing.Point(16, 95)
        Me.cbBackupBoth.Name = "cbBackupBoth"
        Me.cbBackupBoth.Size = New System.Drawing.Size(448, 16)
        Me.cbBackupBoth.TabIndex = 2
        Me.cbBackupBoth.Text = "Backup/Restore perference file along with database"
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(16, 56)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(456, 24)
        Me.btnRestore.TabIndex = 1
        Me.btnRestore.Text = "Restore"
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(16, 24)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(456, 24)
        Me.btnBackup.TabIndex = 0
        Me.btnBackup.Text = "Backup"
        '
        'btnTrialExpired
        '
        Me.btnTrialExpired.ForeColor = System.Drawing.Color.Red
        Me.btnTrialExpired.Location = New System.Drawing.Point(223, 523)
        Me.btnTrialExpired.Name = "btnTrialExpired"
        Me.btnTrialExpired.Size = New System.Drawing.Size(112, 32)
        Me.btnTrialExpired.TabIndex = 13
        Me.btnTrialExpired.Text = "Trial Period Expired Register Now"
        '
        'lblAnnounceRestriction
        '
        Me.lblAnnounceRestriction.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnnounceRestriction.ForeColor = System.Drawing.Color.Red
        Me.lblAnnounceRestriction.Location = New System.Drawing.Point(8, 192)
        Me.lblAnnounceRestriction.Name = "lblAnnounceRestriction"
        Me.lblAnnounceRestriction.Size = New System.Drawing.Size(496, 56)
        Me.lblAnnounceRestriction.TabIndex = 108
        Me.lblAnnounceRestriction.Text = "This function will only work for Windows 2000 and Windows XP"
        Me.lblAnnounceRestriction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAnnounceRestriction.Visible = False
        '
        'lblAppLogRestriction
        '
        Me.lblAppLogRestriction.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppLogRestriction.ForeColor = System.Drawing.Color.Red
        Me.lblAppLogRestriction.Location = New System.Drawing.Point(16, 224)
        Me.lblAppLogRestriction.Name = "lblAppLogRestriction"
        Me.lblAppLogRestriction.Size = New System.Drawing.Size(184, 96)
        Me.lblAppLogRestriction.TabIndex = 109
        Me.lblAppLogRestriction.Text = "This function will only work for Windows 2000 and Windows XP"
        Me.lblAppLogRestriction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAppLogRestriction.Visible = False
        '
        'frmSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(550, 564)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnTrialExpired)
        Me.Controls.Add(Me.btnApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "PridaRix - Settings"
        Me.TabControl.ResumeLayout(False)
        Me.TabStartUp.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.StartupFrame.ResumeLayout(False)
        Me.TabSound.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabSlider.ResumeLayout(False)
        Me.PridaRixOverallDisplayFrame.ResumeLayout(False)
        Me.ScreenPositionFrame.ResumeLayout(False)
        Me.DirectionFrame.ResumeLayout(False)
        Me.DesignFrame.ResumeLayout(False)
        Me.TransparancyFrame.ResumeLayout(False)
        CType(Me.tbarTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FontFrame.ResumeLayout(False)
        Me.ColoursFrame.ResumeLayout(False)
        Me.PictureFrame.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabEMail.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbWhatToEMail.ResumeLayout(False)
        Me.gbEMailService.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.gbEMailAddressing.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabDialOut.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.TabAnnounce.ResumeLayout(False)
        Me.gbAnnounceSettings.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.TabBlock.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.gbBlockRecognized.ResumeLayout(False)
        Me.TabWindowsLog.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.gbAppLog.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.TabModem.ResumeLayout(False)
        Me.gbCOMPort.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.gbTAPI.ResumeLayout(False)
        Me.gbModemSettings.ResumeLayout(False)
        Me.TabDatabase.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
