' An About dialog that shows version text, decrypted shareware and licence text, and either the
' registered licensee's name or the trial days left. The constructor and the Load handler both
' restore the saved window position and call UpdateLicenseeBox. That method checks the global
' registration code and switches the labels, button and group box between the registered layout
' and the trial layout. Moving the form or pressing OK saves its position. The register button, or
' a Ctrl-click on the registration message, opens the registration dialog modally and then
' refreshes the licensee box.
Option Explicit On
Option Strict On

Public Class frmAbout
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' position the form
        Text = "PridaRix - About"
        Me.Location = LoadFormPositions(Me.Name)

        UpdateLicenseeBox()

    End Sub

#End Region

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' position the form
        Me.Location = LoadFormPositions(Me.Name)

        ' temporary workaround for form load bug
        rtbPridaRixVersion.Text = "PridaRix version 2.0.6"
        btnRegister.Text = "License and Register PridaRix"

        ' load in Unicode friendly rich text boxes to text boxes
        rtbSharewareTextBox.Text = EncryptDecrypt("Decrypt", gSharewareEncryptedText)
        ' Both texts are stored encrypted in globals and are decrypted each time the form loads.
        rtbLicenseTextBox.Text = EncryptDecrypt("Decrypt", gLicenseEncryptedText)

        UpdateLicenseeBox()

    End Sub

    ' save the location of this form
    Private Sub frmAbout_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        SaveFormPositions(Me.Name)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveFormPositions(Me.Name)
        Close()
    End Sub

    ''' <summary>
    ''' Reads only the global registration state, so it can be called again after the registration
    ''' dialog closes to redraw the form.
    ''' </summary>
    Private Sub UpdateLicenseeBox()
        Dim lDecryptedRegistrationCode As String
        Dim lDaysRemaining As Integer
        Dim lInitialStartDate As Date

        lDecryptedRegistrationCode = EncryptDecrypt("Decrypt", gRegistrationCode)

        If IsRegistrationCodeValid(gRegistrationCode) Then

            ' The licensee name is whatever follows the first 13 characters of the decrypted code.
            gLicenceeName = (Strings.Right(lDecryptedRegistrationCode, Len(lDecryptedRegistrationCode) - 13))

            ' The licence box grows down to 5 pixels above the registration group box, which is
            ' shown only in this branch.
            rtbLicenseTextBox.Height = gbRegistration.Location.Y - rtbLicenseTextBox.Location.Y - 5 ' 5 pixels buffer

            btnRegister.Visible = False
            lblRegistrationMessage.Visible = True
            gbRegistration.Visible = True
            lblDaysRemainingText.Visible = False
            lblDaysRemainingNumber.Visible = False
            lblTrialExpired.Visible = False


            lblRegistrationMessage.Text = "This copy of PridaRix is licenced to" & vbCrLf & gLicenceeName & vbCrLf

        Else

            rtbLicenseTextBox.Height = btnRegister.Location.Y - rtbLicenseTextBox.Location.Y - 12 ' 12 pixels of buffer + small size of bottom part of Rtb relative to button

            lblRegistrationMessage.Visible = False
            gbRegistration.Visible = False
            btnRegister.Visible = True

            lDaysRemaining = 18
            lInitialStartDate = CDate(GetPreference("Initial.Date", Now))

            ' This works out to 29 minus the whole days since the stored initial date, and the
            ' next line adds one. Worked example: on the first day 18 + 11 - 0 + 1 = 30 days are
            ' shown; after 30 days 0 is shown; after 31 days the value is -1 and the trial is
            ' reported as expired.
            lDaysRemaining = CInt(lDaysRemaining + (11 - DateDiff(DateInterval.Day, CDate(GetPreference("Initial.Date", Now)), Now)))
            lDaysRemaining = lDaysRemaining + 1 ' to account for current day

            If lDaysRemaining >= 0 Then

                lblDaysRemainingNumber.Text = Trim(Str(lDaysRemaining))

                lblDaysRemainingText.Visible = True
                lblDaysRemainingNumber.Visible = True

            Else

                lblTrialExpired.Visible = True
                lblDaysRemainingText.Visible = False
                lblDaysRemainingNumber.Visible = False

            End If

        End If

    End Sub

    Private Sub OpenRegistrationDialog()

        Dim lfrmRegister As frmRegister

        Cursor.Current = Cursors.WaitCursor
        ' The About form stays disabled while the modal dialog is open. It is enabled again only
        ' after UpdateLicenseeBox has applied any new registration.
        Me.Enabled = False

        lfrmRegister = New frmRegister
        lfrmRegister.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        lfrmRegister.Dispose()

        UpdateLicenseeBox()

        Me.Enabled = True
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub Registration_PopUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRegistrationMessage.Click

        ' A Ctrl-click hands the current code to the registration dialog through
        ' gPassedRegistrationCode. A plain click only displays the code.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then

            gPassedRegistrationCode = gRegistrationCode
            OpenRegistrationDialog()

        Else
            MsgBox(gRegistrationCode, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "PridaRix - Registration Code")
        End If

    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        OpenRegistrationDialog()
    End Sub

    Private Sub lblPridaRixHomePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPridaRixHomePage.Click
        Try
            ' Any failure to launch the decrypted address is swallowed, so the click then does
            ' nothing.
            System.Diagnostics.Process.Start(EncryptDecrypt("Decrypt", gDirectToPridaRixHome))
        Catch ex As Exception
            ' Do Nothing
        End Try

    End Sub

End Class
