Partial Module AppUtilities

    Friend _isRunning As Boolean
    Friend _isPaused As Boolean
    Friend _stopRequested As Boolean
    Friend IsStopRequested As Boolean
    Friend _inputFile As String
    Friend _timesCaptured As Boolean
    Friend _startTime As Date
    Friend _endTime As Date
    Friend _isVerbose As Boolean
    Friend DefaultSender As String
    Friend BuildTag As String
    Friend _primaryTemplate0 As String
    Friend _primaryTemplate1 As String
    Friend _primaryTemplate2 As String
    Friend _primaryTemplate3 As String
    Friend _secondaryTemplate0 As String
    Friend _secondaryTemplate1 As String
    Friend _secondaryTemplate2 As String
    Friend _secondaryTemplate3 As String
    Friend _isEnabled As Boolean
    Friend _requiresValue As Boolean
    Friend MobilePrefixes As String

    Friend Function FormatTemplate(template As String, number As String, alternateInput As String, argumentJoiner As String, argumentPrefix As String, startTime As Date, endTime As Date, statusText As String) As String
        Dim padded As String
        Dim token As String
        Dim position As Short
        Try
            If template.Length = 0 Then
                Return template
            End If
            If template.IndexOf(StringDecoder.Decode(-98410519)) > -1 Then
                template = ReplaceAllTokens(template)
                template = template.Replace(StringDecoder.Decode(-98424565), number)
                padded = number.PadLeft(11)
                For position = 1 To 11
                    token = StringDecoder.Decode(-98424530) & position.ToString().Trim().PadLeft(2, "0"c) & StringDecoder.Decode(-98410519)
                    If Mid(padded, position, 1) = StringDecoder.Decode(-98504956) Then
                        template = template.Replace(token, String.Empty)
                    Else
                        template = template.Replace(token, Mid(padded, position, 1))
                    End If
                Next
                padded = number
                If number.Length = 11 Then
                    padded = padded.Remove(0, 1)
                End If
                padded = padded.PadLeft(10)
                template = template.Replace(StringDecoder.Decode(-98424361), Left(padded, 3) & StringDecoder.Decode(-98502160) & Mid(padded, 4, 3) & StringDecoder.Decode(-98502160) & Mid(padded, 7, 4))
                template = template.Replace(StringDecoder.Decode(-98424376), argumentPrefix)
                template = template.Replace(StringDecoder.Decode(-98424347), argumentJoiner)
                template = template.Replace(StringDecoder.Decode(-98424420), alternateInput)
                template = template.Replace(StringDecoder.Decode(-98424437), number.Trim())
                Dim currentTime As Date = Now
                template = template.Replace(StringDecoder.Decode(-98424404), Format(currentTime, StringDecoder.Decode(-98522970)))
                template = template.Replace(StringDecoder.Decode(-98424751), Format(currentTime, StringDecoder.Decode(-98521259)))
                template = template.Replace(StringDecoder.Decode(-98424762), Format(currentTime, StringDecoder.Decode(-98521273)))
                template = template.Replace(StringDecoder.Decode(-98424714), Format(currentTime, StringDecoder.Decode(-98521272)))
                template = template.Replace(StringDecoder.Decode(-98424730), Format(currentTime, StringDecoder.Decode(-98522992)))
                template = template.Replace(StringDecoder.Decode(-98424725), Format(currentTime, StringDecoder.Decode(-98523007)))
                template = template.Replace(StringDecoder.Decode(-98424808), Format(currentTime, StringDecoder.Decode(-98522956)))
                template = template.Replace(StringDecoder.Decode(-98424818), Format(currentTime, StringDecoder.Decode(-98522947)))
                template = template.Replace(StringDecoder.Decode(-98424782), Format(currentTime, StringDecoder.Decode(-98522992)))
                template = template.Replace(StringDecoder.Decode(-98424785), Format(currentTime, StringDecoder.Decode(-98523007)))
                template = template.Replace(StringDecoder.Decode(-98424636), Format(currentTime, StringDecoder.Decode(-98522956)))
                template = template.Replace(StringDecoder.Decode(-98424590), Format(currentTime, StringDecoder.Decode(-98522947)))
                template = template.Replace(StringDecoder.Decode(-98424594), Format(currentTime, StringDecoder.Decode(-98522970)))
                template = template.Replace(StringDecoder.Decode(-98424677), Format(currentTime, StringDecoder.Decode(-98521259)))
                template = template.Replace(StringDecoder.Decode(-98424644), Format(currentTime, StringDecoder.Decode(-98521250)))
                template = template.Replace(StringDecoder.Decode(-98424662), Format(currentTime, StringDecoder.Decode(-98521273)))
                template = template.Replace(StringDecoder.Decode(-98422974), Format(currentTime, StringDecoder.Decode(-98521272)))
                template = template.Replace(StringDecoder.Decode(-98422918), Format(currentTime, StringDecoder.Decode(-98521231)))
                template = template.Replace(StringDecoder.Decode(-98423024), Format(startTime, StringDecoder.Decode(-98522992)))
                template = template.Replace(StringDecoder.Decode(-98423038), Format(startTime, StringDecoder.Decode(-98523007)))
                template = template.Replace(StringDecoder.Decode(-98422980), Format(startTime, StringDecoder.Decode(-98522956)))
                template = template.Replace(StringDecoder.Decode(-98422993), Format(startTime, StringDecoder.Decode(-98522947)))
                template = template.Replace(StringDecoder.Decode(-98422824), Format(endTime, StringDecoder.Decode(-98522970)))
                template = template.Replace(StringDecoder.Decode(-98422838), Format(endTime, StringDecoder.Decode(-98521259)))
                template = template.Replace(StringDecoder.Decode(-98422816), Format(endTime, StringDecoder.Decode(-98521250)))
                template = template.Replace(StringDecoder.Decode(-98422893), Format(endTime, StringDecoder.Decode(-98521273)))
                template = template.Replace(StringDecoder.Decode(-98422904), Format(endTime, StringDecoder.Decode(-98521272)))
                template = template.Replace(StringDecoder.Decode(-98422875), Format(endTime, StringDecoder.Decode(-98521231)))
                Try
                    If number.Length = 11 Then
                        number = number.Remove(0, 1)
                    End If
                    If number.Length = 10 Then
                        template = template.Replace(StringDecoder.Decode(-98528303), Left(number, 3))
                        template = template.Replace(StringDecoder.Decode(-98423216), Mid(number, 4, 3))
                        template = template.Replace(StringDecoder.Decode(-98423225), Mid(number, 7, 4))
                    ElseIf number.Length = 7 Then
                        template = template.Replace(StringDecoder.Decode(-98528303), Left(MobilePrefixes, 3))
                        template = template.Replace(StringDecoder.Decode(-98423216), Mid(number, 4, 3))
                        template = template.Replace(StringDecoder.Decode(-98423225), Mid(number, 7, 4))
                    Else
                        template = template.Replace(StringDecoder.Decode(-98528303), StringDecoder.Decode(-98423178))
                        template = template.Replace(StringDecoder.Decode(-98423216), StringDecoder.Decode(-98423178))
                        template = template.Replace(StringDecoder.Decode(-98423225), StringDecoder.Decode(-98423176))
                    End If
                Catch
                    template = template.Replace(StringDecoder.Decode(-98528303), StringDecoder.Decode(-98423178))
                    template = template.Replace(StringDecoder.Decode(-98423216), StringDecoder.Decode(-98423178))
                    template = template.Replace(StringDecoder.Decode(-98423225), StringDecoder.Decode(-98423176))
                End Try
                Select Case ActiveSection
                    Case ReportSection.Normal
                        template = template.Replace(StringDecoder.Decode(-98423197), StringDecoder.Decode(-98523880))
                    Case ReportSection.Unknown
                        template = template.Replace(StringDecoder.Decode(-98423197), StringDecoder.Decode(-98538964))
                    Case ReportSection.Blocked
                        template = template.Replace(StringDecoder.Decode(-98423197), StringDecoder.Decode(-98504271))
                End Select
                If CurrentLanguage = Language.Alternate Then
                    template = template.Replace(StringDecoder.Decode(-98423265), BuildTag)
                Else
                    template = template.Replace(StringDecoder.Decode(-98423265), DefaultSender)
                End If
                template = template.Replace(StringDecoder.Decode(-98423235), statusText)
            End If
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        Return template
    End Function

    Private Function ReplaceAllTokens(text As String) As String
        Dim result As String = text
        Try
            result = ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(
                ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(
                ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(
                ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(
                ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(ReplaceIgnoreCase(
                ReplaceIgnoreCase(text,
                StringDecoder.Decode(-98424376)),
                StringDecoder.Decode(-98424347)),
                StringDecoder.Decode(-98424420)),
                StringDecoder.Decode(-98424437)),
                StringDecoder.Decode(-98424361)),
                StringDecoder.Decode(-98424565)),
                StringDecoder.Decode(-98528303)),
                StringDecoder.Decode(-98423216)),
                StringDecoder.Decode(-98423225)),
                StringDecoder.Decode(-98423081)),
                StringDecoder.Decode(-98423077)),
                StringDecoder.Decode(-98423089)),
                StringDecoder.Decode(-98423053)),
                StringDecoder.Decode(-98423065)),
                StringDecoder.Decode(-98423061)),
                StringDecoder.Decode(-98423137)),
                StringDecoder.Decode(-98423165)),
                StringDecoder.Decode(-98423113)),
                StringDecoder.Decode(-98423109)),
                StringDecoder.Decode(-98423121)),
                StringDecoder.Decode(-98423024)),
                StringDecoder.Decode(-98423038)),
                StringDecoder.Decode(-98422980)),
                StringDecoder.Decode(-98422993)),
                StringDecoder.Decode(-98422824)),
                StringDecoder.Decode(-98422838)),
                StringDecoder.Decode(-98422816)),
                StringDecoder.Decode(-98422893)),
                StringDecoder.Decode(-98422904)),
                StringDecoder.Decode(-98422875)),
                StringDecoder.Decode(-98423197)),
                StringDecoder.Decode(-98424782)),
                StringDecoder.Decode(-98424785)),
                StringDecoder.Decode(-98424636)),
                StringDecoder.Decode(-98424590)),
                StringDecoder.Decode(-98424594)),
                StringDecoder.Decode(-98424677)),
                StringDecoder.Decode(-98424644)),
                StringDecoder.Decode(-98424662)),
                StringDecoder.Decode(-98422974)),
                StringDecoder.Decode(-98422918)),
                StringDecoder.Decode(-98423235)),
                StringDecoder.Decode(-98423265)),
                StringDecoder.Decode(-98424730)),
                StringDecoder.Decode(-98424725)),
                StringDecoder.Decode(-98424808)),
                StringDecoder.Decode(-98424818)),
                StringDecoder.Decode(-98424404)),
                StringDecoder.Decode(-98424751)),
                StringDecoder.Decode(-98424762)),
                StringDecoder.Decode(-98424714))
        Catch ex As Exception
            result = text
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        Return result
    End Function

    Private Function ReplaceIgnoreCase(text As String, token As String) As String
        Dim startIndex As Short
        Dim upperText As String
        Dim result As String = String.Empty
        Try
            upperText = UCase(text)
            startIndex = 0
            Do
                Dim found As Short = CShort(upperText.IndexOf(token, startIndex))
                If found = -1 Then
                    result = text
                    Exit Do
                End If
                startIndex = CShort(found + 1)
                result = String.Empty
                If found > 0 Then
                    result = Left(text, found)
                End If
                result &= token
                Dim remaining As Short = CShort(CShort(upperText.Length) - (found + token.Length))
                If remaining > 0 Then
                    result &= Right(text, remaining)
                End If
                text = result
            Loop
        Catch ex As Exception
            result = text
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        Return result
    End Function

    Friend Sub ProcessTemplates()
        Dim number As String
        Try
            If IsStopRequested AndAlso (GetBooleanSetting(SettingKey.LaunchProgram) And _isEnabled) Then
                WriteLog(StringDecoder.Decode(-98423469), True, False)
                Do While _stopRequested
                    Application.DoEvents()
                    Threading.Thread.Sleep(110)
                Loop
                Do While _isPaused
                    Application.DoEvents()
                    Threading.Thread.Sleep(110)
                Loop
                If _isVerbose Then
                    WriteLog(StringDecoder.Decode(-98423526), True, False)
                    Exit Try
                End If
                WriteLog(StringDecoder.Decode(-98423334), True, False)
            End If
            number = KeepOnlyChars(_inputFile, StringDecoder.Decode(-98520705))
            Dim message As String = StringDecoder.Decode(-98423424) & number & StringDecoder.Decode(-98423383)
            If _requiresValue AndAlso (number.Length = 0 Or number = StringDecoder.Decode(-98533010)) Then
                WriteLog(StringDecoder.Decode(-98423611) & _inputFile & StringDecoder.Decode(-98507082), True, False)
                Exit Try
            End If
            If number.Length = 7 Then
                If MobilePrefixes Is Nothing Then
                    WriteLog(message, True, False)
                ElseIf MobilePrefixes.Length > 2 Then
                    number = Left(MobilePrefixes, 3) & number
                Else
                    WriteLog(message, True, False)
                End If
            End If
            If Not _timesCaptured Then
                _startTime = Now
                _endTime = Now
            End If
            Select Case ActiveSection
                Case ReportSection.Normal
                    Dim program As String = _primaryTemplate0
                    Dim arguments As String = _secondaryTemplate0
                    If program.Length > 0 Then
                        program = FormatTemplate(program, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        If arguments.Length > 0 Then
                            arguments = FormatTemplate(arguments, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        End If
                        LaunchProcess(program, arguments)
                    End If
                Case ReportSection.Unknown
                    Dim program As String = _primaryTemplate1
                    Dim arguments As String = _secondaryTemplate1
                    If program.Length > 0 Then
                        program = FormatTemplate(program, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        If arguments.Length > 0 Then
                            arguments = FormatTemplate(arguments, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        End If
                        LaunchProcess(program, arguments)
                    End If
                Case ReportSection.Blocked
                    Dim program As String = _primaryTemplate2
                    Dim arguments As String = _secondaryTemplate2
                    If program.Length > 0 Then
                        program = FormatTemplate(program, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        If arguments.Length > 0 Then
                            arguments = FormatTemplate(arguments, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        End If
                        LaunchProcess(program, arguments)
                    End If
                Case ReportSection.Private
                    Dim program As String = _primaryTemplate3
                    Dim arguments As String = _secondaryTemplate3
                    If program.Length > 0 Then
                        program = FormatTemplate(program, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        If arguments.Length > 0 Then
                            arguments = FormatTemplate(arguments, number, AlternateInput, ArgumentJoiner, ArgumentPrefix, _startTime, _endTime, StatusText2)
                        End If
                        LaunchProcess(program, arguments)
                    End If
            End Select
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
        _isRunning = False
        WriteLog(StringDecoder.Decode(-98423649), True, False)
    End Sub

    Friend Sub ReadOrWriteCachedSlot(mode As String, slot As Integer, ByRef first As String, ByRef second As String, ByRef third As String, ByRef fourth As String, ByRef fifth As String, ByRef sixth As String)
        Static _cachedFirst(3) As String
        Static _cachedSecond(3) As String
        Static _cachedThird(3) As String
        Static _cachedFourth(3) As String
        Static _cachedFifth(3) As String
        Static _cachedSixth(3) As String
        If mode = StringDecoder.Decode(-98536292) Then
            _cachedFirst(slot) = first
            _cachedSecond(slot) = second
            _cachedFourth(slot) = third
            _cachedThird(slot) = fourth
            _cachedFifth(slot) = fifth
            _cachedSixth(slot) = sixth
            Return
        End If
        first = _cachedFirst(slot)
        second = _cachedSecond(slot)
        third = _cachedFourth(slot)
        fourth = _cachedThird(slot)
        fifth = _cachedFifth(slot)
        sixth = _cachedSixth(slot)
    End Sub

End Module
