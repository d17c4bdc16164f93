<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageStampForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageStampForm))
        Me.EntryGroup = New System.Windows.Forms.GroupBox()
        Me.PageNumberCheck = New System.Windows.Forms.CheckBox()
        Me.StampCheck = New System.Windows.Forms.CheckBox()
        Me.MemoLabel = New System.Windows.Forms.Label()
        Me.MemoTextBox = New System.Windows.Forms.TextBox()
        Me.DateTextBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.ImageGroup = New System.Windows.Forms.GroupBox()
        Me.PreviousPageButton = New System.Windows.Forms.Button()
        Me.NextPageButton = New System.Windows.Forms.Button()
        Me.ImageEditor = New AxVelteVik.AxKDImage()
        Me.OverwriteCheck = New System.Windows.Forms.CheckBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.FileNameTextBox = New System.Windows.Forms.TextBox()
        Me.DpiGroup = New System.Windows.Forms.GroupBox()
        Me.Dpi100Radio = New System.Windows.Forms.RadioButton()
        Me.Dpi200Radio = New System.Windows.Forms.RadioButton()
        Me.HeaderGroup = New System.Windows.Forms.GroupBox()
        Me.ScanButton = New System.Windows.Forms.Button()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.EntryGroup.SuspendLayout()
        Me.ImageGroup.SuspendLayout()
        CType(Me.ImageEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DpiGroup.SuspendLayout()
        Me.HeaderGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'EntryGroup
        '
        Me.EntryGroup.Controls.Add(Me.PageNumberCheck)
        Me.EntryGroup.Controls.Add(Me.StampCheck)
        Me.EntryGroup.Controls.Add(Me.MemoLabel)
        Me.EntryGroup.Controls.Add(Me.MemoTextBox)
        Me.EntryGroup.Controls.Add(Me.DateTextBox)
        Me.EntryGroup.Controls.Add(Me.DateLabel)
        Me.EntryGroup.Controls.Add(Me.CodeTextBox)
        Me.EntryGroup.Controls.Add(Me.CodeLabel)
        Me.EntryGroup.Controls.Add(Me.NameTextBox)
        Me.EntryGroup.Controls.Add(Me.NameLabel)
        Me.EntryGroup.Location = New System.Drawing.Point(8, 72)
        Me.EntryGroup.Name = "EntryGroup"
        Me.EntryGroup.Size = New System.Drawing.Size(320, 272)
        Me.EntryGroup.TabIndex = 1
        Me.EntryGroup.TabStop = False
        Me.EntryGroup.Text = "Stamp details"
        '
        'PageNumberCheck
        '
        Me.PageNumberCheck.Location = New System.Drawing.Point(64, 248)
        Me.PageNumberCheck.Name = "PageNumberCheck"
        Me.PageNumberCheck.Size = New System.Drawing.Size(192, 16)
        Me.PageNumberCheck.TabIndex = 17
        Me.PageNumberCheck.Text = "Print page number"
        '
        'StampCheck
        '
        Me.StampCheck.Location = New System.Drawing.Point(9, 22)
        Me.StampCheck.Name = "StampCheck"
        Me.StampCheck.Size = New System.Drawing.Size(135, 16)
        Me.StampCheck.TabIndex = 14
        Me.StampCheck.Text = "Add stamp page"
        '
        'MemoLabel
        '
        Me.MemoLabel.Location = New System.Drawing.Point(10, 144)
        Me.MemoLabel.Name = "MemoLabel"
        Me.MemoLabel.Size = New System.Drawing.Size(54, 16)
        Me.MemoLabel.TabIndex = 13
        Me.MemoLabel.Text = "Memo:"
        '
        'MemoTextBox
        '
        Me.MemoTextBox.Location = New System.Drawing.Point(64, 144)
        Me.MemoTextBox.Multiline = True
        Me.MemoTextBox.Name = "MemoTextBox"
        Me.MemoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MemoTextBox.Size = New System.Drawing.Size(240, 96)
        Me.MemoTextBox.TabIndex = 12
        '
        'DateTextBox
        '
        Me.DateTextBox.Location = New System.Drawing.Point(64, 112)
        Me.DateTextBox.Name = "DateTextBox"
        Me.DateTextBox.Size = New System.Drawing.Size(240, 20)
        Me.DateTextBox.TabIndex = 11
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(10, 112)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(46, 16)
        Me.DateLabel.TabIndex = 9
        Me.DateLabel.Text = "Subject:"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(64, 80)
        Me.CodeTextBox.Name = "CodeTextBox"
        Me.CodeTextBox.Size = New System.Drawing.Size(240, 20)
        Me.CodeTextBox.TabIndex = 8
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(16, 80)
        Me.CodeLabel.Name = "CodeLabel"
        Me.CodeLabel.Size = New System.Drawing.Size(40, 16)
        Me.CodeLabel.TabIndex = 7
        Me.CodeLabel.Text = "Code:"
        Me.CodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(64, 48)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(240, 20)
        Me.NameTextBox.TabIndex = 2
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(10, 48)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(46, 16)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Text = "Name:"
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageGroup
        '
        Me.ImageGroup.Controls.Add(Me.PreviousPageButton)
        Me.ImageGroup.Controls.Add(Me.NextPageButton)
        Me.ImageGroup.Controls.Add(Me.ImageEditor)
        Me.ImageGroup.Controls.Add(Me.OverwriteCheck)
        Me.ImageGroup.Location = New System.Drawing.Point(337, 16)
        Me.ImageGroup.Name = "ImageGroup"
        Me.ImageGroup.Size = New System.Drawing.Size(200, 288)
        Me.ImageGroup.TabIndex = 5
        Me.ImageGroup.TabStop = False
        Me.ImageGroup.Text = "Pages"
        '
        'PreviousPageButton
        '
        Me.PreviousPageButton.Location = New System.Drawing.Point(8, 176)
        Me.PreviousPageButton.Name = "PreviousPageButton"
        Me.PreviousPageButton.Size = New System.Drawing.Size(16, 24)
        Me.PreviousPageButton.TabIndex = 9
        Me.PreviousPageButton.Text = "<"
        '
        'NextPageButton
        '
        Me.NextPageButton.Location = New System.Drawing.Point(176, 176)
        Me.NextPageButton.Name = "NextPageButton"
        Me.NextPageButton.Size = New System.Drawing.Size(16, 24)
        Me.NextPageButton.TabIndex = 8
        Me.NextPageButton.Text = ">"
        '
        'ImageEditor
        '
        Me.ImageEditor.Enabled = True
        Me.ImageEditor.Location = New System.Drawing.Point(36, 32)
        Me.ImageEditor.Name = "ImageEditor"
        Me.ImageEditor.OcxState = CType(resources.GetObject("ImageEditor.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageEditor.Size = New System.Drawing.Size(128, 210)
        Me.ImageEditor.TabIndex = 5
        '
        'OverwriteCheck
        '
        Me.OverwriteCheck.Checked = True
        Me.OverwriteCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OverwriteCheck.Location = New System.Drawing.Point(8, 256)
        Me.OverwriteCheck.Name = "OverwriteCheck"
        Me.OverwriteCheck.Size = New System.Drawing.Size(184, 16)
        Me.OverwriteCheck.TabIndex = 4
        Me.OverwriteCheck.Text = "Keep received pages"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(416, 352)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(120, 32)
        Me.OkButton.TabIndex = 6
        Me.OkButton.Text = "OK"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(8, 352)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(120, 32)
        Me.CancelButton.TabIndex = 7
        Me.CancelButton.Text = "Cancel"
        '
        'FileNameTextBox
        '
        Me.FileNameTextBox.Location = New System.Drawing.Point(105, 17)
        Me.FileNameTextBox.Name = "FileNameTextBox"
        Me.FileNameTextBox.Size = New System.Drawing.Size(127, 20)
        Me.FileNameTextBox.TabIndex = 18
        Me.HelpToolTip.SetToolTip(Me.FileNameTextBox, "File name for the scanned pages")
        '
        'DpiGroup
        '
        Me.DpiGroup.Controls.Add(Me.Dpi100Radio)
        Me.DpiGroup.Controls.Add(Me.Dpi200Radio)
        Me.DpiGroup.Enabled = False
        Me.DpiGroup.Location = New System.Drawing.Point(336, 304)
        Me.DpiGroup.Name = "DpiGroup"
        Me.DpiGroup.Size = New System.Drawing.Size(200, 40)
        Me.DpiGroup.TabIndex = 8
        Me.DpiGroup.TabStop = False
        Me.DpiGroup.Text = "Resolution"
        '
        'Dpi100Radio
        '
        Me.Dpi100Radio.Checked = True
        Me.Dpi100Radio.Location = New System.Drawing.Point(31, 16)
        Me.Dpi100Radio.Name = "Dpi100Radio"
        Me.Dpi100Radio.Size = New System.Drawing.Size(70, 16)
        Me.Dpi100Radio.TabIndex = 1
        Me.Dpi100Radio.TabStop = True
        Me.Dpi100Radio.Text = "100 dpi"
        '
        'Dpi200Radio
        '
        Me.Dpi200Radio.Location = New System.Drawing.Point(111, 17)
        Me.Dpi200Radio.Name = "Dpi200Radio"
        Me.Dpi200Radio.Size = New System.Drawing.Size(70, 16)
        Me.Dpi200Radio.TabIndex = 2
        Me.Dpi200Radio.Text = "200 dpi"
        '
        'HeaderGroup
        '
        Me.HeaderGroup.Controls.Add(Me.ScanButton)
        Me.HeaderGroup.Controls.Add(Me.FileNameTextBox)
        Me.HeaderGroup.Controls.Add(Me.HeaderLabel)
        Me.HeaderGroup.Location = New System.Drawing.Point(8, 16)
        Me.HeaderGroup.Name = "HeaderGroup"
        Me.HeaderGroup.Size = New System.Drawing.Size(320, 48)
        Me.HeaderGroup.TabIndex = 9
        Me.HeaderGroup.TabStop = False
        Me.HeaderGroup.Text = "Scan"
        '
        'ScanButton
        '
        Me.ScanButton.Location = New System.Drawing.Point(240, 16)
        Me.ScanButton.Name = "ScanButton"
        Me.ScanButton.Size = New System.Drawing.Size(75, 23)
        Me.ScanButton.TabIndex = 19
        Me.ScanButton.Text = "Select..."
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 19)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(88, 16)
        Me.HeaderLabel.TabIndex = 16
        Me.HeaderLabel.Text = "File name:"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PageStampForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(542, 388)
        Me.Controls.Add(Me.HeaderGroup)
        Me.Controls.Add(Me.DpiGroup)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.ImageGroup)
        Me.Controls.Add(Me.EntryGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PageStampForm"
        Me.Text = "Page Scan"
        Me.EntryGroup.ResumeLayout(False)
        Me.EntryGroup.PerformLayout()
        Me.ImageGroup.ResumeLayout(False)
        CType(Me.ImageEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DpiGroup.ResumeLayout(False)
        Me.HeaderGroup.ResumeLayout(False)
        Me.HeaderGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents ImageEditor As AxVelteVik.AxKDImage
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OverwriteCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents NextPageButton As System.Windows.Forms.Button
    Friend WithEvents PreviousPageButton As System.Windows.Forms.Button
    Friend WithEvents DpiGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ImageGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents MemoLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Dpi100Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Dpi200Radio As System.Windows.Forms.RadioButton
    Friend WithEvents StampCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PageNumberCheck As System.Windows.Forms.CheckBox
    Friend WithEvents EntryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ScanButton As System.Windows.Forms.Button
    Friend WithEvents FileNameTextBox As System.Windows.Forms.TextBox
End Class
