' Sets up a telephony device, then watches a transfer file and acts on each new record in it.
' ConfigureDevice opens the device's lines and records the outcome in the module-level flags
' below. LoadUpdateConfig reads the transfer file into shared fields: PrimaryNumber,
' AlternateInput, ArgumentJoiner, ArgumentPrefix, BuildTag and ActiveSection. When the record is
' new, it starts RunUpdateCycle on a worker thread. That worker reads those fields, so they must
' be filled before it starts. It looks up the number, sets names, section and image, and waits for
' an image loader thread before refreshing the session.
Imports DorroNo
Imports System.IO
Imports System.Threading
Imports System.Threading.Thread

Partial Module AppUtilities

#Region "Globals"
    ''' <summary>
    ''' Compared with RemoteVersion from the first line of the transfer file; when the two match,
    ''' the file is ignored.
    ''' </summary>
    Friend StoredVersion As String
    Friend RemoteVersion As String
    Friend ServerHost As String
    ''' <summary>
    ''' Holds the fifth line of the last accepted transfer file, so a file carrying the same value
    ''' is not processed twice.
    ''' </summary>
    Friend LastSeenPackage As String
    Friend RunMode As CornerMode
    ''' <summary>
    ''' Joined directly to FileName with no separator added, so it must already end with one.
    ''' </summary>
    Friend BaseDirectory As String
    Friend FileName As String
    Friend IsVerbose As Boolean
    Friend ShouldRetry As Boolean
    Friend IsEnabled As Boolean
    ''' <summary>
    ''' HasDevice and IsDeviceActive become True only when the primary line's reopen returns 0.
    ''' </summary>
    Friend HasDevice As Boolean
    Friend IsDeviceActive As Boolean
    Friend IsStarted As Boolean
    Friend IsFaulted As Boolean
    ''' <summary>
    ''' When set, AlternateInput is not copied into DefaultSource.
    ''' </summary>
    Friend IsSilentMode As Boolean
    ''' <summary>
    ''' Set from the device-name prefix: 5 for "TypeA", 8 for "TypeB", 6 otherwise.
    ''' </summary>
    Friend DefaultOption As Integer
    ''' <summary>
    ''' Becomes True only when ConfigureDevice gets past its line-opening block without leaving
    ''' early.
    ''' </summary>
    Friend HasRegistered As Boolean
    Friend ChannelIndex As Integer
    ''' <summary>
    ''' Replaced for every accepted transfer file; the previous thread is neither joined nor
    ''' stopped.
    ''' </summary>
    Friend WorkerThread As Thread
#End Region 'Globals

