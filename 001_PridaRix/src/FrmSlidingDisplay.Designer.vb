Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSlidingDisplay
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents SlidingDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents PhonePicture As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmSlidingDisplay))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PhonePicture = New System.Windows.Forms.PictureBox
        Me.SlidingDisplay = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'PhonePicture
        '
        Me.PhonePicture.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
        Me.PhonePicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PhonePicture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PhonePicture.Image = CType(resources.GetObject("PhonePicture.Image"), System.Drawing.Image)
        Me.PhonePicture.Location = New System.Drawing.Point(285, 5)
        Me.PhonePicture.Name = "PhonePicture"
        Me.PhonePicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PhonePicture.Size = New System.Drawing.Size(100, 100)
        Me.PhonePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PhonePicture.TabIndex = 0
        Me.PhonePicture.TabStop = False
        '
        'SlidingDisplay
        '
        Me.SlidingDisplay.AcceptsReturn = True
        Me.SlidingDisplay.AutoSize = False
        Me.SlidingDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.SlidingDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SlidingDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SlidingDisplay.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SlidingDisplay.ForeColor = System.Drawing.Color.Black
        Me.SlidingDisplay.HideSelection = False
        Me.SlidingDisplay.Location = New System.Drawing.Point(5, 14)
        Me.SlidingDisplay.MaxLength = 0
        Me.SlidingDisplay.Multiline = True
        Me.SlidingDisplay.Name = "SlidingDisplay"
        Me.SlidingDisplay.ReadOnly = True
        Me.SlidingDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SlidingDisplay.Size = New System.Drawing.Size(275, 84)
        Me.SlidingDisplay.TabIndex = 1
        Me.SlidingDisplay.TabStop = False
        Me.SlidingDisplay.Text = "PridaRix Display" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "line 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "line 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SlidingDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel1.ForeColor = System.Drawing.Color.Transparent
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(40, 40)
        Me.Panel1.TabIndex = 2
        '
        'FrmSlidingDisplay
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 22)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(192, Byte), CType(192, Byte))
        Me.ClientSize = New System.Drawing.Size(399, 110)
        Me.Controls.Add(Me.PhonePicture)
        Me.Controls.Add(Me.SlidingDisplay)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(-1000, -1000)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSlidingDisplay"
        Me.Opacity = 0.75
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FrmSlidingWindow"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
