''' <summary>
''' Options dialog for click playback that reads and writes shared AppUtilities settings. Load
''' copies the click flag, tick step and volume into the controls. The checkbox writes gPlayClick
''' the moment it changes, and the step and volume controls are enabled from that flag. OK commits
''' all three values and, when IsEnabled is set, pushes them to the automation instance. Cancel puts
''' back only the click flag that was saved at load.
''' </summary>
Public NotInheritable Class OptionsDialog2

    ''' <summary>
    ''' Snapshot of gPlayClick taken at load; Cancel needs it because the checkbox handler
    ''' overwrites the shared flag live.
    ''' </summary>
    Private OriginalChkPlay As Boolean

#Region " Window handlers "

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            OriginalChkPlay = AppUtilities.gPlayClick
            chkPlay.Checked = AppUtilities.gPlayClick
            txtFromSP.Value = AppUtilities.gPlayTickStep
            txtVolume.Value = AppUtilities.gPlayTickVolume
            EnableControls()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Enabling follows the shared flag, not the checkbox, so callers must update gPlayClick before
    ''' calling this.
    ''' </summary>
    Private Sub EnableControls()
        txtFromSP.Enabled = AppUtilities.gPlayClick
        txtVolume.Enabled = AppUtilities.gPlayClick
        Label1.Enabled = AppUtilities.gPlayClick
        Label2.Enabled = AppUtilities.gPlayClick
    End Sub


#End Region

#Region " Buttons "

    Private Sub chkPlay_Checkedchanged(sender As Object, e As EventArgs) Handles chkPlay.CheckedChanged
        ' Written immediately, so gPlayClick holds an unconfirmed value until OK or Cancel.
        AppUtilities.gPlayClick = chkPlay.Checked
        EnableControls()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            Dim NewOriginalChkPlay As Boolean = chkPlay.Checked
            Dim NewTickStep As Integer = Convert.ToInt32(txtFromSP.Value)
            Dim NewTickVolume As Integer = Convert.ToInt32(txtVolume.Value)
            AppUtilities.gPlayClick = NewOriginalChkPlay
            AppUtilities.gPlayTickStep = NewTickStep
            AppUtilities.gPlayTickVolume = NewTickVolume
            If AppUtilities.IsEnabled Then
                AppUtilities.AutomationFactory.Instance.ClickSettings.Enabled = AppUtilities.gPlayClick
                AppUtilities.AutomationFactory.Instance.TickSettings.Step = AppUtilities.gPlayTickStep
                ' Maps the volume percentage onto 0 to 32000, truncated by Int; for example, 50
                ' gives 16000.
                AppUtilities.AutomationFactory.Instance.WaveOut.Volume = Int(32000 * (AppUtilities.gPlayTickVolume / 100))
                AppUtilities.AutomationFactory.Instance.ClickTimer.Enabled = AppUtilities.gPlayClick
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
        End Try
        ' Closes whether or not the commit above raised.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Only the click flag needs restoring, because step and volume reach AppUtilities only
        ' through OK.
        AppUtilities.gPlayClick = OriginalChkPlay 'restore original value
        Me.Close()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Setting Checked raises CheckedChanged, which writes gPlayClick at once, while step and
        ' volume stay in the controls until OK.
        chkPlay.Checked = True
        txtFromSP.Value = 9
        txtVolume.Value = 7
    End Sub

#End Region

End Class
