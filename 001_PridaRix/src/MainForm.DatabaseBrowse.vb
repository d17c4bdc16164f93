Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents PathBox As TextBox
    Friend WithEvents SaveDialog As SaveFileDialog
    Friend WithEvents OverwriteCheckBox As CheckBox
    Friend WithEvents CompressCheckBox As CheckBox
    Friend WithEvents VerifyCheckBox As CheckBox
    Friend WithEvents RecursiveCheckBox As CheckBox
    Friend WithEvents OptionsGroup As GroupBox
    Friend WithEvents FilesGroup As GroupBox
    Friend WithEvents OutputGroup As GroupBox
    Friend WithEvents FiltersGroup As GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ProgressGroup As GroupBox
    Friend WithEvents Label383 As Label
    Friend WithEvents FilterTextBox As TextBox
    Friend WithEvents SortCheckBox As CheckBox
    Friend WithEvents SizeLabel As Label
    Friend WithEvents ExtensionTextBox As TextBox
    Friend WithEvents RulesGroup As GroupBox
    Friend WithEvents EnableCheckBox As CheckBox
    Friend WithEvents ExcludeTextBox As TextBox
    Friend WithEvents StartButton As Button
    Friend WithEvents PreviewButton As Button
    Friend WithEvents CopyButton As Button
    Friend WithEvents MoveButton As Button
    Friend WithEvents DeleteButton As Button
    Friend WithEvents RenameButton As Button
    Friend WithEvents UndoButton As Button
    Friend WithEvents RedoButton As Button
    Friend WithEvents SelectAllButton As Button

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        Try
            With GetImageDialog()
                .Title = StringDecoder.qj(-98559122)
                .Filter = StringDecoder.qj(-98376560) & AppUtilities.goj
                .InitialDirectory = AppUtilities.BaseDirectory
                ' Only one file can be picked, so FileName holds the single path used for every
                ' setting below.
                .Multiselect = False
                ' A cancelled dialog changes nothing, so the previous paths stay in effect.
                If .ShowDialog() = DialogResult.OK Then
                    ' The box is filled first because the log entry below reads the chosen path
                    ' back from it.
                    GetServerTextBox().Text = .FileName
                    AppUtilities.BaseDirectory = AppUtilities.GetFolderPath(.FileName)
                    AppUtilities.BackupNamePrefix = AppUtilities.GetFolderPath(.FileName)
                    AppUtilities.DatabasePath = .FileName
                    AppUtilities.RunUpdateSequence()
                    AppUtilities.DetachCreatedHandler()
                    AppUtilities.WriteLog(StringDecoder.qj(-98559011) & GetServerTextBox().Text, True, False)
                    AppUtilities.ApplyPendingActions(False, False, False, False)
                    eov()
                    ' The form is raised again after the dialog closes and the reload finishes.
                    Me.BringToFront()
                End If
            End With
        Catch ex As Exception
            ' Any exception is logged instead of propagated, and the remaining steps are skipped,
            ' so the path fields assigned before the failing call keep their new values.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub EnableCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EnableCheckBox.CheckedChanged
        eqa()
    End Sub
End Class
