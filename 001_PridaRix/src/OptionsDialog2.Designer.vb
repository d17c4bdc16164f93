<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkPlay As CheckBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents txtFromSP As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtVolume As NumericUpDown
    Friend WithEvents btnReset As Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkPlay = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtFromSP = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVolume = New System.Windows.Forms.NumericUpDown()
        Me.btnReset = New System.Windows.Forms.Button()
        CType(Me.txtFromSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkPlay
        '
        Me.chkPlay.AutoSize = True
        Me.chkPlay.Location = New System.Drawing.Point(27, 24)
        Me.chkPlay.Name = "chkPlay"
        Me.chkPlay.Size = New System.Drawing.Size(212, 17)
        Me.chkPlay.TabIndex = 0
        Me.chkPlay.Text = ""
        Me.chkPlay.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(267, 149)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(89, 22)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = ""
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(27, 149)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 22)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = ""
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtFromSP
        '
        Me.txtFromSP.Location = New System.Drawing.Point(316, 60)
        Me.txtFromSP.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.txtFromSP.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtFromSP.Name = "txtFromSP"
        Me.txtFromSP.Size = New System.Drawing.Size(40, 20)
        Me.txtFromSP.TabIndex = 3
        Me.txtFromSP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFromSP.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(235, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = ""
        '
        'txtVolume
        '
        Me.txtVolume.Location = New System.Drawing.Point(316, 99)
        Me.txtVolume.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.txtVolume.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.Size = New System.Drawing.Size(40, 20)
        Me.txtVolume.TabIndex = 6
        Me.txtVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVolume.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(147, 149)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(89, 22)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = ""
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'frmPlayAudio
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(389, 196)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.txtVolume)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFromSP)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkPlay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPlayAudio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ""
        CType(Me.txtFromSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
