<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class ContactsExportForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.RememberChoiceCheckBox = New System.Windows.Forms.CheckBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.IntroLabel = New System.Windows.Forms.Label()
        Me.OptionsTab = New System.Windows.Forms.TabPage()
        Me.ModeGroupBox = New System.Windows.Forms.GroupBox()
        Me.PhotoOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PhotoCheckBox = New System.Windows.Forms.CheckBox()
        Me.FormatGroupBox = New System.Windows.Forms.GroupBox()
        Me.ModeOneRadio = New System.Windows.Forms.RadioButton()
        Me.ModeTwoRadio = New System.Windows.Forms.RadioButton()
        Me.ModeNoneRadio = New System.Windows.Forms.RadioButton()
        Me.PhotoGroupBox = New System.Windows.Forms.GroupBox()
        Me.IncludePhotosCheckBox = New System.Windows.Forms.CheckBox()
        Me.DestinationGroupBox = New System.Windows.Forms.GroupBox()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.ExportTab = New System.Windows.Forms.TabPage()
        Me.ExportHintLabel = New System.Windows.Forms.Label()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.ProgressMessageLabel = New System.Windows.Forms.Label()
        Me.ValidationGroupBox = New System.Windows.Forms.GroupBox()
        Me.ValidationLabelOne = New System.Windows.Forms.Label()
        Me.ValidationSummaryLabel = New System.Windows.Forms.Label()
        Me.ValidationLabelTwo = New System.Windows.Forms.Label()
        Me.ValidationLabelThree = New System.Windows.Forms.Label()
        Me.SignInButton = New System.Windows.Forms.Button()
        Me.ProgressTab = New System.Windows.Forms.TabPage()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.ProgressStatusLabel = New System.Windows.Forms.Label()
        Me.ProgressOutcomeLabel = New System.Windows.Forms.Label()
        Me.ProgressDetailLabel = New System.Windows.Forms.Label()
        Me.ProgressCountLabel = New System.Windows.Forms.Label()
        Me.ProgressGroupBox = New System.Windows.Forms.GroupBox()
        Me.ProgressWarningLabel = New System.Windows.Forms.Label()
        Me.ProgressNoticeLabel = New System.Windows.Forms.Label()
        Me.ContactsTab = New System.Windows.Forms.TabPage()
        Me.ContactNameLabel = New System.Windows.Forms.Label()
        Me.ContactPhoneLabel = New System.Windows.Forms.Label()
        Me.ContactEmailLabel = New System.Windows.Forms.Label()
        Me.ContactAddressLabel = New System.Windows.Forms.Label()
        Me.ContactCompanyLabel = New System.Windows.Forms.Label()
        Me.ContactTitleLabel = New System.Windows.Forms.Label()
        Me.ContactsGroupBox = New System.Windows.Forms.GroupBox()
        Me.WelcomeTab = New System.Windows.Forms.TabPage()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.SettingsTab = New System.Windows.Forms.TabPage()
        Me.DestinationSettingsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ApplyFilterButton = New System.Windows.Forms.Button()
        Me.FilterTextBox = New System.Windows.Forms.TextBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.DestinationCombo = New System.Windows.Forms.ComboBox()
        Me.DestinationLabel = New System.Windows.Forms.Label()
        Me.GroupCombo = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.DestinationHintLabel = New System.Windows.Forms.Label()
        Me.SettingsIntroLabel = New System.Windows.Forms.Label()
        Me.OptionsTab.SuspendLayout()
        Me.ModeGroupBox.SuspendLayout()
        Me.PhotoOptionsGroupBox.SuspendLayout()
        Me.FormatGroupBox.SuspendLayout()
        Me.PhotoGroupBox.SuspendLayout()
        Me.DestinationGroupBox.SuspendLayout()
        Me.ExportTab.SuspendLayout()
        Me.ValidationGroupBox.SuspendLayout()
        Me.ProgressTab.SuspendLayout()
        Me.ProgressGroupBox.SuspendLayout()
        Me.ContactsTab.SuspendLayout()
        Me.ContactsGroupBox.SuspendLayout()
        Me.WelcomeTab.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.SettingsTab.SuspendLayout()
        Me.DestinationSettingsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(20, 24)
        Me.HeaderLabel.Name = StringDecoder.qj(-98522149)
        Me.HeaderLabel.Size = New System.Drawing.Size(480, 48)
        Me.HeaderLabel.TabIndex = 2
        Me.HeaderLabel.Text = StringDecoder.qj(-98542945)
        '
        'RememberChoiceCheckBox
        '
        Me.RememberChoiceCheckBox.Checked = True
        Me.RememberChoiceCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RememberChoiceCheckBox.Location = New System.Drawing.Point(22, 93)
        Me.RememberChoiceCheckBox.Name = StringDecoder.qj(-98542913)
        Me.RememberChoiceCheckBox.Size = New System.Drawing.Size(451, 16)
        Me.RememberChoiceCheckBox.TabIndex = 3
        Me.RememberChoiceCheckBox.Text = StringDecoder.qj(-98542934)
        '
        'PathLabel
        '
        Me.PathLabel.Location = New System.Drawing.Point(19, 52)
        Me.PathLabel.Name = StringDecoder.qj(-98523537)
        Me.PathLabel.Size = New System.Drawing.Size(444, 48)
        Me.PathLabel.TabIndex = 2
        Me.PathLabel.Text = StringDecoder.qj(-98543331)
        '
        'IntroLabel
        '
        Me.IntroLabel.Location = New System.Drawing.Point(19, 30)
        Me.IntroLabel.Name = StringDecoder.qj(-98523633)
        Me.IntroLabel.Size = New System.Drawing.Size(464, 48)
        Me.IntroLabel.TabIndex = 1
        Me.IntroLabel.Text = StringDecoder.qj(-98543134)
        '
        'OptionsTab
        '
        Me.OptionsTab.Controls.Add(Me.ModeGroupBox)
        Me.OptionsTab.Location = New System.Drawing.Point(4, 22)
        Me.OptionsTab.Name = StringDecoder.qj(-98543189)
        Me.OptionsTab.Size = New System.Drawing.Size(544, 422)
        Me.OptionsTab.TabIndex = 4
        Me.OptionsTab.Text = StringDecoder.qj(-98543525)
        '
        'ModeGroupBox
        '
        Me.ModeGroupBox.Controls.Add(Me.PhotoOptionsGroupBox)
        Me.ModeGroupBox.Controls.Add(Me.FormatGroupBox)
        Me.ModeGroupBox.Controls.Add(Me.PhotoGroupBox)
        Me.ModeGroupBox.Location = New System.Drawing.Point(8, 11)
        Me.ModeGroupBox.Name = StringDecoder.qj(-98547950)
        Me.ModeGroupBox.Size = New System.Drawing.Size(528, 405)
        Me.ModeGroupBox.TabIndex = 1
        Me.ModeGroupBox.TabStop = False
        Me.ModeGroupBox.Text = StringDecoder.qj(-98543525)
        '
        'PhotoOptionsGroupBox
        '
        Me.PhotoOptionsGroupBox.Controls.Add(Me.PhotoCheckBox)
        Me.PhotoOptionsGroupBox.Location = New System.Drawing.Point(12, 21)
        Me.PhotoOptionsGroupBox.Name = StringDecoder.qj(-98543538)
        Me.PhotoOptionsGroupBox.Size = New System.Drawing.Size(508, 54)
        Me.PhotoOptionsGroupBox.TabIndex = 11
        Me.PhotoOptionsGroupBox.TabStop = False
        Me.PhotoOptionsGroupBox.Text = StringDecoder.qj(-98543490)
        '
        'PhotoCheckBox
        '
        Me.PhotoCheckBox.Location = New System.Drawing.Point(21, 17)
        Me.PhotoCheckBox.Name = StringDecoder.qj(-98543518)
        Me.PhotoCheckBox.Size = New System.Drawing.Size(135, 31)
        Me.PhotoCheckBox.TabIndex = 6
        Me.PhotoCheckBox.Text = StringDecoder.qj(-98543600)
        '
        'FormatGroupBox
        '
        Me.FormatGroupBox.Controls.Add(Me.ModeOneRadio)
        Me.FormatGroupBox.Controls.Add(Me.ModeTwoRadio)
        Me.FormatGroupBox.Controls.Add(Me.ModeNoneRadio)
        Me.FormatGroupBox.Location = New System.Drawing.Point(11, 95)
        Me.FormatGroupBox.Name = StringDecoder.qj(-98530502)
        Me.FormatGroupBox.Size = New System.Drawing.Size(509, 73)
        Me.FormatGroupBox.TabIndex = 10
        Me.FormatGroupBox.TabStop = False
        Me.FormatGroupBox.Text = StringDecoder.qj(-98543613)
        '
        'ModeOneRadio
        '
        Me.ModeOneRadio.AutoSize = True
        Me.ModeOneRadio.Location = New System.Drawing.Point(185, 35)
        Me.ModeOneRadio.Name = StringDecoder.qj(-98538787)
        Me.ModeOneRadio.Size = New System.Drawing.Size(64, 17)
        Me.ModeOneRadio.TabIndex = 2
        Me.ModeOneRadio.Text = "sk"
        Me.ModeOneRadio.UseVisualStyleBackColor = True
        '
        'ModeTwoRadio
        '
        Me.ModeTwoRadio.AutoSize = True
        Me.ModeTwoRadio.Checked = True
        Me.ModeTwoRadio.Location = New System.Drawing.Point(96, 35)
        Me.ModeTwoRadio.Name = StringDecoder.qj(-98538959)
        Me.ModeTwoRadio.Size = New System.Drawing.Size(71, 17)
        Me.ModeTwoRadio.TabIndex = 1
        Me.ModeTwoRadio.TabStop = True
        Me.ModeTwoRadio.Text = "p4"
        Me.ModeTwoRadio.UseVisualStyleBackColor = True
        '
        'ModeNoneRadio
        '
        Me.ModeNoneRadio.AutoSize = True
        Me.ModeNoneRadio.Location = New System.Drawing.Point(18, 35)
        Me.ModeNoneRadio.Name = StringDecoder.qj(-98538900)
        Me.ModeNoneRadio.Size = New System.Drawing.Size(60, 17)
        Me.ModeNoneRadio.TabIndex = 0
        Me.ModeNoneRadio.Text = "cc"
        Me.ModeNoneRadio.UseVisualStyleBackColor = True
        '
        'PhotoGroupBox
        '
        Me.PhotoGroupBox.Controls.Add(Me.IncludePhotosCheckBox)
        Me.PhotoGroupBox.Location = New System.Drawing.Point(12, 188)
        Me.PhotoGroupBox.Name = StringDecoder.qj(-98543575)
        Me.PhotoGroupBox.Size = New System.Drawing.Size(509, 73)
        Me.PhotoGroupBox.TabIndex = 9
        Me.PhotoGroupBox.TabStop = False
        Me.PhotoGroupBox.Text = StringDecoder.qj(-98543399)
        '
        'IncludePhotosCheckBox
        '
        Me.IncludePhotosCheckBox.Location = New System.Drawing.Point(21, 22)
        Me.IncludePhotosCheckBox.Name = StringDecoder.qj(-98543384)
        Me.IncludePhotosCheckBox.Size = New System.Drawing.Size(480, 40)
        Me.IncludePhotosCheckBox.TabIndex = 5
        Me.IncludePhotosCheckBox.Text = StringDecoder.qj(-98543462)
        '
        'DestinationGroupBox
        '
        Me.DestinationGroupBox.Controls.Add(Me.RememberChoiceCheckBox)
        Me.DestinationGroupBox.Controls.Add(Me.PathLabel)
        Me.DestinationGroupBox.Controls.Add(Me.IntroLabel)
        Me.DestinationGroupBox.Location = New System.Drawing.Point(13, 15)
        Me.DestinationGroupBox.Name = StringDecoder.qj(-98541732)
        Me.DestinationGroupBox.Size = New System.Drawing.Size(520, 132)
        Me.DestinationGroupBox.TabIndex = 2
        Me.DestinationGroupBox.TabStop = False
        Me.DestinationGroupBox.Text = StringDecoder.qj(-98541748)
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(292, 468)
        Me.NextButton.Name = StringDecoder.qj(-98541698)
        Me.NextButton.Size = New System.Drawing.Size(104, 24)
        Me.NextButton.TabIndex = 4
        Me.NextButton.Text = StringDecoder.qj(-98541716)
        '
        'ExportTab
        '
        Me.ExportTab.Controls.Add(Me.DestinationGroupBox)
        Me.ExportTab.Location = New System.Drawing.Point(4, 22)
        Me.ExportTab.Name = StringDecoder.qj(-98541806)
        Me.ExportTab.Size = New System.Drawing.Size(544, 422)
        Me.ExportTab.TabIndex = 6
        Me.ExportTab.Text = StringDecoder.qj(-98519565)
        '
        'ExportHintLabel
        '
        Me.ExportHintLabel.Location = New System.Drawing.Point(20, 80)
        Me.ExportHintLabel.Name = StringDecoder.qj(-98522143)
        Me.ExportHintLabel.Size = New System.Drawing.Size(452, 48)
        Me.ExportHintLabel.TabIndex = 3
        Me.ExportHintLabel.Text = StringDecoder.qj(-98541821)
        '
        'BackButton
        '
        Me.BackButton.Enabled = False
        Me.BackButton.Location = New System.Drawing.Point(180, 468)
        Me.BackButton.Name = StringDecoder.qj(-98541692)
        Me.BackButton.Size = New System.Drawing.Size(104, 24)
        Me.BackButton.TabIndex = 5
        Me.BackButton.Text = StringDecoder.qj(-98541686)
        '
        'ProgressMessageLabel
        '
        Me.ProgressMessageLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressMessageLabel.Location = New System.Drawing.Point(8, 17)
        Me.ProgressMessageLabel.Name = StringDecoder.qj(-98541660)
        Me.ProgressMessageLabel.Size = New System.Drawing.Size(512, 48)
        Me.ProgressMessageLabel.TabIndex = 16
        Me.ProgressMessageLabel.Text = StringDecoder.qj(-98541993)
        Me.ProgressMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProgressMessageLabel.Visible = False
        '
        'ValidationGroupBox
        '
        Me.ValidationGroupBox.Controls.Add(Me.ProgressMessageLabel)
        Me.ValidationGroupBox.Controls.Add(Me.ValidationLabelOne)
        Me.ValidationGroupBox.Controls.Add(Me.ValidationSummaryLabel)
        Me.ValidationGroupBox.Controls.Add(Me.ValidationLabelTwo)
        Me.ValidationGroupBox.Controls.Add(Me.ValidationLabelThree)
        Me.ValidationGroupBox.Controls.Add(Me.SignInButton)
        Me.ValidationGroupBox.Location = New System.Drawing.Point(8, 9)
        Me.ValidationGroupBox.Name = StringDecoder.qj(-98542063)
        Me.ValidationGroupBox.Size = New System.Drawing.Size(528, 405)
        Me.ValidationGroupBox.TabIndex = 2
        Me.ValidationGroupBox.TabStop = False
        Me.ValidationGroupBox.Text = StringDecoder.qj(-98542079)
        '
        'ValidationLabelOne
        '
        Me.ValidationLabelOne.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidationLabelOne.ForeColor = System.Drawing.Color.Red
        Me.ValidationLabelOne.Location = New System.Drawing.Point(48, 326)
        Me.ValidationLabelOne.Name = StringDecoder.qj(-98542030)
        Me.ValidationLabelOne.Size = New System.Drawing.Size(384, 24)
        Me.ValidationLabelOne.TabIndex = 12
        Me.ValidationLabelOne.Text = StringDecoder.qj(-98542043)
        '
        'ValidationSummaryLabel
        '
        Me.ValidationSummaryLabel.BackColor = System.Drawing.Color.White
        Me.ValidationSummaryLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidationSummaryLabel.ForeColor = System.Drawing.Color.Red
        Me.ValidationSummaryLabel.Location = New System.Drawing.Point(16, 208)
        Me.ValidationSummaryLabel.Name = StringDecoder.qj(-98541840)
        Me.ValidationSummaryLabel.Size = New System.Drawing.Size(504, 24)
        Me.ValidationSummaryLabel.TabIndex = 15
        Me.ValidationSummaryLabel.Text = StringDecoder.qj(-98541829)
        '
        'ValidationLabelTwo
        '
        Me.ValidationLabelTwo.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidationLabelTwo.ForeColor = System.Drawing.Color.Red
        Me.ValidationLabelTwo.Location = New System.Drawing.Point(48, 306)
        Me.ValidationLabelTwo.Name = StringDecoder.qj(-98541893)
        Me.ValidationLabelTwo.Size = New System.Drawing.Size(440, 24)
        Me.ValidationLabelTwo.TabIndex = 13
        Me.ValidationLabelTwo.Text = StringDecoder.qj(-98541906)
        '
        'ValidationLabelThree
        '
        Me.ValidationLabelThree.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidationLabelThree.ForeColor = System.Drawing.Color.Red
        Me.ValidationLabelThree.Location = New System.Drawing.Point(48, 285)
        Me.ValidationLabelThree.Name = StringDecoder.qj(-98542230)
        Me.ValidationLabelThree.Size = New System.Drawing.Size(440, 24)
        Me.ValidationLabelThree.TabIndex = 11
        Me.ValidationLabelThree.Text = StringDecoder.qj(-98542307)
        '
        'SignInButton
        '
        Me.SignInButton.BackColor = System.Drawing.Color.Transparent
        Me.SignInButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SignInButton.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.SignInButton.FlatAppearance.BorderSize = 0
        Me.SignInButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.SignInButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.SignInButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SignInButton.ForeColor = System.Drawing.Color.Transparent
        Me.SignInButton.Image = Resources.GetAddress()
        Me.SignInButton.Location = New System.Drawing.Point(168, 80)
        Me.SignInButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SignInButton.Name = StringDecoder.qj(-98542116)
        Me.SignInButton.Size = New System.Drawing.Size(191, 46)
        Me.SignInButton.TabIndex = 9
        Me.SignInButton.UseVisualStyleBackColor = False
        '
        'ProgressTab
        '
        Me.ProgressTab.Controls.Add(Me.ValidationGroupBox)
        Me.ProgressTab.Location = New System.Drawing.Point(4, 22)
        Me.ProgressTab.Name = StringDecoder.qj(-98542129)
        Me.ProgressTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ProgressTab.Size = New System.Drawing.Size(544, 422)
        Me.ProgressTab.TabIndex = 8
        Me.ProgressTab.Text = StringDecoder.qj(-98542079)
        Me.ProgressTab.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(8, 176)
        Me.RunButton.Name = StringDecoder.qj(-98542108)
        Me.RunButton.Size = New System.Drawing.Size(512, 24)
        Me.RunButton.TabIndex = 2
        Me.RunButton.Text = StringDecoder.qj(-98542188)
        '
        'ProgressStatusLabel
        '
        Me.ProgressStatusLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressStatusLabel.Location = New System.Drawing.Point(14, 136)
        Me.ProgressStatusLabel.Name = StringDecoder.qj(-98523287)
        Me.ProgressStatusLabel.Size = New System.Drawing.Size(500, 48)
        Me.ProgressStatusLabel.TabIndex = 4
        Me.ProgressStatusLabel.Text = StringDecoder.qj(-98542203)
        '
        'ProgressOutcomeLabel
        '
        Me.ProgressOutcomeLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressOutcomeLabel.ForeColor = System.Drawing.Color.Black
        Me.ProgressOutcomeLabel.Location = New System.Drawing.Point(20, 216)
        Me.ProgressOutcomeLabel.Name = StringDecoder.qj(-98542468)
        Me.ProgressOutcomeLabel.Size = New System.Drawing.Size(488, 24)
        Me.ProgressOutcomeLabel.TabIndex = 3
        Me.ProgressOutcomeLabel.Text = StringDecoder.qj(-98542572)
        Me.ProgressOutcomeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProgressOutcomeLabel.Visible = False
        '
        'ProgressDetailLabel
        '
        Me.ProgressDetailLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressDetailLabel.Location = New System.Drawing.Point(16, 88)
        Me.ProgressDetailLabel.Name = StringDecoder.qj(-98523320)
        Me.ProgressDetailLabel.Size = New System.Drawing.Size(488, 48)
        Me.ProgressDetailLabel.TabIndex = 1
        Me.ProgressDetailLabel.Text = StringDecoder.qj(-98542590)
        '
        'ProgressCountLabel
        '
        Me.ProgressCountLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressCountLabel.Location = New System.Drawing.Point(17, 32)
        Me.ProgressCountLabel.Name = StringDecoder.qj(-98523211)
        Me.ProgressCountLabel.Size = New System.Drawing.Size(488, 48)
        Me.ProgressCountLabel.TabIndex = 0
        Me.ProgressCountLabel.Text = StringDecoder.qj(-98542450)
        '
        'ProgressGroupBox
        '
        Me.ProgressGroupBox.Controls.Add(Me.ProgressWarningLabel)
        Me.ProgressGroupBox.Controls.Add(Me.RunButton)
        Me.ProgressGroupBox.Controls.Add(Me.ProgressStatusLabel)
        Me.ProgressGroupBox.Controls.Add(Me.ProgressOutcomeLabel)
        Me.ProgressGroupBox.Controls.Add(Me.ProgressDetailLabel)
        Me.ProgressGroupBox.Controls.Add(Me.ProgressCountLabel)
        Me.ProgressGroupBox.Controls.Add(Me.ProgressNoticeLabel)
        Me.ProgressGroupBox.Location = New System.Drawing.Point(8, 7)
        Me.ProgressGroupBox.Name = StringDecoder.qj(-98522474)
        Me.ProgressGroupBox.Size = New System.Drawing.Size(528, 408)
        Me.ProgressGroupBox.TabIndex = 1
        Me.ProgressGroupBox.TabStop = False
        Me.ProgressGroupBox.Text = StringDecoder.qj(-98557178)
        '
        'ProgressWarningLabel
        '
        Me.ProgressWarningLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressWarningLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProgressWarningLabel.Location = New System.Drawing.Point(36, 308)
        Me.ProgressWarningLabel.Name = StringDecoder.qj(-98557131)
        Me.ProgressWarningLabel.Size = New System.Drawing.Size(457, 32)
        Me.ProgressWarningLabel.TabIndex = 6
        Me.ProgressWarningLabel.Text = StringDecoder.qj(-98557139)
        Me.ProgressWarningLabel.Visible = False
        '
        'ProgressNoticeLabel
        '
        Me.ProgressNoticeLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressNoticeLabel.ForeColor = System.Drawing.Color.Blue
        Me.ProgressNoticeLabel.Location = New System.Drawing.Point(192, 275)
        Me.ProgressNoticeLabel.Name = StringDecoder.qj(-98556952)
        Me.ProgressNoticeLabel.Size = New System.Drawing.Size(145, 31)
        Me.ProgressNoticeLabel.TabIndex = 5
        Me.ProgressNoticeLabel.Text = StringDecoder.qj(-98557056)
        Me.ProgressNoticeLabel.Visible = False
        '
        'ContactsTab
        '
        Me.ContactsTab.Controls.Add(Me.ProgressGroupBox)
        Me.ContactsTab.Location = New System.Drawing.Point(4, 22)
        Me.ContactsTab.Name = StringDecoder.qj(-98556994)
        Me.ContactsTab.Size = New System.Drawing.Size(544, 422)
        Me.ContactsTab.TabIndex = 7
        Me.ContactsTab.Text = StringDecoder.qj(-98557016)
        '
        'ContactNameLabel
        '
        Me.ContactNameLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNameLabel.Location = New System.Drawing.Point(17, 200)
        Me.ContactNameLabel.Name = StringDecoder.qj(-98525125)
        Me.ContactNameLabel.Size = New System.Drawing.Size(464, 48)
        Me.ContactNameLabel.TabIndex = 3
        Me.ContactNameLabel.Text = StringDecoder.qj(-98557347)
        '
        'ContactPhoneLabel
        '
        Me.ContactPhoneLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactPhoneLabel.Location = New System.Drawing.Point(17, 160)
        Me.ContactPhoneLabel.Name = StringDecoder.qj(-98523574)
        Me.ContactPhoneLabel.Size = New System.Drawing.Size(488, 48)
        Me.ContactPhoneLabel.TabIndex = 5
        Me.ContactPhoneLabel.Text = StringDecoder.qj(-98557385)
        '
        'ContactEmailLabel
        '
        Me.ContactEmailLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactEmailLabel.Location = New System.Drawing.Point(17, 248)
        Me.ContactEmailLabel.Name = StringDecoder.qj(-98522349)
        Me.ContactEmailLabel.Size = New System.Drawing.Size(479, 48)
        Me.ContactEmailLabel.TabIndex = 4
        Me.ContactEmailLabel.Text = StringDecoder.qj(-98557236)
        '
        'ContactAddressLabel
        '
        Me.ContactAddressLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactAddressLabel.Location = New System.Drawing.Point(17, 120)
        Me.ContactAddressLabel.Name = StringDecoder.qj(-98503384)
        Me.ContactAddressLabel.Size = New System.Drawing.Size(488, 48)
        Me.ContactAddressLabel.TabIndex = 2
        Me.ContactAddressLabel.Text = StringDecoder.qj(-98557603)
        '
        'ContactCompanyLabel
        '
        Me.ContactCompanyLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactCompanyLabel.Location = New System.Drawing.Point(17, 84)
        Me.ContactCompanyLabel.Name = StringDecoder.qj(-98522803)
        Me.ContactCompanyLabel.Size = New System.Drawing.Size(496, 48)
        Me.ContactCompanyLabel.TabIndex = 1
        Me.ContactCompanyLabel.Text = StringDecoder.qj(-98557670)
        '
        'ContactTitleLabel
        '
        Me.ContactTitleLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactTitleLabel.Location = New System.Drawing.Point(17, 32)
        Me.ContactTitleLabel.Name = StringDecoder.qj(-98503297)
        Me.ContactTitleLabel.Size = New System.Drawing.Size(488, 48)
        Me.ContactTitleLabel.TabIndex = 0
        Me.ContactTitleLabel.Text = StringDecoder.qj(-98557455)
        '
        'ContactsGroupBox
        '
        Me.ContactsGroupBox.Controls.Add(Me.ContactNameLabel)
        Me.ContactsGroupBox.Controls.Add(Me.ContactPhoneLabel)
        Me.ContactsGroupBox.Controls.Add(Me.ContactEmailLabel)
        Me.ContactsGroupBox.Controls.Add(Me.ContactAddressLabel)
        Me.ContactsGroupBox.Controls.Add(Me.ContactCompanyLabel)
        Me.ContactsGroupBox.Controls.Add(Me.ContactTitleLabel)
        Me.ContactsGroupBox.Location = New System.Drawing.Point(8, 8)
        Me.ContactsGroupBox.Name = StringDecoder.qj(-98522445)
        Me.ContactsGroupBox.Size = New System.Drawing.Size(528, 408)
        Me.ContactsGroupBox.TabIndex = 0
        Me.ContactsGroupBox.TabStop = False
        Me.ContactsGroupBox.Text = StringDecoder.qj(-98557178)
        '
        'WelcomeTab
        '
        Me.WelcomeTab.Controls.Add(Me.ContactsGroupBox)
        Me.WelcomeTab.Location = New System.Drawing.Point(4, 22)
        Me.WelcomeTab.Name = StringDecoder.qj(-98557841)
        Me.WelcomeTab.Size = New System.Drawing.Size(544, 422)
        Me.WelcomeTab.TabIndex = 0
        Me.WelcomeTab.Text = StringDecoder.qj(-98557178)
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.WelcomeTab)
        Me.MainTabControl.Controls.Add(Me.ContactsTab)
        Me.MainTabControl.Controls.Add(Me.SettingsTab)
        Me.MainTabControl.Controls.Add(Me.ExportTab)
        Me.MainTabControl.Controls.Add(Me.OptionsTab)
        Me.MainTabControl.Controls.Add(Me.ProgressTab)
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = StringDecoder.qj(-98557926)
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(552, 448)
        Me.MainTabControl.TabIndex = 3
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.DestinationSettingsGroupBox)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.SettingsTab.Name = StringDecoder.qj(-98557900)
        Me.SettingsTab.Size = New System.Drawing.Size(544, 422)
        Me.SettingsTab.TabIndex = 1
        Me.SettingsTab.Text = StringDecoder.qj(-98557913)
        '
        'DestinationSettingsGroupBox
        '
        Me.DestinationSettingsGroupBox.Controls.Add(Me.ApplyFilterButton)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.FilterTextBox)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.FilterLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.DestinationCombo)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.DestinationLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.GroupCombo)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.GroupLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.DestinationHintLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.SettingsIntroLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.ExportHintLabel)
        Me.DestinationSettingsGroupBox.Controls.Add(Me.HeaderLabel)
        Me.DestinationSettingsGroupBox.Location = New System.Drawing.Point(8, 8)
        Me.DestinationSettingsGroupBox.Name = StringDecoder.qj(-98523823)
        Me.DestinationSettingsGroupBox.Size = New System.Drawing.Size(528, 235)
        Me.DestinationSettingsGroupBox.TabIndex = 2
        Me.DestinationSettingsGroupBox.TabStop = False
        Me.DestinationSettingsGroupBox.Text = StringDecoder.qj(-98557739)
        '
        'ApplyFilterButton
        '
        Me.ApplyFilterButton.Location = New System.Drawing.Point(392, 136)
        Me.ApplyFilterButton.Name = StringDecoder.qj(-98557759)
        Me.ApplyFilterButton.Size = New System.Drawing.Size(128, 60)
        Me.ApplyFilterButton.TabIndex = 13
        Me.ApplyFilterButton.Text = StringDecoder.qj(-98557698)
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Location = New System.Drawing.Point(144, 198)
        Me.FilterTextBox.Name = StringDecoder.qj(-98557767)
        Me.FilterTextBox.Size = New System.Drawing.Size(60, 20)
        Me.FilterTextBox.TabIndex = 12
        '
        'FilterLabel
        '
        Me.FilterLabel.Location = New System.Drawing.Point(8, 196)
        Me.FilterLabel.Name = StringDecoder.qj(-98523395)
        Me.FilterLabel.Size = New System.Drawing.Size(128, 24)
        Me.FilterLabel.TabIndex = 11
        Me.FilterLabel.Text = StringDecoder.qj(-98557782)
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DestinationCombo
        '
        Me.DestinationCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DestinationCombo.Items.AddRange(New Object() {StringDecoder.qj(-98556082), "For Unrecognized Numbers", "Code", "Never", "Always", "Never Add", "Always Add", "Ignore"})
        Me.DestinationCombo.Location = New System.Drawing.Point(144, 169)
        Me.DestinationCombo.Name = StringDecoder.qj(-98556325)
        Me.DestinationCombo.Size = New System.Drawing.Size(242, 21)
        Me.DestinationCombo.TabIndex = 9
        '
        'DestinationLabel
        '
        Me.DestinationLabel.Location = New System.Drawing.Point(32, 174)
        Me.DestinationLabel.Name = StringDecoder.qj(-98523440)
        Me.DestinationLabel.Size = New System.Drawing.Size(104, 16)
        Me.DestinationLabel.TabIndex = 8
        Me.DestinationLabel.Text = StringDecoder.qj(-98556297)
        Me.DestinationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupCombo
        '
        Me.GroupCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupCombo.Items.AddRange(New Object() {StringDecoder.qj(-98556082), "For Unrecognized Numbers", "Never", "Always", "Never Add", "Always Add", "Ignore"})
        Me.GroupCombo.Location = New System.Drawing.Point(144, 140)
        Me.GroupCombo.Name = StringDecoder.qj(-98556318)
        Me.GroupCombo.Size = New System.Drawing.Size(242, 21)
        Me.GroupCombo.TabIndex = 6
        '
        'GroupLabel
        '
        Me.GroupLabel.Location = New System.Drawing.Point(16, 137)
        Me.GroupLabel.Name = StringDecoder.qj(-98523697)
        Me.GroupLabel.Size = New System.Drawing.Size(122, 24)
        Me.GroupLabel.TabIndex = 7
        Me.GroupLabel.Text = StringDecoder.qj(-98556411)
        Me.GroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DestinationHintLabel
        '
        Me.DestinationHintLabel.Location = New System.Drawing.Point(20, 112)
        Me.DestinationHintLabel.Name = StringDecoder.qj(-98522194)
        Me.DestinationHintLabel.Size = New System.Drawing.Size(480, 30)
        Me.DestinationHintLabel.TabIndex = 5
        Me.DestinationHintLabel.Text = StringDecoder.qj(-98556360)
        '
        'SettingsIntroLabel
        '
        Me.SettingsIntroLabel.Location = New System.Drawing.Point(20, 46)
        Me.SettingsIntroLabel.Name = StringDecoder.qj(-98522237)
        Me.SettingsIntroLabel.Size = New System.Drawing.Size(452, 30)
        Me.SettingsIntroLabel.TabIndex = 4
        Me.SettingsIntroLabel.Text = StringDecoder.qj(-98556179)
        '
        'ContactsExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(591, 509)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.MainTabControl)
        Me.Name = StringDecoder.qj(-98556550)
        Me.Text = StringDecoder.qj(-98556642)
        Me.OptionsTab.ResumeLayout(False)
        Me.ModeGroupBox.ResumeLayout(False)
        Me.PhotoOptionsGroupBox.ResumeLayout(False)
        Me.FormatGroupBox.ResumeLayout(False)
        Me.FormatGroupBox.PerformLayout()
        Me.PhotoGroupBox.ResumeLayout(False)
        Me.DestinationGroupBox.ResumeLayout(False)
        Me.ExportTab.ResumeLayout(False)
        Me.ValidationGroupBox.ResumeLayout(False)
        Me.ProgressTab.ResumeLayout(False)
        Me.ProgressGroupBox.ResumeLayout(False)
        Me.ContactsTab.ResumeLayout(False)
        Me.ContactsGroupBox.ResumeLayout(False)
        Me.WelcomeTab.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.SettingsTab.ResumeLayout(False)
        Me.DestinationSettingsGroupBox.ResumeLayout(False)
        Me.DestinationSettingsGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents RememberChoiceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents IntroLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsTab As System.Windows.Forms.TabPage
    Friend WithEvents ModeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FormatGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ModeOneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ModeTwoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ModeNoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PhotoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents IncludePhotosCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DestinationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents ExportTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportHintLabel As System.Windows.Forms.Label
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents ProgressMessageLabel As System.Windows.Forms.Label
    Friend WithEvents ValidationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ValidationLabelOne As System.Windows.Forms.Label
    Friend WithEvents ValidationSummaryLabel As System.Windows.Forms.Label
    Friend WithEvents ValidationLabelTwo As System.Windows.Forms.Label
    Friend WithEvents ValidationLabelThree As System.Windows.Forms.Label
    Friend WithEvents SignInButton As System.Windows.Forms.Button
    Friend WithEvents ProgressTab As System.Windows.Forms.TabPage
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents ProgressStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressOutcomeLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressDetailLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressCountLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ContactsTab As System.Windows.Forms.TabPage
    Friend WithEvents ContactNameLabel As System.Windows.Forms.Label
    Friend WithEvents ContactPhoneLabel As System.Windows.Forms.Label
    Friend WithEvents ContactEmailLabel As System.Windows.Forms.Label
    Friend WithEvents ContactAddressLabel As System.Windows.Forms.Label
    Friend WithEvents ContactCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents ContactTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ContactsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents WelcomeTab As System.Windows.Forms.TabPage
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents SettingsTab As System.Windows.Forms.TabPage
    Friend WithEvents DestinationSettingsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyFilterButton As System.Windows.Forms.Button
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FilterLabel As System.Windows.Forms.Label
    Friend WithEvents DestinationCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DestinationLabel As System.Windows.Forms.Label
    Friend WithEvents GroupCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents DestinationHintLabel As System.Windows.Forms.Label
    Friend WithEvents SettingsIntroLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressNoticeLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressWarningLabel As System.Windows.Forms.Label
    Friend WithEvents PhotoOptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PhotoCheckBox As System.Windows.Forms.CheckBox
End Class
