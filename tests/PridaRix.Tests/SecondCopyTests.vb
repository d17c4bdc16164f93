''' <summary>
''' Copies of the program that share a database folder tell each other through files in it.
''' </summary>
<Collection("Program")>
Public Class SecondCopyTests

    <Fact>
    Public Sub RevealFileFromASecondCopyBringsTheHiddenIconBack()
        Dim folder As String = NewProgramFolder()
        gThisProcessID = CStr(Process.GetCurrentProcess().Id)
        frmMaster.gIgnorThisRingEvent = False
        Dim main As New frmMain
        frmMaster.frmMain = main
        main.SysTrayIcon.Visible = False
        frmMaster.FileWatcher()

        IO.File.WriteAllText(folder & gTempRevealFileName, " " & gThisProcessID & vbCrLf)
        Dim until As Date = Now.AddSeconds(5)
        Do While IO.File.Exists(folder & gTempRevealFileName) AndAlso Now < until
            Application.DoEvents()
        Loop

        Assert.False(IO.File.Exists(folder & gTempRevealFileName))   ' read by the copy it names
        Assert.True(main.SysTrayIcon.Visible)
    End Sub

    <Fact>
    Public Sub LastCallFileFromAnotherCopyIsShownWithItsNameAndNumber()
        Dim folder As String = NewProgramFolder()
        gThisProcessID = CStr(Process.GetCurrentProcess().Id)
        frmMaster.gIgnorThisRingEvent = False : frmMaster.gIgnorThisCallEvent = False
        gReportSlider = True : gAnnounce = False : gReportCallViaEmail = False : gCallBlocking = False
        frmMaster.frmMain = New frmMain
        frmMaster.FileWatcher()

        ' The nine lines FrmSlidingDisplay.CreateLastCallFile writes, from another process.
        IO.File.WriteAllText(folder & gTempLastCallFileName, "  1" & vbCrLf & " 1 (555) 765-4321" & vbCrLf & " Olive Other" & vbCrLf & " 2026-12-15" &
                             vbCrLf & " 10:30 AM" & vbCrLf & " False" & vbCrLf & " " & vbCrLf & " False" & vbCrLf & " False")
        Dim shown As String = ""
        Dim until As Date = Now.AddSeconds(10)
        Do While Not shown.EndsWith("10:30 AM") AndAlso Now < until
            Application.DoEvents()
            Dim popUp As FrmSlidingDisplay = CType(frmMaster.frmSlideDisplay, FrmSlidingDisplay)
            If popUp IsNot Nothing Then shown = popUp.SlidingDisplay.Text
        Loop

        frmMaster.gSliderWillStayOpenForThisManySeconds = 0
        Assert.True(frmMaster.ShowSlidingWindowThread.Join(5000))
        Assert.Equal("Olive Other" & vbCrLf & "1 (555) 765-4321" & vbCrLf & "2026-12-15 10:30 AM", shown)
    End Sub

End Class
