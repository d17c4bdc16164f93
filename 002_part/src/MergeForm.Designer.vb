<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MergeForm))
        Me.SecondaryLabel2 = New System.Windows.Forms.Label
        Me.SecondaryTextBox = New System.Windows.Forms.TextBox
        Me.PrimaryTextBox2 = New System.Windows.Forms.TextBox
        Me.PrimaryLabel = New System.Windows.Forms.Label
        Me.MergeButton = New System.Windows.Forms.Button
        Me.MergedLabel2 = New System.Windows.Forms.Label
        Me.MergedTextBox2 = New System.Windows.Forms.TextBox
        Me.BrowsePrimaryButton = New System.Windows.Forms.Button
        Me.BrowseMergedButton2 = New System.Windows.Forms.Button
        Me.BrowseSecondaryButton2 = New System.Windows.Forms.Button
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.MergeProgress = New System.Windows.Forms.ProgressBar
        Me.PathsGroup = New System.Windows.Forms.GroupBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.PathsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'SecondaryLabel2
        '
        Me.SecondaryLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondaryLabel2.AutoSize = True
        Me.SecondaryLabel2.Location = New System.Drawing.Point(7, 63)
        Me.SecondaryLabel2.Name = "Label14"
        Me.SecondaryLabel2.Size = New System.Drawing.Size(107, 13)
        Me.SecondaryLabel2.TabIndex = 9
        Me.SecondaryLabel2.Text = "De&stination Source:"
        '
        'SecondaryTextBox
        '
        Me.SecondaryTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecondaryTextBox.Location = New System.Drawing.Point(119, 60)
        Me.SecondaryTextBox.Name = "tbMainSource"
        Me.SecondaryTextBox.Size = New System.Drawing.Size(415, 20)
        Me.SecondaryTextBox.TabIndex = 8
        '
        'PrimaryTextBox2
        '
        Me.PrimaryTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrimaryTextBox2.Location = New System.Drawing.Point(119, 22)
        Me.PrimaryTextBox2.Name = "tbMainDestination"
        Me.PrimaryTextBox2.Size = New System.Drawing.Size(415, 20)
        Me.PrimaryTextBox2.TabIndex = 7
        '
        'PrimaryLabel
        '
        Me.PrimaryLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrimaryLabel.AutoSize = True
        Me.PrimaryLabel.Location = New System.Drawing.Point(7, 25)
        Me.PrimaryLabel.Name = "Label1"
        Me.PrimaryLabel.Size = New System.Drawing.Size(90, 13)
        Me.PrimaryLabel.TabIndex = 6
        Me.PrimaryLabel.Text = "&Main Destination"
        '
        'MergeButton
        '
        Me.MergeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MergeButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MergeButton.Location = New System.Drawing.Point(416, 135)
        Me.MergeButton.Name = "bCancel"
        Me.MergeButton.Size = New System.Drawing.Size(168, 23)
        Me.MergeButton.TabIndex = 5
        Me.MergeButton.Text = "&Cancel"
        Me.MergeButton.UseVisualStyleBackColor = True
        '
        'MergedLabel2
        '
        Me.MergedLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MergedLabel2.AutoSize = True
        Me.MergedLabel2.Location = New System.Drawing.Point(7, 99)
        Me.MergedLabel2.Name = "Label2"
        Me.MergedLabel2.Size = New System.Drawing.Size(92, 13)
        Me.MergedLabel2.TabIndex = 11
        Me.MergedLabel2.Text = "den&Save Tempdb"
        '
        'MergedTextBox2
        '
        Me.MergedTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MergedTextBox2.Location = New System.Drawing.Point(119, 96)
        Me.MergedTextBox2.Name = "tbDestinationTempdb"
        Me.MergedTextBox2.Size = New System.Drawing.Size(415, 20)
        Me.MergedTextBox2.TabIndex = 10
        '
        'BrowsePrimaryButton
        '
        Me.BrowsePrimaryButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BrowsePrimaryButton.Location = New System.Drawing.Point(540, 20)
        Me.BrowsePrimaryButton.Name = "bMainCopy"
        Me.BrowsePrimaryButton.Size = New System.Drawing.Size(44, 23)
        Me.BrowsePrimaryButton.TabIndex = 12
        Me.BrowsePrimaryButton.Text = "..."
        Me.BrowsePrimaryButton.UseVisualStyleBackColor = True
        '
        'BrowseMergedButton2
        '
        Me.BrowseMergedButton2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BrowseMergedButton2.Location = New System.Drawing.Point(540, 96)
        Me.BrowseMergedButton2.Name = "bDestinationTempDBCopy"
        Me.BrowseMergedButton2.Size = New System.Drawing.Size(44, 23)
        Me.BrowseMergedButton2.TabIndex = 13
        Me.BrowseMergedButton2.Text = "..."
        Me.BrowseMergedButton2.UseVisualStyleBackColor = True
        '
        'BrowseSecondaryButton2
        '
        Me.BrowseSecondaryButton2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.BrowseSecondaryButton2.Location = New System.Drawing.Point(540, 59)
        Me.BrowseSecondaryButton2.Name = "bDestinationMerge"
        Me.BrowseSecondaryButton2.Size = New System.Drawing.Size(44, 23)
        Me.BrowseSecondaryButton2.TabIndex = 14
        Me.BrowseSecondaryButton2.Text = "..."
        Me.BrowseSecondaryButton2.UseVisualStyleBackColor = True
        '
        'FileDialog
        '
        Me.FileDialog.FileName = "*.mdb"
        '
        'MergeProgress
        '
        Me.MergeProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MergeProgress.Location = New System.Drawing.Point(10, 133)
        Me.MergeProgress.Name = "pbProgress"
        Me.MergeProgress.Size = New System.Drawing.Size(400, 24)
        Me.MergeProgress.TabIndex = 15
        Me.MergeProgress.Visible = False
        '
        'PathsGroup
        '
        Me.PathsGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PathsGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PathsGroup.Controls.Add(Me.MergeProgress)
        Me.PathsGroup.Controls.Add(Me.BrowseSecondaryButton2)
        Me.PathsGroup.Controls.Add(Me.BrowseMergedButton2)
        Me.PathsGroup.Controls.Add(Me.BrowsePrimaryButton)
        Me.PathsGroup.Controls.Add(Me.MergedLabel2)
        Me.PathsGroup.Controls.Add(Me.MergedTextBox2)
        Me.PathsGroup.Controls.Add(Me.SecondaryLabel2)
        Me.PathsGroup.Controls.Add(Me.SecondaryTextBox)
        Me.PathsGroup.Controls.Add(Me.PrimaryTextBox2)
        Me.PathsGroup.Controls.Add(Me.PrimaryLabel)
        Me.PathsGroup.Controls.Add(Me.MergeButton)
        Me.PathsGroup.Controls.Add(Me.StatusLabel)
        Me.PathsGroup.Location = New System.Drawing.Point(9, 15)
        Me.PathsGroup.Name = "GroupBox1"
        Me.PathsGroup.Size = New System.Drawing.Size(590, 177)
        Me.PathsGroup.TabIndex = 16
        Me.PathsGroup.TabStop = False
        Me.PathsGroup.Text = "Merge databases"
        '
        'StatusLabel
        '
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(14, 139)
        Me.StatusLabel.Name = "lInMerge"
        Me.StatusLabel.Size = New System.Drawing.Size(70, 13)
        Me.StatusLabel.TabIndex = 16
        Me.StatusLabel.Text = "Werkt db in:"
        Me.StatusLabel.Visible = False
        '
        'MergeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 199)
        Me.Controls.Add(Me.PathsGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(9999, 238)
        Me.MinimumSize = New System.Drawing.Size(622, 238)
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "DB Merge"
        Me.PathsGroup.ResumeLayout(False)
        Me.PathsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SecondaryLabel2 As System.Windows.Forms.Label
    Friend WithEvents SecondaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrimaryTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PrimaryLabel As System.Windows.Forms.Label
    Friend WithEvents MergeButton As System.Windows.Forms.Button
    Friend WithEvents MergedLabel2 As System.Windows.Forms.Label
    Friend WithEvents MergedTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BrowsePrimaryButton As System.Windows.Forms.Button
    Friend WithEvents BrowseMergedButton2 As System.Windows.Forms.Button
    Friend WithEvents BrowseSecondaryButton2 As System.Windows.Forms.Button
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MergeProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents PathsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label

End Class
