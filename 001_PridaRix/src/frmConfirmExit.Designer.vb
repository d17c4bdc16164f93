Option Explicit On 

Partial Public Class frmConfirmExit
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cbAskAgain As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConfirmExit))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.cbAskAgain = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 144)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "message loaded at run time"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(192, 200)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(88, 32)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "&Exit"
        '
        'btnContinue
        '
        Me.btnContinue.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnContinue.Location = New System.Drawing.Point(16, 200)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(88, 32)
        Me.btnContinue.TabIndex = 2
        Me.btnContinue.Text = "&Do NOT Exit"
        '
        'cbAskAgain
        '
        Me.cbAskAgain.Checked = True
        Me.cbAskAgain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAskAgain.Location = New System.Drawing.Point(16, 168)
        Me.cbAskAgain.Name = "cbAskAgain"
        Me.cbAskAgain.Size = New System.Drawing.Size(232, 16)
        Me.cbAskAgain.TabIndex = 0
        Me.cbAskAgain.Text = "Ask this question next time."
        '
        'frmConfirmExit
        '
        Me.AcceptButton = Me.btnExit
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnContinue
        Me.ControlBox = False
        Me.Controls.Add(Me.cbAskAgain)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmConfirmExit"
        Me.ShowInTaskbar = False
        Me.Text = "Confirm Exit"
        Me.ClientSize = New System.Drawing.Size(292, 238)
        Me.ResumeLayout(False)

    End Sub

End Class
