Imports Microsoft.StdFormat
Imports System.ComponentModel
Imports System.Threading
Partial Public Class frmSettings
	Inherits System.Windows.Forms.Form

#Region " Test logging capability "
	Private Sub btnTestLog_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestLog.Click
		Try
			'  Create an entry in the NT Event Log
			'  using the new class library with
			'  v 2.0.1411  
			modCommonFunctions.WriteALogEntry("Info", "Test Windows Application Event Log Entry", 6)
		Catch exError As Exception
			modCommonFunctions.DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
#End Region

	Private Sub cbReportCallViaEmail_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbReportCallViaEmail.CheckedChanged
		' The test button is usable only while e-mail reporting is checked.
		btnTestEmail.Enabled = (cbReportCallViaEmail.Checked)
	End Sub

	''' <summary>
	''' The mail sender reads its settings from globals, so the form values are swapped in for the
	''' send and the saved values are put back afterwards.
	''' </summary>
	Private Sub btnTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestEmail.Click
		Try
			'
			' Save variables
			'
			Dim OriginalDirectoryName As String = gDirectoryName
			Dim OriginalDirectoryNumber As String = gDirectoryNumber
			Dim OriginalEmailServer As String = gEmailSMTP
			Dim OriginalSMTPUserID As String = gEmailUserID
			Dim OriginalRequireAuthentication As Boolean = gServerRequireAuthentication
			Dim OriginalEmailFrom As String = gEmailFrom
			Dim OriginalEmailDisplayName As String = gEmailDisplayName
			Dim OriginalEmailTo As String = gEmailTo
			Dim OriginalEmailPriority As String = gEmailPriority
			Dim OriginalEMailNumberFlag As Boolean = gEMailNumberFlag
			Dim OriginalEMailNameFlag As Boolean = gEMailNameFlag
			Dim OriginalEmailDateandTimeFlag As Boolean = gEMailDateandTimeFlag
			Dim OriginalEMailSubjectOnlyFlag As Boolean = gEMailSubjectOnlyFlag
			'
			' Set variables
			'
			gEmailSMTP = tbSMTP.Text
			gEmailUserID = tbUserID.Text
			gServerRequireAuthentication = cbServerRequireAuthentication.Checked
			gEmailFrom = tbEMailFrom.Text
			gEmailDisplayName = tbEMailDisplayName.Text
			gEmailTo = tbEMailTo.Text
			If rbNormal.Checked Then
				gEmailPriority = "Normal"
			ElseIf rbLow.Checked Then
				gEmailPriority = "Low"
			Else
				gEmailPriority = "Urgent"
			End If
			gEMailNumberFlag = cbEMailNumberFlag.Checked
			gEMailNameFlag = cbEMailNameFlag.Checked
			gEMailDateandTimeFlag = cbEMailDateandTimeFlag.Checked
			gEMailSubjectOnlyFlag = cbEMailSubjectOnlyFlag.Checked
			' Fixed caller name and number fill the call fields of the test message.
			gDirectoryName = "Test E-mail"
			gDirectoryNumber = "555-1234"
			' A call at 15:07:09 gives "3:07:09 pm".
			gTimeString = LCase(Format(Now, "h:mm:ss tt"))
			gDateString = Format(Now, "yyyy-MM-dd")
			'
			' Send test e-mail
			'
			DebugHandler("Test e-mail being sent to " & gEmailTo)
			' Support setting gEmailTo to gEmailFrom with the control key
			If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
				gEmailTo = gEmailFrom
			End If
			frmMaster.RecordCallViaEMail()
			'
			' Restore variables
			'
			gDirectoryName = OriginalDirectoryName
			gDirectoryNumber = OriginalDirectoryNumber
			gEmailSMTP = OriginalEmailServer
			gEmailUserID = OriginalSMTPUserID
			gServerRequireAuthentication = OriginalRequireAuthentication
			gEmailFrom = OriginalEmailFrom
			gEmailDisplayName = OriginalEmailDisplayName
			gEmailTo = OriginalEmailTo
			gEmailPriority = OriginalEmailPriority
			gEMailNumberFlag = OriginalEMailNumberFlag
			gEMailNameFlag = OriginalEMailNameFlag
			gEMailDateandTimeFlag = OriginalEmailDateandTimeFlag
			gEMailSubjectOnlyFlag = OriginalEMailSubjectOnlyFlag
			'
			'  Put this window back on top
			'
			Me.BringToFront()
			Me.Focus()
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

	Private Sub BtnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChangePassword.Click
		Try
			' A disposed dialog cannot be shown again, so a new one is built when needed.
			If frmMaster.frmPasswordEntry Is Nothing OrElse frmMaster.frmPasswordEntry.IsDisposed Then
				frmMaster.frmPasswordEntry = New frmPasswordEntry
			End If
			frmMaster.frmPasswordEntry.ShowDialog()
			' The dialog is released after each use, so the next click always builds a fresh one.
			frmMaster.frmPasswordEntry.Dispose()
			frmMaster.frmPasswordEntry = Nothing
			' Apply is enabled only when the dialog reports a new password.
			If gPasswordHasBeenUpdated Then
				btnApply.Enabled = True
			End If
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub


