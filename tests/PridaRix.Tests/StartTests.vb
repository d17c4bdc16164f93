<Collection("Program")>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheTrayIconAndKeepsThePreferencesFile()
        Dim folder As String = NewProgramFolder()
        ' A second start, as after the first run: no splash, no modem.
        gFirstTimeProgramHasRun = False
        RunStartStep("InitVariables")
        SetPreference("Initial.Execution", False, True)
        SetPreference("Startup.Splash", False, True)
        SavePreferences("")
        RunStartStep("CreateCoreForms")
        RunStartStep("Splash")

        Assert.StartsWith(folder & "config", gPreferencesPathandFileName.Replace("\", "/"))
        Assert.True(IO.File.Exists(gPreferencesPathandFileName.Replace("\", "/")))
        Assert.Equal("v2", modCommonFunctions.ConfirmDatabaseVersion())
        Dim main As frmMain = CType(frmMaster.frmMain, frmMain)
        Assert.True(main.SysTrayIcon.Visible)
        Assert.Equal("&Settings...", main.MenuSettings.Text)
        Assert.IsType(Of frmSettings)(frmMaster.frmSettings)
    End Sub

End Class
