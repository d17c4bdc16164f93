' Restores and saves the settings form's position and the program-wide preference globals. On load
' the form takes its saved position and refreshes its display, and every move saves the position
' again. LoadFromRegister fills each global from a named preference key, passing the global's
' current value as the fallback. UpdateDefaultValues copies the form's controls into those globals
' and then calls WriteToRegister, which writes every key back and ends with one SavePreferences
' call. The email password is stored encrypted under the "Modem.Init" key, while
' "Email.EmailPassword" only receives a row of asterisks.
Imports System.Security
Imports System.Data.OleDb
Imports System.Management
Imports System.Math
Imports Microsoft.Win32
Imports TAPI3Lib
Imports System.IO
Imports Microsoft.Win32.Registry

Partial Public Class frmSettings
  Inherits System.Windows.Forms.Form


#Region "Load and Save Form Positions"
	''' <summary>
	''' Prepares the form before it is shown: restores its saved screen position, applies the
	''' display look, and shows the blocked-call group box only when call blocking is ticked.
	''' </summary>
	Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim X As Exception

    Try

      ' The saved position is looked up by the form's Name, the same key frmSettings_Move saves
      ' under.
      Me.Location = LoadFormPositions(Me.Name)

      SetLookOfDisplay()

      ' This sets the group box's starting visibility from the checkbox state the form already
      ' holds when it loads.
      gbBlockRecognized.Visible = cbCallBlocking.Checked

      Call TestForWindows2000orAbove()

    Catch X
      ' Any failure in the load steps is reported through DebugHandler as the failing method name,
      ' gFail and the message, and the form still opens.
      Call DebugHandler(X.TargetSite.Name & gFail & X.Message)
    End Try

  End Sub

  ''' <summary>
  ''' Saves the position on every move, so the next load through LoadFormPositions restores the last
  ''' place the form was left.
  ''' </summary>
  Private Sub frmSettings_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
    Dim X As Exception

    Try

      Call modFormPositioning.SaveFormPositions(Me.Name)

    Catch X
      Call DebugHandler(X.TargetSite.Name & gFail & X.Message)
    End Try

  End Sub
