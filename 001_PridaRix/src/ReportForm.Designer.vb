<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TotalBox = New System.Windows.Forms.TextBox()
        Me.ValueCaptionMp = New System.Windows.Forms.Label()
        Me.StatusCaption = New System.Windows.Forms.Label()
        Me.RegionCaption = New System.Windows.Forms.Label()
        Me.ClientCaption = New System.Windows.Forms.Label()
        Me.ReferenceCaption = New System.Windows.Forms.Label()
        Me.ContactCaption = New System.Windows.Forms.Label()
        Me.AddressCaption = New System.Windows.Forms.Label()
        Me.PhoneCaption = New System.Windows.Forms.Label()
        Me.ValueCaptionMx = New System.Windows.Forms.Label()
        Me.CreatedCaption = New System.Windows.Forms.Label()
        Me.DateCaption = New System.Windows.Forms.Label()
        Me.TimeCaption = New System.Windows.Forms.Label()
        Me.NameCaption = New System.Windows.Forms.Label()
        Me.CodeCaption = New System.Windows.Forms.Label()
        Me.IdCaption = New System.Windows.Forms.Label()
        Me.TitleCaption = New System.Windows.Forms.Label()
        Me.VersionCaption = New System.Windows.Forms.Label()
        Me.ModifiedCaption = New System.Windows.Forms.Label()
        Me.SubjectCaption = New System.Windows.Forms.Label()
        Me.InputText = New System.Windows.Forms.TextBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ResultText = New System.Windows.Forms.TextBox()
        Me.SenderBox = New System.Windows.Forms.TextBox()
        Me.DateFormatBoxA = New System.Windows.Forms.TextBox()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.ValueBoxNo = New System.Windows.Forms.TextBox()
        Me.ValueBoxNp = New System.Windows.Forms.TextBox()
        Me.CountCaption = New System.Windows.Forms.Label()
        Me.ValueBoxNr = New System.Windows.Forms.TextBox()
        Me.ValueBoxNs = New System.Windows.Forms.TextBox()
        Me.ValueBoxNt = New System.Windows.Forms.TextBox()
        Me.ValueBoxNu = New System.Windows.Forms.TextBox()
        Me.ValueBoxNv = New System.Windows.Forms.TextBox()
        Me.ValueBoxNw = New System.Windows.Forms.TextBox()
        Me.ValueBoxNx = New System.Windows.Forms.TextBox()
        Me.ValueBoxNy = New System.Windows.Forms.TextBox()
        Me.ValueBoxNz = New System.Windows.Forms.TextBox()
        Me.ValueBoxOa = New System.Windows.Forms.TextBox()
        Me.CancelDialogButton = New System.Windows.Forms.Button()
        Me.ValueBoxOc = New System.Windows.Forms.TextBox()
        Me.ValueBoxOd = New System.Windows.Forms.TextBox()
        Me.DateCaption2 = New System.Windows.Forms.Label()
        Me.ValueBoxOf = New System.Windows.Forms.TextBox()
        Me.ValueBoxOg = New System.Windows.Forms.TextBox()
        Me.ValueBoxOh = New System.Windows.Forms.TextBox()
        Me.ValueCaptionOi = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ValueCaptionOk = New System.Windows.Forms.Label()
        Me.ValueBoxOl = New System.Windows.Forms.TextBox()
        Me.ValueBoxOm = New System.Windows.Forms.TextBox()
        Me.ValueCaptionOo = New System.Windows.Forms.Label()
        Me.ValueCaptionOp = New System.Windows.Forms.Label()
        Me.ValueCaptionOq = New System.Windows.Forms.Label()
        Me.ValueCaptionOs = New System.Windows.Forms.Label()
        Me.ValueCaptionOt = New System.Windows.Forms.Label()
        Me.ValueCaptionOu = New System.Windows.Forms.Label()
        Me.ValueCaptionOv = New System.Windows.Forms.Label()
        Me.ValueCaptionOw = New System.Windows.Forms.Label()
        Me.ValueBoxOx = New System.Windows.Forms.TextBox()
        Me.ValueBoxOy = New System.Windows.Forms.TextBox()
        Me.ValueBoxOz = New System.Windows.Forms.TextBox()
        Me.ValueBoxPa = New System.Windows.Forms.TextBox()
        Me.ValueBoxPb = New System.Windows.Forms.TextBox()
        Me.ValueBoxPc = New System.Windows.Forms.TextBox()
        Me.ValueBoxPd = New System.Windows.Forms.TextBox()
        Me.ValueBoxPe = New System.Windows.Forms.TextBox()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.DetailGroup = New System.Windows.Forms.GroupBox()
        Me.FooterCaption = New System.Windows.Forms.Label()
        Me.ValueBoxPu = New System.Windows.Forms.TextBox()
        Me.ValueBoxPs = New System.Windows.Forms.TextBox()
        Me.ValueBoxPn = New System.Windows.Forms.TextBox()
        Me.ValueBoxPo = New System.Windows.Forms.TextBox()
        Me.ValueBoxPp = New System.Windows.Forms.TextBox()
        Me.ValueBoxPq = New System.Windows.Forms.TextBox()
        Me.ValueBoxPr = New System.Windows.Forms.TextBox()
        Me.ValueBoxPi = New System.Windows.Forms.TextBox()
        Me.ValueBoxPh = New System.Windows.Forms.TextBox()
        Me.ValueBoxPj = New System.Windows.Forms.TextBox()
        Me.ValueBoxPk = New System.Windows.Forms.TextBox()
        Me.ValueBoxPl = New System.Windows.Forms.TextBox()
        Me.NoteCaption = New System.Windows.Forms.Label()
        Me.ResultGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.DetailGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TotalBox
        '
        Me.TotalBox.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalBox.Location = New System.Drawing.Point(670, 285)
        Me.TotalBox.Name = StringDecoder.qj(-98525184)
        Me.TotalBox.ReadOnly = True
        Me.TotalBox.Size = New System.Drawing.Size(67, 20)
        Me.TotalBox.TabIndex = 51
        Me.TotalBox.Text = StringDecoder.qj(-98525132)
        '
        'ValueCaptionMp
        '
        Me.ValueCaptionMp.AutoSize = True
        Me.ValueCaptionMp.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionMp.Location = New System.Drawing.Point(531, 289)
        Me.ValueCaptionMp.Name = StringDecoder.qj(-98525125)
        Me.ValueCaptionMp.Size = New System.Drawing.Size(112, 13)
        Me.ValueCaptionMp.TabIndex = 50
        Me.ValueCaptionMp.Text = StringDecoder.qj(-98525144)
        '
        'StatusCaption
        '
        Me.StatusCaption.AutoSize = True
        Me.StatusCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusCaption.Location = New System.Drawing.Point(312, 314)
        Me.StatusCaption.Name = StringDecoder.qj(-98503384)
        Me.StatusCaption.Size = New System.Drawing.Size(120, 13)
        Me.StatusCaption.TabIndex = 49
        Me.StatusCaption.Text = StringDecoder.qj(-98524990)
        '
        'RegionCaption
        '
        Me.RegionCaption.AutoSize = True
        Me.RegionCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegionCaption.Location = New System.Drawing.Point(312, 290)
        Me.RegionCaption.Name = StringDecoder.qj(-98524960)
        Me.RegionCaption.Size = New System.Drawing.Size(76, 13)
        Me.RegionCaption.TabIndex = 48
        Me.RegionCaption.Text = StringDecoder.qj(-98525034)
        '
        'ClientCaption
        '
        Me.ClientCaption.AutoSize = True
        Me.ClientCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientCaption.Location = New System.Drawing.Point(311, 237)
        Me.ClientCaption.Name = StringDecoder.qj(-98525054)
        Me.ClientCaption.Size = New System.Drawing.Size(85, 13)
        Me.ClientCaption.TabIndex = 47
        Me.ClientCaption.Text = StringDecoder.qj(-98525008)
        '
        'ReferenceCaption
        '
        Me.ReferenceCaption.AutoSize = True
        Me.ReferenceCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReferenceCaption.Location = New System.Drawing.Point(311, 211)
        Me.ReferenceCaption.Name = StringDecoder.qj(-98525011)
        Me.ReferenceCaption.Size = New System.Drawing.Size(80, 13)
        Me.ReferenceCaption.TabIndex = 46
        Me.ReferenceCaption.Text = StringDecoder.qj(-98523309)
        '
        'ContactCaption
        '
        Me.ContactCaption.AutoSize = True
        Me.ContactCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactCaption.Location = New System.Drawing.Point(311, 185)
        Me.ContactCaption.Name = StringDecoder.qj(-98523320)
        Me.ContactCaption.Size = New System.Drawing.Size(71, 13)
        Me.ContactCaption.TabIndex = 45
        Me.ContactCaption.Text = StringDecoder.qj(-98523266)
        '
        'AddressCaption
        '
        Me.AddressCaption.AutoSize = True
        Me.AddressCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressCaption.Location = New System.Drawing.Point(311, 160)
        Me.AddressCaption.Name = StringDecoder.qj(-98523287)
        Me.AddressCaption.Size = New System.Drawing.Size(86, 13)
        Me.AddressCaption.TabIndex = 44
        Me.AddressCaption.Text = StringDecoder.qj(-98523361)
        '
        'PhoneCaption
        '
        Me.PhoneCaption.AutoSize = True
        Me.PhoneCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneCaption.Location = New System.Drawing.Point(311, 133)
        Me.PhoneCaption.Name = StringDecoder.qj(-98523339)
        Me.PhoneCaption.Size = New System.Drawing.Size(66, 13)
        Me.PhoneCaption.TabIndex = 43
        Me.PhoneCaption.Text = StringDecoder.qj(-98523333)
        '
        'ValueCaptionMx
        '
        Me.ValueCaptionMx.AutoSize = True
        Me.ValueCaptionMx.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionMx.Location = New System.Drawing.Point(311, 81)
        Me.ValueCaptionMx.Name = StringDecoder.qj(-98523179)
        Me.ValueCaptionMx.Size = New System.Drawing.Size(73, 13)
        Me.ValueCaptionMx.TabIndex = 42
        Me.ValueCaptionMx.Text = StringDecoder.qj(-98523173)
        '
        'CreatedCaption
        '
        Me.CreatedCaption.AutoSize = True
        Me.CreatedCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreatedCaption.Location = New System.Drawing.Point(311, 107)
        Me.CreatedCaption.Name = StringDecoder.qj(-98523146)
        Me.CreatedCaption.Size = New System.Drawing.Size(62, 13)
        Me.CreatedCaption.TabIndex = 41
        Me.CreatedCaption.Text = StringDecoder.qj(-98523164)
        '
        'DateCaption
        '
        Me.DateCaption.AutoSize = True
        Me.DateCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCaption.Location = New System.Drawing.Point(311, 29)
        Me.DateCaption.Name = StringDecoder.qj(-98523243)
        Me.DateCaption.Size = New System.Drawing.Size(66, 13)
        Me.DateCaption.TabIndex = 40
        Me.DateCaption.Text = StringDecoder.qj(-98523237)
        '
        'TimeCaption
        '
        Me.TimeCaption.AutoSize = True
        Me.TimeCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeCaption.Location = New System.Drawing.Point(311, 55)
        Me.TimeCaption.Name = StringDecoder.qj(-98523211)
        Me.TimeCaption.Size = New System.Drawing.Size(65, 13)
        Me.TimeCaption.TabIndex = 39
        Me.TimeCaption.Text = StringDecoder.qj(-98523205)
        '
        'NameCaption
        '
        Me.NameCaption.AutoSize = True
        Me.NameCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameCaption.Location = New System.Drawing.Point(8, 233)
        Me.NameCaption.Name = StringDecoder.qj(-98523563)
        Me.NameCaption.Size = New System.Drawing.Size(49, 13)
        Me.NameCaption.TabIndex = 38
        Me.NameCaption.Text = StringDecoder.qj(-98523557)
        '
        'CodeCaption
        '
        Me.CodeCaption.AutoSize = True
        Me.CodeCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeCaption.Location = New System.Drawing.Point(8, 207)
        Me.CodeCaption.Name = StringDecoder.qj(-98523574)
        Me.CodeCaption.Size = New System.Drawing.Size(49, 13)
        Me.CodeCaption.TabIndex = 37
        Me.CodeCaption.Text = StringDecoder.qj(-98523528)
        '
        'IdCaption
        '
        Me.IdCaption.AutoSize = True
        Me.IdCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdCaption.Location = New System.Drawing.Point(8, 181)
        Me.IdCaption.Name = StringDecoder.qj(-98523537)
        Me.IdCaption.Size = New System.Drawing.Size(73, 13)
        Me.IdCaption.TabIndex = 36
        Me.IdCaption.Text = StringDecoder.qj(-98523619)
        '
        'TitleCaption
        '
        Me.TitleCaption.AutoSize = True
        Me.TitleCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleCaption.Location = New System.Drawing.Point(8, 155)
        Me.TitleCaption.Name = StringDecoder.qj(-98523633)
        Me.TitleCaption.Size = New System.Drawing.Size(121, 13)
        Me.TitleCaption.TabIndex = 35
        Me.TitleCaption.Text = StringDecoder.qj(-98523587)
        '
        'VersionCaption
        '
        Me.VersionCaption.AutoSize = True
        Me.VersionCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionCaption.Location = New System.Drawing.Point(8, 79)
        Me.VersionCaption.Name = StringDecoder.qj(-98523440)
        Me.VersionCaption.Size = New System.Drawing.Size(94, 13)
        Me.VersionCaption.TabIndex = 34
        Me.VersionCaption.Text = StringDecoder.qj(-98523450)
        '
        'ModifiedCaption
        '
        Me.ModifiedCaption.AutoSize = True
        Me.ModifiedCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifiedCaption.Location = New System.Drawing.Point(8, 104)
        Me.ModifiedCaption.Name = StringDecoder.qj(-98523395)
        Me.ModifiedCaption.Size = New System.Drawing.Size(103, 13)
        Me.ModifiedCaption.TabIndex = 33
        Me.ModifiedCaption.Text = StringDecoder.qj(-98523421)
        '
        'SubjectCaption
        '
        Me.SubjectCaption.AutoSize = True
        Me.SubjectCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectCaption.Location = New System.Drawing.Point(8, 31)
        Me.SubjectCaption.Name = StringDecoder.qj(-98523516)
        Me.SubjectCaption.Size = New System.Drawing.Size(88, 13)
        Me.SubjectCaption.TabIndex = 32
        Me.SubjectCaption.Text = StringDecoder.qj(-98523510)
        '
        'InputText
        '
        Me.InputText.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputText.Location = New System.Drawing.Point(6, 19)
        Me.InputText.Multiline = True
        Me.InputText.Name = StringDecoder.qj(-98523481)
        Me.InputText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.InputText.Size = New System.Drawing.Size(734, 51)
        Me.InputText.TabIndex = 6
        '
        'ResultGroup
        '
        Me.ResultGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ResultGroup.Controls.Add(Me.ResultText)
        Me.ResultGroup.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultGroup.Location = New System.Drawing.Point(12, 94)
        Me.ResultGroup.Name = StringDecoder.qj(-98523823)
        Me.ResultGroup.Size = New System.Drawing.Size(746, 78)
        Me.ResultGroup.TabIndex = 88
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = StringDecoder.qj(-98523839)
        '
        'ResultText
        '
        Me.ResultText.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultText.Location = New System.Drawing.Point(6, 19)
        Me.ResultText.Multiline = True
        Me.ResultText.Name = StringDecoder.qj(-98523785)
        Me.ResultText.ReadOnly = True
        Me.ResultText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ResultText.Size = New System.Drawing.Size(734, 53)
        Me.ResultText.TabIndex = 6
        '
        'SenderBox
        '
        Me.SenderBox.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SenderBox.Location = New System.Drawing.Point(438, 311)
        Me.SenderBox.Name = StringDecoder.qj(-98523807)
        Me.SenderBox.ReadOnly = True
        Me.SenderBox.Size = New System.Drawing.Size(122, 20)
        Me.SenderBox.TabIndex = 26
        '
        'DateFormatBoxA
        '
        Me.DateFormatBoxA.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateFormatBoxA.Location = New System.Drawing.Point(424, 286)
        Me.DateFormatBoxA.Name = StringDecoder.qj(-98523883)
        Me.DateFormatBoxA.ReadOnly = True
        Me.DateFormatBoxA.Size = New System.Drawing.Size(67, 20)
        Me.DateFormatBoxA.TabIndex = 25
        Me.DateFormatBoxA.Text = StringDecoder.qj(-98523880)
        '
        'AmountBox
        '
        Me.AmountBox.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountBox.Location = New System.Drawing.Point(171, 230)
        Me.AmountBox.Name = StringDecoder.qj(-98523889)
        Me.AmountBox.ReadOnly = True
        Me.AmountBox.Size = New System.Drawing.Size(122, 20)
        Me.AmountBox.TabIndex = 24
        Me.AmountBox.Text = StringDecoder.qj(-98523854)
        '
        'ValueBoxNo
        '
        Me.ValueBoxNo.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNo.Location = New System.Drawing.Point(171, 205)
        Me.ValueBoxNo.Name = StringDecoder.qj(-98523867)
        Me.ValueBoxNo.ReadOnly = True
        Me.ValueBoxNo.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNo.TabIndex = 23
        Me.ValueBoxNo.Text = StringDecoder.qj(-98523864)
        '
        'ValueBoxNp
        '
        Me.ValueBoxNp.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNp.Location = New System.Drawing.Point(171, 178)
        Me.ValueBoxNp.Name = StringDecoder.qj(-98523694)
        Me.ValueBoxNp.ReadOnly = True
        Me.ValueBoxNp.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNp.TabIndex = 22
        Me.ValueBoxNp.Text = StringDecoder.qj(-98523707)
        '
        'CountCaption
        '
        Me.CountCaption.AutoSize = True
        Me.CountCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountCaption.Location = New System.Drawing.Point(8, 56)
        Me.CountCaption.Name = StringDecoder.qj(-98523697)
        Me.CountCaption.Size = New System.Drawing.Size(97, 13)
        Me.CountCaption.TabIndex = 18
        Me.CountCaption.Text = StringDecoder.qj(-98523651)
        '
        'ValueBoxNr
        '
        Me.ValueBoxNr.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNr.Location = New System.Drawing.Point(171, 153)
        Me.ValueBoxNr.Name = StringDecoder.qj(-98523756)
        Me.ValueBoxNr.ReadOnly = True
        Me.ValueBoxNr.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNr.TabIndex = 16
        Me.ValueBoxNr.Text = StringDecoder.qj(-98505477)
        '
        'ValueBoxNs
        '
        Me.ValueBoxNs.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNs.Location = New System.Drawing.Point(171, 100)
        Me.ValueBoxNs.Name = StringDecoder.qj(-98523745)
        Me.ValueBoxNs.ReadOnly = True
        Me.ValueBoxNs.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNs.TabIndex = 15
        Me.ValueBoxNs.Text = StringDecoder.qj(-98505477)
        '
        'ValueBoxNt
        '
        Me.ValueBoxNt.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNt.Location = New System.Drawing.Point(171, 74)
        Me.ValueBoxNt.Name = StringDecoder.qj(-98523774)
        Me.ValueBoxNt.ReadOnly = True
        Me.ValueBoxNt.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNt.TabIndex = 14
        Me.ValueBoxNt.Text = StringDecoder.qj(-98523723)
        '
        'ValueBoxNu
        '
        Me.ValueBoxNu.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNu.Location = New System.Drawing.Point(171, 52)
        Me.ValueBoxNu.Name = StringDecoder.qj(-98523738)
        Me.ValueBoxNu.ReadOnly = True
        Me.ValueBoxNu.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNu.TabIndex = 13
        Me.ValueBoxNu.Text = StringDecoder.qj(-98523735)
        '
        'ValueBoxNv
        '
        Me.ValueBoxNv.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNv.Location = New System.Drawing.Point(171, 27)
        Me.ValueBoxNv.Name = StringDecoder.qj(-98524072)
        Me.ValueBoxNv.ReadOnly = True
        Me.ValueBoxNv.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxNv.TabIndex = 12
        Me.ValueBoxNv.Text = StringDecoder.qj(-98524093)
        '
        'ValueBoxNw
        '
        Me.ValueBoxNw.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNw.Location = New System.Drawing.Point(424, 52)
        Me.ValueBoxNw.Name = StringDecoder.qj(-98524036)
        Me.ValueBoxNw.ReadOnly = True
        Me.ValueBoxNw.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxNw.TabIndex = 52
        '
        'ValueBoxNx
        '
        Me.ValueBoxNx.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNx.Location = New System.Drawing.Point(669, 155)
        Me.ValueBoxNx.Name = StringDecoder.qj(-98524064)
        Me.ValueBoxNx.ReadOnly = True
        Me.ValueBoxNx.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxNx.TabIndex = 75
        '
        'ValueBoxNy
        '
        Me.ValueBoxNy.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNy.Location = New System.Drawing.Point(669, 131)
        Me.ValueBoxNy.Name = StringDecoder.qj(-98524140)
        Me.ValueBoxNy.ReadOnly = True
        Me.ValueBoxNy.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxNy.TabIndex = 74
        '
        'ValueBoxNz
        '
        Me.ValueBoxNz.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxNz.Location = New System.Drawing.Point(669, 103)
        Me.ValueBoxNz.Name = StringDecoder.qj(-98524136)
        Me.ValueBoxNz.ReadOnly = True
        Me.ValueBoxNz.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxNz.TabIndex = 73
        '
        'ValueBoxOa
        '
        Me.ValueBoxOa.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOa.Location = New System.Drawing.Point(669, 78)
        Me.ValueBoxOa.Name = StringDecoder.qj(-98524148)
        Me.ValueBoxOa.ReadOnly = True
        Me.ValueBoxOa.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOa.TabIndex = 72
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelDialogButton.Location = New System.Drawing.Point(12, 522)
        Me.CancelDialogButton.Name = StringDecoder.qj(-98524112)
        Me.CancelDialogButton.Size = New System.Drawing.Size(121, 33)
        Me.CancelDialogButton.TabIndex = 84
        Me.CancelDialogButton.Text = StringDecoder.qj(-98524122)
        Me.CancelDialogButton.UseVisualStyleBackColor = True
        '
        'ValueBoxOc
        '
        Me.ValueBoxOc.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOc.Location = New System.Drawing.Point(669, 48)
        Me.ValueBoxOc.Name = StringDecoder.qj(-98524117)
        Me.ValueBoxOc.ReadOnly = True
        Me.ValueBoxOc.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOc.TabIndex = 71
        '
        'ValueBoxOd
        '
        Me.ValueBoxOd.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOd.Location = New System.Drawing.Point(669, 23)
        Me.ValueBoxOd.Name = StringDecoder.qj(-98523937)
        Me.ValueBoxOd.ReadOnly = True
        Me.ValueBoxOd.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOd.TabIndex = 70
        '
        'DateCaption2
        '
        Me.DateCaption2.AutoSize = True
        Me.DateCaption2.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCaption2.Location = New System.Drawing.Point(529, 237)
        Me.DateCaption2.Name = StringDecoder.qj(-98503297)
        Me.DateCaption2.Size = New System.Drawing.Size(102, 13)
        Me.DateCaption2.TabIndex = 69
        Me.DateCaption2.Text = StringDecoder.qj(-98523965)
        '
        'ValueBoxOf
        '
        Me.ValueBoxOf.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOf.Location = New System.Drawing.Point(669, 183)
        Me.ValueBoxOf.Name = StringDecoder.qj(-98523909)
        Me.ValueBoxOf.ReadOnly = True
        Me.ValueBoxOf.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOf.TabIndex = 76
        '
        'ValueBoxOg
        '
        Me.ValueBoxOg.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOg.Location = New System.Drawing.Point(669, 258)
        Me.ValueBoxOg.Name = StringDecoder.qj(-98523921)
        Me.ValueBoxOg.ReadOnly = True
        Me.ValueBoxOg.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOg.TabIndex = 82
        '
        'ValueBoxOh
        '
        Me.ValueBoxOh.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOh.Location = New System.Drawing.Point(424, 23)
        Me.ValueBoxOh.Name = StringDecoder.qj(-98524013)
        Me.ValueBoxOh.ReadOnly = True
        Me.ValueBoxOh.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOh.TabIndex = 81
        '
        'ValueCaptionOi
        '
        Me.ValueCaptionOi.AutoSize = True
        Me.ValueCaptionOi.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOi.Location = New System.Drawing.Point(531, 263)
        Me.ValueCaptionOi.Name = StringDecoder.qj(-98524025)
        Me.ValueCaptionOi.Size = New System.Drawing.Size(95, 13)
        Me.ValueCaptionOi.TabIndex = 80
        Me.ValueCaptionOi.Text = StringDecoder.qj(-98523979)
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(639, 522)
        Me.OkButton.Name = StringDecoder.qj(-98523997)
        Me.OkButton.Size = New System.Drawing.Size(121, 33)
        Me.OkButton.TabIndex = 83
        Me.OkButton.Text = StringDecoder.qj(-98522287)
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ValueCaptionOk
        '
        Me.ValueCaptionOk.AutoSize = True
        Me.ValueCaptionOk.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOk.Location = New System.Drawing.Point(312, 263)
        Me.ValueCaptionOk.Name = StringDecoder.qj(-98522278)
        Me.ValueCaptionOk.Size = New System.Drawing.Size(78, 13)
        Me.ValueCaptionOk.TabIndex = 79
        Me.ValueCaptionOk.Text = StringDecoder.qj(-98522296)
        '
        'ValueBoxOl
        '
        Me.ValueBoxOl.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOl.Location = New System.Drawing.Point(669, 232)
        Me.ValueBoxOl.Name = StringDecoder.qj(-98522245)
        Me.ValueBoxOl.ReadOnly = True
        Me.ValueBoxOl.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOl.TabIndex = 78
        '
        'ValueBoxOm
        '
        Me.ValueBoxOm.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOm.Location = New System.Drawing.Point(669, 208)
        Me.ValueBoxOm.Name = StringDecoder.qj(-98522257)
        Me.ValueBoxOm.ReadOnly = True
        Me.ValueBoxOm.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOm.TabIndex = 77
        '
        'ValueCaptionOo
        '
        Me.ValueCaptionOo.AutoSize = True
        Me.ValueCaptionOo.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOo.Location = New System.Drawing.Point(529, 211)
        Me.ValueCaptionOo.Name = StringDecoder.qj(-98522349)
        Me.ValueCaptionOo.Size = New System.Drawing.Size(97, 13)
        Me.ValueCaptionOo.TabIndex = 68
        Me.ValueCaptionOo.Text = StringDecoder.qj(-98522368)
        '
        'ValueCaptionOp
        '
        Me.ValueCaptionOp.AutoSize = True
        Me.ValueCaptionOp.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOp.Location = New System.Drawing.Point(529, 185)
        Me.ValueCaptionOp.Name = StringDecoder.qj(-98522312)
        Me.ValueCaptionOp.Size = New System.Drawing.Size(88, 13)
        Me.ValueCaptionOp.TabIndex = 67
        Me.ValueCaptionOp.Text = StringDecoder.qj(-98522323)
        '
        'ValueCaptionOq
        '
        Me.ValueCaptionOq.AutoSize = True
        Me.ValueCaptionOq.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOq.Location = New System.Drawing.Point(529, 158)
        Me.ValueCaptionOq.Name = StringDecoder.qj(-98522149)
        Me.ValueCaptionOq.Size = New System.Drawing.Size(103, 13)
        Me.ValueCaptionOq.TabIndex = 66
        Me.ValueCaptionOq.Text = StringDecoder.qj(-98522168)
        '
        'ValueCaptionOs
        '
        Me.ValueCaptionOs.AutoSize = True
        Me.ValueCaptionOs.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOs.Location = New System.Drawing.Point(529, 134)
        Me.ValueCaptionOs.Name = StringDecoder.qj(-98522143)
        Me.ValueCaptionOs.Size = New System.Drawing.Size(83, 13)
        Me.ValueCaptionOs.TabIndex = 65
        Me.ValueCaptionOs.Text = StringDecoder.qj(-98522218)
        '
        'ValueCaptionOt
        '
        Me.ValueCaptionOt.AutoSize = True
        Me.ValueCaptionOt.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOt.Location = New System.Drawing.Point(529, 81)
        Me.ValueCaptionOt.Name = StringDecoder.qj(-98522237)
        Me.ValueCaptionOt.Size = New System.Drawing.Size(90, 13)
        Me.ValueCaptionOt.TabIndex = 64
        Me.ValueCaptionOt.Text = StringDecoder.qj(-98522192)
        '
        'ValueCaptionOu
        '
        Me.ValueCaptionOu.AutoSize = True
        Me.ValueCaptionOu.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOu.Location = New System.Drawing.Point(529, 107)
        Me.ValueCaptionOu.Name = StringDecoder.qj(-98522194)
        Me.ValueCaptionOu.Size = New System.Drawing.Size(79, 13)
        Me.ValueCaptionOu.TabIndex = 63
        Me.ValueCaptionOu.Text = StringDecoder.qj(-98522532)
        '
        'ValueCaptionOv
        '
        Me.ValueCaptionOv.AutoSize = True
        Me.ValueCaptionOv.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOv.Location = New System.Drawing.Point(529, 29)
        Me.ValueCaptionOv.Name = StringDecoder.qj(-98522552)
        Me.ValueCaptionOv.Size = New System.Drawing.Size(83, 13)
        Me.ValueCaptionOv.TabIndex = 62
        Me.ValueCaptionOv.Text = StringDecoder.qj(-98522498)
        '
        'ValueCaptionOw
        '
        Me.ValueCaptionOw.AutoSize = True
        Me.ValueCaptionOw.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueCaptionOw.Location = New System.Drawing.Point(529, 55)
        Me.ValueCaptionOw.Name = StringDecoder.qj(-98522517)
        Me.ValueCaptionOw.Size = New System.Drawing.Size(82, 13)
        Me.ValueCaptionOw.TabIndex = 61
        Me.ValueCaptionOw.Text = StringDecoder.qj(-98522599)
        '
        'ValueBoxOx
        '
        Me.ValueBoxOx.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOx.Location = New System.Drawing.Point(424, 259)
        Me.ValueBoxOx.Name = StringDecoder.qj(-98522570)
        Me.ValueBoxOx.ReadOnly = True
        Me.ValueBoxOx.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOx.TabIndex = 60
        '
        'ValueBoxOy
        '
        Me.ValueBoxOy.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOy.Location = New System.Drawing.Point(424, 237)
        Me.ValueBoxOy.Name = StringDecoder.qj(-98522566)
        Me.ValueBoxOy.ReadOnly = True
        Me.ValueBoxOy.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOy.TabIndex = 59
        '
        'ValueBoxOz
        '
        Me.ValueBoxOz.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxOz.Location = New System.Drawing.Point(424, 212)
        Me.ValueBoxOz.Name = StringDecoder.qj(-98522578)
        Me.ValueBoxOz.ReadOnly = True
        Me.ValueBoxOz.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxOz.TabIndex = 58
        '
        'ValueBoxPa
        '
        Me.ValueBoxPa.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPa.Location = New System.Drawing.Point(424, 185)
        Me.ValueBoxPa.Name = StringDecoder.qj(-98522414)
        Me.ValueBoxPa.ReadOnly = True
        Me.ValueBoxPa.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxPa.TabIndex = 57
        '
        'ValueBoxPb
        '
        Me.ValueBoxPb.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPb.Location = New System.Drawing.Point(424, 156)
        Me.ValueBoxPb.Name = StringDecoder.qj(-98522426)
        Me.ValueBoxPb.ReadOnly = True
        Me.ValueBoxPb.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxPb.TabIndex = 56
        '
        'ValueBoxPc
        '
        Me.ValueBoxPc.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPc.Location = New System.Drawing.Point(424, 132)
        Me.ValueBoxPc.Name = StringDecoder.qj(-98522422)
        Me.ValueBoxPc.ReadOnly = True
        Me.ValueBoxPc.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxPc.TabIndex = 55
        '
        'ValueBoxPd
        '
        Me.ValueBoxPd.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPd.Location = New System.Drawing.Point(424, 107)
        Me.ValueBoxPd.Name = StringDecoder.qj(-98522370)
        Me.ValueBoxPd.ReadOnly = True
        Me.ValueBoxPd.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxPd.TabIndex = 54
        '
        'ValueBoxPe
        '
        Me.ValueBoxPe.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPe.Location = New System.Drawing.Point(424, 77)
        Me.ValueBoxPe.Name = StringDecoder.qj(-98522398)
        Me.ValueBoxPe.ReadOnly = True
        Me.ValueBoxPe.Size = New System.Drawing.Size(67, 20)
        Me.ValueBoxPe.TabIndex = 53
        '
        'MainGroup
        '
        Me.MainGroup.Controls.Add(Me.InputText)
        Me.MainGroup.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainGroup.Location = New System.Drawing.Point(12, 12)
        Me.MainGroup.Name = StringDecoder.qj(-98522474)
        Me.MainGroup.Size = New System.Drawing.Size(746, 76)
        Me.MainGroup.TabIndex = 86
        Me.MainGroup.TabStop = False
        Me.MainGroup.Text = StringDecoder.qj(-98522490)
        '
        'DetailGroup
        '
        Me.DetailGroup.BackColor = System.Drawing.SystemColors.Control
        Me.DetailGroup.Controls.Add(Me.SubjectCaption)
        Me.DetailGroup.Controls.Add(Me.TotalBox)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionMp)
        Me.DetailGroup.Controls.Add(Me.FooterCaption)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNv)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPu)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPs)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPn)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPo)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPp)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPq)
        Me.DetailGroup.Controls.Add(Me.SenderBox)
        Me.DetailGroup.Controls.Add(Me.StatusCaption)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPr)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPi)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPh)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPj)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPk)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPl)
        Me.DetailGroup.Controls.Add(Me.NoteCaption)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOg)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOh)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOi)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOk)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOl)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOm)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOf)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNx)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNy)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNz)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOa)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOc)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOd)
        Me.DetailGroup.Controls.Add(Me.DateCaption2)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOo)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOp)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOq)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOs)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOt)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOu)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOv)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionOw)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOx)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOy)
        Me.DetailGroup.Controls.Add(Me.ValueBoxOz)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPa)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPb)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPc)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPd)
        Me.DetailGroup.Controls.Add(Me.ValueBoxPe)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNw)
        Me.DetailGroup.Controls.Add(Me.RegionCaption)
        Me.DetailGroup.Controls.Add(Me.ClientCaption)
        Me.DetailGroup.Controls.Add(Me.ReferenceCaption)
        Me.DetailGroup.Controls.Add(Me.ContactCaption)
        Me.DetailGroup.Controls.Add(Me.AddressCaption)
        Me.DetailGroup.Controls.Add(Me.PhoneCaption)
        Me.DetailGroup.Controls.Add(Me.ValueCaptionMx)
        Me.DetailGroup.Controls.Add(Me.CreatedCaption)
        Me.DetailGroup.Controls.Add(Me.DateCaption)
        Me.DetailGroup.Controls.Add(Me.TimeCaption)
        Me.DetailGroup.Controls.Add(Me.NameCaption)
        Me.DetailGroup.Controls.Add(Me.CodeCaption)
        Me.DetailGroup.Controls.Add(Me.IdCaption)
        Me.DetailGroup.Controls.Add(Me.TitleCaption)
        Me.DetailGroup.Controls.Add(Me.VersionCaption)
        Me.DetailGroup.Controls.Add(Me.ModifiedCaption)
        Me.DetailGroup.Controls.Add(Me.DateFormatBoxA)
        Me.DetailGroup.Controls.Add(Me.AmountBox)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNo)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNp)
        Me.DetailGroup.Controls.Add(Me.CountCaption)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNr)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNs)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNt)
        Me.DetailGroup.Controls.Add(Me.ValueBoxNu)
        Me.DetailGroup.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailGroup.Location = New System.Drawing.Point(12, 178)
        Me.DetailGroup.Name = StringDecoder.qj(-98522445)
        Me.DetailGroup.Size = New System.Drawing.Size(746, 338)
        Me.DetailGroup.TabIndex = 85
        Me.DetailGroup.TabStop = False
        Me.DetailGroup.Text = StringDecoder.qj(-98522461)
        '
        'FooterCaption
        '
        Me.FooterCaption.AutoSize = True
        Me.FooterCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterCaption.Location = New System.Drawing.Point(8, 128)
        Me.FooterCaption.Name = StringDecoder.qj(-98522803)
        Me.FooterCaption.Size = New System.Drawing.Size(110, 13)
        Me.FooterCaption.TabIndex = 97
        Me.FooterCaption.Text = StringDecoder.qj(-98522766)
        '
        'ValueBoxPu
        '
        Me.ValueBoxPu.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPu.Location = New System.Drawing.Point(171, 126)
        Me.ValueBoxPu.Name = StringDecoder.qj(-98522773)
        Me.ValueBoxPu.ReadOnly = True
        Me.ValueBoxPu.Size = New System.Drawing.Size(122, 20)
        Me.ValueBoxPu.TabIndex = 96
        Me.ValueBoxPu.Text = StringDecoder.qj(-98522853)
        '
        'ValueBoxPs
        '
        Me.ValueBoxPs.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPs.Location = New System.Drawing.Point(13, 284)
        Me.ValueBoxPs.Name = StringDecoder.qj(-98522826)
        Me.ValueBoxPs.ReadOnly = True
        Me.ValueBoxPs.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPs.TabIndex = 95
        '
        'ValueBoxPn
        '
        Me.ValueBoxPn.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPn.Location = New System.Drawing.Point(247, 284)
        Me.ValueBoxPn.Name = StringDecoder.qj(-98522842)
        Me.ValueBoxPn.ReadOnly = True
        Me.ValueBoxPn.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPn.TabIndex = 94
        Me.ValueBoxPn.Text = StringDecoder.qj(-98522667)
        '
        'ValueBoxPo
        '
        Me.ValueBoxPo.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPo.Location = New System.Drawing.Point(221, 284)
        Me.ValueBoxPo.Name = StringDecoder.qj(-98522659)
        Me.ValueBoxPo.ReadOnly = True
        Me.ValueBoxPo.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPo.TabIndex = 93
        Me.ValueBoxPo.Text = StringDecoder.qj(-98522676)
        '
        'ValueBoxPp
        '
        Me.ValueBoxPp.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPp.Location = New System.Drawing.Point(195, 284)
        Me.ValueBoxPp.Name = StringDecoder.qj(-98522636)
        Me.ValueBoxPp.ReadOnly = True
        Me.ValueBoxPp.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPp.TabIndex = 92
        Me.ValueBoxPp.Text = StringDecoder.qj(-98522629)
        '
        'ValueBoxPq
        '
        Me.ValueBoxPq.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPq.Location = New System.Drawing.Point(169, 284)
        Me.ValueBoxPq.Name = StringDecoder.qj(-98522653)
        Me.ValueBoxPq.ReadOnly = True
        Me.ValueBoxPq.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPq.TabIndex = 91
        Me.ValueBoxPq.Text = StringDecoder.qj(-98522734)
        '
        'ValueBoxPr
        '
        Me.ValueBoxPr.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPr.Location = New System.Drawing.Point(143, 284)
        Me.ValueBoxPr.Name = StringDecoder.qj(-98522726)
        Me.ValueBoxPr.ReadOnly = True
        Me.ValueBoxPr.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPr.TabIndex = 90
        Me.ValueBoxPr.Text = StringDecoder.qj(-98522742)
        '
        'ValueBoxPi
        '
        Me.ValueBoxPi.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPi.Location = New System.Drawing.Point(273, 284)
        Me.ValueBoxPi.Name = StringDecoder.qj(-98522702)
        Me.ValueBoxPi.ReadOnly = True
        Me.ValueBoxPi.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPi.TabIndex = 88
        Me.ValueBoxPi.Text = StringDecoder.qj(-98522719)
        '
        'ValueBoxPh
        '
        Me.ValueBoxPh.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPh.Location = New System.Drawing.Point(117, 284)
        Me.ValueBoxPh.Name = StringDecoder.qj(-98522711)
        Me.ValueBoxPh.ReadOnly = True
        Me.ValueBoxPh.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPh.TabIndex = 89
        Me.ValueBoxPh.Text = StringDecoder.qj(-98523048)
        '
        'ValueBoxPj
        '
        Me.ValueBoxPj.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPj.Location = New System.Drawing.Point(91, 284)
        Me.ValueBoxPj.Name = StringDecoder.qj(-98523072)
        Me.ValueBoxPj.ReadOnly = True
        Me.ValueBoxPj.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPj.TabIndex = 87
        Me.ValueBoxPj.Text = StringDecoder.qj(-98522676)
        '
        'ValueBoxPk
        '
        Me.ValueBoxPk.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPk.Location = New System.Drawing.Point(65, 284)
        Me.ValueBoxPk.Name = StringDecoder.qj(-98523017)
        Me.ValueBoxPk.ReadOnly = True
        Me.ValueBoxPk.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPk.TabIndex = 86
        Me.ValueBoxPk.Text = StringDecoder.qj(-98522676)
        '
        'ValueBoxPl
        '
        Me.ValueBoxPl.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueBoxPl.Location = New System.Drawing.Point(39, 284)
        Me.ValueBoxPl.Name = StringDecoder.qj(-98523034)
        Me.ValueBoxPl.ReadOnly = True
        Me.ValueBoxPl.Size = New System.Drawing.Size(20, 20)
        Me.ValueBoxPl.TabIndex = 85
        Me.ValueBoxPl.Text = StringDecoder.qj(-98522676)
        '
        'NoteCaption
        '
        Me.NoteCaption.AutoSize = True
        Me.NoteCaption.Font = New System.Drawing.Font(StringDecoder.qj(-98506478), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteCaption.Location = New System.Drawing.Point(10, 261)
        Me.NoteCaption.Name = StringDecoder.qj(-98523115)
        Me.NoteCaption.Size = New System.Drawing.Size(193, 13)
        Me.NoteCaption.TabIndex = 84
        Me.NoteCaption.Text = StringDecoder.qj(-98523109)
        '
        'ReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(772, 559)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.MainGroup)
        Me.Controls.Add(Me.DetailGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringDecoder.qj(-98523092)
        Me.Text = StringDecoder.qj(-98522944)
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        Me.MainGroup.ResumeLayout(False)
        Me.MainGroup.PerformLayout()
        Me.DetailGroup.ResumeLayout(False)
        Me.DetailGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TotalBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueCaptionMp As System.Windows.Forms.Label
    Friend WithEvents StatusCaption As System.Windows.Forms.Label
    Friend WithEvents RegionCaption As System.Windows.Forms.Label
    Friend WithEvents ClientCaption As System.Windows.Forms.Label
    Friend WithEvents ReferenceCaption As System.Windows.Forms.Label
    Friend WithEvents ContactCaption As System.Windows.Forms.Label
    Friend WithEvents AddressCaption As System.Windows.Forms.Label
    Friend WithEvents PhoneCaption As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionMx As System.Windows.Forms.Label
    Friend WithEvents CreatedCaption As System.Windows.Forms.Label
    Friend WithEvents DateCaption As System.Windows.Forms.Label
    Friend WithEvents TimeCaption As System.Windows.Forms.Label
    Friend WithEvents NameCaption As System.Windows.Forms.Label
    Friend WithEvents CodeCaption As System.Windows.Forms.Label
    Friend WithEvents IdCaption As System.Windows.Forms.Label
    Friend WithEvents TitleCaption As System.Windows.Forms.Label
    Friend WithEvents VersionCaption As System.Windows.Forms.Label
    Friend WithEvents ModifiedCaption As System.Windows.Forms.Label
    Friend WithEvents SubjectCaption As System.Windows.Forms.Label
    Friend WithEvents InputText As System.Windows.Forms.TextBox
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultText As System.Windows.Forms.TextBox
    Friend WithEvents SenderBox As System.Windows.Forms.TextBox
    Friend WithEvents DateFormatBoxA As System.Windows.Forms.TextBox
    Friend WithEvents AmountBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNo As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNp As System.Windows.Forms.TextBox
    Friend WithEvents CountCaption As System.Windows.Forms.Label
    Friend WithEvents ValueBoxNr As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNs As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNt As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNu As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNv As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNw As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNx As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNy As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxNz As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOa As System.Windows.Forms.TextBox
    Friend WithEvents CancelDialogButton As System.Windows.Forms.Button
    Friend WithEvents ValueBoxOc As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOd As System.Windows.Forms.TextBox
    Friend WithEvents DateCaption2 As System.Windows.Forms.Label
    Friend WithEvents ValueBoxOf As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOg As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOh As System.Windows.Forms.TextBox
    Friend WithEvents ValueCaptionOi As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ValueCaptionOk As System.Windows.Forms.Label
    Friend WithEvents ValueBoxOl As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOm As System.Windows.Forms.TextBox
    Friend WithEvents ValueCaptionOo As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOp As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOq As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOs As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOt As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOu As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOv As System.Windows.Forms.Label
    Friend WithEvents ValueCaptionOw As System.Windows.Forms.Label
    Friend WithEvents ValueBoxOx As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOy As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxOz As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPa As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPb As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPc As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPd As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPe As System.Windows.Forms.TextBox
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ValueBoxPh As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPi As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPj As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPk As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPl As System.Windows.Forms.TextBox
    Friend WithEvents NoteCaption As System.Windows.Forms.Label
    Friend WithEvents ValueBoxPn As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPo As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPp As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPq As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPr As System.Windows.Forms.TextBox
    Friend WithEvents ValueBoxPs As System.Windows.Forms.TextBox
    Friend WithEvents FooterCaption As System.Windows.Forms.Label
    Friend WithEvents ValueBoxPu As System.Windows.Forms.TextBox
End Class
