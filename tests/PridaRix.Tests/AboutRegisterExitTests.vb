''' <summary>
''' The trial count in About and Settings, a registration code refused, and the exit confirmation,
''' each with the program started in a folder of its own.
''' </summary>
<Collection("Program")>
Public Class AboutRegisterExitTests

    ''' <summary>
    ''' Starts the program as its second run does, with the trial begun the given days ago.
    ''' </summary>
    Private Shared Function StartedDaysAgo(ByVal Days As Integer) As frmMain
        NewProgramFolder()
        gFirstTimeProgramHasRun = False
        gRegistrationCode = ""
        RunStartStep("InitVariables")
        SetPreference("Initial.Date", Now.AddDays(-Days), True)
        RunStartStep("CreateCoreForms")
        Return CType(frmMaster.frmMain, frmMain)
    End Function

    ''' <summary>
    ''' Answers the modal windows as they come up: each action runs once, on the first shown form
    ''' whose type has its name.
    ''' </summary>
    Private Shared Sub Answer(ByVal Answers As Dictionary(Of String, Action(Of Form)))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   Dim a As Action(Of Form) = Nothing
                                   If f.Visible AndAlso Answers.TryGetValue(f.GetType().Name, a) Then
                                       Answers.Remove(f.GetType().Name)
                                       f.BeginInvoke(Sub() a(f))
                                   End If
                               Next
                               If Answers.Count = 0 Then t.Stop()
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub TheThirtiethDayStillCountsAsAnEvaluationDayLeft()
        StartedDaysAgo(30)
        Using about As New frmAbout
            about.Show()
            Assert.Equal("0", about.lblDaysRemainingNumber.Text)
            Assert.True(about.lblDaysRemainingNumber.Visible)
            Assert.False(about.lblTrialExpired.Visible)
        End Using
        Dim settings As frmSettings = CType(frmMaster.frmSettings, frmSettings)
        settings.Show()
        Assert.False(settings.btnTrialExpired.Visible)
        settings.Hide()
    End Sub

    <Fact>
    Public Sub AfterThirtyDaysAboutShowsExpiredAndSettingsOffersOnlyTheTrialButton()
        Dim main As frmMain = StartedDaysAgo(31)
        Using about As New frmAbout
            about.Show()
            Assert.True(about.lblTrialExpired.Visible)
            Assert.False(about.lblDaysRemainingNumber.Visible)
        End Using
        Dim settings As frmSettings = CType(frmMaster.frmSettings, frmSettings)
        settings.Show()
        Assert.True(settings.btnTrialExpired.Visible)
        Assert.False(settings.btnApply.Visible)
        Assert.True(main.MenuRegister.Visible)
        settings.Hide()
    End Sub

    <Fact>
    Public Sub RegisterRefusesTheCodeOnTheClipboardAndTheCodeTyped()
        StartedDaysAgo(5)
        Clipboard.SetText("NOT-A-CODE-0001")
        Dim codeBefore As String = gRegistrationCode
        Dim storedBefore As String = CStr(GetPreference("Reg.Code", ""))
        Dim clipboardLeft As String = Nothing
        Dim message As String = Nothing
        Answer(New Dictionary(Of String, Action(Of Form)) From {
            {"frmRegister", Sub(f)
                                Dim register As frmRegister = CType(f, frmRegister)
                                clipboardLeft = register.tbRegistrationCode.Text
                                register.tbRegistrationCode.Text = "NOT-A-CODE-0002"
                                register.btnOK.PerformClick()
                                register.Close()
                            End Sub},
            {"MessageBoxForm", Sub(f)
                                   message = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                   f.Close()
                               End Sub}})
        Using register As New frmRegister
            register.ShowDialog()
        End Using
        Assert.Equal("", clipboardLeft)
        Assert.Equal("Registration Code is invalid!", message)
        Assert.Equal(codeBefore, gRegistrationCode)
        Assert.Equal(storedBefore, CStr(GetPreference("Reg.Code", "")))
    End Sub

    <Fact>
    Public Sub ExitAskedAndAnsweredDoNotExitKeepsTheProgramInTheTray()
        Dim main As frmMain = StartedDaysAgo(5)
        gConfirmShutDown = True
        gExitNow = False
        main.RevealMe()
        Answer(New Dictionary(Of String, Action(Of Form)) From {
            {"frmConfirmExit", Sub(f) CType(f, frmConfirmExit).btnContinue.PerformClick()}})
        main.MenuExit.PerformClick()
        Assert.False(gExitNow)
        Assert.False(main.Visible)
        Assert.True(main.SysTrayIcon.Visible)
        Assert.True(CBool(GetPreference("Shutdown.Ask", False)))
    End Sub

    <Fact>
    Public Sub ExitConfirmedWithoutAskingAgainSetsExitAndStopsTheQuestion()
        StartedDaysAgo(5)
        gExitNow = False
        Answer(New Dictionary(Of String, Action(Of Form)) From {
            {"frmConfirmExit", Sub(f)
                                   Dim confirm As frmConfirmExit = CType(f, frmConfirmExit)
                                   confirm.cbAskAgain.Checked = False
                                   confirm.btnExit.PerformClick()
                               End Sub}})
        Using confirm As New frmConfirmExit
            confirm.ShowDialog()
        End Using
        Assert.True(gExitNow)
        Assert.False(gConfirmShutDown)
        Assert.False(CBool(GetPreference("Shutdown.Ask", True)))
    End Sub

End Class
