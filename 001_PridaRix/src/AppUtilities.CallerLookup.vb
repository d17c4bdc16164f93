' Screens one incoming call and prepares what is shown and played for it, using the number in
' PrimaryNumber and the name text in AlternateInput. RunLookup first drops repeats within a time
' window and normalises the number. It then looks the number up in RecordStore, with and without a
' leading "1", then by name, then against shorter "(unknown)" prefix keys, and runs screening
' checks that can jump straight to the status switch. The status string it settles on decides how
' the display fields, section, image and saved records are filled. It then loads greeting data
' through LoadSelectedImage, starts ProcessCallThread on a new thread, pumps UI messages until
' that thread ends or 90 seconds pass, and resets the shared module fields to the idle state.
Imports System.Data.SqlClient
Imports System.Threading
Imports Google.Apis.Auth.OAuth2
Imports System.Text.RegularExpressions
Imports Google.Apis.PeopleService.v1
Imports Google.Apis.PeopleService.v1.Data
Imports Google.Apis.PeopleService.v1.PeopleResource
Imports System.Media
Imports System.Net.WebRequestMethods
Imports System.Net.Mail
Imports Chilkat
Imports System.Drawing.Imaging


Partial Module AppUtilities

    Friend IsExtendedDialingEnabled As Boolean
    Friend IsPrefixRetryEnabled As Boolean
    Friend DateFormat As String
    Friend DateFormat2 As String
    Friend SkipPolling As Boolean
    Friend IsBusy As Boolean
    ''' <summary>
    ''' Set to 90 seconds after the call thread starts; the wait loops in RunLookup give up and call
    ''' ProgressForm.hvq once Now passes it.
    ''' </summary>
    Friend TimeoutDeadline As DateTime
    Friend IsProcessing As Boolean
    ''' <summary>
    ''' Length of the repeat-call window; RunLookup adds it to Now to set CacheExpiry.
    ''' </summary>
    Friend ExpirySeconds As Integer
    Friend AlternateInput As String
    Friend PrimaryNumber As String
    Friend DefaultChannel As String
    Friend DefaultSource As String
    Friend IsPending As Boolean
    Friend DateText As String
    Friend LastCheckStamp As String
    Friend SessionStart As DateTime
    Friend SessionEnd As DateTime
    Friend ArgumentPrefix As String
    Friend ArgumentJoiner As String
    Friend IsLimited As Boolean
    Friend ErrorImage As Image
    Friend DefaultImage As Image
    Friend CurrentImage As Image
    Friend IsLimitCheckEnabled As Boolean
    Friend LimitThreshold As Integer
    Friend LimitValueText As String
    Friend CheckAlternateConflict As Boolean
    Friend ValidateAlternateLength As Boolean
    Friend ValidateDigitLength As Boolean
    Friend MarkChangedOnSuccess As Boolean
    Friend PrimaryServer As String
    Friend SecondaryServer As String
    Friend TertiaryServer As String
    Friend FallbackServer As String
    Friend StatusText2 As String
    ''' <summary>
    ''' Cleared at the start of each RunLookup and set only when the daily call count reaches
    ''' LimitThreshold.
    ''' </summary>
    Friend LimitReached As Boolean
    Friend TruncateLongInput As Boolean
    Friend IsCompleted As Boolean
    Friend IsShutdown As Boolean
    Friend CurrentImage2 As Image
    Friend ErrorPrefix As String
    ''' <summary>
    ''' Key of the greeting data currently loaded. LoadSelectedImage compares against it to skip
    ''' reloading, and sets it to a sentinel text when loading fails so the next request always
    ''' reloads.
    ''' </summary>
    Friend LastLoadedKey As String
    ''' <summary>
    ''' Bytes last passed to LoadPackageFile; Nothing after a failed load, which also stops the
    ''' same-key shortcut in LoadSelectedImage.
    ''' </summary>
    Friend LoadedData As Byte()
    Friend IsRetrying As Boolean

    ''' <summary>
    ''' Raw number of the last processed call, as it arrived and before filtering or truncation;
    ''' paired with CacheExpiry to drop repeats.
    ''' </summary>
    Private _lastRequestedNumber As String
    Friend CacheExpiry As DateTime
    ''' <summary>
    ''' When True, ResolveDisplayName keeps the current ArgumentPrefix instead of rebuilding it from
    ''' AlternateInput; RunLookup sets it to False before the daily limit check.
    ''' </summary>
    Private _skipNameResolution As Boolean
    ''' <summary>
    ''' Holds the thread running ProcessCallThread while RunLookup waits on it; set to Nothing again
    ''' once waiting ends.
    ''' </summary>
    Friend ImageLoaderThread As Thread

    ''' <summary>
    ''' The label CallerChecked is reached either by falling through all checks or by GoTo from the
    ''' first check that decides the status, so later checks never run after an earlier one has
    ''' matched.
    ''' </summary>
    Friend Sub RunLookup()

        Try

            ' Once shutdown is flagged no new call is processed; this early exit also skips the
            ' cursor reset at the end.
            If IsShutdown Then Exit Sub

            Dim rawNumber As String = PrimaryNumber

            ' A repeat of the last processed number is dropped until CacheExpiry. Both values are
            ' set further down; the number is kept as it arrived, before normalisation.
            If PrimaryNumber = _lastRequestedNumber AndAlso Now < CacheExpiry Then

                WriteLog("Ignoring this call, already processed.", True, False)
                Exit Sub
            End If

            WriteLog("Processing this call...", True, False)
            IsPending = True


            Try
                ' Strips a fixed name text from the caller name; if nothing is left, the name
                ' becomes ks.cvu. Any exception here, including one from a Nothing name, is
                ' ignored and processing carries on with the name as it stands.
                If AlternateInput.Contains("SOLVALIA WORKSHOP, INC") Then

                    AlternateInput = AlternateInput.Replace("SOLVALIA WORKSHOP, INC", String.Empty).Trim

                    If AlternateInput.Length = 0 Then
                        AlternateInput = ks.cvu
                    End If
                End If

            Catch


            End Try

            ' The number is filtered with KeepOnlyChars using k.bcu unless it already equals
            ' ks.cvu; a number left empty by this becomes ks.cvy.
            If PrimaryNumber <> ks.cvu Then
                PrimaryNumber = KeepOnlyChars(PrimaryNumber, k.bcu)
            End If

            If PrimaryNumber Is Nothing OrElse PrimaryNumber.Length = 0 Then PrimaryNumber = ks.cvy

            Dim originalNumber As String
            ' Keeps the last 11 characters, e.g. "0044123456789" (13 characters) becomes
            ' "44123456789". The repeat check still uses the untruncated raw number.
            If TruncateLongInput Then
                If PrimaryNumber.Length > 11 Then
                    originalNumber = PrimaryNumber
                    PrimaryNumber = Right(PrimaryNumber, 11)

                    WriteLog("(    Caller ID has been shortened from " & originalNumber & " to " & PrimaryNumber, True, False)
                End If

            End If

            DefaultChannel = PrimaryNumber   'save for later comparison

            DefaultSource = AlternateInput  'save for later comparison

            ' The repeat window starts here, before any screening, so a call that is later blocked
            ' is also ignored if it repeats within ExpirySeconds.
            CacheExpiry = Now.AddSeconds(ExpirySeconds)
            _lastRequestedNumber = rawNumber

            Dim sessionStartTime As DateTime
            Dim sessionEndTime As DateTime
            ' The two locals filled here are only published to SessionStart and SessionEnd after
            ' the status switch, just before the call thread starts.
            GetCurrentTimestamp(sessionStartTime, sessionEndTime)

            DateText = Format(Now, DateFormat2)
            LastCheckStamp = Format(Now, DateFormat)
            ' Per-call outputs are cleared so nothing from the previous call leaks into this one's
            ' status or limit result.
            StatusText2 = ""
            LimitReached = False
            Dim callerStatus As String = ""
            Dim globalId As String
            ' A lookup counts as a hit only when the returned record's Code equals the key asked
            ' for; the same test is used for every FetchRecord call below.
            Dim record As ChannelRecord = RecordStore.FetchRecord(PrimaryNumber)


            If record.Code = PrimaryNumber Then
                callerStatus = "Caller is exactly the same as last caller"
            Else

                globalId = ks.cvu

                ' Retries the stored form with the leading "1" toggled: "5551234567" is tried as
                ' "15551234567", and "15551234567" as "5551234567". On a hit the number and
                ' DefaultChannel take the matched form, so later saves use the stored key.
                If IsPrefixRetryEnabled OrElse IsExtendedDialingEnabled Then
                    If PrimaryNumber.Length = 10 Then
                        Dim withPrefix As String = "1" & PrimaryNumber

                        record = RecordStore.FetchRecord(withPrefix)

                        If record.Code = withPrefix Then
                            PrimaryNumber = withPrefix
                            DefaultChannel = withPrefix

                            callerStatus = "Caller is exactly the same as last caller"
                            GoTo CallerChecked

                        End If

                    ElseIf PrimaryNumber.Length = 11 AndAlso PrimaryNumber.StartsWith("1") Then
                        Dim withoutPrefix As String = PrimaryNumber.Remove(0, 1)

                        record = RecordStore.FetchRecord(withoutPrefix)
                        If record.Code = withoutPrefix Then

                            PrimaryNumber = withoutPrefix
                            DefaultChannel = withoutPrefix


                            callerStatus = "Caller is exactly the same as last caller"
                            GoTo CallerChecked

                        End If

                    End If

                End If


                ' With no number match, the record is fetched by name. A LastName of "(unknown)"
                ' ends screening as "no caller ID"; the record fetched here is then used for the
                ' display fields and saves.
                record = RecordStore.FetchRecordStrict(AlternateInput)


                If record.LastName = "(unknown)" Then
                    callerStatus = "no caller ID"
                    GoTo CallerChecked
                Else
                    globalId = PrimaryNumber
                    ' Tries ever shorter prefixes of the number followed by "(unknown)": for
                    ' "5551234567" the keys are "555123456(unknown)", "55512345(unknown)" and so
                    ' on down to "5(unknown)". The first hit wins; if none hit, record holds the
                    ' result of the one-character lookup.
                    For prefixLength As Integer = PrimaryNumber.Length - 1 To 1 Step -1
                        globalId = Left(PrimaryNumber, prefixLength) & "(unknown)"

                        record = RecordStore.FetchRecord(globalId)

                        If record.Code = globalId Then

                            callerStatus = "Global Caller ID created"
                            Exit For
                        End If
                    Next
                End If


                ' From here the checks run in a fixed order and the first that blocks jumps to
                ' CallerChecked with a blocking status. If none block, callerStatus stays empty
                ' and the call is handled as a new caller.
                If callerStatus <> "Global Caller ID created" Then

                    ' A result other than ks.cvu marks the number as already covered; globalId is
                    ' later shown as ArgumentPrefix for this status.
                    globalId = ConfigGuard.FindGlobalId(PrimaryNumber)

                    If globalId <> ks.cvu Then
                        callerStatus = "Blocking existing Global Caller ID created"
                        GoTo CallerChecked
                    End If


                    ' The duplicate check is skipped while IsLimited is set.
                    If Not IsLimited AndAlso NumberRegistry.IsDuplicate(PrimaryNumber, AlternateInput) Then

                        callerStatus = "Blocking existing duplicate corrected call to blacklist"
                        GoTo CallerChecked
                    End If

                    ' Blocks a name that is really the number itself, unless the pair is already
                    ' known. For number "5551234567" and name "1-555-123-4567", the name's digits
                    ' "15551234567" equal "1" plus the number, so the call is blocked.
                    If CheckAlternateConflict AndAlso AlternateInput <> String.Empty AndAlso AlternateInput <> ks.cvu Then

                        If Not NumberRegistry.IsKnownPair(PrimaryNumber, AlternateInput) Then

                            Dim nameDigits As String = KeepOnlyChars(AlternateInput, k.bcu)
                            If PrimaryNumber = nameDigits OrElse "1" & PrimaryNumber = nameDigits OrElse PrimaryNumber = "1" & nameDigits Then
                                WriteLog("(    Blocking existing duplicate corrected call to blacklist", True, False)

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked

                            End If

                        End If

                    End If


                    ' A name that is not blank and not ks.cvy must keep at least one character
                    ' allowed by ks.cwc; a name made only of other characters is blocked.
                    If ValidateAlternateLength Then

                        Dim nameText As String = AlternateInput.Trim

                        If nameText.Length > 0 AndAlso nameText <> ks.cvy Then

                            nameText = KeepOnlyChars(nameText, ks.cwc)
                            If nameText.Length <= 0 Then
                                WriteLog("(    Blocking public/crank/garbage web form submission", True, False)
                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked

                            End If

                        End If

                    End If


                    ' Exempt numbers skip these rules. Allowed digit counts are 7, 10 and 11, and
                    ' certain positions may be neither ks.cvy nor "1". For 10 digits these are
                    ' indexes 0 and 3: "5551234567" is blocked because index 3 is "1".
                    If ValidateDigitLength AndAlso Not IsExemptNumber(PrimaryNumber) Then

                        Dim digits As String = KeepOnlyChars(PrimaryNumber, k.bcu)
                        Dim digitCount As Integer = digits.Length

                        If Not (digitCount = 7 OrElse digitCount = 10 OrElse digitCount = 11) Then

                            WriteLog("(    Blocking existing caller with phone number of " & PrimaryNumber & " (allowed number of digits 7, 10 or 11)", True, False)
                            callerStatus = "Blocking existing duplicate corrected call to blacklist"
                            GoTo CallerChecked

                        ElseIf digitCount = 7 Then

                            If digits.Substring(0, 1) = ks.cvy OrElse digits.Substring(0, 1) = "1" Then


                                WriteLog("(    Blocking existing caller number because 7-digit local number starts with " & digits.Substring(0, 1), True, False)


                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                        ElseIf digitCount = 10 Then

                            If digits.Substring(0, 1) = ks.cvy OrElse digits.Substring(0, 1) = "1" Then

                                WriteLog("(    Blocking existing caller number because 10-digit local number starts with " & digits.Substring(0, 1), True, False)


                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                            If digits.Substring(3, 1) = ks.cvy OrElse digits.Substring(3, 1) = "1" Then


                                WriteLog("(    Blocking existing caller number because 7-digit local number starts with " & digits.Substring(3, 1), True, False)

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                        ElseIf digitCount = 11 Then

                            ' For 11 digits the first must be "1", and indexes 1 and 4 are checked
                            ' like indexes 0 and 3 of a 10-digit number, e.g. "15551234567" is
                            ' blocked by index 4.
                            If digits.Substring(0, 1) <> "1" Then

                                WriteLog("(    Blocking existing caller number because starts with", True, False)

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                            If digits.Substring(1, 1) = ks.cvy OrElse digits.Substring(1, 1) = "1" Then

                                WriteLog("(    Blocking existing caller number 11-digit second digit starts with " & digits.Substring(1, 1), True, False)

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                            If digits.Substring(4, 1) = ks.cvy OrElse digits.Substring(4, 1) = "1" Then

                                WriteLog("(    Blocking existing caller number because area code third digit starts with " & digits.Substring(4, 1), True, False)

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                                GoTo CallerChecked
                            End If

                        End If

                    End If

                    ' The name-resolution flag and the last lookup URL are reset here, so they are
                    ' only cleared for calls that pass every earlier check.
                    _skipNameResolution = False

                    LookupHelper.LastRequestUrl = String.Empty


                    LimitValueText = String.Empty
                    ' The daily limit applies only when enabled, to non-exempt numbers whose pair
                    ' is not already known. While IsLimited is set it only logs and does not
                    ' count. Otherwise, with LimitThreshold 3, a number whose count is already 3
                    ' is blocked; this check does not jump, so the status falls through as it is.
                    If IsLimitCheckEnabled AndAlso Not IsExemptNumber(PrimaryNumber) AndAlso Not NumberRegistry.IsKnownPair(PrimaryNumber, AlternateInput) Then
                        If IsLimited Then
                            WriteLog("(    WARNING: Max calls per day (using possible duplicate number)", True, False)
                            WriteLog("(    Ignoring possible duplicate number to get calls matching and count", True, False)
                        Else
                            Dim callsToday As Integer = LookupHelper.LookupInt(PrimaryNumber)
                            LimitValueText = callsToday.ToString

                            If callsToday >= LimitThreshold Then
                                WriteLog("(    Max calls per day reached", True, False)
                                LimitReached = True

                                callerStatus = "Blocking existing duplicate corrected call to blacklist"
                            End If
                        End If
                    End If

                End If

            End If

CallerChecked:
            WriteLog("(    Caller Status: " & callerStatus, True, False)

            ' Each status string acts as a case label, so any change to a status text must be made
            ' both where it is assigned and here.
            Select Case callerStatus
                ' Existing record: blank fields are filled from the incoming name, the caption
                ' when FirstName is ks.cvu and the description, proper-cased, when Email2 is
                ' ks.cvu. The in-memory Email2 is updated too, so ArgumentPrefix below shows the
                ' new value.
                Case "Caller is exactly the same as last caller" 'valid caller
                    If AlternateInput <> ks.cvu Then
                        If record.FirstName = ks.cvu Then
                            RecordStore.UpdateCaption(PrimaryNumber, AlternateInput)
                        End If
                        If record.Email2 = ks.cvu Then
                            record.Email2 = ToProperCaseIfUpper(AlternateInput)
                            RecordStore.UpdateDescription(PrimaryNumber, record.Email2)
                        End If
                    End If

                    If record.LastName = "(unknown)" Then
                        ArgumentJoiner = FormatPhoneNumber2(PrimaryNumber)
                    Else
                        ArgumentJoiner = record.LastName
                    End If

                    ArgumentPrefix = record.Email2

                    ' record.Phone picks the section; a value matching none of the cases leaves
                    ' ActiveSection as it was before this call.
                    Select Case record.Phone
                        Case tk.cfs
                            ActiveSection = ReportSection.Primary
                        Case tk.cfr
                            ActiveSection = ReportSection.Secondary
                        Case tk.cft
                            ActiveSection = ReportSection.Tertiary
                            WriteLog("(    " & callerStatus.ToLower.Replace(tk.cfu, ks.cvo), True, False)
                        Case tk.cfp
                            ActiveSection = ReportSection.Fallback
                    End Select

                    ResultDetail = record.Detail

                    ' The stored photo is used unless it is missing or has the same height and
                    ' width as CurrentImage2, in which case DefaultImage is shown instead.
                    If record.Photo2 Is Nothing Then
                        CurrentImage = DefaultImage
                    ElseIf record.Photo2.Height = CurrentImage2.Height And record.Photo2.Width = CurrentImage2.Width Then
                        CurrentImage = DefaultImage
                    Else
                        CurrentImage = record.Photo2
                    End If

                    ' HasChanges is only ever turned on here, never cleared, so an inactive record
                    ' does not undo an earlier change.
                    HasChanges = record.IsActive Or HasChanges

                ' Name-only and prefix matches show the formatted number. "no caller ID" takes the
                ' record's description, or the proper-cased name when that is "(unknown)"; a
                ' prefix match builds the name through ResolveDisplayName.
                Case "no caller ID", "Global Caller ID created"

                    ArgumentJoiner = FormatPhoneNumber2(PrimaryNumber)

                    If callerStatus = "no caller ID" Then
                        ArgumentPrefix = record.Email2
                        If ArgumentPrefix = "(unknown)" Then
                            ArgumentPrefix = ToProperCaseIfUpper(AlternateInput)
                        End If
                    Else
                        ResolveDisplayName()
                    End If


                    Select Case record.Phone
                        Case tk.cfs
                            ActiveSection = ReportSection.Primary
                        Case tk.cfr
                            ActiveSection = ReportSection.Secondary
                        Case tk.cft
                            ActiveSection = ReportSection.Tertiary
                            WriteLog("(    " & callerStatus.ToLower.Replace(tk.cfu, ks.cvo), True, False)
                        Case tk.cfp
                            ActiveSection = ReportSection.Fallback
                    End Select

                    ResultDetail = record.Detail

                    If record.Photo2 Is Nothing Then
                        CurrentImage = DefaultImage
                    ElseIf record.Photo2.Height = CurrentImage2.Height And record.Photo2.Width = CurrentImage2.Width Then
                        CurrentImage = DefaultImage
                    Else
                        CurrentImage = record.Photo2
                    End If

                    HasChanges = record.IsActive Or HasChanges

                    ' The call is saved under PrimaryNumber and the matched record's fields are
                    ' copied to that number; the key read for the matched record's Code is stored
                    ' under PrimaryNumber as well.
                    RecordStore.SaveRecord(PrimaryNumber, AlternateInput, ArgumentJoiner, ArgumentPrefix, String.Empty, Nothing, False, String.Empty, False, String.Empty, String.Empty, String.Empty, String.Empty, True)

                    RecordStore.UpsertRecord(PrimaryNumber, ArgumentPrefix, ArgumentJoiner, record.Phone, record.Photo2, record.IsActive, record.Notes, record.IsFavorite, record.Detail, record.MiddleName, record.Company, record.Comment)
                    KeyStorage.SaveKey(PrimaryNumber, KeyStorage.ReadKeyFromSource(record.Code))


                ' Blocked by an existing global id: the call goes to the Secondary section with
                ' screening type tk.cfr, and globalId is shown as the name.
                Case "Blocking existing Global Caller ID created"
                    Dim screeningType As String = tk.cfr 'call screening type, already filtered, anonymous, silent, etc.
                    ActiveSection = ReportSection.Secondary
                    ResultDetail = String.Empty
                    ArgumentJoiner = FormatPhoneNumber2(PrimaryNumber)
                    ArgumentPrefix = globalId
                    WriteLog("(    Caller is unknown, no reason to further process call", True, False)
                    RecordStore.SaveRecord(PrimaryNumber, AlternateInput, ArgumentJoiner, ArgumentPrefix, screeningType, Nothing, False, String.Empty, False, String.Empty, String.Empty, String.Empty, String.Empty, True)


                    ' If assigning DefaultImage throws, ErrorImage is shown instead; the same
                    ' fallback is used in the two cases below.
                    Try
                        CurrentImage = DefaultImage
                    Catch

                        CurrentImage = ErrorImage
                    End Try


                ' Every check that blocked a call lands here: the Tertiary section with screening
                ' type tk.cft, and a name built by ResolveDisplayName.
                Case "Blocking existing duplicate corrected call to blacklist"
                    WriteLog("(    Creating Global Caller ID", True, False)
                    Dim blockedType As String = tk.cft 'call screening type, already filtered, anonymous, silent, etc.
                    ActiveSection = ReportSection.Tertiary
                    ResultDetail = String.Empty
                    ArgumentJoiner = FormatPhoneNumber2(PrimaryNumber)
                    ResolveDisplayName()
                    RecordStore.SaveRecord(PrimaryNumber, AlternateInput, ArgumentJoiner, ArgumentPrefix, blockedType, Nothing, False, String.Empty, False, String.Empty, String.Empty, String.Empty, String.Empty, True)

                    Try
                        CurrentImage = DefaultImage
                    Catch

                        CurrentImage = ErrorImage
                    End Try

                ' No record matched and no check blocked: a new caller is saved with type tk.cfr
                ' and shown in the Secondary section.
                Case ""
                    Dim newCallerType As String = tk.cfr 'call screening type, already filtered, anonymous, silent, etc.
                    ActiveSection = ReportSection.Secondary
                    ResultDetail = String.Empty
                    ArgumentJoiner = FormatPhoneNumber2(PrimaryNumber)
                    ResolveDisplayName()
                    RecordStore.SaveRecord(PrimaryNumber, AlternateInput, ArgumentJoiner, ArgumentPrefix, newCallerType, Nothing, False, String.Empty, False, String.Empty, String.Empty, String.Empty, String.Empty, True)

                    Try
                        CurrentImage = DefaultImage
                    Catch

                        CurrentImage = ErrorImage
                    End Try

            End Select

            ' When enabled, any call shown in the Secondary section, whether new or blocked by a
            ' global id, also sets HasChanges.
            If MarkChangedOnSuccess Then
                If ActiveSection = ReportSection.Secondary Then
                    HasChanges = True
                End If
            End If

            ' These shared values are all assigned before the thread starts, so anything
            ' ProcessCallThread reads from them belongs to this call.
            SessionStart = sessionStartTime
            SessionEnd = sessionEndTime
            IsCompleted = False
            IsRetrying = False
            ' record.Notes is tried first as a greeting key; if it is blank or not found, the
            ' section's default greeting is loaded.
            LoadSelectedImage(record.Notes)
            IsBusy = False
            SkipPolling = False
            IsProcessing = True
            CurrentLanguage = Language.Standard

            Application.DoEvents()

            ImageLoaderThread = Nothing
            ' Any earlier reference is dropped before a new thread is created for this call.
            ImageLoaderThread = New Thread(AddressOf ProcessCallThread)
            ImageLoaderThread.Start()

            TimeoutDeadline = Now.AddSeconds(90)
            Thread.Sleep(100)
            Application.DoEvents()

            Const stopWaiting As Boolean = False

            ' Both loops end only through Exit Do, either when the thread has finished or when the
            ' 90-second deadline passes. The single-processor loop pumps messages without
            ' sleeping; the other loop sleeps 300 ms between polls unless SkipPolling is set, and
            ' swallows any exception.
            If Environment.ProcessorCount = 1 Then

                Do While stopWaiting = False
                    If ImageLoaderThread.IsAlive Then

                        If Now > TimeoutDeadline Then
                            WriteLog("(    Force frmPb.htu due to timeout", True, False)
                            AutomationFactory.ProgressForm.hvq()
                            Exit Do
                        Else
                            Application.DoEvents()
                        End If
                    Else

                        Exit Do

                    End If
                Loop
            Else
                Try
                    Do While stopWaiting = False
                        If ImageLoaderThread.IsAlive Then

                            If Now > TimeoutDeadline Then

                                ' On timeout the log entry is written only when StatusForm is
                                ' missing or its hwf value is True; otherwise the wait cursor is
                                ' shown. ProgressForm.hvq is called in both cases.
                                If AutomationFactory.StatusForm Is Nothing OrElse AutomationFactory.StatusForm.hwf Then
                                    WriteLog("(    Force frmPb.htu due to timeout", True, False)
                                Else
                                    Cursor.Current = Cursors.WaitCursor
                                End If
                                AutomationFactory.ProgressForm.hvq()
                                Exit Do
                            Else
                                Application.DoEvents()
                                If SkipPolling Then
                                Else
                                    Thread.Sleep(300)
                                End If
                            End If

                        Else

                            Exit Do

                        End If

                    Loop
                Catch

                End Try
            End If

            ImageLoaderThread = Nothing

            ClientSession.RefreshView()

            ' Idle shares the Fallback branch in LoadSelectedImage, so the empty key here reloads
            ' the FallbackServer greeting unless it is already loaded.
            ActiveSection = ReportSection.Idle
            IsProcessing = False
            LoadSelectedImage(String.Empty)
            IsPending = False

            WriteLog("Finished processing this call", True, False)


            AutomationFactory.ProgressForm.hvq()


        Catch ex As Exception

            ' Errors are logged with ErrorPrefix and the name of the failing method, and the call
            ' ends without the reset steps above.
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " error: " & ex.Message, True, False)

        End Try

        ' Runs after normal completion and after a caught error, but not after the early Exit Sub
        ' returns.
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Exempt numbers skip the digit-count rules and the daily limit in RunLookup. Comparison is
    ''' case-insensitive against ks.cvu, and also matches ks.cvy and the all-zero or all-nine
    ''' numbers of 10, 7 and 2 digits.
    ''' </summary>
    Friend Function IsExemptNumber(number As String) As Boolean
        Dim isExempt As Boolean
        number = number.ToUpper

        If number = ks.cvu.ToUpper OrElse
            number = ks.cvy OrElse
            number = "0000000000" OrElse
            number = "9999999999" OrElse
            number = "0000000" OrElse
            number = "9999999" OrElse
            number = "00" OrElse
            number = "99" Then

            isExempt = True
            Return isExempt
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns True only when the user confirms both prompts and the matching records are changed.
    ''' An empty prefix, a prefix already matched by a stored pattern, a refusal or an exception all
    ''' return False.
    ''' </summary>
    Friend Function ConfirmAndRegister(prefix As String) As Boolean
        Dim result As Boolean = False

        Try
            If prefix.Length = 0 Then Exit Try

            For index As Integer = 0 To NumberRegistry.Patterns.Length - 1
                If NumberRegistry.Patterns(index) IsNot Nothing Then
                    ' Uses VB Like, so stored patterns may hold wildcards: a pattern "800*"
                    ' matches the prefix "800555", and in that case no prompt is shown. Both sides
                    ' are uppercased, so letters match regardless of case.
                    If prefix.ToUpper Like NumberRegistry.Patterns(index).ToUpper Then
                        Exit Try
                    End If
                End If
            Next

            If MsgBox("Warning, you are adding a 0 or >3 digit prefix that will match all numbers starting with " & prefix & ". If this is intentional click 'Yes' to add to the valid prefix list.   " _
                    & vbCrLf & vbCrLf & "Click 'No' if not 100% sure (e.g. allow the call and add a specific new caller/valid number to Valid Caller List ID for exactly " & prefix & ").", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Add Prefix to  List") = MsgBoxResult.Yes Then
                ' The pattern is stored and saved as soon as the first prompt is accepted,
                ' whatever happens with the second prompt.
                NumberRegistry.AddPattern("global", prefix)
                NumberRegistry.SavePatterns()

                Dim matchCount As Integer = RecordStore.CountRows(prefix)
                ' The second prompt appears only when more than one stored row matches the prefix.
                If matchCount > 1 Then
                    If MsgBox("Also change blacklist records starting with " & NumberToText(matchCount, True) & vbCrLf & vbCrLf & " to type " & ks.cvu & " (permanent whitelist) for the prefix " & prefix & "?               " & vbCrLf & vbCrLf & "(Commonly used for toll-free numbers with valid prefix 800,855,866,877,888. Otherwise click No.)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Change Blacklist to Whitelist") = MsgBoxResult.Yes Then

                        RecordStore.RunStatement(prefix)
                        result = True

                    End If
                End If
            End If
        Catch

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Unless _skipNameResolution is set, ArgumentPrefix is rebuilt from the incoming name. If the
    ''' result is ks.cvu, a consumer-name lookup on the number's filtered digits is tried, and only
    ''' a result other than ks.cvu is logged.
    ''' </summary>
    Private Sub ResolveDisplayName()
        If _skipNameResolution = False Then
            ArgumentPrefix = ToProperCaseIfUpper(AlternateInput)
        End If


        If ArgumentPrefix = ks.cvu Then

            ArgumentPrefix = LookupConsumerName(KeepOnlyChars(PrimaryNumber, k.bcu))

            If ArgumentPrefix <> ks.cvu Then
                WriteLog("(    Using consumer name of " & ArgumentPrefix, True, False)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Only all-uppercase text is changed: "JOHN SMITH" becomes "John Smith", while "John SMITH"
    ''' and empty text come back unchanged.
    ''' </summary>
    Friend Function ToProperCaseIfUpper(text As String) As String

        If text.Length > 0 AndAlso text = text.ToUpper Then

            Return StrConv(text, vbProperCase)
        Else
            Return text
        End If


    End Function

    ''' <summary>
    ''' Loads greeting data, trying the given key first and then the default for ActiveSection. Each
    ''' successful path records LastLoadedKey, and a request for the key already loaded returns
    ''' without reloading.
    ''' </summary>
    Friend Sub LoadSelectedImage(key As String)

        Try

            ' A key that is already loaded returns at once only if its data is still held;
            ' otherwise a key found in ComboHelper is loaded, and an unknown key falls through to
            ' the section default.
            If key.Trim.Length > 0 Then

                If key = LastLoadedKey AndAlso
                    Not LoadedData Is Nothing Then

                    Exit Sub

                End If

                If ComboHelper.HasItem(key) Then

                    LoadedData = ComboHelper.GetItemData(key)
                    If LoadedData IsNot Nothing Then
                        LoadPackageFile(LoadedData)
                        LastLoadedKey = key
                        WriteLog("(    Loading greeting prompt: " & key, True, False)
                        Exit Sub
                    End If

                End If
            End If


            ' Each section maps to one server field, and Fallback and Idle share FallbackServer.
            ' When the section's greeting is already the last loaded one, nothing is reloaded,
            ' even if the given key was not found.
            Select Case ActiveSection

                Case ReportSection.Primary
                    If LastLoadedKey = PrimaryServer Then
                        Exit Sub
                    Else
                        LoadedData = ComboHelper.GetItemData(PrimaryServer)
                        If LoadedData IsNot Nothing Then
                            LoadPackageFile(LoadedData)
                            LastLoadedKey = PrimaryServer
                            WriteLog("(    Loading greeting prompt: " & PrimaryServer & tk.cfv, True, False)
                            Exit Sub
                        End If
                    End If

                Case ReportSection.Secondary
                    If LastLoadedKey = SecondaryServer Then
                        Exit Sub
                    Else
                        LoadedData = ComboHelper.GetItemData(SecondaryServer)
                        If LoadedData IsNot Nothing Then
                            LoadPackageFile(LoadedData)
                            LastLoadedKey = SecondaryServer
                            WriteLog("(    Loading greeting prompt: " & SecondaryServer & tk.cfv, True, False)
                            Exit Sub
                        End If
                    End If

                Case ReportSection.Tertiary
                    If LastLoadedKey = TertiaryServer Then
                        Exit Sub
                    Else
                        LoadedData = ComboHelper.GetItemData(TertiaryServer)
                        If LoadedData IsNot Nothing Then
                            LoadPackageFile(LoadedData)
                            LastLoadedKey = TertiaryServer
                            WriteLog("(    Loading greeting prompt: " & TertiaryServer & tk.cfv, True, False)
                            Exit Sub
                        End If
                    End If

                Case ReportSection.Fallback, ReportSection.Idle
                    If LastLoadedKey = FallbackServer Then
                        Exit Sub
                    Else
                        LoadedData = ComboHelper.GetItemData(FallbackServer)
                        If LoadedData IsNot Nothing Then
                            LoadPackageFile(LoadedData)
                            LastLoadedKey = FallbackServer
                            WriteLog("(    Loading greeting prompt: " & FallbackServer & tk.cfv, True, False)
                            Exit Sub
                        End If
                    End If

            End Select

        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " error: " & ex.Message, True, False)
        End Try

        ' Reached when no data could be loaded, when the section matches no case, or after an
        ' exception. Clearing LoadedData and setting a sentinel key makes the next request reload
        ' instead of taking the same-key shortcut.
        LoadedData = Nothing

        LastLoadedKey = "(something's gone wrong with selecting greeting)"
        If key.Trim.Length > 0 Then
            WriteLog("(    Error: Greeting " & key & " not set", True, False)
        End If

    End Sub

End Module
