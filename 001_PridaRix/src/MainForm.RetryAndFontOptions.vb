Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox169 As System.Windows.Forms.CheckBox
    Friend WithEvents BackupCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RetryCountUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LimitCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LimitGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TrayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBox176 As System.Windows.Forms.GroupBox
    Friend WithEvents DisplayGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FontComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FontGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox180 As System.Windows.Forms.ComboBox
    Friend WithEvents FontButton As System.Windows.Forms.Button
    Friend WithEvents ColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColorButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents WordWrapCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox186 As System.Windows.Forms.CheckBox
    Friend WithEvents ZoomUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents ZoomGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TabGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EncodingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents EncodingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents AdvancedGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button

    Private Sub RetryCountUpDown_ValueChanged(sender As Object, e As EventArgs) Handles RetryCountUpDown.ValueChanged
        Try
            ' The caption is rebuilt from scratch each time, so the suffix below is never appended
            ' twice.
            LimitCheckBox.Text = StringDecoder.qj(-98385794)
            ' Values of 2 or more add the second fragment; 0 and 1 keep the base caption.
            If RetryCountUpDown.Value > 1 Then
                LimitCheckBox.Text &= StringDecoder.qj(-98385802)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LimitCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles LimitCheckBox.CheckedChanged
        ' The spinner is editable only while this box is checked.
        RetryCountUpDown.Enabled = LimitCheckBox.Checked
    End Sub

    Private Sub FontComboBox_TextChanged(sender As Object, e As EventArgs) Handles FontComboBox.TextChanged
        ' Skipped while any of the three flags is set, so loading, refreshing and the Flag2 state
        ' never validate or refresh here.
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            Try
                For i As Integer = 0 To FontComboBox.Items.Count - 1
                    If FontComboBox.Text = FontComboBox.Items(i) Then
                        ' Exit Try skips the reset when the typed text matches a list entry, but
                        ' RefreshControls below still runs.
                        Exit Try
                    End If
                Next
                ' Reached only when no entry matches, so any text outside the list is replaced.
                ' Exceptions are swallowed so RefreshControls still runs.
                FontComboBox.Text = StringDecoder.qj(-98532620)
            Catch ex As Exception
            End Try
            RefreshControls()
        End If
    End Sub

    Private Sub ComboBox180_TextChanged(sender As Object, e As EventArgs) Handles ComboBox180.TextChanged
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            Try
                For i As Integer = 0 To ComboBox180.Items.Count - 1
                    If ComboBox180.Text = ComboBox180.Items(i) Then
                        Exit Try
                    End If
                Next
                ' Same rule as FontComboBox: text not found among the items is replaced, and
                ' RefreshControls still runs.
                ComboBox180.Text = StringDecoder.qj(-98532620)
            Catch ex As Exception
            End Try
            RefreshControls()
        End If
    End Sub

    Private Sub FontButton_Click(sender As Object, e As EventArgs) Handles FontButton.Click
        Dim dialog As New OptionsDialog2()
        Dim result As DialogResult = dialog.ShowDialog()
        ' Disposed right after the modal call returns. The caption is then chosen from
        ' AppUtilities.gwx.
        dialog.Dispose()
        If AppUtilities.gwx Then
            FontButton.Text = StringDecoder.qj(-98486248)
        Else
            FontButton.Text = StringDecoder.qj(-98486213)
        End If
    End Sub

    ' BrowseButton_Click stands twice; the fuller copy in MainForm.DatabaseBrowse.vb is built.
#If False Then
    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        ' The current path is handed to ewr through AppUtilities.git.
        AppUtilities.git = PathTextBox.Text
        ewr()
        ' If git holds Chr(255) after ewr, the path and OK button are left untouched.
        If AppUtilities.git <> Chr(255) Then
            ' OK is enabled only when the path actually changed.
            If PathTextBox.Text <> AppUtilities.git Then
                PathTextBox.Text = AppUtilities.git
                OkButton.Enabled = True
            End If
        End If
    End Sub
#End If

End Class
