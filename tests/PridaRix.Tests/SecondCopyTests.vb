''' <summary>
''' Copies of the program that share a database folder tell each other through files in it.
''' </summary>
<Collection("Program")>
Public Class SecondCopyTests

    <Fact>
    Public Sub RevealFileFromASecondCopyBringsTheHiddenIconBack()
        Dim folder As String = NewProgramFolder()
        gThisProcessID = CStr(Process.GetCurrentProcess().Id)
        Dim main As New frmMain
        frmMaster.frmMain = main
        main.SysTrayIcon.Visible = False
        frmMaster.FileWatcher()

        IO.File.WriteAllText(folder & gTempRevealFileName, " " & gThisProcessID & vbCrLf)
        Dim until As Date = Now.AddSeconds(5)
        Do Until main.SysTrayIcon.Visible OrElse Now > until
            Application.DoEvents()
        Loop

        Assert.True(main.SysTrayIcon.Visible)
        Assert.False(IO.File.Exists(folder & gTempRevealFileName))
    End Sub

End Class