#Region "DorroNo"
    ''' <summary>
    ''' Resets all device flags, reads the device name, then opens the lines. Each line is opened
    ''' without reopen, configured, and then opened again through its reopen object. The result of
    ''' that second open decides the outcome.
    ''' </summary>
    Friend Sub ConfigureDevice()
        Dim result As Integer
        Dim deviceName As String = String.Empty
        Dim statusText As String
        statusText = String.Empty
        IsEnabled = True
        IsStarted = False
        IsFaulted = False
        HasRegistered = False
        HasDevice = False
        IsDeviceActive = False
        ShouldRetry = False
        ChannelIndex = GetChannelIndex(String.Empty)
        Dim lineKind As String
        Try
            ' A failure here is only logged; setup goes on with an empty device name.
            result = AutomationFactory.Telephony.DeviceQuery.GetDeviceName(ChannelIndex, deviceName)
        Catch ex As Exception
            deviceName = String.Empty
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " - error: " & ex.Message, True, False)
        End Try
        Try
            ' Privilege and media mode are set between the two opens, so the reopen with True
            ' applies them.
            result = AutomationFactory.Telephony.PrimaryLine.Open(ChannelIndex, False)
            AutomationFactory.Telephony.PrimaryLineConfig.Privilege = TxLinePrivilege.lpOwner
            AutomationFactory.Telephony.PrimaryLineMedia.MediaMode = TxMediaMode.mmVoice
            result = AutomationFactory.Telephony.PrimaryLineReopen.Open(ChannelIndex, True)
            ' A result of 0 means ready, and 162 is reported as busy. Any other code is turned
            ' into text by ErrorSource.
            Select Case result
                Case 0
                    HasDevice = True
                    IsDeviceActive = True
                    statusText = "Device ready"
                    AutomationFactory.Telephony.Display.Reset()
                    result = AutomationFactory.Telephony.MainPanel.AddWindow(1, "Main", 480, 620, 500, 500, False)
                    result = AutomationFactory.Telephony.CallerPanel.AddWindow(2, "Caller", 400, 0, 375, 375, False)
                    result = AutomationFactory.Telephony.HistoryPanel.AddWindow(3, "History", 425, 0, 300, 300, False)
                    result = AutomationFactory.Telephony.NotesPanel.AddWindow(4, "Notes", 425, 0, 200, 200, False)
                    result = AutomationFactory.Telephony.PhotoPanel.AddWindow(5, "Photo", 425, 0, 500, 500, False)
                    AutomationFactory.Telephony.DetectionSource.EnableDetection = TxEnableDetection.edRecording
                    AutomationFactory.Telephony.DetectionTarget.EnableDetection = TxEnableDetection.edRecording
                    ' Exit Try leaves the whole Try block, so on success the voice and data lines
                    ' below are skipped. Execution then goes straight to HasRegistered. Those
                    ' lines are opened only after a busy or error result.
                    Exit Try
                Case 162
                    statusText = "Device busy"
                Case Else
                    statusText = "Device error: " & AutomationFactory.Telephony.ErrorSource.ErrorText(result) & " - " & " " & statusText
            End Select
            result = AutomationFactory.Telephony.VoiceLine.Open(ChannelIndex, False)
            AutomationFactory.Telephony.VoiceLineMedia.MediaMode = TxMediaMode.mmFax
            result = AutomationFactory.Telephony.VoiceLineReopen.Open(ChannelIndex, True)
            If result = 0 Then
                statusText &= ", voice ready"
            Else
                statusText &= ", voice unavailable"
            End If
            result = AutomationFactory.Telephony.DataLine.Open(ChannelIndex, False)
            AutomationFactory.Telephony.DataLineMedia.MediaMode = TxMediaMode.mmData
            result = AutomationFactory.Telephony.DataLineReopen.Open(ChannelIndex, True)
            ' A failed data line returns here, before HasRegistered is set, so it stays False.
            If result <> 0 Then
                WriteLog("Could not open data line on device " & deviceName & ", error: " & AutomationFactory.Telephony.DataLineErrors.ErrorText(result), True, False)
                WriteLog("Device setup stopped", True, False)
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception while opening lines shows a notice with code 201 and returns, leaving
            ' HasRegistered False.
            ShowNotice("Device", "The telephony device could not be configured.", 201)
            WriteLog("Device setup failed", True, False)
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " - error: " & ex.Message, True, False)
            Exit Sub
        End Try
        HasRegistered = True
        If Not (AutomationFactory.Telephony.LineStatus.CurrentPrivilege = TxLinePrivilege.lpOwner) Then
            statusText &= ", restricted privilege"
        End If
        ApplyDeviceName(deviceName)
        lineKind = String.Empty
        ' Without a device, DefaultOption keeps its earlier value and lineKind stays empty. For
        ' example, a name of " TypeB-2" is trimmed and matches "TypeB", giving 8.
        If HasDevice Then
            If deviceName.Trim.StartsWith("TypeA") Then
                DefaultOption = 5
                lineKind = "type A"
            ElseIf deviceName.Trim.StartsWith("TypeB") Then
                lineKind = "type B"
                DefaultOption = 8
            Else
                DefaultOption = 6
                lineKind = "standard"
            End If
        End If
        WriteLog("Device " & deviceName & " configured as " & lineKind & statusText, True, False)
        ' True only on the path where the primary line opened successfully.
        ShouldRetry = IsDeviceActive
    End Sub
#End Region

#Region "Folder Monitor"
    ''' <summary>
    ''' Returns early when a stop is requested, when RunMode is Disabled or when not connected.
    ''' Otherwise it waits 500 ms, then tries to read the transfer file until it succeeds or 10
    ''' seconds pass.
    ''' </summary>
    Friend Sub LoadUpdateConfig()
        Dim reader As StreamReader
        Dim DCAts As String
        Dim LastChance As DateTime
        Dim fs As FileStream = Nothing
        Dim DTline As DateTime
        Dim fncall, Direction As String
        Try
            If IsStopRequested = True Then Exit Sub
            If RunMode = CornerMode.Disabled Then Exit Sub
            If CurrentLanguage = Language.Not_Connected Then Exit Sub
            Dim WaitTime As Integer = 500
            Sleep(WaitTime)
            Dim DCcompared As String = BaseDirectory & FileName
            DCAts = DCcompared
            DTline = Now
            ' The retry deadline counts from just after the 500 ms wait.
            LastChance = DTline.AddSeconds(10)
            While True
                Direction = String.Empty
                Try
                    ' Expected layout, one field per line: version, "NALine", "NACTD", server
                    ' host, package id, primary number, alternate input, joiner, prefix, build
                    ' tag, direction, "CDLine".
                    fs = New FileStream(DCAts, FileMode.Open, FileAccess.Read)
                    reader = New StreamReader(fs)
                    RemoteVersion = Trim(reader.ReadLine)
                    If Trim(reader.ReadLine) <> "NALine" Then
                        WriteLog("Invalid header in transfer file", True, False)
                        Exit Sub
                    End If
                    If Trim(reader.ReadLine) <> "NACTD" Then
                        WriteLog("Invalid header in transfer file", True, False)
                        Exit Sub
                    End If
                    ServerHost = Trim(reader.ReadLine)
                    fncall = Trim(reader.ReadLine)
                    PrimaryNumber = Trim(reader.ReadLine)
                    AlternateInput = Trim(reader.ReadLine)
                    ArgumentJoiner = String.Empty
                    ArgumentPrefix = String.Empty
                    ' If reading these two lines throws, the joiner and prefix fall back to the
                    ' primary number and alternate input.
                    Try
                        ArgumentJoiner = Trim(reader.ReadLine)
                        ArgumentPrefix = Trim(reader.ReadLine)
                    Catch
                        ArgumentJoiner = PrimaryNumber
                        ArgumentPrefix = AlternateInput
                    End Try
                    BuildTag = Trim(reader.ReadLine)
                    Direction = Trim(reader.ReadLine)
                    ' Only four direction values are recognised; anything else, including "4",
                    ' gives Unknown.
                    Select Case Direction
                        Case "XMTCALL"
                            ActiveSection = ReportSection.Outbound
                        Case "TakeoverCALL"
                            ActiveSection = ReportSection.Takeover
                        Case "XferConsult"
                            ActiveSection = ReportSection.Consult
                        Case "XferComplete"
                            ActiveSection = ReportSection.Complete
                        Case CStr(4)
                            ActiveSection = ReportSection.Unknown
                        Case Else
                            ActiveSection = ReportSection.Unknown
                    End Select
                    If Trim(reader.ReadLine) <> "CDLine" Then
                        WriteLog("Invalid trailer in transfer file", True, False)
                        Exit Sub
                    End If
                    reader.Close()
                    ' Returns without starting the worker when the version matches the stored one
                    ' or the package id repeats. LastSeenPackage is updated only after both checks
                    ' pass.
                    If RemoteVersion = StoredVersion Then Exit Sub
                    If fncall = LastSeenPackage Then Exit Sub
                    LastSeenPackage = fncall
                    Exit While
                Catch EX As Exception
                    ' Any exception while opening or reading the file triggers an immediate retry
                    ' with no pause, until LastChance passes. After that, it logs and gives up.
                    If Now < LastChance Then Continue While
                    WriteLog("Trap error in Folder Monitor, message=" & EX.Message, True, False)
                    Exit Sub
                Finally
                    ' Runs on every exit path, including Exit Sub and Continue While, so the file
                    ' handle is released before the next attempt.
                    If fs IsNot Nothing Then fs.Close()
                End Try
            End While

            WriteLog("The caller ID=" & AlternateInput.ToString & " , the first number dialed was=" & PrimaryNumber.ToString & " , the second number dialed or outbound call number was=" & Direction & " , the main caller ID was=" & BuildTag, True, False)
            ' An empty primary number leaves DefaultChannel unchanged; RunUpdateCycle later falls
            ' back to it.
            If PrimaryNumber.Length = 0 Then WriteLog("Main CID is empty..will correct", True, False) Else DefaultChannel = PrimaryNumber
            If Not IsSilentMode Then
                If AlternateInput.Length = 0 Then WriteLog("Second CID is empty..will correct", True, False) Else DefaultSource = AlternateInput
            End If
            WorkerThread = Nothing
            ' The update runs on its own thread; this method returns without waiting for it.
            WorkerThread = New Thread(AddressOf RunUpdateCycle)
            WorkerThread.Start()
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " - error: " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the fields filled by LoadUpdateConfig. It resolves names and an image for PrimaryNumber
    ''' from RecordStore, then runs LoadImagesWorker and waits for it. Finally it refreshes the
    ''' session and reports its status.
    ''' </summary>
    Friend Sub RunUpdateCycle()
        Dim previousSection As ReportSection
        Dim startStamp, endStamp As DateTime
        Dim record As ChannelRecord
        Dim phone, savedJoiner, message As String
        Try
            If IsStopRequested = True Then Exit Sub
            GetCurrentTimestamp(startStamp, endStamp)
            DateText = Format(Now, DateFormat2)
            LastCheckStamp = Format(Now, DateFormat)
            ' Kept so a section change caused by the stored record can be logged.
            previousSection = ActiveSection
            ' The literal "Unavailable" skips the lookup and sets fixed "Unknown"/"Caller" names,
            ' Outbound and CurrentImage2.
            If PrimaryNumber = "Unavailable" Then
                CurrentLanguage = Language.Connected
                ArgumentJoiner = "Unknown"
                ArgumentPrefix = "Caller"
                AlternateInput = "Caller"
                ActiveSection = ReportSection.Outbound
                CurrentImage = CurrentImage2
            Else
                CurrentLanguage = Language.Connected
                savedJoiner = ArgumentJoiner
                Dim savedPrefix As String = ArgumentPrefix
                ' An empty number is replaced by DefaultChannel before the lookup. If that is also
                ' empty, the lookup uses an empty string.
                If PrimaryNumber.Length = 0 Then PrimaryNumber = DefaultChannel
                record = RecordStore.FetchRecord(PrimaryNumber)
                If PrimaryNumber.Length = 0 Then PrimaryNumber = DefaultChannel
                ' The fetched record counts as a match only when its Code equals the number;
                ' otherwise the else branch keeps or derives names.
                If record.Code = PrimaryNumber Then
                    AlternateInput = record.FirstName
                    ArgumentPrefix = record.Email2
                    ArgumentJoiner = record.LastName
                    phone = record.Phone
                    ' The stored record's Phone field can override the section read from the file;
                    ' unrecognised values leave it unchanged.
                    Select Case phone
                        Case "XMTCALL"
                            ActiveSection = ReportSection.Outbound
                        Case "TakeoverCALL"
                            ActiveSection = ReportSection.Takeover
                        Case "XferConsult"
                            ActiveSection = ReportSection.Consult
                        Case "XferComplete"
                            ActiveSection = ReportSection.Complete
                    End Select
                    If ActiveSection <> previousSection Then
                        WriteLog("Section changed for this record", True, False)
                    End If
                    If record.Photo2 Is Nothing Then
                        CurrentImage = DefaultImage
                    Else
                        ' A photo with the same height and width as CurrentImage2 is replaced by
                        ' DefaultImage. For example, if both are 100×100, DefaultImage is shown;
                        ' any other size shows the stored photo.
                        If record.Photo2.Height = CurrentImage2.Height And record.Photo2.Width = CurrentImage2.Width Then
                            Try
                                CurrentImage = DefaultImage
                            Catch
                                CurrentImage = ErrorImage
                            End Try
                        Else
                            CurrentImage = record.Photo2
                        End If
                    End If
                    LoadSelectedImage(record.Notes)
                Else
                    ' savedJoiner comes from the transfer file. If it is non-empty, the file's
                    ' joiner and prefix are restored; otherwise the number itself becomes the
                    ' joiner.
                    If savedJoiner.Length > 0 Then
                        message = "No record found for " & PrimaryNumber & ", previous names kept"
                        ArgumentJoiner = savedJoiner
                        ArgumentPrefix = savedPrefix
                    Else
                        message = "No record found for " & PrimaryNumber & ", number used as name"
                        ArgumentJoiner = PrimaryNumber
                        ArgumentPrefix = AlternateInput
                    End If
                    If IsVerbose Then
                        WriteLog(message, True, False)
                    Else
                        WriteLog("No record found", True, False)
                    End If
                    LoadSelectedImage(String.Empty)
                    Try
                        CurrentImage = DefaultImage
                    Catch
                        CurrentImage = ErrorImage
                    End Try
                End If
            End If
            ' Flags are reset before the loader starts, so a stale stop or busy state does not end
            ' the wait below early.
            IsStopRequested = False
            IsBusy = False
            CurrentLanguage = Language.Connected
            ImageLoaderThread = Nothing
            ImageLoaderThread = New Thread(AddressOf LoadImagesWorker)
            ImageLoaderThread.Start()
            ' Waits up to 300000 ms (five minutes) for the loader. It then keeps pumping messages
            ' every 250 ms for as long as IsBusy stays True.
            ImageLoaderThread.Join(300000)
            While IsBusy
                Application.DoEvents()
                Sleep(250)
            End While
            ImageLoaderThread = Nothing
            ' Runs only after the loader has finished or the join has timed out and IsBusy has
            ' cleared.
            ClientSession.Refresh()
            ReportSessionStatus()
            WriteLog("Update cycle completed", True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " - error: " & ex.Message, True, False)
        End Try
    End Sub

#End Region

End Module
