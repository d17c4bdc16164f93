<Collection("Program")>
Public Class TapiTests

    ''' <summary>
    ''' A fresh folder with its own preferences, not those an earlier test left in the cache.
    ''' </summary>
    Private Shared Sub NewFolderAndPreferences(ByVal FirstRun As Boolean)
        Dim folder As String = NewProgramFolder()
        gFirstTimeProgramHasRun = FirstRun
        RunStartStep("InitVariables")
        LoadPreferences()
        gDatabasePathName = folder : gDatabasePathAndFileName = folder & gDatabaseFileName
        gRing = False : gAnnounce = False : gReportCallViaEmail = False : gReportSlider = True
        gCallBlocking = False : frmMaster.gCallIsBeingReported = False
        TAPI3Lib.TAPI.Requests.Clear()
    End Sub

    ''' <summary>
    ''' A second start with TAPI chosen, without splash, ring sound, speech or e-mail.
    ''' </summary>
    Private Shared Sub StartWithTapi()
        NewFolderAndPreferences(False)
        SetPreference("Initial.Execution", False, True)
        gUseTAPI = True : gUseComPort = False : gUseNoModem = False : gTAPIModemName = "Stand-in Modem"
        RunStartStep("CreateCoreForms")
    End Sub

    <Fact>
    Public Sub FirstStartAutoSetChoosesTheTapiModem()
        NewFolderAndPreferences(True)
        gUseTAPI = False : gUseComPort = False : gUseNoModem = True : gTAPIModemName = ""
        RunStartStep("CreateCoreForms")

        Dim settings As frmSettings = CType(frmMaster.frmSettings, frmSettings)
        Assert.True(settings.rbTAPI.Checked)
        Assert.Equal({"Stand-in Modem"}, settings.cbTAPI.Items.Cast(Of String)())
        Assert.Equal("Stand-in Modem", settings.cbTAPI.Text)
        Assert.True(gUseTAPI And Not gUseNoModem)
    End Sub

    <Fact>
    Public Sub IncomingCallShowsThePopUpAndIsRecorded()
        StartWithTapi()
        TAPI3Lib.TAPI.IncomingCall("Alice Example", "5551234567")

        Dim popUp As FrmSlidingDisplay = CType(frmMaster.frmSlideDisplay, FrmSlidingDisplay)
        Assert.StartsWith("Alice Example" & vbCrLf & "1 (555) 123-4567", popUp.SlidingDisplay.Text)
        Assert.Equal("Alice Example", ReadDirectory("5551234567").DirectoryName)
        Assert.Equal("5551234567", ReadHistory("5551234567").HistoryPhoneNumber)
        frmMaster.gSliderWillStayOpenForThisManySeconds = 0
        Assert.True(frmMaster.ShowSlidingWindowThread.Join(5000))
    End Sub

    <Fact>
    Public Sub BlankCallerNameIsRecordedAsUnknown()
        StartWithTapi()
        gReportSlider = False
        TAPI3Lib.TAPI.IncomingCall("  ", "5552223333")

        Assert.Equal("Unknown", ReadDirectory("5552223333").DirectoryName)
        Assert.Equal("5552223333", ReadHistory("5552223333").HistoryPhoneNumber)
    End Sub

    <Fact>
    Public Sub BlockedCallerIsAnsweredHungUpAndTapiRegistersAgain()
        StartWithTapi()
        AddEntrytoDirectory("5554445555", "Grace Caller", "", "", True, Nothing)
        gCallBlocking = True : gCallBlockingAutoHangup = True : gCallBlockingSurpressDisplay = True
        TAPI3Lib.TAPI.Requests.Clear()
        TAPI3Lib.TAPI.IncomingCall("Grace Caller", "5554445555")

        Assert.Equal({"Answer 5554445555", "Disconnect 5554445555", "Register Stand-in Modem", "Register Stand-in Modem"}, TAPI3Lib.TAPI.Requests)
        Assert.EndsWith("BLOCKED", CType(frmMaster.frmMain, frmMain).SysTrayIcon.Text)
    End Sub

    <Fact>
    Public Sub DialOutAndHangUp()
        StartWithTapi()
        TAPI3Lib.TAPI.Requests.Clear()
        frmMaster.MakeATAPICall("555-0100")
        frmMaster.MakeATAPICall("Hangup")

        Assert.Equal({"Dial 555-0100", "Disconnect 555-0100", "Register Stand-in Modem", "Register Stand-in Modem"}, TAPI3Lib.TAPI.Requests)
    End Sub

    <Fact>
    Public Sub FailedCallStateRegistersAgainButNoneDoesNot()
        StartWithTapi()
        TAPI3Lib.TAPI.Requests.Clear()
        TAPI3Lib.TAPI.CallStateChange(TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_NONE)
        Assert.Empty(TAPI3Lib.TAPI.Requests)

        TAPI3Lib.TAPI.CallStateChange(TAPI3Lib.CALL_STATE_EVENT_CAUSE.CEC_DISCONNECT_FAILED)
        Assert.Equal({"Register Stand-in Modem"}, TAPI3Lib.TAPI.Requests)
    End Sub

End Class
