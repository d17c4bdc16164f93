Partial Class WelcomeDialog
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

    Friend WithEvents lblMessage As Label
    Friend WithEvents btnYes As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents chkShowAlert As CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WelcomeDialog))
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkShowAlert = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.White
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(14, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(266, 144)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "For most users, accept the default global alerts."
        '
        'btnYes
        '
        Me.btnYes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnYes.Location = New System.Drawing.Point(192, 200)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(88, 32)
        Me.btnYes.TabIndex = 1
        Me.btnYes.Text = "Accept"
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(16, 200)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 32)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'chkShowAlert
        '
        Me.chkShowAlert.BackColor = System.Drawing.Color.White
        Me.chkShowAlert.Checked = True
        Me.chkShowAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowAlert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkShowAlert.Location = New System.Drawing.Point(16, 168)
        Me.chkShowAlert.Name = "chkShowAlert"
        Me.chkShowAlert.Size = New System.Drawing.Size(232, 16)
        Me.chkShowAlert.TabIndex = 0
        Me.chkShowAlert.Text = "Do not show this Global Alert message."
        Me.chkShowAlert.UseVisualStyleBackColor = False
        '
        'frmCalendarSetup
        '
        Me.AcceptButton = Me.btnYes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(292, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkShowAlert)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendarSetup"
        Me.ShowInTaskbar = False
        Me.Text = "PridaRix"
        Me.ResumeLayout(False)

    End Sub

End Class