#Region " Automatically set serial port "
	Private Sub btnAutoSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSet.Click
		Try
			'
			'  Disable controls while we are searching for a modem
			'
			EnableControlsOnSettingsWindow(False)
			'
			'  Look for modem
			'
			AutoSetModem()
			'
			'  Enable controls
			'
			EnableControlsOnSettingsWindow(True)
			' These must follow EnableControlsOnSettingsWindow(True), which would otherwise
			' restore Apply to its state from before the search.
			btnApply.Enabled = False
			btnCancel.Enabled = False
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

	Sub EnableControlsOnSettingsWindow(ByVal Enabled As Boolean)
		' Both statics keep their values across calls, so calls with False and True must pair; a
		' second False call in a row records an already disabled Apply as the state to restore.
		Static SaveTheEnabledState As Boolean = True
		Static WeDisabledTheControls As Boolean = False
		Dim OurNumberOfEntries As Integer

		Try
			OurNumberOfEntries = 0
			If Enabled Then
				TabControl.Enabled = True
				btnOK.Enabled = True
				btnCancel.Enabled = True
				tbAT.BackColor = Color.White
				' Apply regains its saved state only after one of our own disable calls; otherwise
				' it is forced on.
				If WeDisabledTheControls Then
					frmMaster.frmSettings.btnApply.enabled = SaveTheEnabledState
				Else
					frmMaster.frmSettings.btnApply.enabled = True
				End If
				WeDisabledTheControls = False
				Cursor.Current = Cursors.Default
			Else
				SaveTheEnabledState = frmMaster.frmSettings.btnApply.enabled
				TabControl.Enabled = False
				btnOK.Enabled = False
				btnCancel.Enabled = False
				btnApply.Enabled = False
				tbAT.BackColor = SystemColors.Control
				WeDisabledTheControls = True
				Cursor.Current = Cursors.WaitCursor
			End If
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

	Sub AutoSetModem()
		Try
			'
			'  Let user know we're working
			'
			lblWorking.Visible = True
			Cursor.Current = Cursors.WaitCursor
			'
			'  If first time program has run, our window is not initiialized
			'
			If gFirstTimeProgramHasRun Then
			Else
				'
				'  Free up any resourses the Com Port is using
				'
				frmMaster.COMPort_Shutdown()
				' Each device is shut down with a two second pause before the next, so the modem
				' is released before TAPI or the port is opened again.
				WaitxSeconds(2)
				frmMaster.TAPI_Shutdown()
				WaitxSeconds(2)
				frmMaster.COMPort_Shutdown()
				WaitxSeconds(2)
			End If
			' Cleared first so that only this search can set it; neither search routine shown here
			' resets it.
			gModemWorks = False
			'
			' First try looking for a TAPI modem
			'
			DebugHandler("Auto Set: Searching for usable modem.")
			DebugHandler("Auto Set: Searching for TAPI modem.")
			frmMaster.TAPI_Initialize()
			frmMaster.Find_Devices()
			frmMaster.TAPI_Register()
			'
			'  Update the TAPI modems in the combo box
			'
			LoadTAPIOptions()
			'
			'  If there was a problem, try looking for a CommPort modem
			'
			If gModemWorks Then
				Try
					'
					'  Turn on TAPI, turn off Com Port
					'
					rbTAPI.Checked = True
					rbComPort.Checked = False
					rbNoModem.Checked = False
					gUseTAPI = True
					gUseComPort = False
					gUseNoModem = False
					gbCOMPort.Visible = False
					gbTAPI.Visible = True
					cbTAPI.text = gTAPIModemName
					UpdateDefaultValues()
					LoadDefaultValues()
					btnApply.Enabled = False
					DebugHandler("Auto Set: Successful.")
					' Leaving the Try runs the Finally block, which copies the radio buttons into
					' gUseTAPI, gUseComPort and gUseNoModem before AutoSetDone.
					GoTo AutoSetDone
				Catch exError As Exception
					DebugHandler("Auto Set: Problem with Auto Search - " & exError.Message)
				End Try
			End If
			'  Added for potential cause that found by CommPort when TAPI modem hadn't been freed
			DebugHandler("Auto Set: TAPI modem not found.")
			DebugHandler("Auto Set: Searching for COM Port modem.")
			' TAPI still holds the modem after its own search, so it is released before the port
			' scan.
			frmMaster.TAPI_Shutdown() ' free up the modem
			WaitxSeconds(2)
			CheckForPorts()
			SearchForCOMMPort()
			If gModemWorks Then
				Try
					'
					'  Turn off TAPI, turn on Com Port
					'
					rbTAPI.Checked = False
					rbComPort.Checked = True
					rbNoModem.Checked = False
					gUseTAPI = False
					gUseComPort = True
					gUseNoModem = False
					gbCOMPort.Visible = True
					gbTAPI.Visible = False
					cbCOMPortModemName.Text = gCOMPortModemName
					ValidateModemSupportsCallerID()
					UpdateDefaultValues()
					LoadDefaultValues()
					btnApply.Enabled = False   ' Disable the apply button
					frmMaster.COMPort_Shutdown() ' free up the modem
					If gFirstTimeProgramHasRun Then
					Else
						frmMaster.SetupForCOMPortOperations()
					End If
					DebugHandler("Auto Set: Successful")
					GoTo AutoSetDone
				Catch exError As Exception
					DebugHandler("Auto Set: Problem with Auto Search - " & exError.Message)
				End Try
			End If
			DebugHandler("Auto Set: COM Port modem not found.")
			DebugHandler("Auto Set: could not find a modem supporting CallerID.")
			ReloadATCommandTable()
			'  Setting the radio buttons below does not raise Click, so the last probed port is released here
			frmMaster.COMPort_Shutdown() ' free up the modem
			lblWorking.Visible = False
			rbTAPI.Checked = False
			rbComPort.Checked = False
			gbCOMPort.Visible = False
			gbTAPI.Visible = False
			rbNoModem.Checked = True
			DebugHandler("Auto Set could not find a modem supporting CallerID, see Help for more information.")
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		Finally
			gUseTAPI = rbTAPI.Checked
			gUseComPort = rbComPort.Checked
			gUseNoModem = rbNoModem.Checked
		End Try
