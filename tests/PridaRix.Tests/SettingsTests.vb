''' <summary>
''' The Settings window through its own buttons: OK keeps, Cancel keeps nothing, Apply's enabling,
''' the pop-up's position and direction choices, and the trial lock on keeping settings.
''' </summary>
<Collection("Program")>
Public Class SettingsTests

    ''' <summary>
    ''' A program folder with fresh preferences (no modem, not the first run), and the Settings
    ''' window shown as the tray menu shows it.
    ''' </summary>
    Private Function NewStartWithSettings() As frmSettings
        Dim folder As String = NewProgramFolder()
        FetchPreferences(folder & "config/PridaRix/PridaRix.dat")
        RunStartStep("InitVariables")
        SetPreference("Initial.Execution", False, True)
        SetPreference("Modem.UseNoModem", True, True)
        SetPreference("Modem.UseTAPI", False, True)
        SetPreference("Modem.UseComPort", False, True)
        Return OpenSettings()
    End Function

    Private Function OpenSettings() As frmSettings
        Dim settings As New frmSettings
        frmMaster.frmSettings = settings
        settings.Show()
        Return settings
    End Function

    <Fact>
    Public Sub OkKeepsTheSettingsForTheNextStart()
        Dim settings As frmSettings = NewStartWithSettings()
        settings.SlideStartPosition_7.Checked = True
        settings.SlideDirection_2.Checked = True
        gSliderFontStyle = New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
        gSliderPanelColour = Color.FromArgb(12, 34, 56)
        settings.PhonePicture.Image = New Bitmap(7, 5)
        settings.btnOK.PerformClick()
        Assert.False(settings.Visible)

        ' A new start: other values in memory, the preferences read again from the file.
        gReportSliderFrom = 1
        gSliderFontStyle = gSliderFontStyleDefault
        gSliderPanelColour = Color.White
        FetchPreferences("")
        settings = OpenSettings()

        Assert.True(settings.SlideStartPosition_7.Checked)
        Assert.True(settings.SlideDirection_2.Checked)
        Assert.True(settings.SlidingDisplay.Font.Bold)
        Assert.Equal(14.0F, settings.SlidingDisplay.Font.Size)
        Assert.Equal(Color.FromArgb(12, 34, 56).ToArgb(), settings.PhonePicture.BackColor.ToArgb())
        Assert.Equal(New Size(7, 5), settings.PhonePicture.Image.Size)
        settings.Close()
    End Sub

    <Fact>
    Public Sub CancelKeepsNothing()
        Dim settings As frmSettings = NewStartWithSettings()
        settings.SlideStartPosition_4.Checked = True
        settings.btnOK.PerformClick()

        settings = OpenSettings()
        settings.SlideStartPosition_8.Checked = True
        gSliderPanelColour = Color.Red
        Assert.Equal(8, gReportSliderFrom)
        settings.btnCancel.PerformClick()

        Assert.False(settings.Visible)
        Assert.Equal(4, gReportSliderFrom)
        Assert.NotEqual(Color.Red.ToArgb(), gSliderPanelColour.ToArgb())
        FetchPreferences("")
        Assert.Equal(4, CInt(GetPreference("Slider.SliderReportFrom", 0)))
        Assert.NotEqual(Color.Red, CType(GetPreference("Slider.SliderPanel", Color.Red), Color))
    End Sub

    <Fact>
    Public Sub ApplyIsEnabledByAChangeAndKeepsItWithTheWindowOpen()
        Dim settings As frmSettings = NewStartWithSettings()
        Assert.False(settings.btnApply.Enabled)
        settings.LoadDefaultValues()
        Assert.False(settings.btnApply.Enabled)

        settings.SlideStartPosition_6.Checked = True
        Assert.True(settings.btnApply.Enabled)
        gPasswordHasBeenUpdated = True
        settings.btnApply.PerformClick()

        Assert.True(settings.Visible)
        Assert.False(settings.btnApply.Enabled)
        Assert.False(gPasswordHasBeenUpdated)
        gReportSliderFrom = 1
        FetchPreferences("")
        Assert.Equal(6, CInt(GetPreference("Slider.SliderReportFrom", 0)))
        settings.Close()
    End Sub

    <Fact>
    Public Sub EachPositionAllowsItsDirections()
        Dim settings As frmSettings = NewStartWithSettings()
        settings.TabControl.SelectedTab = settings.TabSlider
        Dim positions() As RadioButton = {settings.SlideStartPosition_1, settings.SlideStartPosition_2, settings.SlideStartPosition_3, settings.SlideStartPosition_4, settings.SlideStartPosition_5, settings.SlideStartPosition_6, settings.SlideStartPosition_7, settings.SlideStartPosition_8, settings.SlideStartPosition_9}
        ' Corners both ways, top and bottom middle up and down (2), sides sideways (1), centre none.
        Dim sideways() As Boolean = {True, False, True, True, False, True, True, False, True}
        Dim upAndDown() As Boolean = {True, True, True, False, False, False, True, True, True}
        For position As Integer = 1 To 9
            positions(position - 1).Checked = True
            Assert.Equal(position, gReportSliderFrom)
            Assert.Equal(sideways(position - 1), settings.SlideDirection_1.Enabled)
            Assert.Equal(upAndDown(position - 1), settings.SlideDirection_2.Enabled)
            Assert.Equal(upAndDown(position - 1), settings.Picture2.Visible)
            If Not sideways(position - 1) Then Assert.Equal(2, gReportSliderDirection)
            If Not upAndDown(position - 1) AndAlso sideways(position - 1) Then Assert.Equal(1, gReportSliderDirection)
        Next
        settings.Close()
    End Sub

    <Fact>
    Public Sub AnExpiredTrialKeepsNothingOnOk()
        Dim settings As frmSettings = NewStartWithSettings()
        settings.SlideStartPosition_3.Checked = True
        settings.btnOK.PerformClick()
        SetPreference("Initial.Date", Now.AddDays(-40), True)
        gRegistrationCode = ""
        settings = OpenSettings()
        Assert.True(settings.btnTrialExpired.Visible)
        Assert.False(settings.btnApply.Visible)

        settings.SlideStartPosition_1.Checked = True
        settings.btnOK.PerformClick()
        FetchPreferences("")
        Assert.Equal(3, CInt(GetPreference("Slider.SliderReportFrom", 0)))
        Assert.Equal(3, gReportSliderFrom)
    End Sub

End Class
