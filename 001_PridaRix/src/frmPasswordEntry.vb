''' <summary>
''' Takes the e-mail server's password: OK puts it into gEmailPassword and sets
''' gPasswordHasBeenUpdated; Cancel keeps the old one.
''' </summary>
Public Class frmPasswordEntry
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbPassword As New TextBox With {.PasswordChar = "*"c, .Location = New Point(12, 12), .Width = 200}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(56, 44)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Location = New Point(137, 44)}

    Public Sub New()
        MyBase.New()
        Me.Name = "frmPasswordEntry"
        Me.Text = "PridaRix - E-Mail Password"
        Me.ClientSize = New Size(224, 80)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Controls.AddRange(New Control() {tbPassword, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = LoadFormPositions(Me.Name)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        gEmailPassword = tbPassword.Text
        gPasswordHasBeenUpdated = True
        SaveFormPositions(Me.Name)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SaveFormPositions(Me.Name)
        Me.Close()
    End Sub

End Class
