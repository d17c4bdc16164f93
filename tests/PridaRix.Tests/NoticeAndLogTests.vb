''' <summary>
''' The notices a call gives (ring, announce, e-mail) and the logs the program keeps (event log,
''' session log), run through the program's own code from its start.
''' </summary>
<Collection("Program")>
Public Class NoticeAndLogTests

    Private Shared ReadOnly Stubs As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/"))
    Private Folder As String

    ''' <summary>
    ''' Starts the program as its Main does up to its forms; its event log goes to the test's folder.
    ''' </summary>
    Private Sub StartProgram()
        Folder = NewProgramFolder()
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Folder & "eventlog")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Ring.wav"), Folder & "Ring.wav")
        RunStartStep("InitVariables")
        RunStartStep("CreateCoreForms")
        gReportSlider = False
        gAnnounce = False
        gReportCallViaEmail = False
        gSessionLog = True
    End Sub

    Private Sub ClickOnSettings(ByVal Handler As String)
        GetType(frmSettings).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmMaster.frmSettings, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        Do Until Done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>The SMTP stand-in on 127.0.0.1:25, keeping messages in the test's folder.</summary>
    Private Function StartMailServer() As Process
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", Stubs & "smtpserver.py " & Folder & "mail") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        Return server
    End Function

    Private Function MailKept(ByVal Number As Integer) As String
        Dim file As String = Folder & "mail/" & Number.ToString("0000") & ".eml"
        WaitFor(Function() IO.File.Exists(file))
        Return IO.File.ReadAllText(file)
    End Function

    Private Sub IncomingCall(ByVal Name As String, ByVal Number As String)
        frmMaster.gCallIsBeingReported = False
        gCallerIDName = Name
        gCallerIDNumber = Number
        frmMaster.RecordCall()
    End Sub

    <Fact>
    Public Sub ACallAndTheSettingsTestPlayRingWav()
        StartProgram()
        Dim played As String = Folder & "played.wav"
        Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", "/usr/share/alsa/alsa.conf:" & Stubs & "asound.conf")
        Environment.SetEnvironmentVariable("SOUND_CARD_FILE", played)
        gRing = True
        gRingWait = False
        gSpeechInProgress = False

        frmMaster.ProcessRing()
        WaitFor(Function() IO.File.Exists(played) AndAlso New IO.FileInfo(played).Length > 4000)
        Assert.True(New IO.FileInfo(played).Length > 4000)
        IO.File.Delete(played)

        ClickOnSettings("btnTestSound_Click")
        WaitFor(Function() IO.File.Exists(played) AndAlso New IO.FileInfo(played).Length > 4000)
        Assert.True(New IO.FileInfo(played).Length > 4000)
        Assert.Contains("Test Ring", gSessionLogText)
    End Sub

    <Fact>
    Public Sub ACallAndTheSettingsTestSpeakTheAnnounceText()
        StartProgram()
        ' espeak-ng found first on the path hands its text and speech to files beside it.
        Dim speaker As String = Folder & "espeak-ng"
        IO.File.WriteAllText(speaker, "#!/bin/sh" & vbLf & "tee ""$0.txt"" | /usr/bin/espeak-ng --stdout > ""$0.wav""" & vbLf)
        Process.Start("chmod", "+x " & speaker).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        gAnnounce = True
        gAnnounceText = "Call from"

        IncomingCall("Jane Roe", "5551230001")
        frmMaster.AnnounceThread.Join(10000)
        Assert.Equal("Call from Jane Roe" & vbLf, IO.File.ReadAllText(speaker & ".txt"))
        Assert.True(New IO.FileInfo(speaker & ".wav").Length > 10000)

        CType(frmMaster.frmSettings, frmSettings).tbAnnounceText.Text = "Testing the announcement"
        ClickOnSettings("btnAnnounceTest_Click")
        Assert.Equal("Testing the announcement" & vbLf, IO.File.ReadAllText(speaker & ".txt"))
    End Sub

    <Fact>
    Public Sub ACallWithEmailOnSendsTheNotice()
        StartProgram()
        Dim server As Process = StartMailServer()
        Try
            gReportCallViaEmail = True
            gEmailSMTP = "127.0.0.1"
            gEmailFrom = "desk@localhost"
            gEmailDisplayName = "Front Desk"
            gEmailTo = "owner@localhost"
            gEmailPriority = "Urgent"
            gServerRequireAuthentication = False
            gEMailNameFlag = True
            gEMailNumberFlag = True
            gEMailDateandTimeFlag = True
            gEMailSubjectOnlyFlag = False

            IncomingCall("Jane Roe", "5551230001")
            Dim mail As String = MailKept(1)
            Assert.Contains("From: ""Front Desk"" <desk@localhost>", mail)
            Assert.Contains("To: <owner@localhost>", mail)
            Assert.Contains("Subject: Call recieved from Jane Roe, " & gDirectoryNumber & ", at " & gTimeString & vbCrLf, mail)
            Assert.Contains("Importance: high", mail)
            Assert.Contains(vbCrLf & vbCrLf & "Call received on " & gDateString & " at " & gTimeString & vbCrLf & "Name:   " & vbTab & "Jane Roe" & vbCrLf & "Number: " & vbTab, mail)
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    ''' <summary>
    ''' The password dialog hands the password on; the Settings test then sends with the form's
    ''' fields: priority Low, subject only, authentication on.
    ''' </summary>
    <Fact>
    Public Sub SettingsTakesThePasswordAndSendsATestEmail()
        StartProgram()
        Dim server As Process = StartMailServer()
        Try
            gPasswordHasBeenUpdated = False
            Dim typist As New Timer With {.Interval = 200}
            AddHandler typist.Tick, Sub()
                                        Dim entry As frmPasswordEntry = TryCast(frmMaster.frmPasswordEntry, frmPasswordEntry)
                                        If entry Is Nothing OrElse Not entry.Visible Then Exit Sub
                                        typist.Stop()
                                        entry.tbPassword.Text = "s3cret"
                                        entry.btnOK.PerformClick()
                                    End Sub
            typist.Start()
            ClickOnSettings("BtnChangePassword_Click")
            Assert.Equal("s3cret", gEmailPassword)
            Assert.True(gPasswordHasBeenUpdated)
            Assert.True(frmMaster.frmSettings.btnApply.Enabled)

            With CType(frmMaster.frmSettings, frmSettings)
                .tbSMTP.Text = "127.0.0.1"
                .tbEMailFrom.Text = "desk@localhost"
                .tbEMailDisplayName.Text = ""
                .tbEMailTo.Text = "owner@localhost"
                .tbUserID.Text = "desk"
                .cbServerRequireAuthentication.Checked = True
                .rbLow.Checked = True
                .cbEMailNameFlag.Checked = True
                .cbEMailNumberFlag.Checked = True
                .cbEMailDateandTimeFlag.Checked = False
                .cbEMailSubjectOnlyFlag.Checked = True
            End With
            ClickOnSettings("btnTestEmail_Click")
            Dim mail As String = MailKept(1)
            Assert.Contains("From: <desk@localhost>", mail)
            Assert.Contains("Subject: Call recieved from Test E-mail, 555-1234" & vbCrLf, mail)
            Assert.Contains("Importance: low", mail)
            Assert.EndsWith(vbCrLf & vbCrLf & " ", mail.TrimEnd(ChrW(13), ChrW(10)))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Theory>
    <InlineData(True, False, False, False, "Call recieved from Ann", "Call received" & vbCrLf & "Name:   " & vbTab & "Ann")>
    <InlineData(False, True, True, False, "Call recieved from 555-0101, at {t}", "Call received on {d} at {t}" & vbCrLf & "Number: " & vbTab & "555-0101")>
    <InlineData(True, False, True, True, "Call recieved from Ann at {t}", " ")>
    <InlineData(False, False, False, False, "Call recieved", "Call received")>
    Public Sub TheFlagsChooseTheSubjectAndBody(ByVal NameFlag As Boolean, ByVal NumberFlag As Boolean, ByVal DateFlag As Boolean, ByVal SubjectOnly As Boolean, ByVal Subject As String, ByVal Body As String)
        StartProgram()
        Dim server As Process = StartMailServer()
        Try
            gEmailSMTP = "127.0.0.1"
            gEmailFrom = "desk@localhost"
            gEmailTo = "owner@localhost"
            gDirectoryName = "Ann"
            gDirectoryNumber = "555-0101"
            gTimeString = "3:07:09 pm"
            gDateString = "2024-05-06"
            gEMailNameFlag = NameFlag
            gEMailNumberFlag = NumberFlag
            gEMailDateandTimeFlag = DateFlag
            gEMailSubjectOnlyFlag = SubjectOnly

            frmMaster.RecordCallViaEMail()
            Dim mail As String = MailKept(1)
            Assert.Contains("Subject: " & Subject.Replace("{t}", gTimeString) & vbCrLf, mail)
            Assert.EndsWith(vbCrLf & vbCrLf & Body.Replace("{t}", gTimeString).Replace("{d}", gDateString), mail.TrimEnd(ChrW(13), ChrW(10)))
        Finally
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub AServerThatDoesNotAnswerIsLogged()
        StartProgram()
        gEmailSMTP = "127.0.0.1"
        gEmailFrom = "desk@localhost"
        gEmailTo = "owner@localhost"

        frmMaster.RecordCallViaEMail()
        Assert.Contains("{ \par Send failed: ", gSessionLogText)
    End Sub

    <Fact>
    Public Sub EntriesGoToTheEventLogAndTheViewerListsThem()
        StartProgram()
        gReportCallsEMails = True
        IncomingCall("Jane Roe", "5551230001")
        ClickOnSettings("btnTestLog_Click_1")

        Dim viewer As New frmViewWindowsLog
        frmMaster.frmViewWindowsLog = viewer
        Assert.Equal({"Information", "6", "Test Windows Application Event Log Entry"}, {viewer.lvEntries.Items(0).Text, viewer.lvEntries.Items(0).SubItems(2).Text, viewer.lvEntries.Items(0).SubItems(3).Text})
        Assert.StartsWith("Call Received Date and Time: ", viewer.lvEntries.Items(1).SubItems(3).Text)
        Assert.Equal("PridaRix started", viewer.lvEntries.Items(2).SubItems(3).Text)

        ' While it is open, new entries appear in it.
        viewer.Show()
        Dim listed As Integer = viewer.lvEntries.Items.Count
        modCommonFunctions.WriteALogEntry("Info", "Dial out: 5550101", 4)
        WaitFor(Function() viewer.lvEntries.Items.Count > listed)
        Assert.Equal("Dial out: 5550101", viewer.lvEntries.Items(0).SubItems(3).Text)
        viewer.Dispose()
    End Sub

    <Fact>
    Public Sub TheSessionLogShowsNewestFirstStaysCurrentAndHidesOnClose()
        StartProgram()
        Dim sessionLog As frmSessionLog = CType(frmMaster.frmSessionLog, frmSessionLog)
        sessionLog.Show()
        DebugHandler("First entry")
        DebugHandler("Second entry")
        WaitFor(Function() sessionLog.rtbSessionLog.Text.Contains("Second entry"))
        Dim shown As String = sessionLog.rtbSessionLog.Text
        Assert.True(shown.IndexOf("Second entry") < shown.IndexOf("First entry"))

        sessionLog.Close()
        Assert.False(sessionLog.Visible)
        Assert.False(sessionLog.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheSessionLogKeepsTheNewest51200Characters()
        gSessionLog = True
        gSessionLogText = ""
        For entry As Integer = 1 To 120
            DebugHandler("Entry " & entry & " " & StrDup(500, "x"))
        Next
        Assert.Equal(51200, Len(gSessionLogText))
        Assert.Contains("Entry 120 ", Left(gSessionLogText, 100))
        Assert.DoesNotContain("Entry 1 ", gSessionLogText)
    End Sub

End Class
