Partial Class PreferencesForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents SummaryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents FirstHintLabel As System.Windows.Forms.Label
    Friend WithEvents SecondHintLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdHintLabel As System.Windows.Forms.Label
    Friend WithEvents FourthHintLabel As System.Windows.Forms.Label
    Friend WithEvents FifthHintLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabelOne As System.Windows.Forms.Label
    Friend WithEvents DetailLabelTwo As System.Windows.Forms.Label
    Friend WithEvents DetailLabelThree As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFour As System.Windows.Forms.Label
    Friend WithEvents DetailLabelFive As System.Windows.Forms.Label
    Friend WithEvents DetailLabelSix As System.Windows.Forms.Label
    Friend WithEvents ManagementGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ManagementTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ActionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ActionLabelOne As System.Windows.Forms.Label
    Friend WithEvents ActionLabelTwo As System.Windows.Forms.Label
    Friend WithEvents ActionLabelThree As System.Windows.Forms.Label
    Friend WithEvents SummaryTab As System.Windows.Forms.TabPage
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents PreviousButton As System.Windows.Forms.Button
    Friend WithEvents ReloadButton As System.Windows.Forms.Button
    Friend WithEvents UncheckAllButton As System.Windows.Forms.Button
    Friend WithEvents CheckAllButton As System.Windows.Forms.Button
    Friend WithEvents ModeSelector As System.Windows.Forms.ComboBox
    Friend WithEvents SecondaryModeSelector As System.Windows.Forms.ComboBox
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OptionOne As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTwo As System.Windows.Forms.CheckBox
    Friend WithEvents OptionThree As System.Windows.Forms.CheckBox
    Friend WithEvents OptionFour As System.Windows.Forms.CheckBox
    Friend WithEvents OptionFive As System.Windows.Forms.CheckBox
    Friend WithEvents OptionSix As System.Windows.Forms.CheckBox
    Friend WithEvents OptionSeven As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEight As System.Windows.Forms.CheckBox
    Friend WithEvents OptionNine As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTen As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEleven As System.Windows.Forms.CheckBox
    Friend WithEvents OptionTwelve As System.Windows.Forms.CheckBox
    Friend WithEvents OptionThirteen As System.Windows.Forms.CheckBox
    Friend WithEvents ExtraGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ExtraOption As System.Windows.Forms.CheckBox
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents ThirdTab As System.Windows.Forms.TabPage
    Friend WithEvents FourthTab As System.Windows.Forms.TabPage
    Friend WithEvents FifthTab As System.Windows.Forms.TabPage
    Friend WithEvents ScheduleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ScheduleLabelOne As System.Windows.Forms.Label
    Friend WithEvents ScheduleLabelTwo As System.Windows.Forms.Label
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents ModeRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ScheduleCheckOne As System.Windows.Forms.CheckBox
    Friend WithEvents ScheduleCheckTwo As System.Windows.Forms.CheckBox
    Friend WithEvents ScheduleCheckThree As System.Windows.Forms.CheckBox
    Friend WithEvents ScheduleCheckFour As System.Windows.Forms.CheckBox
    Friend WithEvents ScheduleCheckFive As System.Windows.Forms.CheckBox
    Friend WithEvents ScheduleCheckSix As System.Windows.Forms.CheckBox
    Friend WithEvents ModeRadioThree As System.Windows.Forms.RadioButton
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FilterCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ViewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ViewRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ViewRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ViewRadioThree As System.Windows.Forms.RadioButton
    Friend WithEvents SixthTab As System.Windows.Forms.TabPage
    Friend WithEvents LogGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LogLabelOne As System.Windows.Forms.Label
    Friend WithEvents LogLabelTwo As System.Windows.Forms.Label
    Friend WithEvents LogLabelThree As System.Windows.Forms.Label
    Friend WithEvents LogLabelFour As System.Windows.Forms.Label
    Friend WithEvents LogLabelFive As System.Windows.Forms.Label
    Friend WithEvents LogLabelSix As System.Windows.Forms.Label
    Friend WithEvents LogLabelSeven As System.Windows.Forms.Label
    Friend WithEvents LogButton As System.Windows.Forms.Button
    Friend WithEvents ItemList As System.Windows.Forms.CheckedListBox
    Friend WithEvents ResultLabelOne As System.Windows.Forms.Label
    Friend WithEvents ResultLabelTwo As System.Windows.Forms.Label
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AutoFillButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.SummaryTab = New System.Windows.Forms.TabPage()
        Me.SummaryGroup = New System.Windows.Forms.GroupBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ThirdHintLabel = New System.Windows.Forms.Label()
        Me.ActionLabelThree = New System.Windows.Forms.Label()
        Me.FourthHintLabel = New System.Windows.Forms.Label()
        Me.SecondHintLabel = New System.Windows.Forms.Label()
        Me.FirstHintLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.FifthTab = New System.Windows.Forms.TabPage()
        Me.ScheduleGroup = New System.Windows.Forms.GroupBox()
        Me.ResultLabelOne = New System.Windows.Forms.Label()
        Me.ResultLabelTwo = New System.Windows.Forms.Label()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.HelpLabel = New System.Windows.Forms.Label()
        Me.ProgressLabel = New System.Windows.Forms.Label()
        Me.ScheduleLabelTwo = New System.Windows.Forms.Label()
        Me.ScheduleLabelOne = New System.Windows.Forms.Label()
        Me.FirstTab = New System.Windows.Forms.TabPage()
        Me.ManagementGroup = New System.Windows.Forms.GroupBox()
        Me.ReloadButton = New System.Windows.Forms.Button()
        Me.UncheckAllButton = New System.Windows.Forms.Button()
        Me.CheckAllButton = New System.Windows.Forms.Button()
        Me.ItemList = New System.Windows.Forms.CheckedListBox()
        Me.ManagementTitleLabel = New System.Windows.Forms.Label()
        Me.SecondTab = New System.Windows.Forms.TabPage()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.AutoFillButton = New System.Windows.Forms.Button()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.DetailLabelSix = New System.Windows.Forms.Label()
        Me.ModeSelector = New System.Windows.Forms.ComboBox()
        Me.DetailLabelFive = New System.Windows.Forms.Label()
        Me.SecondaryModeSelector = New System.Windows.Forms.ComboBox()
        Me.DetailLabelFour = New System.Windows.Forms.Label()
        Me.DetailLabelThree = New System.Windows.Forms.Label()
        Me.DetailLabelTwo = New System.Windows.Forms.Label()
        Me.DetailLabelOne = New System.Windows.Forms.Label()
        Me.DetailTitleLabel = New System.Windows.Forms.Label()
        Me.ExtraGroup = New System.Windows.Forms.GroupBox()
        Me.OptionThirteen = New System.Windows.Forms.CheckBox()
        Me.OptionTwo = New System.Windows.Forms.CheckBox()
        Me.OptionEight = New System.Windows.Forms.CheckBox()
        Me.OptionNine = New System.Windows.Forms.CheckBox()
        Me.OptionTwelve = New System.Windows.Forms.CheckBox()
        Me.OptionOne = New System.Windows.Forms.CheckBox()
        Me.OptionThree = New System.Windows.Forms.CheckBox()
        Me.OptionSix = New System.Windows.Forms.CheckBox()
        Me.OptionTen = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckFour = New System.Windows.Forms.CheckBox()
        Me.OptionFive = New System.Windows.Forms.CheckBox()
        Me.OptionEleven = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckSix = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckOne = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckTwo = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckThree = New System.Windows.Forms.CheckBox()
        Me.ScheduleCheckFive = New System.Windows.Forms.CheckBox()
        Me.OptionFour = New System.Windows.Forms.CheckBox()
        Me.OptionSeven = New System.Windows.Forms.CheckBox()
        Me.FifthHintLabel = New System.Windows.Forms.Label()
        Me.ThirdTab = New System.Windows.Forms.TabPage()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.ModeRadioThree = New System.Windows.Forms.RadioButton()
        Me.ModeRadioOne = New System.Windows.Forms.RadioButton()
        Me.ModeRadioTwo = New System.Windows.Forms.RadioButton()
        Me.ExtraOption = New System.Windows.Forms.CheckBox()
        Me.ActionLabelTwo = New System.Windows.Forms.Label()
        Me.ActionLabelOne = New System.Windows.Forms.Label()
        Me.FourthTab = New System.Windows.Forms.TabPage()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ResultCheck = New System.Windows.Forms.CheckBox()
        Me.ViewGroup = New System.Windows.Forms.GroupBox()
        Me.ViewRadioOne = New System.Windows.Forms.RadioButton()
        Me.ViewRadioTwo = New System.Windows.Forms.RadioButton()
        Me.ViewRadioThree = New System.Windows.Forms.RadioButton()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.FilterCheck = New System.Windows.Forms.CheckBox()
        Me.SixthTab = New System.Windows.Forms.TabPage()
        Me.LogGroup = New System.Windows.Forms.GroupBox()
        Me.LogLabelOne = New System.Windows.Forms.Label()
        Me.LogLabelTwo = New System.Windows.Forms.Label()
        Me.LogLabelThree = New System.Windows.Forms.Label()
        Me.LogLabelFour = New System.Windows.Forms.Label()
        Me.LogLabelFive = New System.Windows.Forms.Label()
        Me.LogLabelSix = New System.Windows.Forms.Label()
        Me.LogLabelSeven = New System.Windows.Forms.Label()
        Me.LogButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.PreviousButton = New System.Windows.Forms.Button()
        Me.MainTabs.SuspendLayout()
        Me.SummaryTab.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.FifthTab.SuspendLayout()
        Me.ScheduleGroup.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.ManagementGroup.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.ExtraGroup.SuspendLayout()
        Me.ThirdTab.SuspendLayout()
        Me.ActionsGroup.SuspendLayout()
        Me.FourthTab.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.ViewGroup.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.SixthTab.SuspendLayout()
        Me.LogGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.SummaryTab)
        Me.MainTabs.Controls.Add(Me.FifthTab)
        Me.MainTabs.Controls.Add(Me.FirstTab)
        Me.MainTabs.Controls.Add(Me.SecondTab)
        Me.MainTabs.Controls.Add(Me.ThirdTab)
        Me.MainTabs.Controls.Add(Me.FourthTab)
        Me.MainTabs.Controls.Add(Me.SixthTab)
        Me.MainTabs.Location = New System.Drawing.Point(8, 8)
        Me.MainTabs.Name = ""
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(552, 448)
        Me.MainTabs.TabIndex = 0
        '
        'SummaryTab
        '
        Me.SummaryTab.Controls.Add(Me.SummaryGroup)
        Me.SummaryTab.Location = New System.Drawing.Point(4, 22)
        Me.SummaryTab.Name = ""
        Me.SummaryTab.Size = New System.Drawing.Size(544, 422)
        Me.SummaryTab.TabIndex = 0
        Me.SummaryTab.Text = ""
        '
        'SummaryGroup
        '
        Me.SummaryGroup.Controls.Add(Me.StatusLabel)
        Me.SummaryGroup.Controls.Add(Me.ThirdHintLabel)
        Me.SummaryGroup.Controls.Add(Me.ActionLabelThree)
        Me.SummaryGroup.Controls.Add(Me.FourthHintLabel)
        Me.SummaryGroup.Controls.Add(Me.SecondHintLabel)
        Me.SummaryGroup.Controls.Add(Me.FirstHintLabel)
        Me.SummaryGroup.Controls.Add(Me.TitleLabel)
        Me.SummaryGroup.Location = New System.Drawing.Point(8, 8)
        Me.SummaryGroup.Name = ""
        Me.SummaryGroup.Size = New System.Drawing.Size(528, 408)
        Me.SummaryGroup.TabIndex = 0
        Me.SummaryGroup.TabStop = False
        Me.SummaryGroup.Text = ""
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.DarkRed
        Me.StatusLabel.Location = New System.Drawing.Point(8, 320)
        Me.StatusLabel.Name = ""
        Me.StatusLabel.Size = New System.Drawing.Size(512, 56)
        Me.StatusLabel.TabIndex = 6
        Me.StatusLabel.Text = ""
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThirdHintLabel
        '
        Me.ThirdHintLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdHintLabel.Location = New System.Drawing.Point(17, 200)
        Me.ThirdHintLabel.Name = ""
        Me.ThirdHintLabel.Size = New System.Drawing.Size(464, 48)
        Me.ThirdHintLabel.TabIndex = 3
        Me.ThirdHintLabel.Text = ""
        '
        'ActionLabelThree
        '
        Me.ActionLabelThree.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionLabelThree.Location = New System.Drawing.Point(17, 160)
        Me.ActionLabelThree.Name = ""
        Me.ActionLabelThree.Size = New System.Drawing.Size(488, 48)
        Me.ActionLabelThree.TabIndex = 5
        Me.ActionLabelThree.Text = ""
        '
        'FourthHintLabel
        '
        Me.FourthHintLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthHintLabel.Location = New System.Drawing.Point(17, 248)
        Me.FourthHintLabel.Name = ""
        Me.FourthHintLabel.Size = New System.Drawing.Size(479, 48)
        Me.FourthHintLabel.TabIndex = 4
        Me.FourthHintLabel.Text = ""
        '
        'SecondHintLabel
        '
        Me.SecondHintLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondHintLabel.Location = New System.Drawing.Point(17, 120)
        Me.SecondHintLabel.Name = ""
        Me.SecondHintLabel.Size = New System.Drawing.Size(488, 48)
        Me.SecondHintLabel.TabIndex = 2
        Me.SecondHintLabel.Text = ""
        '
        'FirstHintLabel
        '
        Me.FirstHintLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstHintLabel.Location = New System.Drawing.Point(17, 84)
        Me.FirstHintLabel.Name = ""
        Me.FirstHintLabel.Size = New System.Drawing.Size(496, 48)
        Me.FirstHintLabel.TabIndex = 1
        Me.FirstHintLabel.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(17, 32)
        Me.TitleLabel.Name = ""
        Me.TitleLabel.Size = New System.Drawing.Size(488, 48)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = ""
        '
        'FifthTab
        '
        Me.FifthTab.Controls.Add(Me.ScheduleGroup)
        Me.FifthTab.Location = New System.Drawing.Point(4, 22)
        Me.FifthTab.Name = ""
        Me.FifthTab.Size = New System.Drawing.Size(544, 422)
        Me.FifthTab.TabIndex = 7
        Me.FifthTab.Text = ""
        '
        'ScheduleGroup
        '
        Me.ScheduleGroup.Controls.Add(Me.ResultLabelOne)
        Me.ScheduleGroup.Controls.Add(Me.ResultLabelTwo)
        Me.ScheduleGroup.Controls.Add(Me.RefreshButton)
        Me.ScheduleGroup.Controls.Add(Me.HelpLabel)
        Me.ScheduleGroup.Controls.Add(Me.ProgressLabel)
        Me.ScheduleGroup.Controls.Add(Me.ScheduleLabelTwo)
        Me.ScheduleGroup.Controls.Add(Me.ScheduleLabelOne)
        Me.ScheduleGroup.Location = New System.Drawing.Point(8, 7)
        Me.ScheduleGroup.Name = ""
        Me.ScheduleGroup.Size = New System.Drawing.Size(528, 408)
        Me.ScheduleGroup.TabIndex = 1
        Me.ScheduleGroup.TabStop = False
        Me.ScheduleGroup.Text = ""
        '
        'ResultLabelOne
        '
        Me.ResultLabelOne.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabelOne.ForeColor = System.Drawing.Color.Blue
        Me.ResultLabelOne.Location = New System.Drawing.Point(36, 318)
        Me.ResultLabelOne.Name = ""
        Me.ResultLabelOne.Size = New System.Drawing.Size(457, 32)
        Me.ResultLabelOne.TabIndex = 8
        Me.ResultLabelOne.Text = ""
        Me.ResultLabelOne.Visible = False
        '
        'ResultLabelTwo
        '
        Me.ResultLabelTwo.Font = New System.Drawing.Font("", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabelTwo.ForeColor = System.Drawing.Color.Blue
        Me.ResultLabelTwo.Location = New System.Drawing.Point(192, 285)
        Me.ResultLabelTwo.Name = ""
        Me.ResultLabelTwo.Size = New System.Drawing.Size(145, 31)
        Me.ResultLabelTwo.TabIndex = 7
        Me.ResultLabelTwo.Text = ""
        Me.ResultLabelTwo.Visible = False
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(8, 176)
        Me.RefreshButton.Name = ""
        Me.RefreshButton.Size = New System.Drawing.Size(512, 24)
        Me.RefreshButton.TabIndex = 2
        Me.RefreshButton.Text = ""
        '
        'HelpLabel
        '
        Me.HelpLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpLabel.Location = New System.Drawing.Point(14, 136)
        Me.HelpLabel.Name = ""
        Me.HelpLabel.Size = New System.Drawing.Size(500, 48)
        Me.HelpLabel.TabIndex = 4
        Me.HelpLabel.Text = ""
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressLabel.ForeColor = System.Drawing.Color.Black
        Me.ProgressLabel.Location = New System.Drawing.Point(20, 216)
        Me.ProgressLabel.Name = ""
        Me.ProgressLabel.Size = New System.Drawing.Size(488, 24)
        Me.ProgressLabel.TabIndex = 3
        Me.ProgressLabel.Text = ""
        Me.ProgressLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ProgressLabel.Visible = False
        '
        'ScheduleLabelTwo
        '
        Me.ScheduleLabelTwo.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScheduleLabelTwo.Location = New System.Drawing.Point(16, 88)
        Me.ScheduleLabelTwo.Name = ""
        Me.ScheduleLabelTwo.Size = New System.Drawing.Size(488, 48)
        Me.ScheduleLabelTwo.TabIndex = 1
        Me.ScheduleLabelTwo.Text = ""
        '
        'ScheduleLabelOne
        '
        Me.ScheduleLabelOne.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScheduleLabelOne.Location = New System.Drawing.Point(17, 32)
        Me.ScheduleLabelOne.Name = ""
        Me.ScheduleLabelOne.Size = New System.Drawing.Size(488, 48)
        Me.ScheduleLabelOne.TabIndex = 0
        Me.ScheduleLabelOne.Text = ""
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.ManagementGroup)
        Me.FirstTab.Location = New System.Drawing.Point(4, 22)
        Me.FirstTab.Name = ""
        Me.FirstTab.Size = New System.Drawing.Size(544, 422)
        Me.FirstTab.TabIndex = 5
        Me.FirstTab.Text = ""
        '
        'ManagementGroup
        '
        Me.ManagementGroup.Controls.Add(Me.ReloadButton)
        Me.ManagementGroup.Controls.Add(Me.UncheckAllButton)
        Me.ManagementGroup.Controls.Add(Me.CheckAllButton)
        Me.ManagementGroup.Controls.Add(Me.ItemList)
        Me.ManagementGroup.Controls.Add(Me.ManagementTitleLabel)
        Me.ManagementGroup.Location = New System.Drawing.Point(8, 8)
        Me.ManagementGroup.Name = ""
        Me.ManagementGroup.Size = New System.Drawing.Size(528, 408)
        Me.ManagementGroup.TabIndex = 1
        Me.ManagementGroup.TabStop = False
        Me.ManagementGroup.Text = ""
        '
        'ReloadButton
        '
        Me.ReloadButton.Location = New System.Drawing.Point(368, 360)
        Me.ReloadButton.Name = ""
        Me.ReloadButton.Size = New System.Drawing.Size(112, 24)
        Me.ReloadButton.TabIndex = 4
        Me.ReloadButton.Text = ""
        '
        'UncheckAllButton
        '
        Me.UncheckAllButton.Location = New System.Drawing.Point(144, 360)
        Me.UncheckAllButton.Name = ""
        Me.UncheckAllButton.Size = New System.Drawing.Size(112, 24)
        Me.UncheckAllButton.TabIndex = 3
        Me.UncheckAllButton.Text = ""
        '
        'CheckAllButton
        '
        Me.CheckAllButton.Location = New System.Drawing.Point(27, 360)
        Me.CheckAllButton.Name = ""
        Me.CheckAllButton.Size = New System.Drawing.Size(112, 24)
        Me.CheckAllButton.TabIndex = 2
        Me.CheckAllButton.Text = ""
        '
        'ItemList
        '
        Me.ItemList.Location = New System.Drawing.Point(24, 80)
        Me.ItemList.Name = ""
        Me.ItemList.Size = New System.Drawing.Size(456, 274)
        Me.ItemList.TabIndex = 1
        '
        'ManagementTitleLabel
        '
        Me.ManagementTitleLabel.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManagementTitleLabel.Location = New System.Drawing.Point(24, 32)
        Me.ManagementTitleLabel.Name = ""
        Me.ManagementTitleLabel.Size = New System.Drawing.Size(464, 48)
        Me.ManagementTitleLabel.TabIndex = 0
        Me.ManagementTitleLabel.Text = ""
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.DetailsGroup)
        Me.SecondTab.Controls.Add(Me.ExtraGroup)
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = ""
        Me.SecondTab.Size = New System.Drawing.Size(544, 422)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Text = ""
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.AutoFillButton)
        Me.DetailsGroup.Controls.Add(Me.ValueTextBox)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelSix)
        Me.DetailsGroup.Controls.Add(Me.ModeSelector)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelFive)
        Me.DetailsGroup.Controls.Add(Me.SecondaryModeSelector)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelFour)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelThree)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelTwo)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelOne)
        Me.DetailsGroup.Controls.Add(Me.DetailTitleLabel)
        Me.DetailsGroup.Location = New System.Drawing.Point(8, 8)
        Me.DetailsGroup.Name = ""
        Me.DetailsGroup.Size = New System.Drawing.Size(528, 235)
        Me.DetailsGroup.TabIndex = 2
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = ""
        '
        'AutoFillButton
        '
        Me.AutoFillButton.Location = New System.Drawing.Point(392, 136)
        Me.AutoFillButton.Name = ""
        Me.AutoFillButton.Size = New System.Drawing.Size(128, 60)
        Me.AutoFillButton.TabIndex = 13
        Me.AutoFillButton.Text = ""
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Location = New System.Drawing.Point(144, 198)
        Me.ValueTextBox.Name = ""
        Me.ValueTextBox.Size = New System.Drawing.Size(60, 20)
        Me.ValueTextBox.TabIndex = 12
        '
        'DetailLabelSix
        '
        Me.DetailLabelSix.Location = New System.Drawing.Point(8, 196)
        Me.DetailLabelSix.Name = ""
        Me.DetailLabelSix.Size = New System.Drawing.Size(128, 24)
        Me.DetailLabelSix.TabIndex = 11
        Me.DetailLabelSix.Text = ""
        Me.DetailLabelSix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModeSelector
        '
        Me.ModeSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModeSelector.Items.AddRange(New Object() {"", "", "", "", "", "", "", ""})
        Me.ModeSelector.Location = New System.Drawing.Point(144, 169)
        Me.ModeSelector.Name = ""
        Me.ModeSelector.Size = New System.Drawing.Size(242, 21)
        Me.ModeSelector.TabIndex = 9
        '
        'DetailLabelFive
        '
        Me.DetailLabelFive.Location = New System.Drawing.Point(32, 174)
        Me.DetailLabelFive.Name = ""
        Me.DetailLabelFive.Size = New System.Drawing.Size(104, 16)
        Me.DetailLabelFive.TabIndex = 8
        Me.DetailLabelFive.Text = ""
        Me.DetailLabelFive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SecondaryModeSelector
        '
        Me.SecondaryModeSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryModeSelector.Items.AddRange(New Object() {"", "", "", "", "", "", ""})
        Me.SecondaryModeSelector.Location = New System.Drawing.Point(144, 140)
        Me.SecondaryModeSelector.Name = ""
        Me.SecondaryModeSelector.Size = New System.Drawing.Size(242, 21)
        Me.SecondaryModeSelector.TabIndex = 6
        '
        'DetailLabelFour
        '
        Me.DetailLabelFour.Location = New System.Drawing.Point(16, 137)
        Me.DetailLabelFour.Name = ""
        Me.DetailLabelFour.Size = New System.Drawing.Size(122, 24)
        Me.DetailLabelFour.TabIndex = 7
        Me.DetailLabelFour.Text = ""
        Me.DetailLabelFour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DetailLabelThree
        '
        Me.DetailLabelThree.Location = New System.Drawing.Point(20, 112)
        Me.DetailLabelThree.Name = ""
        Me.DetailLabelThree.Size = New System.Drawing.Size(480, 30)
        Me.DetailLabelThree.TabIndex = 5
        Me.DetailLabelThree.Text = ""
        '
        'DetailLabelTwo
        '
        Me.DetailLabelTwo.Location = New System.Drawing.Point(20, 46)
        Me.DetailLabelTwo.Name = ""
        Me.DetailLabelTwo.Size = New System.Drawing.Size(452, 30)
        Me.DetailLabelTwo.TabIndex = 4
        Me.DetailLabelTwo.Text = ""
        '
        'DetailLabelOne
        '
        Me.DetailLabelOne.Location = New System.Drawing.Point(20, 80)
        Me.DetailLabelOne.Name = ""
        Me.DetailLabelOne.Size = New System.Drawing.Size(452, 48)
        Me.DetailLabelOne.TabIndex = 3
        Me.DetailLabelOne.Text = ""
        '
        'DetailTitleLabel
        '
        Me.DetailTitleLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailTitleLabel.Location = New System.Drawing.Point(20, 24)
        Me.DetailTitleLabel.Name = ""
        Me.DetailTitleLabel.Size = New System.Drawing.Size(480, 48)
        Me.DetailTitleLabel.TabIndex = 2
        Me.DetailTitleLabel.Text = ""
        '
        'ExtraGroup
        '
        Me.ExtraGroup.Controls.Add(Me.OptionThirteen)
        Me.ExtraGroup.Controls.Add(Me.OptionTwo)
        Me.ExtraGroup.Controls.Add(Me.OptionEight)
        Me.ExtraGroup.Controls.Add(Me.OptionNine)
        Me.ExtraGroup.Controls.Add(Me.OptionTwelve)
        Me.ExtraGroup.Controls.Add(Me.OptionOne)
        Me.ExtraGroup.Controls.Add(Me.OptionThree)
        Me.ExtraGroup.Controls.Add(Me.OptionSix)
        Me.ExtraGroup.Controls.Add(Me.OptionTen)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckFour)
        Me.ExtraGroup.Controls.Add(Me.OptionFive)
        Me.ExtraGroup.Controls.Add(Me.OptionEleven)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckSix)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckOne)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckTwo)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckThree)
        Me.ExtraGroup.Controls.Add(Me.ScheduleCheckFive)
        Me.ExtraGroup.Controls.Add(Me.OptionFour)
        Me.ExtraGroup.Controls.Add(Me.OptionSeven)
        Me.ExtraGroup.Controls.Add(Me.FifthHintLabel)
        Me.ExtraGroup.Location = New System.Drawing.Point(8, 249)
        Me.ExtraGroup.Name = ""
        Me.ExtraGroup.Size = New System.Drawing.Size(528, 164)
        Me.ExtraGroup.TabIndex = 1
        Me.ExtraGroup.TabStop = False
        Me.ExtraGroup.Text = ""
        '
        'OptionThirteen
        '
        Me.OptionThirteen.Checked = True
        Me.OptionThirteen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionThirteen.Location = New System.Drawing.Point(313, 122)
        Me.OptionThirteen.Name = ""
        Me.OptionThirteen.Size = New System.Drawing.Size(80, 16)
        Me.OptionThirteen.TabIndex = 23
        Me.OptionThirteen.Text = ""
        '
        'OptionTwo
        '
        Me.OptionTwo.Checked = True
        Me.OptionTwo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionTwo.Location = New System.Drawing.Point(313, 56)
        Me.OptionTwo.Name = ""
        Me.OptionTwo.Size = New System.Drawing.Size(114, 16)
        Me.OptionTwo.TabIndex = 21
        Me.OptionTwo.Text = ""
        '
        'OptionEight
        '
        Me.OptionEight.Checked = True
        Me.OptionEight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEight.Location = New System.Drawing.Point(313, 78)
        Me.OptionEight.Name = ""
        Me.OptionEight.Size = New System.Drawing.Size(108, 16)
        Me.OptionEight.TabIndex = 15
        Me.OptionEight.Text = ""
        '
        'OptionNine
        '
        Me.OptionNine.Checked = True
        Me.OptionNine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionNine.Location = New System.Drawing.Point(313, 100)
        Me.OptionNine.Name = ""
        Me.OptionNine.Size = New System.Drawing.Size(107, 18)
        Me.OptionNine.TabIndex = 14
        Me.OptionNine.Text = ""
        '
        'OptionTwelve
        '
        Me.OptionTwelve.Checked = True
        Me.OptionTwelve.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionTwelve.Location = New System.Drawing.Point(220, 78)
        Me.OptionTwelve.Name = ""
        Me.OptionTwelve.Size = New System.Drawing.Size(73, 16)
        Me.OptionTwelve.TabIndex = 2
        Me.OptionTwelve.Text = ""
        '
        'OptionOne
        '
        Me.OptionOne.Checked = True
        Me.OptionOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionOne.Location = New System.Drawing.Point(220, 122)
        Me.OptionOne.Name = ""
        Me.OptionOne.Size = New System.Drawing.Size(107, 16)
        Me.OptionOne.TabIndex = 22
        Me.OptionOne.Text = ""
        '
        'OptionThree
        '
        Me.OptionThree.Checked = True
        Me.OptionThree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionThree.Location = New System.Drawing.Point(220, 100)
        Me.OptionThree.Name = ""
        Me.OptionThree.Size = New System.Drawing.Size(86, 16)
        Me.OptionThree.TabIndex = 20
        Me.OptionThree.Text = ""
        '
        'OptionSix
        '
        Me.OptionSix.Checked = True
        Me.OptionSix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionSix.Location = New System.Drawing.Point(220, 56)
        Me.OptionSix.Name = ""
        Me.OptionSix.Size = New System.Drawing.Size(96, 17)
        Me.OptionSix.TabIndex = 17
        Me.OptionSix.Text = ""
        '
        'OptionTen
        '
        Me.OptionTen.Checked = True
        Me.OptionTen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionTen.Location = New System.Drawing.Point(109, 56)
        Me.OptionTen.Name = ""
        Me.OptionTen.Size = New System.Drawing.Size(79, 16)
        Me.OptionTen.TabIndex = 4
        Me.OptionTen.Text = ""
        '
        'ScheduleCheckFour
        '
        Me.ScheduleCheckFour.Checked = True
        Me.ScheduleCheckFour.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckFour.Location = New System.Drawing.Point(109, 78)
        Me.ScheduleCheckFour.Name = ""
        Me.ScheduleCheckFour.Size = New System.Drawing.Size(113, 19)
        Me.ScheduleCheckFour.TabIndex = 25
        Me.ScheduleCheckFour.Text = ""
        '
        'OptionFive
        '
        Me.OptionFive.Checked = True
        Me.OptionFive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionFive.Location = New System.Drawing.Point(109, 122)
        Me.OptionFive.Name = ""
        Me.OptionFive.Size = New System.Drawing.Size(113, 16)
        Me.OptionFive.TabIndex = 18
        Me.OptionFive.Text = ""
        '
        'OptionEleven
        '
        Me.OptionEleven.Checked = True
        Me.OptionEleven.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEleven.Location = New System.Drawing.Point(109, 100)
        Me.OptionEleven.Name = ""
        Me.OptionEleven.Size = New System.Drawing.Size(80, 18)
        Me.OptionEleven.TabIndex = 3
        Me.OptionEleven.Text = ""
        '
        'ScheduleCheckSix
        '
        Me.ScheduleCheckSix.Checked = True
        Me.ScheduleCheckSix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckSix.Location = New System.Drawing.Point(431, 100)
        Me.ScheduleCheckSix.Name = ""
        Me.ScheduleCheckSix.Size = New System.Drawing.Size(95, 18)
        Me.ScheduleCheckSix.TabIndex = 29
        Me.ScheduleCheckSix.Text = ""
        '
        'ScheduleCheckOne
        '
        Me.ScheduleCheckOne.Checked = True
        Me.ScheduleCheckOne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckOne.Location = New System.Drawing.Point(17, 122)
        Me.ScheduleCheckOne.Name = ""
        Me.ScheduleCheckOne.Size = New System.Drawing.Size(95, 18)
        Me.ScheduleCheckOne.TabIndex = 28
        Me.ScheduleCheckOne.Text = ""
        '
        'ScheduleCheckTwo
        '
        Me.ScheduleCheckTwo.Checked = True
        Me.ScheduleCheckTwo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckTwo.Location = New System.Drawing.Point(16, 100)
        Me.ScheduleCheckTwo.Name = ""
        Me.ScheduleCheckTwo.Size = New System.Drawing.Size(87, 16)
        Me.ScheduleCheckTwo.TabIndex = 27
        Me.ScheduleCheckTwo.Text = ""
        '
        'ScheduleCheckThree
        '
        Me.ScheduleCheckThree.Checked = True
        Me.ScheduleCheckThree.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckThree.Location = New System.Drawing.Point(16, 78)
        Me.ScheduleCheckThree.Name = ""
        Me.ScheduleCheckThree.Size = New System.Drawing.Size(96, 16)
        Me.ScheduleCheckThree.TabIndex = 26
        Me.ScheduleCheckThree.Text = ""
        '
        'ScheduleCheckFive
        '
        Me.ScheduleCheckFive.Checked = True
        Me.ScheduleCheckFive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScheduleCheckFive.Location = New System.Drawing.Point(16, 56)
        Me.ScheduleCheckFive.Name = ""
        Me.ScheduleCheckFive.Size = New System.Drawing.Size(108, 16)
        Me.ScheduleCheckFive.TabIndex = 24
        Me.ScheduleCheckFive.Text = ""
        '
        'OptionFour
        '
        Me.OptionFour.Checked = True
        Me.OptionFour.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionFour.Location = New System.Drawing.Point(431, 78)
        Me.OptionFour.Name = ""
        Me.OptionFour.Size = New System.Drawing.Size(84, 16)
        Me.OptionFour.TabIndex = 19
        Me.OptionFour.Text = ""
        '
        'OptionSeven
        '
        Me.OptionSeven.Checked = True
        Me.OptionSeven.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionSeven.Location = New System.Drawing.Point(431, 56)
        Me.OptionSeven.Name = ""
        Me.OptionSeven.Size = New System.Drawing.Size(95, 17)
        Me.OptionSeven.TabIndex = 16
        Me.OptionSeven.Text = ""
        '
        'FifthHintLabel
        '
        Me.FifthHintLabel.Location = New System.Drawing.Point(14, 19)
        Me.FifthHintLabel.Name = ""
        Me.FifthHintLabel.Size = New System.Drawing.Size(480, 48)
        Me.FifthHintLabel.TabIndex = 1
        Me.FifthHintLabel.Text = ""
        '
        'ThirdTab
        '
        Me.ThirdTab.Controls.Add(Me.ActionsGroup)
        Me.ThirdTab.Location = New System.Drawing.Point(4, 22)
        Me.ThirdTab.Name = ""
        Me.ThirdTab.Size = New System.Drawing.Size(544, 422)
        Me.ThirdTab.TabIndex = 6
        Me.ThirdTab.Text = ""
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.ModeRadioThree)
        Me.ActionsGroup.Controls.Add(Me.ModeRadioOne)
        Me.ActionsGroup.Controls.Add(Me.ModeRadioTwo)
        Me.ActionsGroup.Controls.Add(Me.ExtraOption)
        Me.ActionsGroup.Controls.Add(Me.ActionLabelTwo)
        Me.ActionsGroup.Controls.Add(Me.ActionLabelOne)
        Me.ActionsGroup.Location = New System.Drawing.Point(13, 15)
        Me.ActionsGroup.Name = ""
        Me.ActionsGroup.Size = New System.Drawing.Size(520, 205)
        Me.ActionsGroup.TabIndex = 2
        Me.ActionsGroup.TabStop = False
        Me.ActionsGroup.Text = ""
        '
        'ModeRadioThree
        '
        Me.ModeRadioThree.AutoSize = True
        Me.ModeRadioThree.Location = New System.Drawing.Point(24, 74)
        Me.ModeRadioThree.Name = ""
        Me.ModeRadioThree.Size = New System.Drawing.Size(171, 17)
        Me.ModeRadioThree.TabIndex = 6
        Me.ModeRadioThree.Text = ""
        Me.ModeRadioThree.UseVisualStyleBackColor = True
        '
        'ModeRadioOne
        '
        Me.ModeRadioOne.AutoSize = True
        Me.ModeRadioOne.Location = New System.Drawing.Point(24, 51)
        Me.ModeRadioOne.Name = ""
        Me.ModeRadioOne.Size = New System.Drawing.Size(128, 17)
        Me.ModeRadioOne.TabIndex = 5
        Me.ModeRadioOne.Text = ""
        Me.ModeRadioOne.UseVisualStyleBackColor = True
        '
        'ModeRadioTwo
        '
        Me.ModeRadioTwo.AutoSize = True
        Me.ModeRadioTwo.Checked = True
        Me.ModeRadioTwo.Location = New System.Drawing.Point(24, 28)
        Me.ModeRadioTwo.Name = ""
        Me.ModeRadioTwo.Size = New System.Drawing.Size(277, 17)
        Me.ModeRadioTwo.TabIndex = 4
        Me.ModeRadioTwo.TabStop = True
        Me.ModeRadioTwo.Text = ""
        Me.ModeRadioTwo.UseVisualStyleBackColor = True
        '
        'ExtraOption
        '
        Me.ExtraOption.Checked = True
        Me.ExtraOption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExtraOption.Location = New System.Drawing.Point(42, 165)
        Me.ExtraOption.Name = ""
        Me.ExtraOption.Size = New System.Drawing.Size(451, 16)
        Me.ExtraOption.TabIndex = 3
        Me.ExtraOption.Text = ""
        '
        'ActionLabelTwo
        '
        Me.ActionLabelTwo.Location = New System.Drawing.Point(39, 125)
        Me.ActionLabelTwo.Name = ""
        Me.ActionLabelTwo.Size = New System.Drawing.Size(444, 48)
        Me.ActionLabelTwo.TabIndex = 2
        Me.ActionLabelTwo.Text = ""
        '
        'ActionLabelOne
        '
        Me.ActionLabelOne.Location = New System.Drawing.Point(39, 108)
        Me.ActionLabelOne.Name = ""
        Me.ActionLabelOne.Size = New System.Drawing.Size(464, 48)
        Me.ActionLabelOne.TabIndex = 1
        Me.ActionLabelOne.Text = ""
        '
        'FourthTab
        '
        Me.FourthTab.Controls.Add(Me.OptionsGroup)
        Me.FourthTab.Location = New System.Drawing.Point(4, 22)
        Me.FourthTab.Name = ""
        Me.FourthTab.Size = New System.Drawing.Size(544, 422)
        Me.FourthTab.TabIndex = 4
        Me.FourthTab.Text = ""
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.ResultGroup)
        Me.OptionsGroup.Controls.Add(Me.ViewGroup)
        Me.OptionsGroup.Controls.Add(Me.FilterGroup)
        Me.OptionsGroup.Location = New System.Drawing.Point(8, 11)
        Me.OptionsGroup.Name = ""
        Me.OptionsGroup.Size = New System.Drawing.Size(528, 405)
        Me.OptionsGroup.TabIndex = 1
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = ""
        '
        'ResultGroup
        '
        Me.ResultGroup.Controls.Add(Me.ResultCheck)
        Me.ResultGroup.Location = New System.Drawing.Point(13, 101)
        Me.ResultGroup.Name = ""
        Me.ResultGroup.Size = New System.Drawing.Size(509, 73)
        Me.ResultGroup.TabIndex = 11
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = ""
        '
        'ResultCheck
        '
        Me.ResultCheck.Location = New System.Drawing.Point(18, 21)
        Me.ResultCheck.Name = ""
        Me.ResultCheck.Size = New System.Drawing.Size(480, 40)
        Me.ResultCheck.TabIndex = 6
        Me.ResultCheck.Text = ""
        '
        'ViewGroup
        '
        Me.ViewGroup.Controls.Add(Me.ViewRadioOne)
        Me.ViewGroup.Controls.Add(Me.ViewRadioTwo)
        Me.ViewGroup.Controls.Add(Me.ViewRadioThree)
        Me.ViewGroup.Location = New System.Drawing.Point(12, 22)
        Me.ViewGroup.Name = ""
        Me.ViewGroup.Size = New System.Drawing.Size(509, 73)
        Me.ViewGroup.TabIndex = 10
        Me.ViewGroup.TabStop = False
        Me.ViewGroup.Text = ""
        '
        'ViewRadioOne
        '
        Me.ViewRadioOne.AutoSize = True
        Me.ViewRadioOne.Location = New System.Drawing.Point(185, 35)
        Me.ViewRadioOne.Name = ""
        Me.ViewRadioOne.Size = New System.Drawing.Size(64, 17)
        Me.ViewRadioOne.TabIndex = 2
        Me.ViewRadioOne.Text = ""
        Me.ViewRadioOne.UseVisualStyleBackColor = True
        '
        'ViewRadioTwo
        '
        Me.ViewRadioTwo.AutoSize = True
        Me.ViewRadioTwo.Checked = True
        Me.ViewRadioTwo.Location = New System.Drawing.Point(96, 35)
        Me.ViewRadioTwo.Name = ""
        Me.ViewRadioTwo.Size = New System.Drawing.Size(71, 17)
        Me.ViewRadioTwo.TabIndex = 1
        Me.ViewRadioTwo.TabStop = True
        Me.ViewRadioTwo.Text = ""
        Me.ViewRadioTwo.UseVisualStyleBackColor = True
        '
        'ViewRadioThree
        '
        Me.ViewRadioThree.AutoSize = True
        Me.ViewRadioThree.Location = New System.Drawing.Point(18, 35)
        Me.ViewRadioThree.Name = ""
        Me.ViewRadioThree.Size = New System.Drawing.Size(60, 17)
        Me.ViewRadioThree.TabIndex = 0
        Me.ViewRadioThree.Text = ""
        Me.ViewRadioThree.UseVisualStyleBackColor = True
        '
        'FilterGroup
        '
        Me.FilterGroup.Controls.Add(Me.FilterCheck)
        Me.FilterGroup.Location = New System.Drawing.Point(12, 185)
        Me.FilterGroup.Name = ""
        Me.FilterGroup.Size = New System.Drawing.Size(509, 73)
        Me.FilterGroup.TabIndex = 9
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = ""
        '
        'FilterCheck
        '
        Me.FilterCheck.Location = New System.Drawing.Point(18, 22)
        Me.FilterCheck.Name = ""
        Me.FilterCheck.Size = New System.Drawing.Size(480, 40)
        Me.FilterCheck.TabIndex = 5
        Me.FilterCheck.Text = ""
        '
        'SixthTab
        '
        Me.SixthTab.Controls.Add(Me.LogGroup)
        Me.SixthTab.Location = New System.Drawing.Point(4, 22)
        Me.SixthTab.Name = ""
        Me.SixthTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SixthTab.Size = New System.Drawing.Size(544, 422)
        Me.SixthTab.TabIndex = 8
        Me.SixthTab.Text = ""
        Me.SixthTab.UseVisualStyleBackColor = True
        '
        'LogGroup
        '
        Me.LogGroup.Controls.Add(Me.LogLabelOne)
        Me.LogGroup.Controls.Add(Me.LogLabelTwo)
        Me.LogGroup.Controls.Add(Me.LogLabelThree)
        Me.LogGroup.Controls.Add(Me.LogLabelFour)
        Me.LogGroup.Controls.Add(Me.LogLabelFive)
        Me.LogGroup.Controls.Add(Me.LogLabelSix)
        Me.LogGroup.Controls.Add(Me.LogLabelSeven)
        Me.LogGroup.Controls.Add(Me.LogButton)
        Me.LogGroup.Location = New System.Drawing.Point(8, 9)
        Me.LogGroup.Name = ""
        Me.LogGroup.Size = New System.Drawing.Size(528, 405)
        Me.LogGroup.TabIndex = 2
        Me.LogGroup.TabStop = False
        Me.LogGroup.Text = ""
        '
        'LogLabelOne
        '
        Me.LogLabelOne.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelOne.Location = New System.Drawing.Point(6, 16)
        Me.LogLabelOne.Name = ""
        Me.LogLabelOne.Size = New System.Drawing.Size(512, 48)
        Me.LogLabelOne.TabIndex = 16
        Me.LogLabelOne.Text = ""
        Me.LogLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LogLabelOne.Visible = False
        '
        'LogLabelTwo
        '
        Me.LogLabelTwo.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelTwo.ForeColor = System.Drawing.Color.Red
        Me.LogLabelTwo.Location = New System.Drawing.Point(38, 208)
        Me.LogLabelTwo.Name = ""
        Me.LogLabelTwo.Size = New System.Drawing.Size(464, 24)
        Me.LogLabelTwo.TabIndex = 14
        Me.LogLabelTwo.Text = ""
        '
        'LogLabelThree
        '
        Me.LogLabelThree.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelThree.ForeColor = System.Drawing.Color.Red
        Me.LogLabelThree.Location = New System.Drawing.Point(38, 188)
        Me.LogLabelThree.Name = ""
        Me.LogLabelThree.Size = New System.Drawing.Size(384, 24)
        Me.LogLabelThree.TabIndex = 12
        Me.LogLabelThree.Text = ""
        '
        'LogLabelFour
        '
        Me.LogLabelFour.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelFour.ForeColor = System.Drawing.Color.Red
        Me.LogLabelFour.Location = New System.Drawing.Point(6, 104)
        Me.LogLabelFour.Name = ""
        Me.LogLabelFour.Size = New System.Drawing.Size(504, 24)
        Me.LogLabelFour.TabIndex = 15
        Me.LogLabelFour.Text = ""
        '
        'LogLabelFive
        '
        Me.LogLabelFive.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelFive.ForeColor = System.Drawing.Color.Red
        Me.LogLabelFive.Location = New System.Drawing.Point(38, 168)
        Me.LogLabelFive.Name = ""
        Me.LogLabelFive.Size = New System.Drawing.Size(464, 24)
        Me.LogLabelFive.TabIndex = 13
        Me.LogLabelFive.Text = ""
        '
        'LogLabelSix
        '
        Me.LogLabelSix.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelSix.ForeColor = System.Drawing.Color.Red
        Me.LogLabelSix.Location = New System.Drawing.Point(38, 147)
        Me.LogLabelSix.Name = ""
        Me.LogLabelSix.Size = New System.Drawing.Size(440, 24)
        Me.LogLabelSix.TabIndex = 11
        Me.LogLabelSix.Text = ""
        '
        'LogLabelSeven
        '
        Me.LogLabelSeven.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogLabelSeven.ForeColor = System.Drawing.Color.Red
        Me.LogLabelSeven.Location = New System.Drawing.Point(38, 128)
        Me.LogLabelSeven.Name = ""
        Me.LogLabelSeven.Size = New System.Drawing.Size(464, 24)
        Me.LogLabelSeven.TabIndex = 10
        Me.LogLabelSeven.Text = ""
        '
        'LogButton
        '
        Me.LogButton.Location = New System.Drawing.Point(6, 64)
        Me.LogButton.Name = ""
        Me.LogButton.Size = New System.Drawing.Size(512, 24)
        Me.LogButton.TabIndex = 9
        Me.LogButton.Text = ""
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(288, 464)
        Me.NextButton.Name = ""
        Me.NextButton.Size = New System.Drawing.Size(104, 24)
        Me.NextButton.TabIndex = 1
        Me.NextButton.Text = ""
        '
        'PreviousButton
        '
        Me.PreviousButton.Enabled = False
        Me.PreviousButton.Location = New System.Drawing.Point(176, 464)
        Me.PreviousButton.Name = ""
        Me.PreviousButton.Size = New System.Drawing.Size(104, 24)
        Me.PreviousButton.TabIndex = 2
        Me.PreviousButton.Text = ""
        '
        'PreferencesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(568, 494)
        Me.Controls.Add(Me.PreviousButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.MainTabs)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ""
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = ""
        Me.MainTabs.ResumeLayout(False)
        Me.SummaryTab.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.FifthTab.ResumeLayout(False)
        Me.ScheduleGroup.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.ManagementGroup.ResumeLayout(False)
        Me.SecondTab.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        Me.ExtraGroup.ResumeLayout(False)
        Me.ThirdTab.ResumeLayout(False)
        Me.ActionsGroup.ResumeLayout(False)
        Me.ActionsGroup.PerformLayout()
        Me.FourthTab.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.ResultGroup.ResumeLayout(False)
        Me.ViewGroup.ResumeLayout(False)
        Me.ViewGroup.PerformLayout()
        Me.FilterGroup.ResumeLayout(False)
        Me.SixthTab.ResumeLayout(False)
        Me.LogGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
