Partial Public Class frmStandardLicense
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Text = "PridaRix - Standard License"
        LblTitle.Text = "PridaRix Standard License"
        ' Overwrites the designer's placeholder text, so it must stay after the
        ' InitializeComponent call.
        rtbLicenseAgreement.Text = EncryptDecrypt("Decrypt", SharedData.gStandardLicenseOnlyEncryptedText)
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
