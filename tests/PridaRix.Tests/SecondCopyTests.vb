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
        Dim main As New frmMain
        Dim handle As IntPtr = main.Handle      ' RecordCallInSlidingWindow then hands the pop-up to this thread, frmMain's
        frmMaster.frmMain = main
        frmMaster.FileWatcher()

        ' The nine lines FrmSlidingDisplay.CreateLastCallFile writes, from another process.
        IO.File.WriteAllText(folder & gTempLastCallFileName, "  1" & vbCrLf & " 1 (555) 765-4321" & vbCrLf & " Olive Other" & vbCrLf & " 2026-12-15" &
                             vbCrLf & " 10:30 AM" & vbCrLf & " False" & vbCrLf & " " & vbCrLf & " False" & vbCrLf & " False")
        ' The pop-up's own loop runs this thread's timer: read what it shows there, and close it once read.
        Dim shown As String = ""
        Dim reader As New Timer With {.Interval = 100}
        AddHandler reader.Tick, Sub()
                                    Dim popUp As FrmSlidingDisplay = CType(frmMaster.frmSlideDisplay, FrmSlidingDisplay)
                                    If popUp Is Nothing OrElse Not popUp.Visible Then Exit Sub
                                    shown = popUp.SlidingDisplay.Text
                                    If shown.EndsWith("10:30 AM") Then frmMaster.gSliderWillStayOpenForThisManySeconds = 0
                                End Sub
        reader.Start()
        Dim until As Date = Now.AddSeconds(30)
        Do While (shown = "" OrElse frmMaster.frmSlideDisplay IsNot Nothing) AndAlso Now < until
            Application.DoEvents()
        Loop
        reader.Dispose()

        Assert.True(frmMaster.ShowSlidingWindowThread.Join(5000))
        Assert.Equal("Olive Other" & vbCrLf & "1 (555) 765-4321" & vbCrLf & "2026-12-15 10:30 AM", shown)
    End Sub

End Class
