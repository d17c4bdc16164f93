Imports System.IO

Partial NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents Button594 As System.Windows.Forms.Button
    Friend WithEvents Button595 As System.Windows.Forms.Button
    Friend WithEvents Button596 As System.Windows.Forms.Button
    Friend WithEvents CheckBox597 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage598 As System.Windows.Forms.TabPage
    Private WithEvents TabPage599 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox600 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox601 As System.Windows.Forms.GroupBox
    Friend WithEvents Button602 As System.Windows.Forms.Button
    Friend WithEvents GroupBox603 As System.Windows.Forms.GroupBox
    Friend WithEvents Label604 As System.Windows.Forms.Label
    Friend WithEvents Label605 As System.Windows.Forms.Label
    Friend WithEvents GroupBox606 As System.Windows.Forms.GroupBox
    Friend WithEvents Label607 As System.Windows.Forms.Label
    Friend WithEvents Label608 As System.Windows.Forms.Label
    Friend WithEvents GroupBox609 As System.Windows.Forms.GroupBox
    Friend WithEvents Label610 As System.Windows.Forms.Label
    Friend WithEvents Label611 As System.Windows.Forms.Label
    Friend WithEvents TabPage612 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage613 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage614 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage615 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage616 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage617 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox618 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox619 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox620 As System.Windows.Forms.TextBox
    Friend WithEvents Button621 As System.Windows.Forms.Button
    Friend WithEvents Button622 As System.Windows.Forms.Button
    Friend WithEvents Button623 As System.Windows.Forms.Button
    Friend WithEvents Button624 As System.Windows.Forms.Button
    Friend WithEvents TextBox625 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox626 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox627 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox628 As System.Windows.Forms.GroupBox
    Friend WithEvents Button629 As System.Windows.Forms.Button
    Friend WithEvents Button630 As System.Windows.Forms.Button
#End Region

    Private Sub Button593_Click(sender As Object, e As EventArgs) Handles Button593.Click
        GetTextBox3.Text = StringDecoder.qj(-98384467)
    End Sub

    Private Sub Button594_Click(sender As Object, e As EventArgs) Handles Button594.Click
        GetTextBox3.Text = StringDecoder.qj(-98384496)
    End Sub

    Private Sub Button596_Click(sender As Object, e As EventArgs) Handles Button596.Click
        ExcludeTextBox.Text = StringDecoder.qj(-98384638)
    End Sub

    Private Sub Button602_Click(sender As Object, e As EventArgs) Handles Button602.Click
        Try
            AppUtilities.hgm = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.qj(-98548532), AppUtilities.hgm))
            GetImageDialog.Title = StringDecoder.qj(-98548482)
            GetImageDialog.Filter = StringDecoder.qj(-98548584)
            GetImageDialog.InitialDirectory = AppUtilities.hgm
            GetImageDialog.Multiselect = False
            If GetImageDialog.ShowDialog() = DialogResult.OK Then
                ' The chosen path goes through AppUtilities.GetFolderPath and is stored under the same
                ' preference key read above, so the next dialog opens from it.
                AppUtilities.hgm = AppUtilities.GetFolderPath(GetImageDialog.FileName)
                PridaRix.modUserPreferences.SetPreference(StringDecoder.qj(-98548532), AppUtilities.hgm, True)
                ' The target is deleted first because File.Copy without overwrite throws if the
                ' file already exists. That exception would skip the button updates below.
                AppUtilities.DeleteFileSafely(AppUtilities.gps)
                ' The dialog's FileName is read here, not AppUtilities.hgm, because hgm has just
                ' been replaced by the value saved as a preference.
                Dim isReady As Boolean = AppUtilities.CheckAudioFormat(GetImageDialog.FileName)
                If isReady Then
                    File.Copy(GetImageDialog.FileName, AppUtilities.gps)
                Else
                    ' Both branches write to AppUtilities.gps. isReady is reused so one check
                    ' below covers both the copy and the conversion result.
                    isReady = AppUtilities.ConvertRecording(GetImageDialog.FileName, AppUtilities.gps, AppUtilities.DefaultOption)
                End If
                If isReady Then
                    Dim keyName As String = StringDecoder.qj(-98485988)
                    Dim keyBytes As Byte() = AppUtilities.ReadFileBytes(AppUtilities.gps)
                    ' Any earlier entry under this name is removed before the new bytes are saved.
                    KeyStorage.DeleteKey(keyName)
                    KeyStorage.SaveKey(keyName, keyBytes)
                    AppUtilities.KeyData = keyBytes
                    keyBytes = Nothing
                    ' After a file is stored, both load buttons are off and reset is on. The
                    ' failure branch sets the opposite states.
                    GetResetButton3.Enabled = True
                    GetLoadButton.Enabled = False
                    Button602.Enabled = False
                    GetSaveButton3.Focus()
                Else
                    Beep()
                    MsgBox(StringDecoder.qj(-98546890), MsgBoxStyle.Exclamation, StringDecoder.qj(-98519515))
                    ' DialogResult None keeps a modal form open after the warning.
                    Me.DialogResult = DialogResult.None
                    GetResetButton3.Enabled = False
                    GetLoadButton.Enabled = True
                    Button602.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Errors are only logged. The controls keep whatever state they reached before the
            ' exception.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
        End Try
    End Sub
End Class
