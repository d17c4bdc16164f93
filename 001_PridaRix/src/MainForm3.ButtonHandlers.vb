' Two event-handler-shaped methods ignore their sender and arguments, and each only calls igk or
' igm respectively.
Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    Private Sub HandleFirstAction(ByVal sender As Object, ByVal e As System.EventArgs)
        igk()
    End Sub

    Private Sub HandleSecondAction(ByVal sender As Object, ByVal e As System.EventArgs)
        igm()
    End Sub

End Class
