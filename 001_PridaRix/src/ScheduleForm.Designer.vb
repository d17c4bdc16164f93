<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScheduleForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DayHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents GridPicture As System.Windows.Forms.PictureBox
    Friend WithEvents HourLabel23 As System.Windows.Forms.Label
    Friend WithEvents HourLabel22 As System.Windows.Forms.Label
    Friend WithEvents HourLabel21 As System.Windows.Forms.Label
    Friend WithEvents HourLabel20 As System.Windows.Forms.Label
    Friend WithEvents HourLabel19 As System.Windows.Forms.Label
    Friend WithEvents HourLabel18 As System.Windows.Forms.Label
    Friend WithEvents HourLabel17 As System.Windows.Forms.Label
    Friend WithEvents HourLabel16 As System.Windows.Forms.Label
    Friend WithEvents HourLabel15 As System.Windows.Forms.Label
    Friend WithEvents HourLabel14 As System.Windows.Forms.Label
    Friend WithEvents HourLabel13 As System.Windows.Forms.Label
    Friend WithEvents HourLabel12 As System.Windows.Forms.Label
    Friend WithEvents HourLabel11 As System.Windows.Forms.Label
    Friend WithEvents HourLabel10 As System.Windows.Forms.Label
    Friend WithEvents HourLabel9 As System.Windows.Forms.Label
    Friend WithEvents HourLabel8 As System.Windows.Forms.Label
    Friend WithEvents HourLabel7 As System.Windows.Forms.Label
    Friend WithEvents HourLabel6 As System.Windows.Forms.Label
    Friend WithEvents HourLabel5 As System.Windows.Forms.Label
    Friend WithEvents HourLabel4 As System.Windows.Forms.Label
    Friend WithEvents HourLabel3 As System.Windows.Forms.Label
    Friend WithEvents HourLabel2 As System.Windows.Forms.Label
    Friend WithEvents HourLabel1 As System.Windows.Forms.Label
    Friend WithEvents HourLabel0 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel7 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel6 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel5 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel4 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel3 As System.Windows.Forms.Label
    Friend WithEvents DayHeaderLabel2 As System.Windows.Forms.Label
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents InfoTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents InfoTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents InfoTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents InfoTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents StatusTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstToggleButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents InfoTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents InfoTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents InfoTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ContextHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents TopInfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SelectionGroupBox As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScheduleForm))
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.InfoTextBox3 = New System.Windows.Forms.TextBox()
        Me.InfoTextBox4 = New System.Windows.Forms.TextBox()
        Me.InfoTextBox1 = New System.Windows.Forms.TextBox()
        Me.FirstToggleButton = New System.Windows.Forms.Button()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.InfoTextBox2 = New System.Windows.Forms.TextBox()
        Me.InfoTextBox7 = New System.Windows.Forms.TextBox()
        Me.InfoTextBox6 = New System.Windows.Forms.TextBox()
        Me.InfoTextBox5 = New System.Windows.Forms.TextBox()
        Me.HeaderTextBox = New System.Windows.Forms.TextBox()
        Me.DayHeaderLabel1 = New System.Windows.Forms.Label()
        Me.GridPicture = New System.Windows.Forms.PictureBox()
        Me.HourLabel23 = New System.Windows.Forms.Label()
        Me.HourLabel22 = New System.Windows.Forms.Label()
        Me.HourLabel21 = New System.Windows.Forms.Label()
        Me.HourLabel20 = New System.Windows.Forms.Label()
        Me.HourLabel19 = New System.Windows.Forms.Label()
        Me.HourLabel18 = New System.Windows.Forms.Label()
        Me.HourLabel17 = New System.Windows.Forms.Label()
        Me.HourLabel16 = New System.Windows.Forms.Label()
        Me.HourLabel15 = New System.Windows.Forms.Label()
        Me.HourLabel14 = New System.Windows.Forms.Label()
        Me.HourLabel13 = New System.Windows.Forms.Label()
        Me.HourLabel12 = New System.Windows.Forms.Label()
        Me.HourLabel11 = New System.Windows.Forms.Label()
        Me.HourLabel10 = New System.Windows.Forms.Label()
        Me.HourLabel9 = New System.Windows.Forms.Label()
        Me.HourLabel8 = New System.Windows.Forms.Label()
        Me.HourLabel7 = New System.Windows.Forms.Label()
        Me.HourLabel6 = New System.Windows.Forms.Label()
        Me.HourLabel5 = New System.Windows.Forms.Label()
        Me.HourLabel4 = New System.Windows.Forms.Label()
        Me.HourLabel3 = New System.Windows.Forms.Label()
        Me.HourLabel2 = New System.Windows.Forms.Label()
        Me.HourLabel1 = New System.Windows.Forms.Label()
        Me.HourLabel0 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel7 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel6 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel5 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel4 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel3 = New System.Windows.Forms.Label()
        Me.DayHeaderLabel2 = New System.Windows.Forms.Label()
        Me.TopInfoTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.StatusTextBox = New System.Windows.Forms.TextBox()
        Me.ContextHelp = New System.Windows.Forms.HelpProvider()
        Me.SelectionGroupBox = New System.Windows.Forms.GroupBox()
        CType(Me.GridPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectionGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotesTextBox
        '
        Me.NotesTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesTextBox.Location = New System.Drawing.Point(46, 422)
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.ReadOnly = True
        Me.NotesTextBox.Size = New System.Drawing.Size(260, 57)
        Me.NotesTextBox.TabIndex = 133
        Me.NotesTextBox.TabStop = False
        Me.NotesTextBox.Text = "Activity will also toggle for all day times in the selected months."
        '
        'InfoTextBox3
        '
        Me.InfoTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox3.Location = New System.Drawing.Point(25, 189)
        Me.InfoTextBox3.Multiline = True
        Me.InfoTextBox3.Name = "InfoTextBox3"
        Me.InfoTextBox3.ReadOnly = True
        Me.InfoTextBox3.Size = New System.Drawing.Size(281, 21)
        Me.InfoTextBox3.TabIndex = 130
        Me.InfoTextBox3.TabStop = False
        Me.InfoTextBox3.Text = "Click on a month/time to toggle month/time be selected."
        '
        'InfoTextBox4
        '
        Me.InfoTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox4.Location = New System.Drawing.Point(35, 214)
        Me.InfoTextBox4.Multiline = True
        Me.InfoTextBox4.Name = "InfoTextBox4"
        Me.InfoTextBox4.ReadOnly = True
        Me.InfoTextBox4.Size = New System.Drawing.Size(341, 60)
        Me.InfoTextBox4.TabIndex = 129
        Me.InfoTextBox4.TabStop = False
        Me.InfoTextBox4.Text = "Holding the left CTRL key down will toggle month/time as selected/unselected, fro" & _
    "m initial press time. (Requires holding down press.)"
        '
        'InfoTextBox1
        '
        Me.InfoTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox1.Location = New System.Drawing.Point(25, 76)
        Me.InfoTextBox1.Multiline = True
        Me.InfoTextBox1.Name = "InfoTextBox1"
        Me.InfoTextBox1.ReadOnly = True
        Me.InfoTextBox1.Size = New System.Drawing.Size(325, 22)
        Me.InfoTextBox1.TabIndex = 12
        Me.InfoTextBox1.TabStop = False
        Me.InfoTextBox1.Text = "Hold down the SHIFT key while making selection and areas selected are cleared; un" & _
    "selected."
        '
        'FirstToggleButton
        '
        Me.FirstToggleButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FirstToggleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstToggleButton.Location = New System.Drawing.Point(344, 514)
        Me.FirstToggleButton.Name = "FirstToggleButton"
        Me.FirstToggleButton.Size = New System.Drawing.Size(85, 25)
        Me.FirstToggleButton.TabIndex = 3
        Me.FirstToggleButton.Tag = "lblNone"
        Me.FirstToggleButton.Text = "Clear All"
        '
        'SelectAllButton
        '
        Me.SelectAllButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectAllButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectAllButton.Location = New System.Drawing.Point(62, 514)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.Size = New System.Drawing.Size(76, 25)
        Me.SelectAllButton.TabIndex = 2
        Me.SelectAllButton.Tag = "lblAll"
        Me.SelectAllButton.Text = "Select All"
        '
        'InfoTextBox2
        '
        Me.InfoTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox2.Location = New System.Drawing.Point(25, 102)
        Me.InfoTextBox2.Multiline = True
        Me.InfoTextBox2.Name = "InfoTextBox2"
        Me.InfoTextBox2.ReadOnly = True
        Me.InfoTextBox2.Size = New System.Drawing.Size(222, 21)
        Me.InfoTextBox2.TabIndex = 13
        Me.InfoTextBox2.TabStop = False
        Me.InfoTextBox2.Text = "Click on the month title to toggle all times for that month be selected."
        '
        'InfoTextBox7
        '
        Me.InfoTextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox7.Location = New System.Drawing.Point(35, 302)
        Me.InfoTextBox7.Multiline = True
        Me.InfoTextBox7.Name = "InfoTextBox7"
        Me.InfoTextBox7.ReadOnly = True
        Me.InfoTextBox7.Size = New System.Drawing.Size(260, 124)
        Me.InfoTextBox7.TabIndex = 46
        Me.InfoTextBox7.TabStop = False
        Me.InfoTextBox7.Text = "You can click and drag multiple times or days at once. You cannot click and drag " & _
    "to select/unselect both times and day at the same time. To do it switch to May m" & _
    "ultiples, etc."
        '
        'InfoTextBox6
        '
        Me.InfoTextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox6.Location = New System.Drawing.Point(25, 278)
        Me.InfoTextBox6.Multiline = True
        Me.InfoTextBox6.Name = "InfoTextBox6"
        Me.InfoTextBox6.ReadOnly = True
        Me.InfoTextBox6.Size = New System.Drawing.Size(222, 28)
        Me.InfoTextBox6.TabIndex = 45
        Me.InfoTextBox6.TabStop = False
        Me.InfoTextBox6.Text = "Use keyboard area arrows to select multiple elements."
        '
        'InfoTextBox5
        '
        Me.InfoTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox5.Location = New System.Drawing.Point(35, 127)
        Me.InfoTextBox5.Multiline = True
        Me.InfoTextBox5.Name = "InfoTextBox5"
        Me.InfoTextBox5.ReadOnly = True
        Me.InfoTextBox5.Size = New System.Drawing.Size(341, 58)
        Me.InfoTextBox5.TabIndex = 44
        Me.InfoTextBox5.TabStop = False
        Me.InfoTextBox5.Text = "Holding the CTRL key down while using the area arrows extends the selection. Press" & _
    " the controlling arrow a second time to stop/end extending."
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HeaderTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderTextBox.Location = New System.Drawing.Point(25, 53)
        Me.HeaderTextBox.Multiline = True
        Me.HeaderTextBox.Name = "HeaderTextBox"
        Me.HeaderTextBox.ReadOnly = True
        Me.HeaderTextBox.Size = New System.Drawing.Size(311, 25)
        Me.HeaderTextBox.TabIndex = 16
        Me.HeaderTextBox.TabStop = False
        Me.HeaderTextBox.Text = "Select time(s) and month(s) by clicking on areas within the monthly grid."
        '
        'DayHeaderLabel1
        '
        Me.DayHeaderLabel1.AutoSize = True
        Me.DayHeaderLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel1.Location = New System.Drawing.Point(78, 8)
        Me.DayHeaderLabel1.Name = "DayHeaderLabel1"
        Me.DayHeaderLabel1.Size = New System.Drawing.Size(26, 13)
        Me.DayHeaderLabel1.TabIndex = 40
        Me.DayHeaderLabel1.Tag = "Mon"
        Me.DayHeaderLabel1.Text = "Mon"
        '
        'GridPicture
        '
        Me.GridPicture.Location = New System.Drawing.Point(64, 25)
        Me.GridPicture.Name = "GridPicture"
        Me.GridPicture.Size = New System.Drawing.Size(365, 487)
        Me.GridPicture.TabIndex = 39
        Me.GridPicture.TabStop = False
        '
        'HourLabel23
        '
        Me.HourLabel23.AutoSize = True
        Me.HourLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel23.Location = New System.Drawing.Point(15, 488)
        Me.HourLabel23.Name = "HourLabel23"
        Me.HourLabel23.Size = New System.Drawing.Size(37, 13)
        Me.HourLabel23.TabIndex = 36
        Me.HourLabel23.Tag = "July"
        Me.HourLabel23.Text = "August"
        '
        'HourLabel22
        '
        Me.HourLabel22.AutoSize = True
        Me.HourLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel22.Location = New System.Drawing.Point(15, 468)
        Me.HourLabel22.Name = "HourLabel22"
        Me.HourLabel22.Size = New System.Drawing.Size(37, 13)
        Me.HourLabel22.TabIndex = 35
        Me.HourLabel22.Tag = "June"
        Me.HourLabel22.Text = "September"
        '
        'HourLabel21
        '
        Me.HourLabel21.AutoSize = True
        Me.HourLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel21.Location = New System.Drawing.Point(21, 448)
        Me.HourLabel21.Name = "HourLabel21"
        Me.HourLabel21.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel21.TabIndex = 34
        Me.HourLabel21.Tag = "9pm"
        Me.HourLabel21.Text = "October"
        '
        'HourLabel20
        '
        Me.HourLabel20.AutoSize = True
        Me.HourLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel20.Location = New System.Drawing.Point(21, 428)
        Me.HourLabel20.Name = "HourLabel20"
        Me.HourLabel20.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel20.TabIndex = 33
        Me.HourLabel20.Tag = "Sat"
        Me.HourLabel20.Text = "Sep"
        '
        'HourLabel19
        '
        Me.HourLabel19.AutoSize = True
        Me.HourLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel19.Location = New System.Drawing.Point(21, 408)
        Me.HourLabel19.Name = "HourLabel19"
        Me.HourLabel19.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel19.TabIndex = 32
        Me.HourLabel19.Tag = "6pm"
        Me.HourLabel19.Text = "Aug"
        '
        'HourLabel18
        '
        Me.HourLabel18.AutoSize = True
        Me.HourLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel18.Location = New System.Drawing.Point(21, 388)
        Me.HourLabel18.Name = "HourLabel18"
        Me.HourLabel18.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel18.TabIndex = 31
        Me.HourLabel18.Tag = "Fri"
        Me.HourLabel18.Text = "Jul"
        '
        'HourLabel17
        '
        Me.HourLabel17.AutoSize = True
        Me.HourLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel17.Location = New System.Drawing.Point(21, 368)
        Me.HourLabel17.Name = "HourLabel17"
        Me.HourLabel17.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel17.TabIndex = 30
        Me.HourLabel17.Tag = "Wed"
        Me.HourLabel17.Text = "Jun"
        '
        'HourLabel16
        '
        Me.HourLabel16.AutoSize = True
        Me.HourLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel16.Location = New System.Drawing.Point(21, 348)
        Me.HourLabel16.Name = "HourLabel16"
        Me.HourLabel16.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel16.TabIndex = 29
        Me.HourLabel16.Tag = "Thu"
        Me.HourLabel16.Text = "May"
        '
        'HourLabel15
        '
        Me.HourLabel15.AutoSize = True
        Me.HourLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel15.Location = New System.Drawing.Point(21, 328)
        Me.HourLabel15.Name = "HourLabel15"
        Me.HourLabel15.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel15.TabIndex = 28
        Me.HourLabel15.Tag = "Fri"
        Me.HourLabel15.Text = "April"
        '
        'HourLabel14
        '
        Me.HourLabel14.AutoSize = True
        Me.HourLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel14.Location = New System.Drawing.Point(21, 308)
        Me.HourLabel14.Name = "HourLabel14"
        Me.HourLabel14.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel14.TabIndex = 27
        Me.HourLabel14.Tag = "Noon"
        Me.HourLabel14.Text = "Mar"
        '
        'HourLabel13
        '
        Me.HourLabel13.AutoSize = True
        Me.HourLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel13.Location = New System.Drawing.Point(21, 288)
        Me.HourLabel13.Name = "HourLabel13"
        Me.HourLabel13.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel13.TabIndex = 26
        Me.HourLabel13.Tag = "6am"
        Me.HourLabel13.Text = "Feb"
        '
        'HourLabel12
        '
        Me.HourLabel12.AutoSize = True
        Me.HourLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel12.Location = New System.Drawing.Point(16, 268)
        Me.HourLabel12.Name = "HourLabel12"
        Me.HourLabel12.Size = New System.Drawing.Size(36, 13)
        Me.HourLabel12.TabIndex = 25
        Me.HourLabel12.Tag = "PM"
        Me.HourLabel12.Text = "January"
        '
        'HourLabel11
        '
        Me.HourLabel11.AutoSize = True
        Me.HourLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel11.Location = New System.Drawing.Point(15, 248)
        Me.HourLabel11.Name = "HourLabel11"
        Me.HourLabel11.Size = New System.Drawing.Size(37, 13)
        Me.HourLabel11.TabIndex = 24
        Me.HourLabel11.Tag = "July"
        Me.HourLabel11.Text = "August"
        '
        'HourLabel10
        '
        Me.HourLabel10.AutoSize = True
        Me.HourLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel10.Location = New System.Drawing.Point(15, 228)
        Me.HourLabel10.Name = "HourLabel10"
        Me.HourLabel10.Size = New System.Drawing.Size(37, 13)
        Me.HourLabel10.TabIndex = 23
        Me.HourLabel10.Tag = "June"
        Me.HourLabel10.Text = "September"
        '
        'HourLabel9
        '
        Me.HourLabel9.AutoSize = True
        Me.HourLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel9.Location = New System.Drawing.Point(21, 208)
        Me.HourLabel9.Name = "HourLabel9"
        Me.HourLabel9.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel9.TabIndex = 22
        Me.HourLabel9.Tag = "9pm"
        Me.HourLabel9.Text = "October"
        '
        'HourLabel8
        '
        Me.HourLabel8.AutoSize = True
        Me.HourLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel8.Location = New System.Drawing.Point(21, 188)
        Me.HourLabel8.Name = "HourLabel8"
        Me.HourLabel8.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel8.TabIndex = 21
        Me.HourLabel8.Tag = "Sat"
        Me.HourLabel8.Text = "Sep"
        '
        'HourLabel7
        '
        Me.HourLabel7.AutoSize = True
        Me.HourLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel7.Location = New System.Drawing.Point(21, 168)
        Me.HourLabel7.Name = "HourLabel7"
        Me.HourLabel7.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel7.TabIndex = 20
        Me.HourLabel7.Tag = "6pm"
        Me.HourLabel7.Text = "Aug"
        '
        'HourLabel6
        '
        Me.HourLabel6.AutoSize = True
        Me.HourLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel6.Location = New System.Drawing.Point(21, 148)
        Me.HourLabel6.Name = "HourLabel6"
        Me.HourLabel6.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel6.TabIndex = 19
        Me.HourLabel6.Tag = "Fri"
        Me.HourLabel6.Text = "Jul"
        '
        'HourLabel5
        '
        Me.HourLabel5.AutoSize = True
        Me.HourLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel5.Location = New System.Drawing.Point(21, 128)
        Me.HourLabel5.Name = "HourLabel5"
        Me.HourLabel5.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel5.TabIndex = 18
        Me.HourLabel5.Tag = "Wed"
        Me.HourLabel5.Text = "Jun"
        '
        'HourLabel4
        '
        Me.HourLabel4.AutoSize = True
        Me.HourLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel4.Location = New System.Drawing.Point(21, 108)
        Me.HourLabel4.Name = "HourLabel4"
        Me.HourLabel4.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel4.TabIndex = 17
        Me.HourLabel4.Tag = "Thu"
        Me.HourLabel4.Text = "May"
        '
        'HourLabel3
        '
        Me.HourLabel3.AutoSize = True
        Me.HourLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel3.Location = New System.Drawing.Point(21, 88)
        Me.HourLabel3.Name = "HourLabel3"
        Me.HourLabel3.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel3.TabIndex = 16
        Me.HourLabel3.Tag = "Noon"
        Me.HourLabel3.Text = "April"
        '
        'HourLabel2
        '
        Me.HourLabel2.AutoSize = True
        Me.HourLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel2.Location = New System.Drawing.Point(21, 68)
        Me.HourLabel2.Name = "HourLabel2"
        Me.HourLabel2.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel2.TabIndex = 15
        Me.HourLabel2.Tag = "6am"
        Me.HourLabel2.Text = "Mar"
        '
        'HourLabel1
        '
        Me.HourLabel1.AutoSize = True
        Me.HourLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel1.Location = New System.Drawing.Point(21, 48)
        Me.HourLabel1.Name = "HourLabel1"
        Me.HourLabel1.Size = New System.Drawing.Size(31, 13)
        Me.HourLabel1.TabIndex = 14
        Me.HourLabel1.Tag = "PM"
        Me.HourLabel1.Text = "Feb"
        '
        'HourLabel0
        '
        Me.HourLabel0.AutoSize = True
        Me.HourLabel0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HourLabel0.Location = New System.Drawing.Point(2, 28)
        Me.HourLabel0.Name = "HourLabel0"
        Me.HourLabel0.Size = New System.Drawing.Size(50, 13)
        Me.HourLabel0.TabIndex = 13
        Me.HourLabel0.Tag = "Mon"
        Me.HourLabel0.Text = "12:00 Noon"
        '
        'DayHeaderLabel7
        '
        Me.DayHeaderLabel7.AutoSize = True
        Me.DayHeaderLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel7.Location = New System.Drawing.Point(386, 8)
        Me.DayHeaderLabel7.Name = "DayHeaderLabel7"
        Me.DayHeaderLabel7.Size = New System.Drawing.Size(23, 13)
        Me.DayHeaderLabel7.TabIndex = 12
        Me.DayHeaderLabel7.Tag = "Fri"
        Me.DayHeaderLabel7.Text = " PM"
        '
        'DayHeaderLabel6
        '
        Me.DayHeaderLabel6.AutoSize = True
        Me.DayHeaderLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel6.Location = New System.Drawing.Point(339, 8)
        Me.DayHeaderLabel6.Name = "DayHeaderLabel6"
        Me.DayHeaderLabel6.Size = New System.Drawing.Size(18, 13)
        Me.DayHeaderLabel6.TabIndex = 11
        Me.DayHeaderLabel6.Tag = "Wed"
        Me.DayHeaderLabel6.Text = " AM"
        '
        'DayHeaderLabel5
        '
        Me.DayHeaderLabel5.AutoSize = True
        Me.DayHeaderLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel5.Location = New System.Drawing.Point(279, 8)
        Me.DayHeaderLabel5.Name = "DayHeaderLabel5"
        Me.DayHeaderLabel5.Size = New System.Drawing.Size(34, 13)
        Me.DayHeaderLabel5.TabIndex = 10
        Me.DayHeaderLabel5.Tag = "Thu"
        Me.DayHeaderLabel5.Text = "3:00am"
        '
        'DayHeaderLabel4
        '
        Me.DayHeaderLabel4.AutoSize = True
        Me.DayHeaderLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel4.Location = New System.Drawing.Point(231, 8)
        Me.DayHeaderLabel4.Name = "DayHeaderLabel4"
        Me.DayHeaderLabel4.Size = New System.Drawing.Size(30, 13)
        Me.DayHeaderLabel4.TabIndex = 9
        Me.DayHeaderLabel4.Tag = "Noon"
        Me.DayHeaderLabel4.Text = "6:00am"
        '
        'DayHeaderLabel3
        '
        Me.DayHeaderLabel3.AutoSize = True
        Me.DayHeaderLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel3.Location = New System.Drawing.Point(181, 8)
        Me.DayHeaderLabel3.Name = "DayHeaderLabel3"
        Me.DayHeaderLabel3.Size = New System.Drawing.Size(26, 13)
        Me.DayHeaderLabel3.TabIndex = 8
        Me.DayHeaderLabel3.Tag = "6am"
        Me.DayHeaderLabel3.Text = "9:00 "
        '
        'DayHeaderLabel2
        '
        Me.DayHeaderLabel2.AutoSize = True
        Me.DayHeaderLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayHeaderLabel2.Location = New System.Drawing.Point(130, 8)
        Me.DayHeaderLabel2.Name = "DayHeaderLabel2"
        Me.DayHeaderLabel2.Size = New System.Drawing.Size(28, 13)
        Me.DayHeaderLabel2.TabIndex = 7
        Me.DayHeaderLabel2.Tag = "PM"
        Me.DayHeaderLabel2.Text = "12 Noon"
        '
        'TopInfoTextBox
        '
        Me.TopInfoTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TopInfoTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopInfoTextBox.Location = New System.Drawing.Point(25, 28)
        Me.TopInfoTextBox.Multiline = True
        Me.TopInfoTextBox.Name = "TopInfoTextBox"
        Me.TopInfoTextBox.ReadOnly = True
        Me.TopInfoTextBox.Size = New System.Drawing.Size(351, 21)
        Me.TopInfoTextBox.TabIndex = 131
        Me.TopInfoTextBox.TabStop = False
        Me.TopInfoTextBox.Text = "Click on the time of day to toggle times of that time to be selected."
        '
        'ApplyButton
        '
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Location = New System.Drawing.Point(589, 507)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(96, 32)
        Me.ApplyButton.TabIndex = 4
        Me.ApplyButton.Text = "&Apply"
        '
        'CancelButton
        '
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(443, 507)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(96, 32)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "&Cancel"
        '
        'OkButton
        '
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OkButton.Location = New System.Drawing.Point(734, 507)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(96, 32)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "OK"
        '
        'StatusTextBox
        '
        Me.StatusTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StatusTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusTextBox.Location = New System.Drawing.Point(144, 518)
        Me.StatusTextBox.Multiline = True
        Me.StatusTextBox.Name = "StatusTextBox"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.Size = New System.Drawing.Size(194, 16)
        Me.StatusTextBox.TabIndex = 48
        Me.StatusTextBox.TabStop = False
        Me.StatusTextBox.Text = "July 5, 2019 1:20:23 PM"
        Me.StatusTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextHelp
        '
        Me.ContextHelp.HelpNamespace = "plhelp.chm"
        '
        'SelectionGroupBox
        '
        Me.SelectionGroupBox.Controls.Add(Me.NotesTextBox)
        Me.SelectionGroupBox.Controls.Add(Me.HeaderTextBox)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox5)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox6)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox7)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox2)
        Me.SelectionGroupBox.Controls.Add(Me.TopInfoTextBox)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox3)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox1)
        Me.SelectionGroupBox.Controls.Add(Me.InfoTextBox4)
        Me.SelectionGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionGroupBox.Location = New System.Drawing.Point(442, 19)
        Me.SelectionGroupBox.Name = "SelectionGroupBox"
        Me.SelectionGroupBox.Size = New System.Drawing.Size(387, 482)
        Me.SelectionGroupBox.TabIndex = 134
        Me.SelectionGroupBox.TabStop = False
        Me.SelectionGroupBox.Text = " selection "
        '
        'ScheduleForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(840, 541)
        Me.Controls.Add(Me.HourLabel0)
        Me.Controls.Add(Me.HourLabel23)
        Me.Controls.Add(Me.HourLabel1)
        Me.Controls.Add(Me.HourLabel22)
        Me.Controls.Add(Me.HourLabel2)
        Me.Controls.Add(Me.HourLabel21)
        Me.Controls.Add(Me.HourLabel3)
        Me.Controls.Add(Me.HourLabel20)
        Me.Controls.Add(Me.HourLabel4)
        Me.Controls.Add(Me.HourLabel19)
        Me.Controls.Add(Me.HourLabel5)
        Me.Controls.Add(Me.HourLabel18)
        Me.Controls.Add(Me.HourLabel6)
        Me.Controls.Add(Me.HourLabel17)
        Me.Controls.Add(Me.HourLabel7)
        Me.Controls.Add(Me.HourLabel16)
        Me.Controls.Add(Me.HourLabel8)
        Me.Controls.Add(Me.HourLabel15)
        Me.Controls.Add(Me.HourLabel9)
        Me.Controls.Add(Me.HourLabel14)
        Me.Controls.Add(Me.HourLabel10)
        Me.Controls.Add(Me.HourLabel13)
        Me.Controls.Add(Me.HourLabel11)
        Me.Controls.Add(Me.HourLabel12)
        Me.Controls.Add(Me.SelectionGroupBox)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.StatusTextBox)
        Me.Controls.Add(Me.FirstToggleButton)
        Me.Controls.Add(Me.SelectAllButton)
        Me.Controls.Add(Me.DayHeaderLabel2)
        Me.Controls.Add(Me.DayHeaderLabel3)
        Me.Controls.Add(Me.DayHeaderLabel4)
        Me.Controls.Add(Me.DayHeaderLabel5)
        Me.Controls.Add(Me.DayHeaderLabel6)
        Me.Controls.Add(Me.DayHeaderLabel1)
        Me.Controls.Add(Me.DayHeaderLabel7)
        Me.Controls.Add(Me.GridPicture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(860, 584)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(860, 584)
        Me.Name = "ScheduleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ScheduleForm"
        CType(Me.GridPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectionGroupBox.ResumeLayout(False)
        Me.SelectionGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
