Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents TargetCombo As ComboBox
    Friend WithEvents Button513 As Button
    Friend WithEvents Button514 As Button
    Friend WithEvents CheckBox515 As CheckBox
    Friend WithEvents CheckBox516 As CheckBox
    Friend WithEvents GroupBox517 As GroupBox
    Friend WithEvents GroupBox518 As GroupBox
    Friend WithEvents GroupBox519 As GroupBox
    Friend WithEvents Label520 As Label
    Friend WithEvents TextBox521 As TextBox
    Friend WithEvents GroupBox522 As GroupBox
    Friend WithEvents Label523 As Label
    Friend WithEvents Label524 As Label
    Friend WithEvents Label525 As Label
    Friend WithEvents CheckBox526 As CheckBox
    Friend WithEvents GroupBox527 As GroupBox
    Friend WithEvents Button528 As Button
    Friend WithEvents Button529 As Button
    Friend WithEvents Button530 As Button
    Friend WithEvents Button531 As Button
    Public WithEvents ComboBox532 As ComboBox
    Public WithEvents ComboBox533 As ComboBox
    Public WithEvents ComboBox534 As ComboBox
    Public WithEvents ComboBox535 As ComboBox
    Friend WithEvents GroupBox536 As GroupBox
    Friend WithEvents Button537 As Button
    Friend WithEvents GroupBox538 As GroupBox
    Friend WithEvents Button539 As Button
    Friend WithEvents Button540 As Button
    Friend WithEvents Button541 As Button
    Friend WithEvents CheckBox542 As CheckBox
    Friend WithEvents CheckBox543 As CheckBox
    Friend WithEvents GroupBox544 As GroupBox
    Friend WithEvents NumericUpDown545 As NumericUpDown
    Friend WithEvents CheckBox546 As CheckBox
    Friend WithEvents Label547 As Label
    Friend WithEvents Label548 As Label
    Friend WithEvents NumericUpDown549 As NumericUpDown
    Friend WithEvents Label550 As Label

    Private Sub TargetCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TargetCombo.SelectedIndexChanged
        ' Selection changes made while _isLoading is set, or while AppUtilities.gnf is set, are
        ' ignored, so filling or restoring the list does not reconfigure the device.
        If Not AppUtilities.gnf AndAlso Not _isLoading Then
            Cursor.Current = Cursors.WaitCursor
            SetInputEnabled(False)
            Try
                AppUtilities.hpg()
                GetVersionLabel().Visible = True
                AppUtilities.SelectedDeviceName = TargetCombo.Text
                ' IntArray704 must stay parallel to the combo items. A SelectedIndex of -1, from a
                ' cleared selection, throws here and the error is only logged.
                AppUtilities.hca = IntArray704(TargetCombo.SelectedIndex)
                ' The name and number are stored on AppUtilities before the calls that follow run.
                erc(AppUtilities.SelectedDeviceName)
                AppUtilities.ConfigureDevice()
                SaveChanges()
                eon()
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
            End Try
            ' This cleanup sits after the Catch rather than in a Finally, so it runs only because
            ' the Catch handles every exception.
            GetVersionLabel().Visible = False
            Cursor.Current = Cursors.Default
            SetInputEnabled(True)
        End If
    End Sub
End Class
