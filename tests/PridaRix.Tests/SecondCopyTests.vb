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

End Class
