<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorOptionsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gbChatBackgrounds As System.Windows.Forms.GroupBox
    Friend WithEvents btnClickedColor As System.Windows.Forms.Button
    Friend WithEvents btnMissedColor As System.Windows.Forms.Button
    Friend WithEvents btnIncomingColor As System.Windows.Forms.Button
    Friend WithEvents gbTextColor As System.Windows.Forms.GroupBox
    Friend WithEvents btnAutoTextColor As System.Windows.Forms.Button
    Friend WithEvents btnFromTextColor As System.Windows.Forms.Button
    Friend WithEvents btnToTextColor As System.Windows.Forms.Button
    Friend WithEvents cdChatColor As System.Windows.Forms.ColorDialog
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorOptionsForm))
        Me.gbChatBackgrounds = New System.Windows.Forms.GroupBox()
        Me.btnClickedColor = New System.Windows.Forms.Button()
        Me.btnMissedColor = New System.Windows.Forms.Button()
        Me.btnIncomingColor = New System.Windows.Forms.Button()
        Me.gbTextColor = New System.Windows.Forms.GroupBox()
        Me.btnAutoTextColor = New System.Windows.Forms.Button()
        Me.btnFromTextColor = New System.Windows.Forms.Button()
        Me.btnToTextColor = New System.Windows.Forms.Button()
        Me.cdChatColor = New System.Windows.Forms.ColorDialog()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbChatBackgrounds.SuspendLayout()
        Me.gbTextColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbChatBackgrounds
        '
        Me.gbChatBackgrounds.Controls.Add(Me.btnClickedColor)
        Me.gbChatBackgrounds.Controls.Add(Me.btnMissedColor)
        Me.gbChatBackgrounds.Controls.Add(Me.btnIncomingColor)
        Me.gbChatBackgrounds.Location = New System.Drawing.Point(155, 12)
        Me.gbChatBackgrounds.Name = "gbChatBackgrounds"
        Me.gbChatBackgrounds.Size = New System.Drawing.Size(193, 121)
        Me.gbChatBackgrounds.TabIndex = 3
        Me.gbChatBackgrounds.TabStop = False
        Me.gbChatBackgrounds.Text = "Chat Backgrounds"
        '
        'btnClickedColor
        '
        Me.btnClickedColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClickedColor.Location = New System.Drawing.Point(17, 21)
        Me.btnClickedColor.Name = "btnClickedColor"
        Me.btnClickedColor.Size = New System.Drawing.Size(158, 24)
        Me.btnClickedColor.TabIndex = 4
        Me.btnClickedColor.Text = "Clicked Name Color..."
        '
        'btnMissedColor
        '
        Me.btnMissedColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMissedColor.Location = New System.Drawing.Point(17, 51)
        Me.btnMissedColor.Name = "btnMissedColor"
        Me.btnMissedColor.Size = New System.Drawing.Size(158, 24)
        Me.btnMissedColor.TabIndex = 5
        Me.btnMissedColor.Text = "Missed Call Color..."
        '
        'btnIncomingColor
        '
        Me.btnIncomingColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIncomingColor.Location = New System.Drawing.Point(17, 81)
        Me.btnIncomingColor.Name = "btnIncomingColor"
        Me.btnIncomingColor.Size = New System.Drawing.Size(158, 24)
        Me.btnIncomingColor.TabIndex = 6
        Me.btnIncomingColor.Text = "Incoming Call Color..."
        '
        'gbTextColor
        '
        Me.gbTextColor.Controls.Add(Me.btnAutoTextColor)
        Me.gbTextColor.Controls.Add(Me.btnFromTextColor)
        Me.gbTextColor.Location = New System.Drawing.Point(12, 12)
        Me.gbTextColor.Name = "gbTextColor"
        Me.gbTextColor.Size = New System.Drawing.Size(137, 121)
        Me.gbTextColor.TabIndex = 2
        Me.gbTextColor.TabStop = False
        Me.gbTextColor.Text = "Text Color:"
        '
        'btnAutoTextColor
        '
        Me.btnAutoTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAutoTextColor.Location = New System.Drawing.Point(17, 21)
        Me.btnAutoTextColor.Name = "btnAutoTextColor"
        Me.btnAutoTextColor.Size = New System.Drawing.Size(95, 24)
        Me.btnAutoTextColor.TabIndex = 2
        Me.btnAutoTextColor.Text = "Auto Text Color..."
        '
        'btnFromTextColor
        '
        Me.btnFromTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFromTextColor.Location = New System.Drawing.Point(17, 51)
        Me.btnFromTextColor.Name = "btnFromTextColor"
        Me.btnFromTextColor.Size = New System.Drawing.Size(95, 24)
        Me.btnFromTextColor.TabIndex = 3
        Me.btnFromTextColor.Text = "From Text Color..."
        '
        'btnToTextColor
        '
        Me.btnToTextColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnToTextColor.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnToTextColor.Location = New System.Drawing.Point(12, 140)
        Me.btnToTextColor.Name = "btnToTextColor"
        Me.btnToTextColor.Size = New System.Drawing.Size(122, 24)
        Me.btnToTextColor.TabIndex = 7
        Me.btnToTextColor.Text = "To Text Color..."
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(226, 140)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(122, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Done"
        '
        'Preference_Name_Color_Form
        '
        Me.AcceptButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(360, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnToTextColor)
        Me.Controls.Add(Me.gbTextColor)
        Me.Controls.Add(Me.gbChatBackgrounds)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preference_Name_Color_Form"
        Me.Text = "Text Color Preferences"
        Me.gbChatBackgrounds.ResumeLayout(False)
        Me.gbTextColor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
