Option Strict Off
Option Explicit On
Partial Class frmDirectoryAddEdit
#Region "Windows Form Designer generated code "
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

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDirectoryAddEdit))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBoxAE = New System.Windows.Forms.PictureBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.cbBlock = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tbAEDirectoryNumber = New System.Windows.Forms.TextBox
        Me.tbAEDirectoryName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tbAECallerIDNumber = New System.Windows.Forms.TextBox
        Me.tbAECallerIDName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.cbBlock)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(448, 272)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Directory Add/Edit"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBoxAE)
        Me.GroupBox4.Controls.Add(Me.btnRemove)
        Me.GroupBox4.Controls.Add(Me.btnSet)
        Me.GroupBox4.Location = New System.Drawing.Point(296, 58)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(136, 206)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Picture"
        '
        'PictureBoxAE
        '
        Me.PictureBoxAE.Location = New System.Drawing.Point(16, 24)
        Me.PictureBoxAE.Name = "PictureBoxAE"
        Me.PictureBoxAE.Size = New System.Drawing.Size(100, 100)
        Me.PictureBoxAE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxAE.TabIndex = 3
        Me.PictureBoxAE.TabStop = False
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(16, 168)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(104, 24)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.Text = "&Remove"
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(16, 136)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(104, 24)
        Me.btnSet.TabIndex = 1
        Me.btnSet.Text = "&Set"
        '
        'cbBlock
        '
        Me.cbBlock.Location = New System.Drawing.Point(16, 30)
        Me.cbBlock.Name = "cbBlock"
        Me.cbBlock.Size = New System.Drawing.Size(168, 16)
        Me.cbBlock.TabIndex = 1
        Me.cbBlock.Text = "Block this caller"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbAEDirectoryNumber)
        Me.GroupBox1.Controls.Add(Me.tbAEDirectoryName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Directory "
        '
        'tbAEDirectoryNumber
        '
        Me.tbAEDirectoryNumber.Location = New System.Drawing.Point(56, 57)
        Me.tbAEDirectoryNumber.Name = "tbAEDirectoryNumber"
        Me.tbAEDirectoryNumber.Size = New System.Drawing.Size(112, 20)
        Me.tbAEDirectoryNumber.TabIndex = 2
        Me.tbAEDirectoryNumber.Text = ""
        '
        'tbAEDirectoryName
        '
        Me.tbAEDirectoryName.Location = New System.Drawing.Point(56, 23)
        Me.tbAEDirectoryName.Name = "tbAEDirectoryName"
        Me.tbAEDirectoryName.Size = New System.Drawing.Size(192, 20)
        Me.tbAEDirectoryName.TabIndex = 1
        Me.tbAEDirectoryName.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Number"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tbAECallerIDNumber)
        Me.GroupBox2.Controls.Add(Me.tbAECallerIDName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 96)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CallerID"
        '
        'tbAECallerIDNumber
        '
        Me.tbAECallerIDNumber.Location = New System.Drawing.Point(56, 58)
        Me.tbAECallerIDNumber.Name = "tbAECallerIDNumber"
        Me.tbAECallerIDNumber.Size = New System.Drawing.Size(112, 20)
        Me.tbAECallerIDNumber.TabIndex = 2
        Me.tbAECallerIDNumber.Text = ""
        '
        'tbAECallerIDName
        '
        Me.tbAECallerIDName.Location = New System.Drawing.Point(56, 24)
        Me.tbAECallerIDName.Name = "tbAECallerIDName"
        Me.tbAECallerIDName.Size = New System.Drawing.Size(192, 20)
        Me.tbAECallerIDName.TabIndex = 1
        Me.tbAECallerIDName.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Number"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Name"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(344, 296)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(112, 32)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(8, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(112, 32)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Cancel"
        '
        'OpenFileDialog1
        '
        '
        'frmDirectoryAddEdit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(470, 341)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDirectoryAddEdit"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "PridaRix - Directory Add / Edit"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cbBlock As System.Windows.Forms.CheckBox
    Friend WithEvents tbAEDirectoryName As System.Windows.Forms.TextBox
    Friend WithEvents tbAEDirectoryNumber As System.Windows.Forms.TextBox
    Friend WithEvents tbAECallerIDName As System.Windows.Forms.TextBox
    Friend WithEvents tbAECallerIDNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBoxAE As System.Windows.Forms.PictureBox
#End Region
End Class
