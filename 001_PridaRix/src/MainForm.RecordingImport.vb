' Lets the user pick a recording file, puts it into an accepted audio format at the status file
' path, and stores its bytes under the recording key. The import buttons are then enabled or
' disabled according to the outcome. The click handler saves the chosen folder to user
' preferences, then copies or converts the file, and reads and stores the bytes only when that
' step succeeds. A combo box handler limits the combo text to its list items. That handler is
' gated by form-wide loading and refresh flags.
Imports System.IO

Partial Public NotInheritable Class MainForm
    Inherits Form

    Friend WithEvents CheckBox31 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox32 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox35 As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents CheckBox50 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox51 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox52 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox53 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar54 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents CheckBox59 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox60 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox61 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox62 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox63 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox64 As System.Windows.Forms.CheckBox

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        Try
            ' Seeds the folder from the saved preference and falls back to the current value when
            ' none is stored, so the dialog opens where the last import was made.
            AppUtilities.LastAudioFolder = CStr(modUserPreferences.GetPreference(StringDecoder.Decode(-98548532), AppUtilities.LastAudioFolder))
            GetImageDialog().Title = StringDecoder.Decode(-98548482)
            GetImageDialog().Filter = StringDecoder.Decode(-98548584)
            GetImageDialog().InitialDirectory = AppUtilities.LastAudioFolder
            GetImageDialog().Multiselect = False
            If GetImageDialog().ShowDialog() = DialogResult.OK Then
                AppUtilities.LastAudioFolder = GetImageDialog().FileName
                ' Keeps only the folder part of the chosen file's path, then saves it under the
                ' same preference key that was read above.
                AppUtilities.LastAudioFolder = AppUtilities.GetFolderPath(AppUtilities.LastAudioFolder)
                modUserPreferences.SetPreference(StringDecoder.Decode(-98548532), AppUtilities.LastAudioFolder, True)
                ' The previous status file is cleared first because File.Copy below is called
                ' without overwrite and would throw if the target still existed.
                AppUtilities.DeleteFileSafely(AppUtilities.StatusFileName)
                CallByName(AppUtilities.AutomationFactory.Player, StringDecoder.Decode(-98495475), CallType.Get)
                ' A file already in an accepted format is copied unchanged. Otherwise
                ' ConvertRecording writes its result to the same status file path, and its return
                ' value decides success.
                Dim isReady As Boolean = AppUtilities.CheckAudioFormat(GetImageDialog().FileName)
                If isReady Then
                    File.Copy(GetImageDialog().FileName, AppUtilities.StatusFileName)
                Else
                    isReady = AppUtilities.ConvertRecording(GetImageDialog().FileName, AppUtilities.StatusFileName, AppUtilities.DefaultOption)
                End If
                If isReady Then
                    Dim keyName As String = AppUtilities.RecordingKeyName
                    Dim data As Byte() = AppUtilities.ReadFileBytes(AppUtilities.StatusFileName)
                    ' Deleting before saving replaces any recording stored earlier under the same
                    ' key. The byte array is released once it is saved.
                    KeyStorage.DeleteKey(keyName)
                    KeyStorage.SaveKey(keyName, data)
                    data = Nothing
                    ' On success Button55 and Button58 are disabled and Button56 is enabled. The
                    ' failure branch restores the opposite state so another file can be picked.
                    Button58.Enabled = False
                    Button55.Enabled = False
                    Button56.Enabled = True
                    GetSaveButton3().Focus()
                Else
                    Beep()
                    MsgBox(StringDecoder.Decode(-98546890), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98519515))
                    ' Setting DialogResult to None keeps the form open after the warning is shown.
                    Me.DialogResult = DialogResult.None
                    Button58.Enabled = True
                    Button55.Enabled = True
                    Button56.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' Any exception is logged with the failing method's name and message instead of being
            ' shown to the user.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    Private Sub ComboBox62_TextChanged(sender As Object, e As EventArgs) Handles ComboBox62.TextChanged
        ' The check is skipped while the form is loading or refreshing, or while Flag2 is set, so
        ' programmatic text changes leave the text as it is.
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            Try
                ' Exit Try on the first exact item match skips the reset below. Text that equals
                ' no item is replaced with a fixed value, and that assignment raises this event
                ' again.
                For i As Integer = 0 To ComboBox62.Items.Count - 1
                    If ComboBox62.Text = ComboBox62.Items(i) Then
                        Exit Try
                    End If
                Next
                ComboBox62.Text = StringDecoder.Decode(-98564124)
            Catch ex As Exception
            End Try
            ' Runs whether or not the text was reset, so dependent controls always follow the
            ' current combo text.
            RefreshControls()
        End If
    End Sub
End Class
