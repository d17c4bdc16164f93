Partial Public NotInheritable Class ImageEditorForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageEditorForm))
        Me.ExtraButton = New System.Windows.Forms.Button
        Me.ToolButton1 = New System.Windows.Forms.Button
        Me.SecondGroup = New System.Windows.Forms.GroupBox
        Me.LoadButton = New System.Windows.Forms.Button
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.ToolButton15 = New System.Windows.Forms.Button
        Me.ToolButton4 = New System.Windows.Forms.Button
        Me.ToolButton5 = New System.Windows.Forms.Button
        Me.ToolButton6 = New System.Windows.Forms.Button
        Me.EditorControl = New AxVelteVik.AxKDImage
        Me.ToolButton7 = New System.Windows.Forms.Button
        Me.ToolButton8 = New System.Windows.Forms.Button
        Me.ToolButton9 = New System.Windows.Forms.Button
        Me.ToolButton10 = New System.Windows.Forms.Button
        Me.ToolButton11 = New System.Windows.Forms.Button
        Me.ToolButton12 = New System.Windows.Forms.Button
        Me.ToolButton13 = New System.Windows.Forms.Button
        Me.ToolButton3 = New System.Windows.Forms.Button
        Me.ToolButton2 = New System.Windows.Forms.Button
        Me.ThirdGroup = New System.Windows.Forms.GroupBox
        Me.PathGroup = New System.Windows.Forms.GroupBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ToolButton18 = New System.Windows.Forms.Button
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox
        Me.PrimaryButton = New System.Windows.Forms.Button
        Me.ToolButton17 = New System.Windows.Forms.Button
        Me.ToolButton16 = New System.Windows.Forms.Button
        Me.SecondaryButton = New System.Windows.Forms.Button
        Me.ToolButton14 = New System.Windows.Forms.Button
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.FirstGroup = New System.Windows.Forms.GroupBox
        Me.TwentiethInput = New System.Windows.Forms.TextBox
        Me.TwentyFirstInput = New System.Windows.Forms.TextBox
        Me.ThirteenthButton = New System.Windows.Forms.Button
        Me.EighteenthInput = New System.Windows.Forms.TextBox
        Me.NineteenthInput = New System.Windows.Forms.TextBox
        Me.TwelfthButton = New System.Windows.Forms.Button
        Me.FirstInput = New System.Windows.Forms.TextBox
        Me.NinthInput = New System.Windows.Forms.TextBox
        Me.NinthButton = New System.Windows.Forms.Button
        Me.SecondInput = New System.Windows.Forms.TextBox
        Me.TenthInput = New System.Windows.Forms.TextBox
        Me.EighthButton = New System.Windows.Forms.Button
        Me.ThirdInput = New System.Windows.Forms.TextBox
        Me.EleventhInput = New System.Windows.Forms.TextBox
        Me.SeventhButton = New System.Windows.Forms.Button
        Me.FourthInput = New System.Windows.Forms.TextBox
        Me.TwelfthInput = New System.Windows.Forms.TextBox
        Me.SixthButton = New System.Windows.Forms.Button
        Me.FifthInput = New System.Windows.Forms.TextBox
        Me.ThirteenthInput = New System.Windows.Forms.TextBox
        Me.FifthButton = New System.Windows.Forms.Button
        Me.SixthInput = New System.Windows.Forms.TextBox
        Me.FourteenthInput = New System.Windows.Forms.TextBox
        Me.TenthButton = New System.Windows.Forms.Button
        Me.SeventhInput = New System.Windows.Forms.TextBox
        Me.FifteenthInput = New System.Windows.Forms.TextBox
        Me.FourthButton = New System.Windows.Forms.Button
        Me.EighthInput = New System.Windows.Forms.TextBox
        Me.SixteenthInput = New System.Windows.Forms.TextBox
        Me.ThirdButton = New System.Windows.Forms.Button
        Me.FirstLabel = New System.Windows.Forms.Label
        Me.SecondLabel = New System.Windows.Forms.Label
        Me.EleventhButton = New System.Windows.Forms.Button
        Me.SeventeenthInput = New System.Windows.Forms.TextBox
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox
        Me.SourcePictureBox = New System.Windows.Forms.PictureBox
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.SharpnessGroup = New System.Windows.Forms.GroupBox
        Me.ContrastGroup = New System.Windows.Forms.GroupBox
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.ContrastLabel = New System.Windows.Forms.Label
        Me.SharpnessTrackBar = New System.Windows.Forms.TrackBar
        Me.EffectGroup = New System.Windows.Forms.GroupBox
        Me.ToggleButton = New System.Windows.Forms.Button
        Me.BrightnessLabel = New System.Windows.Forms.Label
        Me.ContrastTrackBar = New System.Windows.Forms.TrackBar
        Me.ImageGroup = New System.Windows.Forms.GroupBox
        Me.ResetButton = New System.Windows.Forms.Button
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.BrightnessTrackBar = New System.Windows.Forms.TrackBar
        Me.ColorGroup = New System.Windows.Forms.GroupBox
        Me.BrowseSaveButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ShowEditorButton = New System.Windows.Forms.Button
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.SideHelpButton = New System.Windows.Forms.Button
        Me.ExtraGroup = New System.Windows.Forms.GroupBox
        Me.WidthTextBox = New System.Windows.Forms.TextBox
        Me.HeightTextBox = New System.Windows.Forms.TextBox
        Me.RotateButton = New System.Windows.Forms.Button
        Me.XOffsetTextBox = New System.Windows.Forms.TextBox
        Me.YOffsetTextBox = New System.Windows.Forms.TextBox
        Me.FlipButton = New System.Windows.Forms.Button
        Me.ExtraInput1 = New System.Windows.Forms.TextBox
        Me.ExtraInput2 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton1 = New System.Windows.Forms.Button
        Me.ExtraInput3 = New System.Windows.Forms.TextBox
        Me.ExtraInput4 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton2 = New System.Windows.Forms.Button
        Me.ExtraInput5 = New System.Windows.Forms.TextBox
        Me.ExtraInput6 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton3 = New System.Windows.Forms.Button
        Me.ExtraInput7 = New System.Windows.Forms.TextBox
        Me.ExtraInput8 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton4 = New System.Windows.Forms.Button
        Me.ExtraInput9 = New System.Windows.Forms.TextBox
        Me.ExtraInput10 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton5 = New System.Windows.Forms.Button
        Me.ExtraInput11 = New System.Windows.Forms.TextBox
        Me.ExtraInput12 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton6 = New System.Windows.Forms.Button
        Me.ExtraInput13 = New System.Windows.Forms.TextBox
        Me.ExtraInput14 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton7 = New System.Windows.Forms.Button
        Me.ExtraInput15 = New System.Windows.Forms.TextBox
        Me.ExtraInput16 = New System.Windows.Forms.TextBox
        Me.ExtraRowButton8 = New System.Windows.Forms.Button
        Me.ExtraLabel1 = New System.Windows.Forms.Label
        Me.ExtraLabel2 = New System.Windows.Forms.Label
        Me.DialogButton = New System.Windows.Forms.Button
        Me.StatusLabel1 = New System.Windows.Forms.Label
        Me.StatusLabel2 = New System.Windows.Forms.Label
        Me.ModeButton = New System.Windows.Forms.Button
        Me.CancelAutoButton = New System.Windows.Forms.Button
        Me.NoticeLabel = New System.Windows.Forms.Label
        Me.SecondGroup.SuspendLayout()
        CType(Me.EditorControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdGroup.SuspendLayout()
        Me.PathGroup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FirstGroup.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourcePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SharpnessGroup.SuspendLayout()
        Me.ContrastGroup.SuspendLayout()
        CType(Me.SharpnessTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EffectGroup.SuspendLayout()
        CType(Me.ContrastTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageGroup.SuspendLayout()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ColorGroup.SuspendLayout()
        Me.ExtraGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExtraButton
        '
        Me.ExtraButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraButton.Location = New System.Drawing.Point(208, 336)
        Me.ExtraButton.Name = StringDecoder.qj(-98532830)
        Me.ExtraButton.Size = New System.Drawing.Size(136, 32)
        Me.ExtraButton.TabIndex = 5
        Me.ExtraButton.Text = StringDecoder.qj(-98532656)
        '
        'ToolButton1
        '
        Me.ToolButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ToolButton1.Location = New System.Drawing.Point(16, 336)
        Me.ToolButton1.Name = StringDecoder.qj(-98521222)
        Me.ToolButton1.Size = New System.Drawing.Size(136, 32)
        Me.ToolButton1.TabIndex = 4
        Me.ToolButton1.Text = StringDecoder.qj(-98521238)
        '
        'SecondGroup
        '
        Me.SecondGroup.Controls.Add(Me.LoadButton)
        Me.SecondGroup.Controls.Add(Me.BrowseButton)
        Me.SecondGroup.Controls.Add(Me.ToolButton15)
        Me.SecondGroup.Controls.Add(Me.ToolButton4)
        Me.SecondGroup.Controls.Add(Me.ToolButton5)
        Me.SecondGroup.Controls.Add(Me.ToolButton6)
        Me.SecondGroup.Controls.Add(Me.EditorControl)
        Me.SecondGroup.Controls.Add(Me.ToolButton7)
        Me.SecondGroup.Controls.Add(Me.ToolButton8)
        Me.SecondGroup.Controls.Add(Me.ToolButton9)
        Me.SecondGroup.Controls.Add(Me.ToolButton10)
        Me.SecondGroup.Controls.Add(Me.ToolButton11)
        Me.SecondGroup.Controls.Add(Me.ToolButton12)
        Me.SecondGroup.Controls.Add(Me.ToolButton13)
        Me.SecondGroup.Controls.Add(Me.ToolButton3)
        Me.SecondGroup.Controls.Add(Me.ToolButton2)
        Me.SecondGroup.Location = New System.Drawing.Point(208, 80)
        Me.SecondGroup.Name = StringDecoder.qj(-98532668)
        Me.SecondGroup.Size = New System.Drawing.Size(136, 248)
        Me.SecondGroup.TabIndex = 3
        Me.SecondGroup.TabStop = False
        Me.SecondGroup.Text = StringDecoder.qj(-98532620)
        '
        'LoadButton
        '
        Me.LoadButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LoadButton.Enabled = False
        Me.LoadButton.Location = New System.Drawing.Point(8, 192)
        Me.LoadButton.Name = StringDecoder.qj(-98532613)
        Me.LoadButton.Size = New System.Drawing.Size(120, 48)
        Me.LoadButton.TabIndex = 29
        Me.LoadButton.Text = StringDecoder.qj(-98532629)
        Me.LoadButton.UseVisualStyleBackColor = False
        Me.LoadButton.Visible = False
        '
        'BrowseButton
        '
        Me.BrowseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrowseButton.Location = New System.Drawing.Point(8, 192)
        Me.BrowseButton.Name = StringDecoder.qj(-98532709)
        Me.BrowseButton.Size = New System.Drawing.Size(120, 24)
        Me.BrowseButton.TabIndex = 16
        Me.BrowseButton.Tag = StringDecoder.qj(-98519697)
        Me.BrowseButton.Text = StringDecoder.qj(-98532682)
        '
        'ToolButton15
        '
        Me.ToolButton15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton15.Location = New System.Drawing.Point(8, 216)
        Me.ToolButton15.Name = StringDecoder.qj(-98532697)
        Me.ToolButton15.Size = New System.Drawing.Size(120, 24)
        Me.ToolButton15.TabIndex = 15
        Me.ToolButton15.Tag = StringDecoder.qj(-98519697)
        Me.ToolButton15.Text = StringDecoder.qj(-98533034)
        '
        'ToolButton4
        '
        Me.ToolButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton4.Location = New System.Drawing.Point(88, 144)
        Me.ToolButton4.Name = StringDecoder.qj(-98533029)
        Me.ToolButton4.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton4.TabIndex = 11
        Me.ToolButton4.Tag = StringDecoder.qj(-98533046)
        Me.ToolButton4.Text = StringDecoder.qj(-98533006)
        '
        'ToolButton5
        '
        Me.ToolButton5.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton5.Location = New System.Drawing.Point(48, 144)
        Me.ToolButton5.Name = StringDecoder.qj(-98532997)
        Me.ToolButton5.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton5.TabIndex = 10
        Me.ToolButton5.Tag = StringDecoder.qj(-98533010)
        Me.ToolButton5.Text = StringDecoder.qj(-98533098)
        '
        'ToolButton6
        '
        Me.ToolButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton6.Location = New System.Drawing.Point(8, 144)
        Me.ToolButton6.Name = StringDecoder.qj(-98533089)
        Me.ToolButton6.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton6.TabIndex = 9
        Me.ToolButton6.Tag = StringDecoder.qj(-98506037)
        Me.ToolButton6.Text = StringDecoder.qj(-98533107)
        '
        'EditorControl
        '
        Me.EditorControl.Enabled = True
        Me.EditorControl.Location = New System.Drawing.Point(-52, 58)
        Me.EditorControl.Name = StringDecoder.qj(-98533065)
        Me.EditorControl.OcxState = CType(resources.GetObject(StringDecoder.qj(-98533088)), System.Windows.Forms.AxHost.State)
        Me.EditorControl.Size = New System.Drawing.Size(176, 184)
        Me.EditorControl.TabIndex = 29
        Me.EditorControl.Visible = False
        '
        'ToolButton7
        '
        Me.ToolButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton7.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton7.Location = New System.Drawing.Point(88, 104)
        Me.ToolButton7.Name = StringDecoder.qj(-98532902)
        Me.ToolButton7.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton7.TabIndex = 8
        Me.ToolButton7.Tag = StringDecoder.qj(-98532915)
        Me.ToolButton7.Text = StringDecoder.qj(-98532875)
        '
        'ToolButton8
        '
        Me.ToolButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton8.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton8.Location = New System.Drawing.Point(48, 104)
        Me.ToolButton8.Name = StringDecoder.qj(-98532892)
        Me.ToolButton8.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton8.TabIndex = 7
        Me.ToolButton8.Tag = StringDecoder.qj(-98532881)
        Me.ToolButton8.Text = StringDecoder.qj(-98532969)
        '
        'ToolButton9
        '
        Me.ToolButton9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton9.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton9.Location = New System.Drawing.Point(8, 104)
        Me.ToolButton9.Name = StringDecoder.qj(-98532987)
        Me.ToolButton9.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton9.TabIndex = 6
        Me.ToolButton9.Tag = StringDecoder.qj(-98522719)
        Me.ToolButton9.Text = StringDecoder.qj(-98532984)
        '
        'ToolButton10
        '
        Me.ToolButton10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton10.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton10.Location = New System.Drawing.Point(88, 64)
        Me.ToolButton10.Name = StringDecoder.qj(-98532929)
        Me.ToolButton10.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton10.TabIndex = 5
        Me.ToolButton10.Tag = StringDecoder.qj(-98522667)
        Me.ToolButton10.Text = StringDecoder.qj(-98532958)
        '
        'ToolButton11
        '
        Me.ToolButton11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton11.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton11.Location = New System.Drawing.Point(48, 64)
        Me.ToolButton11.Name = StringDecoder.qj(-98533296)
        Me.ToolButton11.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton11.TabIndex = 4
        Me.ToolButton11.Tag = StringDecoder.qj(-98522676)
        Me.ToolButton11.Text = StringDecoder.qj(-98533285)
        '
        'ToolButton12
        '
        Me.ToolButton12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton12.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton12.Location = New System.Drawing.Point(8, 64)
        Me.ToolButton12.Name = StringDecoder.qj(-98533301)
        Me.ToolButton12.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton12.TabIndex = 3
        Me.ToolButton12.Tag = StringDecoder.qj(-98522629)
        Me.ToolButton12.Text = StringDecoder.qj(-98533250)
        '
        'ToolButton13
        '
        Me.ToolButton13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton13.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton13.Location = New System.Drawing.Point(88, 24)
        Me.ToolButton13.Name = StringDecoder.qj(-98533267)
        Me.ToolButton13.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton13.TabIndex = 2
        Me.ToolButton13.Tag = StringDecoder.qj(-98522734)
        Me.ToolButton13.Text = StringDecoder.qj(-98533360)
        '
        'ToolButton3
        '
        Me.ToolButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton3.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton3.Location = New System.Drawing.Point(48, 24)
        Me.ToolButton3.Name = StringDecoder.qj(-98533370)
        Me.ToolButton3.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton3.TabIndex = 1
        Me.ToolButton3.Tag = StringDecoder.qj(-98522742)
        Me.ToolButton3.Text = StringDecoder.qj(-98533367)
        '
        'ToolButton2
        '
        Me.ToolButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton2.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolButton2.Location = New System.Drawing.Point(8, 24)
        Me.ToolButton2.Name = StringDecoder.qj(-98533313)
        Me.ToolButton2.Size = New System.Drawing.Size(40, 40)
        Me.ToolButton2.TabIndex = 0
        Me.ToolButton2.Tag = StringDecoder.qj(-98523048)
        Me.ToolButton2.Text = StringDecoder.qj(-98533342)
        '
        'ThirdGroup
        '
        Me.ThirdGroup.Controls.Add(Me.PathGroup)
        Me.ThirdGroup.Controls.Add(Me.GroupBox1)
        Me.ThirdGroup.Controls.Add(Me.PrimaryButton)
        Me.ThirdGroup.Controls.Add(Me.ToolButton17)
        Me.ThirdGroup.Controls.Add(Me.ToolButton16)
        Me.ThirdGroup.Controls.Add(Me.SecondaryButton)
        Me.ThirdGroup.Controls.Add(Me.ToolButton14)
        Me.ThirdGroup.Location = New System.Drawing.Point(16, 80)
        Me.ThirdGroup.Name = StringDecoder.qj(-98533158)
        Me.ThirdGroup.Size = New System.Drawing.Size(184, 248)
        Me.ThirdGroup.TabIndex = 2
        Me.ThirdGroup.TabStop = False
        Me.ThirdGroup.Text = StringDecoder.qj(-98533129)
        '
        'PathGroup
        '
        Me.PathGroup.Controls.Add(Me.SaveButton)
        Me.PathGroup.Location = New System.Drawing.Point(8, 196)
        Me.PathGroup.Name = StringDecoder.qj(-98533149)
        Me.PathGroup.Size = New System.Drawing.Size(168, 44)
        Me.PathGroup.TabIndex = 22
        Me.PathGroup.TabStop = False
        Me.PathGroup.Text = StringDecoder.qj(-98504214)
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(13, 15)
        Me.SaveButton.Name = StringDecoder.qj(-98533225)
        Me.SaveButton.Size = New System.Drawing.Size(150, 24)
        Me.SaveButton.TabIndex = 0
        Me.SaveButton.Text = StringDecoder.qj(-98533245)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ToolButton18)
        Me.GroupBox1.Controls.Add(Me.OptionCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 131)
        Me.GroupBox1.Name = StringDecoder.qj(-98523823)
        Me.GroupBox1.Size = New System.Drawing.Size(168, 64)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'ToolButton18
        '
        Me.ToolButton18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton18.Location = New System.Drawing.Point(10, 14)
        Me.ToolButton18.Name = StringDecoder.qj(-98533187)
        Me.ToolButton18.Size = New System.Drawing.Size(150, 24)
        Me.ToolButton18.TabIndex = 19
        Me.ToolButton18.Text = StringDecoder.qj(-98533208)
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionCheckBox.Location = New System.Drawing.Point(8, 42)
        Me.OptionCheckBox.Name = StringDecoder.qj(-98531517)
        Me.OptionCheckBox.Size = New System.Drawing.Size(86, 19)
        Me.OptionCheckBox.TabIndex = 18
        Me.OptionCheckBox.Text = StringDecoder.qj(-98531458)
        '
        'PrimaryButton
        '
        Me.PrimaryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrimaryButton.Location = New System.Drawing.Point(94, 107)
        Me.PrimaryButton.Name = StringDecoder.qj(-98531479)
        Me.PrimaryButton.Size = New System.Drawing.Size(82, 24)
        Me.PrimaryButton.TabIndex = 16
        Me.PrimaryButton.Text = StringDecoder.qj(-98531558)
        '
        'ToolButton17
        '
        Me.ToolButton17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton17.Location = New System.Drawing.Point(8, 53)
        Me.ToolButton17.Name = StringDecoder.qj(-98531575)
        Me.ToolButton17.Size = New System.Drawing.Size(82, 45)
        Me.ToolButton17.TabIndex = 15
        Me.ToolButton17.Text = StringDecoder.qj(-98531527)
        '
        'ToolButton16
        '
        Me.ToolButton16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton16.Location = New System.Drawing.Point(8, 107)
        Me.ToolButton16.Name = StringDecoder.qj(-98531373)
        Me.ToolButton16.Size = New System.Drawing.Size(82, 24)
        Me.ToolButton16.TabIndex = 13
        Me.ToolButton16.Text = StringDecoder.qj(-98531378)
        '
        'SecondaryButton
        '
        Me.SecondaryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecondaryButton.Location = New System.Drawing.Point(8, 24)
        Me.SecondaryButton.Name = StringDecoder.qj(-98531329)
        Me.SecondaryButton.Size = New System.Drawing.Size(168, 24)
        Me.SecondaryButton.TabIndex = 12
        Me.SecondaryButton.Text = StringDecoder.qj(-98531350)
        '
        'ToolButton14
        '
        Me.ToolButton14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolButton14.Location = New System.Drawing.Point(92, 53)
        Me.ToolButton14.Name = StringDecoder.qj(-98531452)
        Me.ToolButton14.Size = New System.Drawing.Size(82, 45)
        Me.ToolButton14.TabIndex = 11
        Me.ToolButton14.Text = StringDecoder.qj(-98531402)
        '
        'InputTextBox
        '
        Me.InputTextBox.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.Location = New System.Drawing.Point(16, 16)
        Me.InputTextBox.Name = StringDecoder.qj(-98531755)
        Me.InputTextBox.Size = New System.Drawing.Size(304, 26)
        Me.InputTextBox.TabIndex = 1
        '
        'FirstGroup
        '
        Me.FirstGroup.Controls.Add(Me.TwentiethInput)
        Me.FirstGroup.Controls.Add(Me.TwentyFirstInput)
        Me.FirstGroup.Controls.Add(Me.ThirteenthButton)
        Me.FirstGroup.Controls.Add(Me.EighteenthInput)
        Me.FirstGroup.Controls.Add(Me.NineteenthInput)
        Me.FirstGroup.Controls.Add(Me.TwelfthButton)
        Me.FirstGroup.Controls.Add(Me.FirstInput)
        Me.FirstGroup.Controls.Add(Me.NinthInput)
        Me.FirstGroup.Controls.Add(Me.NinthButton)
        Me.FirstGroup.Controls.Add(Me.SecondInput)
        Me.FirstGroup.Controls.Add(Me.TenthInput)
        Me.FirstGroup.Controls.Add(Me.EighthButton)
        Me.FirstGroup.Controls.Add(Me.ThirdInput)
        Me.FirstGroup.Controls.Add(Me.EleventhInput)
        Me.FirstGroup.Controls.Add(Me.SeventhButton)
        Me.FirstGroup.Controls.Add(Me.FourthInput)
        Me.FirstGroup.Controls.Add(Me.TwelfthInput)
        Me.FirstGroup.Controls.Add(Me.SixthButton)
        Me.FirstGroup.Controls.Add(Me.FifthInput)
        Me.FirstGroup.Controls.Add(Me.ThirteenthInput)
        Me.FirstGroup.Controls.Add(Me.FifthButton)
        Me.FirstGroup.Controls.Add(Me.SixthInput)
        Me.FirstGroup.Controls.Add(Me.FourteenthInput)
        Me.FirstGroup.Controls.Add(Me.TenthButton)
        Me.FirstGroup.Controls.Add(Me.SeventhInput)
        Me.FirstGroup.Controls.Add(Me.FifteenthInput)
        Me.FirstGroup.Controls.Add(Me.FourthButton)
        Me.FirstGroup.Controls.Add(Me.EighthInput)
        Me.FirstGroup.Controls.Add(Me.SixteenthInput)
        Me.FirstGroup.Controls.Add(Me.ThirdButton)
        Me.FirstGroup.Controls.Add(Me.FirstLabel)
        Me.FirstGroup.Controls.Add(Me.SecondLabel)
        Me.FirstGroup.Location = New System.Drawing.Point(16, 8)
        Me.FirstGroup.Name = StringDecoder.qj(-98531771)
        Me.FirstGroup.Size = New System.Drawing.Size(328, 320)
        Me.FirstGroup.TabIndex = 20
        Me.FirstGroup.TabStop = False
        Me.FirstGroup.Text = StringDecoder.qj(-98531728)
        Me.FirstGroup.Visible = False
        '
        'TwentiethInput
        '
        Me.TwentiethInput.Location = New System.Drawing.Point(180, 288)
        Me.TwentiethInput.Name = StringDecoder.qj(-98531736)
        Me.TwentiethInput.Size = New System.Drawing.Size(142, 20)
        Me.TwentiethInput.TabIndex = 32
        '
        'TwentyFirstInput
        '
        Me.TwentyFirstInput.Location = New System.Drawing.Point(38, 288)
        Me.TwentyFirstInput.Name = StringDecoder.qj(-98531816)
        Me.TwentyFirstInput.Size = New System.Drawing.Size(142, 20)
        Me.TwentyFirstInput.TabIndex = 31
        '
        'ThirteenthButton
        '
        Me.ThirteenthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirteenthButton.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirteenthButton.Location = New System.Drawing.Point(8, 287)
        Me.ThirteenthButton.Name = StringDecoder.qj(-98531831)
        Me.ThirteenthButton.Size = New System.Drawing.Size(24, 20)
        Me.ThirteenthButton.TabIndex = 30
        Me.ThirteenthButton.Text = StringDecoder.qj(-98533098)
        '
        'EighteenthInput
        '
        Me.EighteenthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.EighteenthInput.Location = New System.Drawing.Point(180, 260)
        Me.EighteenthInput.Name = StringDecoder.qj(-98531777)
        Me.EighteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.EighteenthInput.TabIndex = 29
        Me.EighteenthInput.Tag = StringDecoder.qj(-98531794)
        '
        'NineteenthInput
        '
        Me.NineteenthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.NineteenthInput.Location = New System.Drawing.Point(38, 260)
        Me.NineteenthInput.Name = StringDecoder.qj(-98531632)
        Me.NineteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.NineteenthInput.TabIndex = 28
        Me.NineteenthInput.Tag = StringDecoder.qj(-98531794)
        '
        'TwelfthButton
        '
        Me.TwelfthButton.BackColor = System.Drawing.Color.SkyBlue
        Me.TwelfthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TwelfthButton.Location = New System.Drawing.Point(8, 259)
        Me.TwelfthButton.Name = StringDecoder.qj(-98531648)
        Me.TwelfthButton.Size = New System.Drawing.Size(24, 20)
        Me.TwelfthButton.TabIndex = 27
        Me.TwelfthButton.Tag = StringDecoder.qj(-98531794)
        Me.TwelfthButton.Text = StringDecoder.qj(-98531595)
        Me.TwelfthButton.UseVisualStyleBackColor = False
        '
        'FirstInput
        '
        Me.FirstInput.Location = New System.Drawing.Point(180, 232)
        Me.FirstInput.Name = StringDecoder.qj(-98531586)
        Me.FirstInput.Size = New System.Drawing.Size(142, 20)
        Me.FirstInput.TabIndex = 26
        '
        'NinthInput
        '
        Me.NinthInput.Location = New System.Drawing.Point(38, 232)
        Me.NinthInput.Name = StringDecoder.qj(-98531603)
        Me.NinthInput.Size = New System.Drawing.Size(142, 20)
        Me.NinthInput.TabIndex = 25
        '
        'NinthButton
        '
        Me.NinthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NinthButton.Location = New System.Drawing.Point(8, 231)
        Me.NinthButton.Name = StringDecoder.qj(-98531683)
        Me.NinthButton.Size = New System.Drawing.Size(24, 20)
        Me.NinthButton.TabIndex = 24
        Me.NinthButton.Text = StringDecoder.qj(-98531710)
        '
        'SecondInput
        '
        Me.SecondInput.BackColor = System.Drawing.Color.SkyBlue
        Me.SecondInput.Location = New System.Drawing.Point(180, 204)
        Me.SecondInput.Name = StringDecoder.qj(-98531701)
        Me.SecondInput.Size = New System.Drawing.Size(142, 20)
        Me.SecondInput.TabIndex = 23
        Me.SecondInput.Tag = StringDecoder.qj(-98531794)
        '
        'TenthInput
        '
        Me.TenthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.TenthInput.Location = New System.Drawing.Point(38, 204)
        Me.TenthInput.Name = StringDecoder.qj(-98531654)
        Me.TenthInput.Size = New System.Drawing.Size(142, 20)
        Me.TenthInput.TabIndex = 22
        Me.TenthInput.Tag = StringDecoder.qj(-98531794)
        '
        'EighthButton
        '
        Me.EighthButton.BackColor = System.Drawing.Color.SkyBlue
        Me.EighthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EighthButton.Location = New System.Drawing.Point(8, 203)
        Me.EighthButton.Name = StringDecoder.qj(-98531670)
        Me.EighthButton.Size = New System.Drawing.Size(24, 20)
        Me.EighthButton.TabIndex = 21
        Me.EighthButton.Tag = StringDecoder.qj(-98531794)
        Me.EighthButton.Text = StringDecoder.qj(-98532001)
        Me.EighthButton.UseVisualStyleBackColor = False
        '
        'ThirdInput
        '
        Me.ThirdInput.Location = New System.Drawing.Point(180, 176)
        Me.ThirdInput.Name = StringDecoder.qj(-98532032)
        Me.ThirdInput.Size = New System.Drawing.Size(142, 20)
        Me.ThirdInput.TabIndex = 19
        '
        'EleventhInput
        '
        Me.EleventhInput.Location = New System.Drawing.Point(38, 176)
        Me.EleventhInput.Name = StringDecoder.qj(-98531977)
        Me.EleventhInput.Size = New System.Drawing.Size(142, 20)
        Me.EleventhInput.TabIndex = 18
        '
        'SeventhButton
        '
        Me.SeventhButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SeventhButton.Location = New System.Drawing.Point(8, 175)
        Me.SeventhButton.Name = StringDecoder.qj(-98531993)
        Me.SeventhButton.Size = New System.Drawing.Size(24, 20)
        Me.SeventhButton.TabIndex = 17
        Me.SeventhButton.Text = StringDecoder.qj(-98532076)
        '
        'FourthInput
        '
        Me.FourthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.FourthInput.Location = New System.Drawing.Point(180, 148)
        Me.FourthInput.Name = StringDecoder.qj(-98532067)
        Me.FourthInput.Size = New System.Drawing.Size(142, 20)
        Me.FourthInput.TabIndex = 16
        Me.FourthInput.Tag = StringDecoder.qj(-98531794)
        '
        'TwelfthInput
        '
        Me.TwelfthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.TwelfthInput.Location = New System.Drawing.Point(38, 148)
        Me.TwelfthInput.Name = StringDecoder.qj(-98532084)
        Me.TwelfthInput.Size = New System.Drawing.Size(142, 20)
        Me.TwelfthInput.TabIndex = 15
        Me.TwelfthInput.Tag = StringDecoder.qj(-98531794)
        '
        'SixthButton
        '
        Me.SixthButton.BackColor = System.Drawing.Color.SkyBlue
        Me.SixthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SixthButton.Location = New System.Drawing.Point(8, 147)
        Me.SixthButton.Name = StringDecoder.qj(-98532036)
        Me.SixthButton.Size = New System.Drawing.Size(24, 20)
        Me.SixthButton.TabIndex = 14
        Me.SixthButton.Tag = StringDecoder.qj(-98531794)
        Me.SixthButton.Text = StringDecoder.qj(-98532063)
        Me.SixthButton.UseVisualStyleBackColor = False
        '
        'FifthInput
        '
        Me.FifthInput.Location = New System.Drawing.Point(180, 121)
        Me.FifthInput.Name = StringDecoder.qj(-98532054)
        Me.FifthInput.Size = New System.Drawing.Size(142, 20)
        Me.FifthInput.TabIndex = 13
        '
        'ThirteenthInput
        '
        Me.ThirteenthInput.Location = New System.Drawing.Point(38, 121)
        Me.ThirteenthInput.Name = StringDecoder.qj(-98531879)
        Me.ThirteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.ThirteenthInput.TabIndex = 12
        '
        'FifthButton
        '
        Me.FifthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FifthButton.Location = New System.Drawing.Point(8, 119)
        Me.FifthButton.Name = StringDecoder.qj(-98531895)
        Me.FifthButton.Size = New System.Drawing.Size(24, 20)
        Me.FifthButton.TabIndex = 11
        Me.FifthButton.Text = StringDecoder.qj(-98531842)
        Me.HelpToolTip.SetToolTip(Me.FifthButton, StringDecoder.qj(-98531865))
        '
        'SixthInput
        '
        Me.SixthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.SixthInput.Location = New System.Drawing.Point(180, 93)
        Me.SixthInput.Name = StringDecoder.qj(-98531857)
        Me.SixthInput.Size = New System.Drawing.Size(142, 20)
        Me.SixthInput.TabIndex = 10
        Me.SixthInput.Tag = StringDecoder.qj(-98531794)
        '
        'FourteenthInput
        '
        Me.FourteenthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.FourteenthInput.Location = New System.Drawing.Point(38, 93)
        Me.FourteenthInput.Name = StringDecoder.qj(-98531938)
        Me.FourteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.FourteenthInput.TabIndex = 9
        Me.FourteenthInput.Tag = StringDecoder.qj(-98531794)
        '
        'TenthButton
        '
        Me.TenthButton.BackColor = System.Drawing.Color.SkyBlue
        Me.TenthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TenthButton.Location = New System.Drawing.Point(8, 91)
        Me.TenthButton.Name = StringDecoder.qj(-98531954)
        Me.TenthButton.Size = New System.Drawing.Size(24, 20)
        Me.TenthButton.TabIndex = 8
        Me.TenthButton.Tag = StringDecoder.qj(-98531794)
        Me.TenthButton.Text = StringDecoder.qj(-98531917)
        Me.TenthButton.UseVisualStyleBackColor = False
        '
        'SeventhInput
        '
        Me.SeventhInput.Location = New System.Drawing.Point(180, 63)
        Me.SeventhInput.Name = StringDecoder.qj(-98531932)
        Me.SeventhInput.Size = New System.Drawing.Size(142, 20)
        Me.SeventhInput.TabIndex = 6
        '
        'FifteenthInput
        '
        Me.FifteenthInput.Location = New System.Drawing.Point(38, 63)
        Me.FifteenthInput.Name = StringDecoder.qj(-98531925)
        Me.FifteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.FifteenthInput.TabIndex = 5
        '
        'FourthButton
        '
        Me.FourthButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FourthButton.Location = New System.Drawing.Point(8, 63)
        Me.FourthButton.Name = StringDecoder.qj(-98532261)
        Me.FourthButton.Size = New System.Drawing.Size(24, 20)
        Me.FourthButton.TabIndex = 4
        Me.FourthButton.Text = StringDecoder.qj(-98532280)
        '
        'EighthInput
        '
        Me.EighthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.EighthInput.Location = New System.Drawing.Point(180, 37)
        Me.EighthInput.Name = StringDecoder.qj(-98532239)
        Me.EighthInput.Size = New System.Drawing.Size(142, 20)
        Me.EighthInput.TabIndex = 3
        Me.EighthInput.Tag = StringDecoder.qj(-98531794)
        '
        'SixteenthInput
        '
        Me.SixteenthInput.BackColor = System.Drawing.Color.SkyBlue
        Me.SixteenthInput.Location = New System.Drawing.Point(38, 37)
        Me.SixteenthInput.Name = StringDecoder.qj(-98532256)
        Me.SixteenthInput.Size = New System.Drawing.Size(142, 20)
        Me.SixteenthInput.TabIndex = 2
        Me.SixteenthInput.Tag = StringDecoder.qj(-98531794)
        '
        'ThirdButton
        '
        Me.ThirdButton.BackColor = System.Drawing.Color.SkyBlue
        Me.ThirdButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirdButton.Location = New System.Drawing.Point(8, 35)
        Me.ThirdButton.Name = StringDecoder.qj(-98532336)
        Me.ThirdButton.Size = New System.Drawing.Size(24, 20)
        Me.ThirdButton.TabIndex = 1
        Me.ThirdButton.Tag = StringDecoder.qj(-98531794)
        Me.ThirdButton.Text = StringDecoder.qj(-98532347)
        Me.ThirdButton.UseVisualStyleBackColor = False
        '
        'FirstLabel
        '
        Me.FirstLabel.Location = New System.Drawing.Point(8, 18)
        Me.FirstLabel.Name = StringDecoder.qj(-98503297)
        Me.FirstLabel.Size = New System.Drawing.Size(72, 24)
        Me.FirstLabel.TabIndex = 3
        Me.FirstLabel.Text = StringDecoder.qj(-98532338)
        '
        'SecondLabel
        '
        Me.SecondLabel.Location = New System.Drawing.Point(182, 18)
        Me.SecondLabel.Name = StringDecoder.qj(-98522803)
        Me.SecondLabel.Size = New System.Drawing.Size(122, 24)
        Me.SecondLabel.TabIndex = 4
        Me.SecondLabel.Text = StringDecoder.qj(-98532296)
        '
        'EleventhButton
        '
        Me.EleventhButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EleventhButton.Location = New System.Drawing.Point(16, 336)
        Me.EleventhButton.Name = StringDecoder.qj(-98532139)
        Me.EleventhButton.Size = New System.Drawing.Size(672, 32)
        Me.EleventhButton.TabIndex = 21
        Me.EleventhButton.Text = StringDecoder.qj(-98532147)
        Me.EleventhButton.Visible = False
        '
        'SeventeenthInput
        '
        Me.SeventeenthInput.Enabled = False
        Me.SeventeenthInput.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventeenthInput.Location = New System.Drawing.Point(16, 41)
        Me.SeventeenthInput.Multiline = True
        Me.SeventeenthInput.Name = StringDecoder.qj(-98532123)
        Me.SeventeenthInput.Size = New System.Drawing.Size(328, 24)
        Me.SeventeenthInput.TabIndex = 23
        Me.SeventeenthInput.TabStop = False
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewPictureBox.Image = CType(resources.GetObject(StringDecoder.qj(-98532118)), System.Drawing.Image)
        Me.PreviewPictureBox.Location = New System.Drawing.Point(322, 18)
        Me.PreviewPictureBox.Name = StringDecoder.qj(-98532218)
        Me.PreviewPictureBox.Size = New System.Drawing.Size(19, 19)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PreviewPictureBox.TabIndex = 24
        Me.PreviewPictureBox.TabStop = False
        Me.PreviewPictureBox.Tag = ""
        Me.HelpToolTip.SetToolTip(Me.PreviewPictureBox, StringDecoder.qj(-98532172))
        '
        'SourcePictureBox
        '
        Me.SourcePictureBox.Image = CType(resources.GetObject(StringDecoder.qj(-98532179)), System.Drawing.Image)
        Me.SourcePictureBox.Location = New System.Drawing.Point(322, 18)
        Me.SourcePictureBox.Name = StringDecoder.qj(-98530470)
        Me.SourcePictureBox.Size = New System.Drawing.Size(19, 19)
        Me.SourcePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SourcePictureBox.TabIndex = 25
        Me.SourcePictureBox.TabStop = False
        Me.SourcePictureBox.Tag = ""
        Me.HelpToolTip.SetToolTip(Me.SourcePictureBox, StringDecoder.qj(-98530487))
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTextBox.Location = New System.Drawing.Point(303, 16)
        Me.TitleTextBox.Multiline = True
        Me.TitleTextBox.Name = StringDecoder.qj(-98530461)
        Me.TitleTextBox.Size = New System.Drawing.Size(40, 24)
        Me.TitleTextBox.TabIndex = 26
        '
        'SharpnessGroup
        '
        Me.SharpnessGroup.Controls.Add(Me.ContrastGroup)
        Me.SharpnessGroup.Controls.Add(Me.EffectGroup)
        Me.SharpnessGroup.Controls.Add(Me.ImageGroup)
        Me.SharpnessGroup.Location = New System.Drawing.Point(16, 80)
        Me.SharpnessGroup.Name = StringDecoder.qj(-98530543)
        Me.SharpnessGroup.Size = New System.Drawing.Size(184, 208)
        Me.SharpnessGroup.TabIndex = 27
        Me.SharpnessGroup.TabStop = False
        Me.SharpnessGroup.Text = StringDecoder.qj(-98530546)
        Me.SharpnessGroup.Visible = False
        '
        'ContrastGroup
        '
        Me.ContrastGroup.Controls.Add(Me.ApplyButton)
        Me.ContrastGroup.Controls.Add(Me.ContrastLabel)
        Me.ContrastGroup.Controls.Add(Me.SharpnessTrackBar)
        Me.ContrastGroup.Location = New System.Drawing.Point(8, 141)
        Me.ContrastGroup.Name = StringDecoder.qj(-98530502)
        Me.ContrastGroup.Size = New System.Drawing.Size(168, 62)
        Me.ContrastGroup.TabIndex = 10
        Me.ContrastGroup.TabStop = False
        Me.ContrastGroup.Text = StringDecoder.qj(-98530518)
        '
        'ApplyButton
        '
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyButton.Location = New System.Drawing.Point(11, 24)
        Me.ApplyButton.Name = StringDecoder.qj(-98530362)
        Me.ApplyButton.Size = New System.Drawing.Size(42, 24)
        Me.ApplyButton.TabIndex = 14
        Me.ApplyButton.Tag = StringDecoder.qj(-98523048)
        Me.ApplyButton.Text = StringDecoder.qj(-98530316)
        '
        'ContrastLabel
        '
        Me.ContrastLabel.Location = New System.Drawing.Point(77, 39)
        Me.ContrastLabel.Name = StringDecoder.qj(-98503384)
        Me.ContrastLabel.Size = New System.Drawing.Size(80, 16)
        Me.ContrastLabel.TabIndex = 16
        Me.ContrastLabel.Text = StringDecoder.qj(-98530305)
        Me.ContrastLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SharpnessTrackBar
        '
        Me.SharpnessTrackBar.Location = New System.Drawing.Point(72, 13)
        Me.SharpnessTrackBar.Maximum = 100
        Me.SharpnessTrackBar.Name = StringDecoder.qj(-98530325)
        Me.SharpnessTrackBar.Size = New System.Drawing.Size(88, 45)
        Me.SharpnessTrackBar.TabIndex = 15
        Me.SharpnessTrackBar.TickFrequency = 10
        Me.SharpnessTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.SharpnessTrackBar.Value = 5
        '
        'EffectGroup
        '
        Me.EffectGroup.Controls.Add(Me.ToggleButton)
        Me.EffectGroup.Controls.Add(Me.BrightnessLabel)
        Me.EffectGroup.Controls.Add(Me.ContrastTrackBar)
        Me.EffectGroup.Location = New System.Drawing.Point(8, 77)
        Me.EffectGroup.Name = StringDecoder.qj(-98530407)
        Me.EffectGroup.Size = New System.Drawing.Size(168, 62)
        Me.EffectGroup.TabIndex = 9
        Me.EffectGroup.TabStop = False
        Me.EffectGroup.Text = StringDecoder.qj(-98530419)
        '
        'ToggleButton
        '
        Me.ToggleButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToggleButton.Location = New System.Drawing.Point(12, 24)
        Me.ToggleButton.Name = StringDecoder.qj(-98530370)
        Me.ToggleButton.Size = New System.Drawing.Size(42, 24)
        Me.ToggleButton.TabIndex = 12
        Me.ToggleButton.Tag = StringDecoder.qj(-98523048)
        Me.ToggleButton.Text = StringDecoder.qj(-98530316)
        '
        'BrightnessLabel
        '
        Me.BrightnessLabel.Location = New System.Drawing.Point(70, 40)
        Me.BrightnessLabel.Name = StringDecoder.qj(-98530397)
        Me.BrightnessLabel.Size = New System.Drawing.Size(80, 16)
        Me.BrightnessLabel.TabIndex = 8
        Me.BrightnessLabel.Text = StringDecoder.qj(-98530724)
        Me.BrightnessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContrastTrackBar
        '
        Me.ContrastTrackBar.Location = New System.Drawing.Point(72, 8)
        Me.ContrastTrackBar.Name = StringDecoder.qj(-98530740)
        Me.ContrastTrackBar.Size = New System.Drawing.Size(88, 45)
        Me.ContrastTrackBar.TabIndex = 7
        Me.ContrastTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ContrastTrackBar.Value = 5
        '
        'ImageGroup
        '
        Me.ImageGroup.Controls.Add(Me.ResetButton)
        Me.ImageGroup.Controls.Add(Me.TitleLabel)
        Me.ImageGroup.Controls.Add(Me.BrightnessTrackBar)
        Me.ImageGroup.Location = New System.Drawing.Point(8, 15)
        Me.ImageGroup.Name = StringDecoder.qj(-98530692)
        Me.ImageGroup.Size = New System.Drawing.Size(168, 62)
        Me.ImageGroup.TabIndex = 8
        Me.ImageGroup.TabStop = False
        Me.ImageGroup.Text = StringDecoder.qj(-98530708)
        '
        'ResetButton
        '
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.Location = New System.Drawing.Point(13, 21)
        Me.ResetButton.Name = StringDecoder.qj(-98530798)
        Me.ResetButton.Size = New System.Drawing.Size(42, 24)
        Me.ResetButton.TabIndex = 10
        Me.ResetButton.Tag = StringDecoder.qj(-98523048)
        Me.ResetButton.Text = StringDecoder.qj(-98530809)
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(72, 37)
        Me.TitleLabel.Name = StringDecoder.qj(-98530806)
        Me.TitleLabel.Size = New System.Drawing.Size(88, 16)
        Me.TitleLabel.TabIndex = 9
        Me.TitleLabel.Text = StringDecoder.qj(-98530783)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BrightnessTrackBar
        '
        Me.BrightnessTrackBar.Location = New System.Drawing.Point(72, 8)
        Me.BrightnessTrackBar.Name = StringDecoder.qj(-98530593)
        Me.BrightnessTrackBar.Size = New System.Drawing.Size(88, 45)
        Me.BrightnessTrackBar.TabIndex = 8
        Me.BrightnessTrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.BrightnessTrackBar.Value = 8
        '
        'ColorGroup
        '
        Me.ColorGroup.Controls.Add(Me.BrowseSaveButton)
        Me.ColorGroup.Controls.Add(Me.CancelButton)
        Me.ColorGroup.Controls.Add(Me.ShowEditorButton)
        Me.ColorGroup.Location = New System.Drawing.Point(16, 288)
        Me.ColorGroup.Name = StringDecoder.qj(-98530571)
        Me.ColorGroup.Size = New System.Drawing.Size(184, 40)
        Me.ColorGroup.TabIndex = 28
        Me.ColorGroup.TabStop = False
        Me.ColorGroup.Visible = False
        '
        'BrowseSaveButton
        '
        Me.BrowseSaveButton.Location = New System.Drawing.Point(8, 12)
        Me.BrowseSaveButton.Name = StringDecoder.qj(-98530588)
        Me.BrowseSaveButton.Size = New System.Drawing.Size(168, 20)
        Me.BrowseSaveButton.TabIndex = 2
        Me.BrowseSaveButton.Text = StringDecoder.qj(-98530665)
        Me.BrowseSaveButton.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(8, 12)
        Me.CancelButton.Name = StringDecoder.qj(-98530683)
        Me.CancelButton.Size = New System.Drawing.Size(168, 20)
        Me.CancelButton.TabIndex = 0
        Me.CancelButton.Text = StringDecoder.qj(-98530665)
        '
        'ShowEditorButton
        '
        Me.ShowEditorButton.BackColor = System.Drawing.Color.Red
        Me.ShowEditorButton.ForeColor = System.Drawing.Color.White
        Me.ShowEditorButton.Location = New System.Drawing.Point(8, 12)
        Me.ShowEditorButton.Name = StringDecoder.qj(-98530635)
        Me.ShowEditorButton.Size = New System.Drawing.Size(168, 20)
        Me.ShowEditorButton.TabIndex = 1
        Me.ShowEditorButton.Text = StringDecoder.qj(-98530656)
        Me.ShowEditorButton.UseVisualStyleBackColor = False
        Me.ShowEditorButton.Visible = False
        '
        'SideHelpButton
        '
        Me.SideHelpButton.Location = New System.Drawing.Point(0, 72)
        Me.SideHelpButton.Name = StringDecoder.qj(-98530991)
        Me.SideHelpButton.Size = New System.Drawing.Size(24, 96)
        Me.SideHelpButton.TabIndex = 30
        Me.SideHelpButton.Text = StringDecoder.qj(-98531008)
        Me.SideHelpButton.Visible = False
        '
        'ExtraGroup
        '
        Me.ExtraGroup.Controls.Add(Me.WidthTextBox)
        Me.ExtraGroup.Controls.Add(Me.HeightTextBox)
        Me.ExtraGroup.Controls.Add(Me.RotateButton)
        Me.ExtraGroup.Controls.Add(Me.XOffsetTextBox)
        Me.ExtraGroup.Controls.Add(Me.YOffsetTextBox)
        Me.ExtraGroup.Controls.Add(Me.FlipButton)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput1)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput2)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton1)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput3)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput4)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton2)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput5)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput6)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton3)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput7)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput8)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton4)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput9)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput10)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton5)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput11)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput12)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton6)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput13)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput14)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton7)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput15)
        Me.ExtraGroup.Controls.Add(Me.ExtraInput16)
        Me.ExtraGroup.Controls.Add(Me.ExtraRowButton8)
        Me.ExtraGroup.Controls.Add(Me.ExtraLabel1)
        Me.ExtraGroup.Controls.Add(Me.ExtraLabel2)
        Me.ExtraGroup.Location = New System.Drawing.Point(360, 8)
        Me.ExtraGroup.Name = StringDecoder.qj(-98530956)
        Me.ExtraGroup.Size = New System.Drawing.Size(328, 320)
        Me.ExtraGroup.TabIndex = 31
        Me.ExtraGroup.TabStop = False
        Me.ExtraGroup.Text = StringDecoder.qj(-98530969)
        Me.ExtraGroup.Visible = False
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Location = New System.Drawing.Point(180, 291)
        Me.WidthTextBox.Name = StringDecoder.qj(-98531042)
        Me.WidthTextBox.Size = New System.Drawing.Size(142, 20)
        Me.WidthTextBox.TabIndex = 32
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Location = New System.Drawing.Point(38, 291)
        Me.HeightTextBox.Name = StringDecoder.qj(-98531059)
        Me.HeightTextBox.Size = New System.Drawing.Size(142, 20)
        Me.HeightTextBox.TabIndex = 31
        '
        'RotateButton
        '
        Me.RotateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RotateButton.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RotateButton.Location = New System.Drawing.Point(8, 291)
        Me.RotateButton.Name = StringDecoder.qj(-98531011)
        Me.RotateButton.Size = New System.Drawing.Size(24, 20)
        Me.RotateButton.TabIndex = 30
        Me.RotateButton.Text = StringDecoder.qj(-98531038)
        '
        'XOffsetTextBox
        '
        Me.XOffsetTextBox.BackColor = System.Drawing.Color.SkyBlue
        Me.XOffsetTextBox.Location = New System.Drawing.Point(180, 267)
        Me.XOffsetTextBox.Name = StringDecoder.qj(-98531029)
        Me.XOffsetTextBox.Size = New System.Drawing.Size(142, 20)
        Me.XOffsetTextBox.TabIndex = 29
        Me.XOffsetTextBox.Tag = StringDecoder.qj(-98531794)
        '
        'YOffsetTextBox
        '
        Me.YOffsetTextBox.BackColor = System.Drawing.Color.SkyBlue
        Me.YOffsetTextBox.Location = New System.Drawing.Point(38, 267)
        Me.YOffsetTextBox.Name = StringDecoder.qj(-98530854)
        Me.YOffsetTextBox.Size = New System.Drawing.Size(142, 20)
        Me.YOffsetTextBox.TabIndex = 28
        Me.YOffsetTextBox.Tag = StringDecoder.qj(-98531794)
        '
        'FlipButton
        '
        Me.FlipButton.BackColor = System.Drawing.Color.SkyBlue
        Me.FlipButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FlipButton.Location = New System.Drawing.Point(8, 265)
        Me.FlipButton.Name = StringDecoder.qj(-98530870)
        Me.FlipButton.Size = New System.Drawing.Size(24, 20)
        Me.FlipButton.TabIndex = 27
        Me.FlipButton.Tag = StringDecoder.qj(-98531794)
        Me.FlipButton.Text = StringDecoder.qj(-98530817)
        Me.FlipButton.UseVisualStyleBackColor = False
        '
        'ExtraInput1
        '
        Me.ExtraInput1.Location = New System.Drawing.Point(180, 237)
        Me.ExtraInput1.Name = StringDecoder.qj(-98530848)
        Me.ExtraInput1.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput1.TabIndex = 26
        '
        'ExtraInput2
        '
        Me.ExtraInput2.Location = New System.Drawing.Point(38, 237)
        Me.ExtraInput2.Name = StringDecoder.qj(-98530921)
        Me.ExtraInput2.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput2.TabIndex = 25
        '
        'ExtraRowButton1
        '
        Me.ExtraRowButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton1.Location = New System.Drawing.Point(8, 238)
        Me.ExtraRowButton1.Name = StringDecoder.qj(-98530937)
        Me.ExtraRowButton1.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton1.TabIndex = 24
        Me.ExtraRowButton1.Text = StringDecoder.qj(-98530892)
        '
        'ExtraInput3
        '
        Me.ExtraInput3.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput3.Location = New System.Drawing.Point(180, 210)
        Me.ExtraInput3.Name = StringDecoder.qj(-98530883)
        Me.ExtraInput3.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput3.TabIndex = 23
        Me.ExtraInput3.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraInput4
        '
        Me.ExtraInput4.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput4.Location = New System.Drawing.Point(38, 210)
        Me.ExtraInput4.Name = StringDecoder.qj(-98530900)
        Me.ExtraInput4.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput4.TabIndex = 22
        Me.ExtraInput4.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraRowButton2
        '
        Me.ExtraRowButton2.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraRowButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton2.Location = New System.Drawing.Point(8, 209)
        Me.ExtraRowButton2.Name = StringDecoder.qj(-98531236)
        Me.ExtraRowButton2.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton2.TabIndex = 21
        Me.ExtraRowButton2.Tag = StringDecoder.qj(-98531794)
        Me.ExtraRowButton2.Text = StringDecoder.qj(-98531263)
        Me.ExtraRowButton2.UseVisualStyleBackColor = False
        '
        'ExtraInput5
        '
        Me.ExtraInput5.Location = New System.Drawing.Point(180, 179)
        Me.ExtraInput5.Name = StringDecoder.qj(-98531254)
        Me.ExtraInput5.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput5.TabIndex = 19
        '
        'ExtraInput6
        '
        Me.ExtraInput6.Location = New System.Drawing.Point(38, 179)
        Me.ExtraInput6.Name = StringDecoder.qj(-98531207)
        Me.ExtraInput6.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput6.TabIndex = 18
        '
        'ExtraRowButton3
        '
        Me.ExtraRowButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton3.Location = New System.Drawing.Point(8, 180)
        Me.ExtraRowButton3.Name = StringDecoder.qj(-98531223)
        Me.ExtraRowButton3.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton3.TabIndex = 17
        Me.ExtraRowButton3.Text = StringDecoder.qj(-98531298)
        '
        'ExtraInput7
        '
        Me.ExtraInput7.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput7.Location = New System.Drawing.Point(180, 152)
        Me.ExtraInput7.Name = StringDecoder.qj(-98531321)
        Me.ExtraInput7.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput7.TabIndex = 16
        Me.ExtraInput7.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraInput8
        '
        Me.ExtraInput8.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput8.Location = New System.Drawing.Point(38, 152)
        Me.ExtraInput8.Name = StringDecoder.qj(-98531274)
        Me.ExtraInput8.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput8.TabIndex = 15
        Me.ExtraInput8.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraRowButton4
        '
        Me.ExtraRowButton4.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraRowButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton4.Location = New System.Drawing.Point(8, 151)
        Me.ExtraRowButton4.Name = StringDecoder.qj(-98531290)
        Me.ExtraRowButton4.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton4.TabIndex = 14
        Me.ExtraRowButton4.Tag = StringDecoder.qj(-98531794)
        Me.ExtraRowButton4.Text = StringDecoder.qj(-98531285)
        Me.ExtraRowButton4.UseVisualStyleBackColor = False
        '
        'ExtraInput9
        '
        Me.ExtraInput9.Location = New System.Drawing.Point(180, 121)
        Me.ExtraInput9.Name = StringDecoder.qj(-98531108)
        Me.ExtraInput9.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput9.TabIndex = 13
        '
        'ExtraInput10
        '
        Me.ExtraInput10.Location = New System.Drawing.Point(38, 121)
        Me.ExtraInput10.Name = StringDecoder.qj(-98531133)
        Me.ExtraInput10.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput10.TabIndex = 12
        '
        'ExtraRowButton5
        '
        Me.ExtraRowButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton5.Location = New System.Drawing.Point(8, 122)
        Me.ExtraRowButton5.Name = StringDecoder.qj(-98531085)
        Me.ExtraRowButton5.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton5.TabIndex = 11
        Me.ExtraRowButton5.Text = StringDecoder.qj(-98531104)
        '
        'ExtraInput11
        '
        Me.ExtraInput11.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput11.Location = New System.Drawing.Point(180, 94)
        Me.ExtraInput11.Name = StringDecoder.qj(-98531095)
        Me.ExtraInput11.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput11.TabIndex = 10
        Me.ExtraInput11.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraInput12
        '
        Me.ExtraInput12.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput12.Location = New System.Drawing.Point(38, 94)
        Me.ExtraInput12.Name = StringDecoder.qj(-98531176)
        Me.ExtraInput12.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput12.TabIndex = 9
        Me.ExtraInput12.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraRowButton6
        '
        Me.ExtraRowButton6.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraRowButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton6.Location = New System.Drawing.Point(8, 93)
        Me.ExtraRowButton6.Name = StringDecoder.qj(-98531192)
        Me.ExtraRowButton6.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton6.TabIndex = 8
        Me.ExtraRowButton6.Tag = StringDecoder.qj(-98531794)
        Me.ExtraRowButton6.Text = StringDecoder.qj(-98531139)
        Me.ExtraRowButton6.UseVisualStyleBackColor = False
        '
        'ExtraInput13
        '
        Me.ExtraInput13.Location = New System.Drawing.Point(180, 63)
        Me.ExtraInput13.Name = StringDecoder.qj(-98531162)
        Me.ExtraInput13.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput13.TabIndex = 6
        '
        'ExtraInput14
        '
        Me.ExtraInput14.Location = New System.Drawing.Point(38, 63)
        Me.ExtraInput14.Name = StringDecoder.qj(-98529451)
        Me.ExtraInput14.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput14.TabIndex = 5
        '
        'ExtraRowButton7
        '
        Me.ExtraRowButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton7.Location = New System.Drawing.Point(8, 64)
        Me.ExtraRowButton7.Name = StringDecoder.qj(-98529467)
        Me.ExtraRowButton7.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton7.TabIndex = 4
        Me.ExtraRowButton7.Text = StringDecoder.qj(-98529462)
        '
        'ExtraInput15
        '
        Me.ExtraInput15.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput15.Location = New System.Drawing.Point(180, 36)
        Me.ExtraInput15.Name = StringDecoder.qj(-98529421)
        Me.ExtraInput15.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput15.TabIndex = 3
        Me.ExtraInput15.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraInput16
        '
        Me.ExtraInput16.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraInput16.Location = New System.Drawing.Point(38, 36)
        Me.ExtraInput16.Name = StringDecoder.qj(-98529438)
        Me.ExtraInput16.Size = New System.Drawing.Size(142, 20)
        Me.ExtraInput16.TabIndex = 2
        Me.ExtraInput16.Tag = StringDecoder.qj(-98531794)
        '
        'ExtraRowButton8
        '
        Me.ExtraRowButton8.BackColor = System.Drawing.Color.SkyBlue
        Me.ExtraRowButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraRowButton8.Location = New System.Drawing.Point(8, 35)
        Me.ExtraRowButton8.Name = StringDecoder.qj(-98529518)
        Me.ExtraRowButton8.Size = New System.Drawing.Size(24, 20)
        Me.ExtraRowButton8.TabIndex = 1
        Me.ExtraRowButton8.Tag = StringDecoder.qj(-98531794)
        Me.ExtraRowButton8.Text = StringDecoder.qj(-98529529)
        Me.ExtraRowButton8.UseVisualStyleBackColor = False
        '
        'ExtraLabel1
        '
        Me.ExtraLabel1.Location = New System.Drawing.Point(8, 18)
        Me.ExtraLabel1.Name = StringDecoder.qj(-98525125)
        Me.ExtraLabel1.Size = New System.Drawing.Size(72, 24)
        Me.ExtraLabel1.TabIndex = 3
        Me.ExtraLabel1.Text = StringDecoder.qj(-98532338)
        '
        'ExtraLabel2
        '
        Me.ExtraLabel2.Location = New System.Drawing.Point(182, 18)
        Me.ExtraLabel2.Name = StringDecoder.qj(-98522349)
        Me.ExtraLabel2.Size = New System.Drawing.Size(122, 24)
        Me.ExtraLabel2.TabIndex = 4
        Me.ExtraLabel2.Text = StringDecoder.qj(-98532296)
        '
        'DialogButton
        '
        Me.DialogButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DialogButton.Location = New System.Drawing.Point(16, 347)
        Me.DialogButton.Name = StringDecoder.qj(-98529528)
        Me.DialogButton.Size = New System.Drawing.Size(62, 21)
        Me.DialogButton.TabIndex = 32
        Me.DialogButton.Text = StringDecoder.qj(-98529500)
        Me.DialogButton.Visible = False
        '
        'StatusLabel1
        '
        Me.StatusLabel1.BackColor = System.Drawing.Color.White
        Me.StatusLabel1.Location = New System.Drawing.Point(703, 191)
        Me.StatusLabel1.Name = StringDecoder.qj(-98529494)
        Me.StatusLabel1.Size = New System.Drawing.Size(216, 16)
        Me.StatusLabel1.TabIndex = 54
        Me.StatusLabel1.Text = StringDecoder.qj(-98529317)
        Me.StatusLabel1.Visible = False
        '
        'StatusLabel2
        '
        Me.StatusLabel2.BackColor = System.Drawing.Color.LemonChiffon
        Me.StatusLabel2.Location = New System.Drawing.Point(703, 165)
        Me.StatusLabel2.Name = StringDecoder.qj(-98529312)
        Me.StatusLabel2.Size = New System.Drawing.Size(216, 16)
        Me.StatusLabel2.TabIndex = 53
        Me.StatusLabel2.Text = StringDecoder.qj(-98529392)
        Me.StatusLabel2.Visible = False
        '
        'ModeButton
        '
        Me.ModeButton.Location = New System.Drawing.Point(156, 339)
        Me.ModeButton.Name = StringDecoder.qj(-98506443)
        Me.ModeButton.Size = New System.Drawing.Size(46, 26)
        Me.ModeButton.TabIndex = 55
        Me.ModeButton.Text = StringDecoder.qj(-98529348)
        Me.ModeButton.UseVisualStyleBackColor = True
        Me.ModeButton.Visible = False
        '
        'CancelAutoButton
        '
        Me.CancelAutoButton.ForeColor = System.Drawing.Color.Red
        Me.CancelAutoButton.Location = New System.Drawing.Point(16, 336)
        Me.CancelAutoButton.Name = StringDecoder.qj(-98529375)
        Me.CancelAutoButton.Size = New System.Drawing.Size(327, 32)
        Me.CancelAutoButton.TabIndex = 56
        Me.CancelAutoButton.Text = StringDecoder.qj(-98529719)
        Me.CancelAutoButton.UseVisualStyleBackColor = True
        Me.CancelAutoButton.Visible = False
        '
        'NoticeLabel
        '
        Me.NoticeLabel.AutoSize = True
        Me.NoticeLabel.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoticeLabel.ForeColor = System.Drawing.Color.Red
        Me.NoticeLabel.Location = New System.Drawing.Point(200, 343)
        Me.NoticeLabel.Name = StringDecoder.qj(-98529767)
        Me.NoticeLabel.Size = New System.Drawing.Size(148, 20)
        Me.NoticeLabel.TabIndex = 57
        Me.NoticeLabel.Text = StringDecoder.qj(-98529742)
        Me.NoticeLabel.Visible = False
        '
        'ImageEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(360, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.NoticeLabel)
        Me.Controls.Add(Me.CancelAutoButton)
        Me.Controls.Add(Me.ModeButton)
        Me.Controls.Add(Me.StatusLabel1)
        Me.Controls.Add(Me.StatusLabel2)
        Me.Controls.Add(Me.DialogButton)
        Me.Controls.Add(Me.ExtraGroup)
        Me.Controls.Add(Me.SideHelpButton)
        Me.Controls.Add(Me.ToolButton1)
        Me.Controls.Add(Me.ExtraButton)
        Me.Controls.Add(Me.EleventhButton)
        Me.Controls.Add(Me.SourcePictureBox)
        Me.Controls.Add(Me.SecondGroup)
        Me.Controls.Add(Me.PreviewPictureBox)
        Me.Controls.Add(Me.InputTextBox)
        Me.Controls.Add(Me.SeventeenthInput)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.SharpnessGroup)
        Me.Controls.Add(Me.ColorGroup)
        Me.Controls.Add(Me.ThirdGroup)
        Me.Controls.Add(Me.FirstGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(StringDecoder.qj(-98521164)), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = StringDecoder.qj(-98529751)
        Me.Text = StringDecoder.qj(-98529574)
        Me.SecondGroup.ResumeLayout(False)
        CType(Me.EditorControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdGroup.ResumeLayout(False)
        Me.PathGroup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.FirstGroup.ResumeLayout(False)
        Me.FirstGroup.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourcePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SharpnessGroup.ResumeLayout(False)
        Me.ContrastGroup.ResumeLayout(False)
        Me.ContrastGroup.PerformLayout()
        CType(Me.SharpnessTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EffectGroup.ResumeLayout(False)
        Me.EffectGroup.PerformLayout()
        CType(Me.ContrastTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageGroup.ResumeLayout(False)
        Me.ImageGroup.PerformLayout()
        CType(Me.BrightnessTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ColorGroup.ResumeLayout(False)
        Me.ExtraGroup.ResumeLayout(False)
        Me.ExtraGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
