''' <summary>
''' Calls from a modem on a COM port: the modem's lines as the program's Listen hands them on, ring
''' handling and the block rules, and one whole call from the modem stand-in (stubs/modem.py).
''' </summary>
<Collection("Program")>
Public Class ModemCallTests

    Private ReadOnly mFolder As String = NewProgramFolder()

    Public Sub New()
        gReportSlider = False : gAnnounce = False : gReportCallViaEmail = False
        gSpeechInProgress = True                ' PlayRingSound stays silent
        gRing = True : gRingWait = False : gCallBlocking = False : gBlockThisCall = False
        gModemTagMessage = "MESG=" : gModemTagName = "NAME=" : gModemTagNumber = "NMBR="
        frmMaster.gCallIsBeingReported = False
        frmMaster.gReportFromAnotherSession = False
        frmMaster.gCallerIDInfoRetrievedForNewCall = False
        gLastRingReceived = Now.AddMinutes(-1)
    End Sub

    Private Shared Sub FromModem(ByVal Lines As String)
        GetType(frmMaster).GetMethod("HandleFullResponse", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {Lines})
    End Sub

    ''' <summary>The bytes of a caller ID message (0x04 SDMF or 0x80 MDMF) with its checksum.</summary>
    Private Shared Function Message(ByVal Type As Integer, ByVal Body As String, Optional ByVal Wrong As Integer = 0) As Integer()
        Dim msg As New List(Of Integer) From {Type, Body.Length}
        msg.AddRange(Body.Select(Function(c) AscW(c)))
        msg.Add((256 - msg.Sum() Mod 256 + Wrong) Mod 256)
        Return msg.ToArray()
    End Function

    Private Shared Function Hex(ByVal Bytes As Integer()) As String
        Return String.Concat(Bytes.Select(Function(b) b.ToString("X2")))
    End Function

    ''' <summary>The bytes as Listen turns them into text.</summary>
    Private Shared Function Raw(ByVal Bytes As Integer()) As String
        Return String.Concat(Bytes.Select(Function(b) Chr(b)))
    End Function

    Private Function HistoryRows(ByVal Number As String) As Long
        Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & mFolder & "PridaRix.mdb")
            db.Open()
            Using count As New Mono.Data.Sqlite.SqliteCommand("SELECT COUNT(*) FROM History WHERE HistoryPhoneNumber = @n", db)
                count.Parameters.AddWithValue("@n", Number)
                Return CLng(count.ExecuteScalar())
            End Using
        End Using
    End Function

    <Fact>
    Public Sub MdmfAsHexAfterTheTagAndSdmfAsRawBytesWithoutTagAreRecorded()
        Dim mdmf As Integer() = Message(&H80, Chr(1) & Chr(8) & "12151405" & Chr(2) & Chr(7) & "5550201" & Chr(7) & Chr(8) & "ANN LEEX")
        FromModem(vbCrLf & "MESG=" & Hex(mdmf) & vbCrLf)
        Assert.Equal("ANN LEEX", ReadDirectory("5550201").CallerIDName)

        FromModem(vbCrLf & Raw(Message(4, "12151406" & "5550202")) & vbCrLf)
        Assert.Equal(1, HistoryRows("5550202"))
        Assert.Equal("555-0202", ReadDirectory("5550202").DirectoryNumber)
    End Sub

    <Fact>
    Public Sub MessageFailingItsChecksumIsNotRecorded()
        Dim mdmf As Integer() = Message(&H80, Chr(2) & Chr(7) & "5550203" & Chr(7) & Chr(3) & "BAD", Wrong:=1)
        FromModem(vbCrLf & "MESG=" & Hex(mdmf) & vbCrLf)
        Assert.Equal(0, HistoryRows("5550203"))
        Assert.Equal("", ReadDirectory("5550203").CallerIDNumber)
    End Sub

    <Fact>
    Public Sub RingWaitsForCallerIdAndABlockedCallerDoesNotRing()
        gRingWait = True
        gLastRingReceived = Now.AddMinutes(-1)          ' a new call
        Dim before As Threading.Thread = frmMaster.RingThread
        FromModem(vbCrLf & "RING" & vbCrLf)
        Assert.Same(before, frmMaster.RingThread)         ' held back until caller ID arrives

        FromModem(vbCrLf & "NMBR=5550204" & vbCrLf & vbCrLf & "NAME=RING TEST" & vbCrLf & vbCrLf & "RING" & vbCrLf)
        Assert.NotSame(before, frmMaster.RingThread)      ' the next ring of the same call rings

        gCallBlocking = True : gCallBlockingSurpressRing = True : gBlockThisCall = True
        before = frmMaster.RingThread
        FromModem(vbCrLf & "RING" & vbCrLf)
        Assert.Same(before, frmMaster.RingThread)
    End Sub

    <Fact>
    Public Sub BlockedCallerIsNotShownButStaysInTheHistory()
        AddEntrytoDirectory("5550205", "PEST", "555-0205", "Pest", True, Nothing)
        gReportSlider = True
        gCallBlocking = True : gCallBlockingSurpressDisplay = True : gCallBlockingAutoHangup = False
        Dim popup As Threading.Thread = frmMaster.ShowSlidingWindowThread
        FromModem(vbCrLf & "NMBR=5550205" & vbCrLf & vbCrLf & "NAME=PEST" & vbCrLf)
        Assert.Same(popup, frmMaster.ShowSlidingWindowThread)
        Assert.Equal(1, HistoryRows("5550205"))
        Assert.Equal("Pest", gDirectoryName)
    End Sub

    <Fact>
    Public Sub CallFromTheModemStandInReachesTheHistory()
        Dim script As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/modem.py"))
        IO.File.Delete("/tmp/modem-ttyS6.ctl")
        Dim modem As Process = Process.Start(New ProcessStartInfo("python3", script & " serve --port /dev/ttyS6") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Dim until As Date = Now.AddSeconds(5)
            Do Until (IO.File.Exists("/tmp/modem-ttyS6.ctl") AndAlso IO.File.Exists("/dev/ttyS6")) OrElse Now > until
                Threading.Thread.Sleep(100)
            Loop
            frmMaster.frmMain = New frmMain
            gCOMPort = 7 : gATCommand = "+VCID=1"
            frmMaster.SetupForCOMPortOperations()
            Process.Start("python3", script & " call --port /dev/ttyS6 --number 5550206 --name ""STAND IN"" --rings 1").WaitForExit()
            until = Now.AddSeconds(10)
            Do Until HistoryRows("5550206") > 0 OrElse Now > until
                Application.DoEvents()
            Loop
            frmMaster.COMPort_Shutdown()
            Assert.Equal(1, HistoryRows("5550206"))
            Assert.Equal("STAND IN", ReadDirectory("5550206").CallerIDName)
        Finally
            modem.Kill()
        End Try
    End Sub

End Class
