<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class LogForm
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogForm))
    Me.LogGroup = New System.Windows.Forms.GroupBox()
    Me.LogTextBox = New System.Windows.Forms.TextBox()
    Me.StatusLabel = New System.Windows.Forms.Label()
    Me.CopyButton = New System.Windows.Forms.Button()
    Me.ClearButton = New System.Windows.Forms.Button()
    Me.CloseButton = New System.Windows.Forms.Button()
    Me.LogGroup.SuspendLayout()
    Me.SuspendLayout()
    '
    'LogGroup
    '
    Me.LogGroup.Controls.Add(Me.LogTextBox)
    Me.LogGroup.Controls.Add(Me.StatusLabel)
    Me.LogGroup.Controls.Add(Me.CopyButton)
    Me.LogGroup.Controls.Add(Me.ClearButton)
    Me.LogGroup.Location = New System.Drawing.Point(8, 16)
    Me.LogGroup.Name = "gbDisplay"
    Me.LogGroup.Size = New System.Drawing.Size(544, 464)
    Me.LogGroup.TabIndex = 0
    Me.LogGroup.TabStop = False
    Me.LogGroup.Text = "Send Email Screen"
    '
    'LogTextBox
    '
    Me.LogTextBox.BackColor = System.Drawing.Color.White
    Me.LogTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LogTextBox.Location = New System.Drawing.Point(8, 16)
    Me.LogTextBox.Multiline = True
    Me.LogTextBox.Name = "txtDebugScreen"
    Me.LogTextBox.ReadOnly = True
    Me.LogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.LogTextBox.Size = New System.Drawing.Size(528, 400)
    Me.LogTextBox.TabIndex = 6
    '
    'StatusLabel
    '
    Me.StatusLabel.ForeColor = System.Drawing.Color.Red
    Me.StatusLabel.Location = New System.Drawing.Point(220, 424)
    Me.StatusLabel.Name = "lblStatus"
    Me.StatusLabel.Size = New System.Drawing.Size(104, 32)
    Me.StatusLabel.TabIndex = 5
    Me.StatusLabel.Text = "Done"
    Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'CopyButton
    '
    Me.CopyButton.Cursor = System.Windows.Forms.Cursors.Hand
    Me.CopyButton.Location = New System.Drawing.Point(408, 424)
    Me.CopyButton.Name = "btnCancel"
    Me.CopyButton.Size = New System.Drawing.Size(128, 32)
    Me.CopyButton.TabIndex = 4
    Me.CopyButton.Text = "Cancel"
    '
    'ClearButton
    '
    Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ClearButton.Location = New System.Drawing.Point(8, 424)
    Me.ClearButton.Name = "btnDebug"
    Me.ClearButton.Size = New System.Drawing.Size(128, 32)
    Me.ClearButton.TabIndex = 3
    Me.ClearButton.Text = "Run Script"
    '
    'CloseButton
    '
    Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
    Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.CloseButton.Location = New System.Drawing.Point(215, 488)
    Me.CloseButton.Name = "btnClear"
    Me.CloseButton.Size = New System.Drawing.Size(128, 32)
    Me.CloseButton.TabIndex = 1
    Me.CloseButton.Text = "Hide Window"
    '
    'LogForm
    '
    Me.AcceptButton = Me.CloseButton
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.CancelButton = Me.CloseButton
    Me.ClientSize = New System.Drawing.Size(558, 532)
    Me.ControlBox = False
    Me.Controls.Add(Me.CloseButton)
    Me.Controls.Add(Me.LogGroup)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MinimumSize = New System.Drawing.Size(400, 400)
    Me.Name = "frmMailQueue"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.Text = "PridaRix 9 Pro"
    Me.LogGroup.ResumeLayout(False)
    Me.LogGroup.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents LogGroup As System.Windows.Forms.GroupBox
  Friend WithEvents CopyButton As System.Windows.Forms.Button
  Friend WithEvents ClearButton As System.Windows.Forms.Button
  Friend WithEvents CloseButton As System.Windows.Forms.Button
  Friend WithEvents StatusLabel As System.Windows.Forms.Label
  Public WithEvents LogTextBox As System.Windows.Forms.TextBox
End Class