#End Region

  ''' <summary>
  ''' Reads every stored preference into its global variable. Each GetPreference call passes the
  ''' global's current value as the fallback, so defaults set before this call are the fallbacks
  ''' offered when a key is absent.
  ''' </summary>
  Public Sub LoadFromRegister()

    Try

      ' The first-run flag has True as its fallback, not the global itself.
      gFirstTimeProgramHasRun = GetPreference("Initial.Execution", True)

      'Register keys
      gRegistrationCode = GetPreference("Reg.Code", gRegistrationCode)

      'Startup keys
      gStartup = GetPreference("Startup.Startup", gStartup)
      gSplash = GetPreference("Startup.Splash", gSplash)

      'Shutdown keys
      gConfirmShutDown = GetPreference("Shutdown.Ask", gConfirmShutDown)

      'Slider keys
      gReportSlider = GetPreference("Slider.SliderReport", gReportSlider)
      gReportSliderFrom = GetPreference("Slider.SliderReportFrom", gReportSliderFrom)
      gReportSliderDirection = GetPreference("Slider.SliderReportDirection", gReportSliderDirection)
      gSliderFontStyle = GetPreference("Slider.SliderFontStyle", gSliderFontStyle)
      gSliderFontColour = GetPreference("Slider.SliderFont", gSliderFontColour)
      gSliderBackgroundColour = GetPreference("Slider.SliderBackground", gSliderBackgroundColour)
      gSliderPanelColour = GetPreference("Slider.SliderPanel", gSliderPanelColour)
      gDefaultPicture = GetPreference("Slider.DefaultPicture", gDefaultPicture)
      gSliderIncludePicture = GetPreference("Slider.SliderIncludePicture", gSliderIncludePicture)
      gSliderTransparency = GetPreference("Slider.SliderTransparency", gSliderTransparency)

      'Email keys
      gReportCallViaEmail = GetPreference("Email.ReportCallViaEmail", gReportCallViaEmail)
      gEmailFrom = GetPreference("Email.EmailFrom", gEmailFrom)
      gEmailDisplayName = GetPreference("Email.EmailDisplayName", gEmailDisplayName)
      gEmailTo = GetPreference("Email.EmailTo", gEmailTo)
      gEmailPriority = GetPreference("Email.EmailPriority", gEmailPriority)
      gServerRequireAuthentication = GetPreference("Email.ServerRequiresAuthentication", gServerRequireAuthentication)
      gEmailSMTP = GetPreference("Email.EmailSMTP", gEmailSMTP)
      gEmailUserID = GetPreference("Email.EmailUserID", gEmailUserID)
      ' The password is read from the "Modem.Init" key, which WriteToRegister fills with the
      ' encrypted password; the fixed string is the fallback handed to decryption when that key
      ' holds nothing.
      gEmailPassword = GetPreference("Modem.Init", "vNMjXzrsDUQp6McgUbmeQr==")
      ' The text from "Modem.Init" is only usable after this decryption, so the two steps must
      ' stay in this order.
      gEmailPassword = EncryptDecrypt("Decrypt", gEmailPassword)
      gEMailNumberFlag = GetPreference("Email.NumberFlag", gEMailNumberFlag)
      gEMailNameFlag = GetPreference("Email.NameFlag", gEMailNameFlag)
      gEMailDateandTimeFlag = GetPreference("Email.DateTimeFlag", gEMailDateandTimeFlag)
      gEMailSubjectOnlyFlag = GetPreference("Email.SubjectOnlyFlag", gEMailSubjectOnlyFlag)

      'Sounds keys
      gRing = GetPreference("Sound.Ring", gRing)
      gRingWait = GetPreference("Sound.RingWait", gRingWait)

      'Announce keys
      gAnnounce = GetPreference("Announce.Announce", gAnnounce)
      gAnnounceText = GetPreference("Announce.Text", gAnnounceText)

      'Call Blocking keys
      gCallBlocking = GetPreference("CallBlock.Enabled", gCallBlocking)
      gCallBlockingAutoHangup = GetPreference("CallBlock.AutoHangup", gCallBlockingAutoHangup)
      gCallBlockingSurpressDisplay = GetPreference("CallBlock.ShowDisplay", gCallBlockingSurpressDisplay)
      gCallBlockingSurpressEMail = GetPreference("CallBlock.SendEMail", gCallBlockingSurpressEMail)
      gCallBlockingSurpressRing = GetPreference("CallBlock.Ring", gCallBlockingSurpressRing)
      gCallBlockingSurpressAnnounce = GetPreference("CallBlock.Announce", gCallBlockingSurpressAnnounce)

      'Modem keys
      gTAPIModemName = GetPreference("Modem.TAPIName", gTAPIModemName)
      gUseTAPI = GetPreference("Modem.UseTAPI", gUseTAPI)
      gUseComPort = GetPreference("Modem.UseComPort", gUseComPort)
      gUseNoModem = GetPreference("Modem.UseNoModem", gUseNoModem)
      gCOMPortModemName = GetPreference("Modem.COMPortName", gCOMPortModemName)
      gATCommand = GetPreference("Modem.ATCommand", gATCommand)
      gModemTagDate = GetPreference("Modem.TagDate", gModemTagDate)
      gModemTagTime = GetPreference("Modem.TagTime", gModemTagTime)
      gModemTagName = GetPreference("Modem.TagName", gModemTagName)
      gModemTagNumber = GetPreference("Modem.TagNumber", gModemTagNumber)
      gModemTagMessage = GetPreference("Modem.TagMessage", gModemTagMessage)

      'Dialout keys
      gDialOut = GetPreference("Dialout.Allowed", gDialOut)
      gAutoScrub = GetPreference("Dialout.AutoScrub", gAutoScrub)

      'Logging keys
      gSessionLog = GetPreference("SessionLog.SessionLog", gSessionLog)
      gReportStartStop = GetPreference("AppLog.ReportStartStop", gReportStartStop)
      gReportCallsEMails = GetPreference("AppLog.ReportCallsEMails", gReportCallsEMails)
      gReportErrors = GetPreference("AppLog.ReportErrors", gReportErrors)

      ' Applies the font style just restored to the sliding display; the other slider colours and
      ' settings only go into globals here.
      SlidingDisplay.Font = gSliderFontStyle

      'Database preference
      gDatabasePathName = GetPreference("Database.Path", gDatabasePathName)
      gDatabaseBackupPathName = GetPreference("Database.BackupPath", gDatabaseBackupPathName)
      gBackupBoth = GetPreference("Database.BackupBoth", gBackupBoth)
      
    Catch X As Exception

      ' One failing key stops the rest of the list, so keys after it keep the values they had
      ' before the call.
      Call DebugHandler(X.TargetSite.Name & gFail & X.Message)

    End Try

  End Sub


  ''' <summary>
  ''' Writes every preference global back under the same key names that LoadFromRegister reads, then
  ''' commits them all with one SavePreferences call.
  ''' </summary>
  Public Sub WriteToRegister()
    Dim X As Exception

    Try

      'Register keys
      SetPreference("Reg.Code", gRegistrationCode, True)

      'Startup keys
      SetPreference("Startup.Startup", gStartup, True)
      SetPreference("Startup.Splash", gSplash, True)

      'Shutdown keys
      SetPreference("Shutdown.Ask", gConfirmShutDown, True)

      'Slider keys
      SetPreference("Slider.SliderReport", gReportSlider, True)
      SetPreference("Slider.SliderReportFrom", gReportSliderFrom, True)
      SetPreference("Slider.SliderReportDirection", gReportSliderDirection, True)
      SetPreference("Slider.SliderFontStyle", gSliderFontStyle, True)
      SetPreference("Slider.SliderFont", gSliderFontColour, True)
      SetPreference("Slider.SliderBackground", gSliderBackgroundColour, True)
      SetPreference("Slider.SliderPanel", gSliderPanelColour, True)
      SetPreference("Slider.DefaultPicture", gDefaultPicture, True)
      SetPreference("Slider.SliderIncludePicture", gSliderIncludePicture, True)
      SetPreference("Slider.SliderTransparency", gSliderTransparency, True)

      'Email keys
      SetPreference("Email.ReportCallViaEmail", gReportCallViaEmail, True)
      SetPreference("Email.EmailFrom", gEmailFrom, True)
      SetPreference("Email.EmailDisplayName", gEmailDisplayName, True)
      SetPreference("Email.EmailTo", gEmailTo, True)
      SetPreference("Email.EmailPriority", gEmailPriority, True)
      SetPreference("Email.ServerRequiresAuthentication", gServerRequireAuthentication, True)
      SetPreference("Email.EmailSMTP", gEmailSMTP, True)
      SetPreference("Email.EmailUserID", gEmailUserID, True)
      ' Only a mask goes under this key: a password of 8 characters is stored as "********".
      SetPreference("Email.EmailPassword", StrDup(Len(gEmailPassword), "*"), True)
      ' The real password is encrypted and stored under "Modem.Init", the key LoadFromRegister
      ' reads and decrypts.
      SetPreference("Modem.Init", EncryptDecrypt("Encrypt", gEmailPassword), True)

      SetPreference("Email.NumberFlag", gEMailNumberFlag, True)
      SetPreference("Email.NameFlag", gEMailNameFlag, True)
      SetPreference("Email.DateTimeFlag", gEMailDateandTimeFlag, True)
      SetPreference("Email.SubjectOnlyFlag", gEMailSubjectOnlyFlag, True)

      'Sounds keys
      SetPreference("Sound.Ring", gRing, True)
      SetPreference("Sound.RingWait", gRingWait, True)

      'Announce keys
      SetPreference("Announce.Announce", gAnnounce, True)
      SetPreference("Announce.Text", gAnnounceText, True)

      'Call Blocking keys
      SetPreference("CallBlock.Enabled", gCallBlocking, True)
      SetPreference("CallBlock.AutoHangup", gCallBlockingAutoHangup, True)
      SetPreference("CallBlock.ShowDisplay", gCallBlockingSurpressDisplay, True)
      SetPreference("CallBlock.SendEMail", gCallBlockingSurpressEMail, True)
      SetPreference("CallBlock.Ring", gCallBlockingSurpressRing, True)
      SetPreference("CallBlock.Announce", gCallBlockingSurpressAnnounce, True)

      'Modem keys
      SetPreference("Modem.TAPIName", gTAPIModemName, True)
      SetPreference("Modem.UseTAPI", gUseTAPI, True)
      SetPreference("Modem.UseComPort", gUseComPort, True)
      SetPreference("Modem.UseNoModem", gUseNoModem, True)
      SetPreference("Modem.COMPortName", gCOMPortModemName, True)
      SetPreference("Modem.ATCommand", gATCommand, True)
      SetPreference("Modem.TagDate", gModemTagDate, True)
      SetPreference("Modem.TagTime", gModemTagTime, True)
      SetPreference("Modem.TagName", gModemTagName, True)
      SetPreference("Modem.TagNumber", gModemTagNumber, True)
      SetPreference("Modem.TagMessage", gModemTagMessage, True)

      'Dialout keys
      SetPreference("Dialout.Allowed", gDialOut, True)
      SetPreference("Dialout.AutoScrub", gAutoScrub, True)

      'Logging keys
      SetPreference("SessionLog.SessionLog", gSessionLog, True)
      SetPreference("AppLog.ReportStartStop", gReportStartStop, True)
      SetPreference("AppLog.ReportErrors", gReportErrors, True)
      SetPreference("AppLog.ReportCallsEMails", gReportCallsEMails, True)

      'Database preference
      SetPreference("Database.Path", gDatabasePathName, True)
      SetPreference("Database.BackupPath", gDatabaseBackupPathName, True)
      SetPreference("Database.BackupBoth", gBackupBoth, True)

      ' Runs once, after every SetPreference call, so all the values set above are committed
      ' together.
      Call SavePreferences("")

    Catch X

      Call DebugHandler(X.TargetSite.Name & gFail & X.Message)

    End Try

  End Sub


  ''' <summary>
  ''' Copies the current state of the form's controls into the preference globals, turns some
  ''' controls into codes or strings on the way, and then saves everything through WriteToRegister.
  ''' </summary>
  Private Sub UpdateDefaultValues()
    Dim X As Exception

    Try

      'Startup
      gStartup = cbStartup.Checked
      gSplash = cbSplash.Checked
      ' The startup shortcut is only added or deleted when gStartupHasChanged is set; otherwise
      ' the new checkbox value is stored without touching the shortcut.
      If gStartupHasChanged Then
        If gStartup Then
          Call ShortCut("Add")
        Else
          Call ShortCut("Delete")
        End If
      End If

      'Slider
      gReportSlider = cbReportSlider.Checked
      ' Direction is stored as 1 when SlideDirection_1 is checked and as 2 in every other case.
      If SlideDirection_1.Checked Then
        gReportSliderDirection = 1
      Else
        gReportSliderDirection = 2
      End If

      ' Maps the start-position radio buttons to a number from 1 to 9: the first checked button
      ' among 1 to 8 gives its own number, and 9 is stored when none of those eight is checked.
      If SlideStartPosition_1.Checked Then
        gReportSliderFrom = 1
      Else
        If SlideStartPosition_2.Checked Then
          gReportSliderFrom = 2
        Else
          If SlideStartPosition_3.Checked Then
            gReportSliderFrom = 3
          Else
            If SlideStartPosition_4.Checked Then
              gReportSliderFrom = 4
            Else
              If SlideStartPosition_5.Checked Then
                gReportSliderFrom = 5
              Else
                If SlideStartPosition_6.Checked Then
                  gReportSliderFrom = 6
                Else
                  If SlideStartPosition_7.Checked Then
                    gReportSliderFrom = 7
                  Else
                    If SlideStartPosition_8.Checked Then
                      gReportSliderFrom = 8
                    Else
                      gReportSliderFrom = 9
                    End If
                  End If
                End If
              End If
            End If
          End If
        End If
      End If

      'Slider Picture
      gSliderIncludePicture = cbIncludePicture.Checked
      ' The picture is taken as the Image object the PhonePicture control shows.
      gDefaultPicture = PhonePicture.Image
      gSliderTransparency = tbarTransparency.Value

      'Sounds
      gRing = cbRing.Checked
      gRingWait = cbRingWait.Checked
      gAnnounce = cbAnnounce.Checked
      gAnnounceText = tbAnnounceText.Text

      'EMail
      gReportCallViaEmail = cbReportCallViaEmail.Checked
      gEmailFrom = tbEMailFrom.Text
      gEmailDisplayName = tbEMailDisplayName.Text
      gEmailTo = tbEMailTo.Text
      gServerRequireAuthentication = cbServerRequireAuthentication.Checked
      gEmailSMTP = tbSMTP.Text
      gEmailUserID = tbUserID.Text
      ' Priority is saved as text: "Normal" or "Low" for those buttons, and "Urgent" in every
      ' other case.
      If rbNormal.Checked Then
        gEmailPriority = "Normal"
      Else
        If rbLow.Checked Then
          gEmailPriority = "Low"
        Else
          gEmailPriority = "Urgent"
        End If
      End If

      gEMailNumberFlag = cbEMailNumberFlag.Checked
      gEMailNameFlag = cbEMailNameFlag.Checked
      gEMailDateandTimeFlag = cbEMailDateandTimeFlag.Checked
      gEMailSubjectOnlyFlag = cbEMailSubjectOnlyFlag.Checked

      'CallBlocking
      gCallBlocking = cbCallBlocking.Checked
      gCallBlockingAutoHangup = cbCallBlockingAutoHangup.Checked
      gCallBlockingSurpressDisplay = cbCallBlockingSurpressDisplay.Checked
      gCallBlockingSurpressEMail = cbCallBlockingSurpressEMail.Checked
      gCallBlockingSurpressRing = cbCallBlockingSurpressRing.Checked
      gCallBlockingSurpressAnnounce = cbCallBlockingSurpressAnnounce.Checked

      'Logging
      gSessionLog = cbSessionLog.Checked
      gReportStartStop = cbReportStartStop.Checked
      gReportCallsEMails = cbReportCallsEMails.Checked
      gReportErrors = cbReportErrors.Checked

      'COM Port
      gUseTAPI = rbTAPI.Checked
      gUseComPort = rbComPort.Checked
      gUseNoModem = rbNoModem.Checked
      gTAPIModemName = cbTAPI.Text
      gCOMPortModemName = cbCOMPortModemName.Text
      ' The COM port number comes from the second-to-last character of the modem text: for "COM4:"
      ' (5 characters) Mid from position 4 takes "4", so gCOMPort is 4. Texts of two characters or
      ' fewer give 0.
      If Len(cbCOMPortModemName.Text) > 2 Then
        ' The inner Try turns a non-digit character in that position into port 0, so one bad entry
        ' does not stop the rest of this method and the save that follows.
        Try
          gCOMPort = Convert.ToInt16(Mid(cbCOMPortModemName.Text, Len(cbCOMPortModemName.Text) - 1, 1))
        Catch X
          gCOMPort = 0
        End Try
      Else
        gCOMPort = 0
      End If

      gATCommand = cbATCommand.Text

      gModemTagDate = tbDate.Text
      gModemTagTime = tbTime.Text
      gModemTagName = tbName.Text
      gModemTagNumber = tbNumber.Text
      gModemTagMessage = tbMessage.Text

      'Dialout
      gDialOut = cbDialout.Checked
      gAutoScrub = cbAutoScrub.Checked

      'Shutdown
      gConfirmShutDown = cbShutDown.Checked

      'Database preference
      If Len(tbDatabasePathAndFile.Text) >= Len(gDatabaseFileName) Then
        gDatabasePathName = Strings.Left(tbDatabasePathAndFile.Text, Len(tbDatabasePathAndFile.Text) - Len(gDatabaseFileName))
      End If
      gBackupBoth = cbBackupBoth.Checked

      'SaveChanges
      Call WriteToRegister()

    Catch X

      ' An exception before this point skips WriteToRegister, so the globals already changed stay
      ' changed but nothing from this call is saved.
      Call DebugHandler(X.TargetSite.Name & gFail & X.Message)

    End Try

  End Sub


End Class