' Reached on every path, including after an exception, so the wait cursor and label always end.
AutoSetDone:
		Cursor.Current = Cursors.Default
		lblWorking.Visible = False
	End Sub

	Private Sub cbTAPI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTAPI.SelectedIndexChanged
		' The first change event only arms the flag. It is cleared before the rebuild, so the
		' first change event raised by the rebuild itself only re-arms it.
		Static OKtoChange As Boolean
		Try
			lblWorking.Visible = True
			If OKtoChange Then
				OKtoChange = False
				DebugHandler("Modem selection changed in settings.")
				' The name is read before Items.Clear, which drops the selection, and written back
				' after the list is reloaded.
				gTAPIModemName = cbTAPI.Text
				cbTAPI.Items.Clear()
				frmMaster.TAPI_Shutdown()
				frmMaster.TAPI_Initialize()
				frmMaster.Find_Devices()
				frmMaster.TAPI_Register()
				LoadTAPIOptions()
				cbTAPI.text = gTAPIModemName
			Else
				OKtoChange = True
			End If
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		Finally
			lblWorking.Visible = False
		End Try
	End Sub

#Region " Configure listening method "
	'======================================================================================
	'  ROUTINE: PickAListeningMethod
	'
	'  DESCRIPTION:
	'  This routine is called when the user clicks on one of the
	'  listening method radio buttons.
	'======================================================================================
	Private Sub PickAListeningMethod(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbComPort.Click, rbTAPI.Click, rbNoModem.Click
		If rbNoModem.Checked Then
			Try
				lblWorking.Visible = True
				btnAutoSet.Enabled = False
				gbCOMPort.Visible = False
				gbTAPI.Visible = False
				Cursor.Current = Cursors.WaitCursor
				' Both devices are shut down because the user chose not to listen with a modem.
				frmMaster.TAPI_Shutdown()
				WaitxSeconds(2)
				frmMaster.COMPort_Shutdown()
				lblWorking.Visible = False
				Cursor.Current = Cursors.Default
			Catch exError As Exception
				DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
			End Try
		Else
			btnAutoSet.Enabled = True
			Try
				Cursor.Current = Cursors.WaitCursor
				lblWorking.Visible = True
				EnableControlsOnSettingsWindow(False)
				gbCOMPort.Visible = rbComPort.Checked
				gbTAPI.Visible = rbTAPI.Checked
				If rbComPort.Checked Then
					' TAPI is released before the port is opened, with a pause so the modem is
					' free.
					frmMaster.TAPI_Shutdown()
					WaitxSeconds(2)
					frmMaster.SetPortListening("On")
					CheckForPorts()
					SearchForCOMMPort()
				Else
					'
					' Free up any resourses the Com Port is using
					'
					frmMaster.COMPort_Shutdown()
					WaitxSeconds(2)
					'
					'  Configure for TAPI
					'
					frmMaster.TAPI_Initialize()
					frmMaster.Find_Devices()
					frmMaster.TAPI_Register()
					LoadTAPIOptions()
				End If
			Catch exError As Exception
				DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
			Finally
				lblWorking.Visible = False
				EnableControlsOnSettingsWindow(True)
				Cursor.Current = Cursors.Default
				' Switching methods leaves nothing pending to apply.
				btnApply.Enabled = False
			End Try
		End If
	End Sub
#End Region
	'======================================================================================
	'  ROUTINE: LoadTAPIOptions
	'
	'  DESCRIPTION:  Populates the TAPI selector combo box with the names of the
	'  available TAPI supported modems.
	'======================================================================================

	Public Sub LoadTAPIOptions()

		Try
			' Shows the TAPI group as a side effect, so callers that settle on another method hide
			' it afterwards.
			gbTAPI.Visible = True
			cbTAPI.Items.Clear()
			Dim lTapiIndex As Integer
			' The modem array is used from index 1 to gSupportedTAPIModems; blank entries are
			' skipped, and a count of zero leaves the list empty.
			For lTapiIndex = 1 To gSupportedTAPIModems
				If gAvailableTAPIModems(lTapiIndex) = "" Then Continue For
				cbTAPI.Items.Add(gAvailableTAPIModems(lTapiIndex))
			Next
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try

	End Sub

	'======================================================================================
	'  ROUTINE: CheckForPorts
	'
	'  DESCRIPTION:
	'  This routine enumerates the available/installed modems and adds them
	'  to the combo box for possible selection.
	'======================================================================================

	Private Sub CheckForPorts()
		Dim intPort As Integer
		Dim strModemName As String
		Dim intPortCount As Integer

		Try
			intPortCount = 0
			cbCOMPortModemName.Items.Clear()
			' Only COM1 to COM8 are probed.
			For intPort = 1 To 8
				If IsPortAvailable(intPort) = True Then
					If IsPortAModem(intPort) Then
						strModemName = IdentifyModem(intPort)
						DebugHandler("CheckForPorts: Found " & strModemName & " (Port=" & intPort & ")")
						cbCOMPortModemName.Items.Add(strModemName & " (Port=" & intPort & ")")
						' gPortNumber is filled in step with the combo items, so entry n holds the
						' port of item n; SearchForCOMMPort relies on this pairing.
						gPortNumber(intPortCount) = intPort
						intPortCount = intPortCount + 1
					End If
				End If
			Next
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
#End Region

	Private Sub BtnSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendCommand.Click
		Try
			frmMaster.frmSessionLog.Show()
			frmMaster.frmSessionLog.BringToFront()
			' The cleaned command is written back so the box shows exactly what was sent.
			cbATCommand.Text = UCase(Trim(cbATCommand.Text))	' Set user command to upper case
			frmMaster.SendModemCommand(cbATCommand.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

	'======================================================================================
	'  ROUTINE: SearchForCOMMPort
	'
	'  DESCRIPTION:
	'  This routine sends a command to our modem on a particular port expecting the
	'  return string of "OK".  If we get "OK", then the modem is at least functioning on
	'  the port and can accept commands.
	'
	'  If we find an "OK" on all available ports when we do the AutoSet function, then
	'  we just assume the first one was correct.
	'======================================================================================
	Private Sub SearchForCOMMPort()
		Dim ModemFound As Boolean
		Dim strResult As String
		Dim dtStart As DateTime
		Dim xPort As Integer	'  Index to port array
		Dim xCmd As Integer		'  Index to command array

		Try
			btnSendCommand.Enabled = False
			'
			'  Try a decent command that should work
			'
			ModemFound = False
			' Scan for module on all available ports
			For xPort = 0 To cbCOMPortModemName.Items.Count - 1
				' Item xPort and gPortNumber(xPort) describe the same modem because CheckForPorts
				' adds both together.
				gCOMPort = gPortNumber(xPort)		' Physical comm port number
				'
				'  Set the port to monitor
				'
				frmMaster.SetupForCOMPortOperations()
				'
				'  Check for a correct response to each command
				For xCmd = 0 To cbATCommand.Items.Count - 1
					' Send command to detect if modem is present
					frmMaster.SendModemCommand(Trim(cbATCommand.Items.Item(xCmd)))
					' Wait for responce
					WaitxSeconds(1)
					' Check if correct responce
					If gModemResponse = "OK" Then
						cbCOMPortModemName.Text = cbCOMPortModemName.Items(xPort)
						gCOMPortModemName = cbCOMPortModemName.Text
						cbATCommand.Text = cbATCommand.Items(xCmd)
						ModemFound = True
						GoTo PortSearchDone
					End If
				Next xCmd
			Next xPort
PortSearchDone:
			btnSendCommand.Enabled = True
			'
			'  If we find it, set gModemWorks
			'
			If ModemFound Then gModemWorks = True
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

	'
	' Common functions for trimming rule
	'
	Private Sub TrimDateTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDate.TextChanged
		Try
			' Setting Text here raises TextChanged again, but the second pass changes nothing
			' because the text is already trimmed.
			tbDate.Text = Trim(tbDate.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
	Private Sub TrimTimeTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTime.TextChanged
		Try
			tbTime.Text = Trim(tbTime.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
	Private Sub TrimNameTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbName.TextChanged
		Try
			tbName.Text = Trim(tbName.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
	Private Sub TrimNumberTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbNumber.TextChanged
		Try
			tbNumber.Text = Trim(tbNumber.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub
	Private Sub TrimMessageTag(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMessage.TextChanged
		Try
			tbMessage.Text = Trim(tbMessage.Text)
		Catch exError As Exception
			DebugHandler(exError.TargetSite.Name & gFail & exError.Message)
		End Try
	End Sub

End Class
