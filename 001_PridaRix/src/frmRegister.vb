' Registration dialog that takes a code from a passed-in value, the clipboard or the text box,
' validates it, and on success stores it, adjusts the main and settings forms, and thanks the
' user. LoadFromClipboard runs at load time, and the OK button repeats the check on the typed
' text. Both funnel valid codes into RegistrationIsValid, which finishes by closing the form.
Option Strict Off
Option Explicit On
Public Class frmRegister
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Declared without a type, so under Option Strict Off it is an Object and used late-bound;
	''' SayThankYouThreadControl replaces it before each start.
	''' </summary>
	Public SayThankYouThread = New System.Threading.Thread(AddressOf SayThankYou)
	
	Private Sub frmRegister_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = "PridaRix - Licensing and Registering"
        btnReviewLicense.Text = "Review the PridaRix Standard License Agreement"
        gbStep1.Text = "Step 1: " & btnReviewLicense.Text
        btnLicenseViaPayPal.Text = EncryptDecrypt("Decrypt", gInstructionEncryptedText)
        LoadFromClipboard()
    End Sub
	
	Private Sub LoadFromClipboard()
		Dim strRegistrationCode As String
		
		Try
			' A pre-supplied code takes priority over the clipboard, and it is only shown and
			' checked here, never registered.
			If gPassedRegistrationCode = "" Then
                ManageClipboard(2, strRegistrationCode)
                
				If IsRegistrationCodeValid(strRegistrationCode) = True Then
					RegistrationIsValid(strRegistrationCode)
				Else
					tbRegistrationCode.Text = ""
				End If
			Else
				tbRegistrationCode.Text = gPassedRegistrationCode
				If IsRegistrationCodeValid(gPassedRegistrationCode) = True Then
					gbStep2.Enabled = False
                End If
                ' Cleared so the passed code is used only for this one opening of the form.
                gPassedRegistrationCode = ""
            End If
			
        Catch excep As System.Exception
            ' Logs the failing method's name joined to the exception message.
            DebugHandler(excep.TargetSite.Name & gFail & excep.Message)
			Return
		End Try
		
	End Sub
	
    Private Sub RegistrationOK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strTmp As String
        Try
            strTmp = tbRegistrationCode.Text
            If IsRegistrationCodeValid(strTmp) Then
                RegistrationIsValid(strTmp)
            Else
                ' An empty code closes the form quietly instead of showing an error.
                If strTmp = "" Then
                    Me.Close()
                Else
                    MsgBox("Registration Code is invalid!", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "PridaRix")
                End If
            End If
        Catch excep As System.Exception
            ' Any exception during validation is reported the same way as an invalid code.
            MsgBox("Registration Code is invalid!", MsgBoxStyle.Critical Or MsgBoxStyle.OKOnly, "PridaRix")
        End Try
    End Sub
	
    Private Sub RegistrationIsValid(ByVal Encrypted_Text As String)
        Dim strMB As String
        Dim strTmp As String
        Try
            gRegistrationCode = Encrypted_Text

            strMB = EncryptDecrypt("Decrypt", Encrypted_Text)
            ' Drops the first 13 characters of the decrypted text, so a 17-character result yields
            ' its last 4 as the licensee name.
            gLicenceeName = Strings.Right(strMB, Len(strMB) - 13)

            'PUT ENCRYPTED PASSCODE INTO PREFERENCES
            SetPreference("Reg.Code", gRegistrationCode, True)
            'PUT ENCRYPTED PASSCODE INTO REGISTRY
            SaveSetting("PridaRix", "Registration", "RCode", gRegistrationCode)

            'DELETE THE TEMP DATE FILE IF IT EXISTS
            Try
                strTmp = EncryptDecrypt("Decrypt", gTempDateFileName)
                If System.IO.File.Exists(strTmp) Then System.IO.File.Delete(strTmp)
            Catch excep As System.Exception
            End Try

            frmMaster.frmMain.MenuRegisterSeperator.visible = False
            frmMaster.frmMain.MenuRegister.visible = False
            ' The settings form may never have been created or may already be closed, so it is
            ' only touched when it exists and is not disposed.
            If Not (frmMaster.frmSettings Is Nothing) AndAlso Not frmMaster.frmSettings.IsDisposed Then
                frmMaster.frmSettings.btnTrialExpired.Visible = False
                frmMaster.frmSettings.btnApply.Visible = True
                frmMaster.frmSettings.SharewareLockCheck()
            End If

            SayThankYouThreadControl()
            Me.Close()
        Catch excep As System.Exception
        End Try
    End Sub
	
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
	
	Private Sub btnReviewLicense_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReviewLicense.Click
		Dim f As New frmStandardLicense
		f.ShowDialog()
		f.Dispose()
	End Sub
	
	Private Sub btnLicenseViaPayPal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnLicenseViaPayPal.Click
		System.Diagnostics.Process.Start(EncryptDecrypt("Decrypt", gRedirectToPayPalText))
	End Sub
	
	Private Sub SayThankYouThreadControl()
		Try
            SayThankYouThread = Nothing
            GC.Collect()
            ' A started Thread cannot be restarted, so a fresh instance is needed for every
            ' registration.
            SayThankYouThread = New System.Threading.Thread(AddressOf SayThankYou)
            SayThankYouThread.Start()
        Catch excep As System.Exception
        End Try
    End Sub
	
    Private Sub SayThankYou()
        Try
            ' Speak reports success as a Boolean, and the message box is shown only when speaking
            ' fails.
            If Speak(EncryptDecrypt("Decrypt", gThanks)) Then
            Else
                MsgBox(EncryptDecrypt("Decrypt", gThanks))
            End If
        Catch excep As System.Exception
        End Try
    End Sub

End Class
