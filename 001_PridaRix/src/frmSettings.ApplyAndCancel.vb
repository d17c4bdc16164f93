Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Globals from the preferences, then the controls from the globals. gEditOn is off while the
    ''' controls are filled, so loading does not count as a change.
    ''' </summary>
    Public Sub LoadDefaultValues()
        Try
            gEditOn = False
            LoadFromRegister()

            'Startup and shutdown
            cbStartup.Checked = gStartup
            cbSplash.Checked = gSplash
            cbShutDown.Checked = gConfirmShutDown

            'Slider
            cbReportSlider.Checked = gReportSlider
            Dim positions() As RadioButton = {SlideStartPosition_1, SlideStartPosition_2, SlideStartPosition_3, SlideStartPosition_4, SlideStartPosition_5, SlideStartPosition_6, SlideStartPosition_7, SlideStartPosition_8, SlideStartPosition_9}
            positions(gReportSliderFrom - 1).Checked = True
            If gReportSliderDirection = 1 Then
                SlideDirection_1.Checked = SlideDirection_1.Enabled
            Else
                SlideDirection_2.Checked = SlideDirection_2.Enabled
            End If
            SlidingDisplay.Font = gSliderFontStyle
            SlidingDisplay.ForeColor = gSliderFontColour
            SlidingDisplay.BackColor = gSliderBackgroundColour
            Panel1.BackColor = gSliderPanelColour
            PhonePicture.BackColor = gSliderPanelColour
            PhonePicture.Image = gDefaultPicture
            cbIncludePicture.Checked = gSliderIncludePicture
            tbarTransparency.Value = gSliderTransparency

            'Sounds and announce
            cbRing.Checked = gRing
            cbRingWait.Checked = gRingWait
            cbAnnounce.Checked = gAnnounce
            tbAnnounceText.Text = gAnnounceText

            'EMail
            cbReportCallViaEmail.Checked = gReportCallViaEmail
            tbEMailFrom.Text = gEmailFrom
            tbEMailDisplayName.Text = gEmailDisplayName
            tbEMailTo.Text = gEmailTo
            cbServerRequireAuthentication.Checked = gServerRequireAuthentication
            tbSMTP.Text = gEmailSMTP
            tbUserID.Text = gEmailUserID
            rbNormal.Checked = (gEmailPriority = "Normal")
            rbLow.Checked = (gEmailPriority = "Low")
            rbUrgent.Checked = (gEmailPriority = "Urgent")
            cbEMailNumberFlag.Checked = gEMailNumberFlag
            cbEMailNameFlag.Checked = gEMailNameFlag
            cbEMailDateandTimeFlag.Checked = gEMailDateandTimeFlag
            cbEMailSubjectOnlyFlag.Checked = gEMailSubjectOnlyFlag

            'CallBlocking
            cbCallBlocking.Checked = gCallBlocking
            cbCallBlockingAutoHangup.Checked = gCallBlockingAutoHangup
            cbCallBlockingSurpressDisplay.Checked = gCallBlockingSurpressDisplay
            cbCallBlockingSurpressEMail.Checked = gCallBlockingSurpressEMail
            cbCallBlockingSurpressRing.Checked = gCallBlockingSurpressRing
            cbCallBlockingSurpressAnnounce.Checked = gCallBlockingSurpressAnnounce

            'Logging
            cbSessionLog.Checked = gSessionLog
            cbReportStartStop.Checked = gReportStartStop
            cbReportCallsEMails.Checked = gReportCallsEMails
            cbReportErrors.Checked = gReportErrors

            'Modem
            rbTAPI.Checked = gUseTAPI
            rbComPort.Checked = gUseComPort
            rbNoModem.Checked = gUseNoModem
            cbTAPI.Text = gTAPIModemName
            cbCOMPortModemName.Text = gCOMPortModemName
            gCOMPort = Val(Strings.Right(gCOMPortModemName, 2))     ' "... (Port=5)" gives 5, the digit UpdateDefaultValues reads
            cbATCommand.Text = gATCommand
            tbDate.Text = gModemTagDate
            tbTime.Text = gModemTagTime
            tbName.Text = gModemTagName
            tbNumber.Text = gModemTagNumber
            tbMessage.Text = gModemTagMessage

            'Dialout
            cbDialout.Checked = gDialOut
            cbAutoScrub.Checked = gAutoScrub

            'Database
            gDatabasePathAndFileName = gDatabasePathName & gDatabaseFileName
            tbDatabasePathAndFile.Text = gDatabasePathAndFileName
            cbBackupBoth.Checked = gBackupBoth

            SharewareLockCheck()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        Finally
            gEditOn = True
        End Try
    End Sub

    ''' <summary>
    ''' The direction pictures show only the directions that the chosen position allows.
    ''' </summary>
    Private Sub MatchPicture()
        Picture1.Visible = SlideDirection_1.Enabled
        Picture2.Visible = SlideDirection_2.Enabled
    End Sub

    ''' <summary>
    ''' Unregistered copies show the register menu items; once the 30-day trial has passed, the
    ''' trial button takes the place of Apply, so no setting can be kept until a valid code is
    ''' entered. True while settings may be kept. Public, as frmRegister calls it late bound.
    ''' </summary>
    Public Function SharewareLockCheck() As Boolean
        Dim registered As Boolean = IsRegistrationCodeValid(gRegistrationCode)
        Dim expired As Boolean = Not registered AndAlso DateDiff(DateInterval.Day, CDate(GetPreference("Initial.Date", Now)), Now) > 30
        btnTrialExpired.Visible = expired
        btnApply.Visible = Not expired
        If frmMaster.frmMain IsNot Nothing Then
            frmMaster.frmMain.MenuRegisterSeperator.Visible = Not registered
            frmMaster.frmMain.MenuRegister.Visible = Not registered
        End If
        Return Not expired
    End Function

    ''' <summary>
    ''' "Add" puts a start-up entry for this program in the user's autostart folder, "Delete"
    ''' removes it.
    ''' </summary>
    Public Sub ShortCut(ByVal Action As String)
        Try
            Dim startupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\autostart"
            Dim shortcutFile As String = startupFolder & "\PridaRix.desktop"
            If Action = "Add" Then
                IO.Directory.CreateDirectory(startupFolder)
                IO.File.WriteAllText(shortcutFile, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=PridaRix" & vbLf & "Exec=env MONO_IOMAP=all mono """ & Application.ExecutablePath & """" & vbLf)
            ElseIf IO.File.Exists(shortcutFile) Then
                IO.File.Delete(shortcutFile)
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' OK keeps the changes as Apply does and closes; with the trial expired it keeps nothing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If SharewareLockCheck() Then btnApply_Click(sender, e) Else LoadDefaultValues()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Controls to globals to the preferences file; the form stays open with nothing pending.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        UpdateDefaultValues()
        gStartupHasChanged = False
        gPasswordHasBeenUpdated = False
        btnApply.Enabled = False
    End Sub

    ''' <summary>
    ''' Globals and controls back from the preferences file (the forms that follow a setting follow
    ''' back), then closes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        gPasswordHasBeenUpdated = False
        LoadDefaultValues()
        Me.Close()
    End Sub

    Private Sub cbStartup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbStartup.CheckedChanged
        If gEditOn Then gStartupHasChanged = True
    End Sub

    ''' <summary>
    ''' Position 1, a corner, allows both directions, as 3, 7 and 9 do.
    ''' </summary>
    Private Sub SlideStartPosition_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlideStartPosition_1.CheckedChanged
        Try
            gReportSliderFrom = 1
            SlideDirection_1.Enabled = True
            SlideDirection_2.Enabled = True
            If Not SlideDirection_1.Checked And Not SlideDirection_2.Checked Then SlideDirection_1.Checked = True
            MatchPicture()
            SetLookOfDisplay()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

End Class
