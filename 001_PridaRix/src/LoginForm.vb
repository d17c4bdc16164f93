''' <summary>
''' Dialog that collects a phone number and a name, restores and saves its window position by form
''' name, and passes the entered values to shared AppUtilities fields for other code to read after
''' it closes. Loading clears those fields, so Cancel leaves them empty. OK stores them only once
''' the number holds at least four digits.
''' </summary>
Public NotInheritable Class LoginForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Text = "Add/Modify"
    End Sub

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowLayout.LoadWindowPosition(Me.Name)
        AppUtilities.GLastTFRegion = String.Empty
        AppUtilities.GLastTFNumber = String.Empty

    End Sub

    Private Sub LoginForm_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        WindowLayout.SaveWindowPosition(Me.Name, Me.Location)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            ' Only the digits are counted, so "12-34" passes, but the original text with its
            ' separators is what gets stored.
            If AppUtilities.KeepOnlyChars(Me.txtNumber.Text, "0123456789").Length < 4 Then
                MsgBox("You must enter a valid phone number to proceed.", MsgBoxStyle.Information, "Error " & -2147467260)
                ' Resetting DialogResult keeps the dialog open so the entry can be corrected.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            Else
                'Store for later...
                Dim strNumber As String = Me.txtNumber.Text
                AppUtilities.GLastTFNumber = strNumber
                Dim strName As String = Me.txtName.Text
                AppUtilities.GLastTFRegion = strName
                Me.Close()
                AppUtilities.GLastTFName = String.Empty

            End If

        Catch ex As Exception
            ' Failures are only logged; the dialog stays open and shows nothing to the user.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & "Exception: " & ex.Message, True, False)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
