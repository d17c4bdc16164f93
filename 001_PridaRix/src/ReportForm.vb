Public NotInheritable Class ReportForm

    Private Sub ReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Resources.GetPridaRixIcon()
        AppUtilities.AutomationFactory.hwq = Me
        Dim a As Point = WindowLayout.LoadWindowPosition(Me.Name)
        Me.Location = a

        ' Setting the text raises TextChanged, which fills the preview. If the stored template is
        ' empty, the text does not change and the preview stays blank.
        InputText.Text = AppUtilities.git

        ' One snapshot of the time, so every box shows the same instant.
        Dim tNow As Date = Now
        ValueBoxOh.Text = Format(tNow, StringDecoder.qj(-98522992))
        ValueBoxNw.Text = Format(tNow, StringDecoder.qj(-98523007))
        ValueBoxPe.Text = Format(tNow, StringDecoder.qj(-98522956))
        ValueBoxPd.Text = Format(tNow, StringDecoder.qj(-98522947))
        ValueBoxPc.Text = Format(tNow, StringDecoder.qj(-98522970))
        ValueBoxPb.Text = Format(tNow, StringDecoder.qj(-98521259))
        ValueBoxPa.Text = Format(tNow, StringDecoder.qj(-98521250))
        ValueBoxOz.Text = Format(tNow, StringDecoder.qj(-98521273))
        ValueBoxOy.Text = Format(tNow, StringDecoder.qj(-98521272))
        ValueBoxOx.Text = Format(tNow, StringDecoder.qj(-98521231))
        ValueBoxOd.Text = ValueBoxOh.Text
        ValueBoxOc.Text = ValueBoxNw.Text
        ValueBoxOa.Text = ValueBoxPe.Text
        ValueBoxNz.Text = ValueBoxPd.Text
        ValueBoxNy.Text = ValueBoxPc.Text
        ValueBoxNx.Text = ValueBoxPb.Text
        ValueBoxOf.Text = ValueBoxPa.Text
        ValueBoxOm.Text = ValueBoxOz.Text
        ValueBoxOl.Text = ValueBoxOy.Text
        ValueBoxOg.Text = ValueBoxOx.Text
        SenderBox.Text = AppUtilities.DefaultSender

    End Sub

    Private Sub InputText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputText.TextChanged
        ' Now is read on each edit, so the preview shows the time of the last keystroke.
        ResultText.Text = AppUtilities.FormatTemplate(InputText.Text, AppUtilities.gri, AppUtilities.grh, AppUtilities.grg, AppUtilities.grf, Now, Now, AppUtilities.grj)
    End Sub

    Private Sub BtnClickClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelDialogButton.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        ' Cancel stores Chr(255) rather than leaving the value as it was, so a cancel can be told
        ' apart from an OK that saves an empty template.
        AppUtilities.git = Chr(255)
        Me.Close()
    End Sub

    Private Sub BtnClickOK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)
        AppUtilities.git = InputText.Text
        Me.Close()
    End Sub

End Class
