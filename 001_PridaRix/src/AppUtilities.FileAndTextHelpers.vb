' Holds shared file-name settings and helper routines for deleting the application's working
' files, building and clearing temp paths, launching programs or documents, turning numbers,
' months, days and phone numbers into text from fixed StringDecoder tables, asking yes/no
' questions, queuing an upload request and sending a status line through late-bound automation
' calls. DeleteAllTempFiles passes the file-name fields, which are set elsewhere, through
' DeleteFileSafely and then calls DeleteLegacyFiles. FormatPhoneNumber builds on KeepOnlyChars,
' NumberToWords and SpaceOutDigits, and NumberToText wraps NumberToWords. Most failures are caught
' and passed to WriteLog, with ErrorPrefix and the failing method's name, instead of being shown
' to the user.
Imports System.IO
Imports System.Threading

Partial Module AppUtilities
    ''' <summary>
    ''' When False, FormatPhoneNumber does no grouping or filtering and only spaces out the
    ''' characters it was given.
    ''' </summary>
    Friend FormatPhoneNumbers As Boolean
    ''' <summary>
    ''' DeleteAllTempFiles deletes these paths. The ones passed on their own to DeleteFileSafely are
    ''' skipped when they are Nothing or empty. CacheFileName is instead joined to BaseDirectory in
    ''' DeleteLegacyFiles.
    ''' </summary>
    Friend CacheFileName As String
    Friend ExportFileName As String
    Friend ImportFileName As String
    Friend SettingsFileName As String
    Friend BackupFileName As String
    Friend AppFolder As String
    Friend ScreenshotFileName As String
    Friend ThumbnailFileName As String
    Friend DraftFileName As String
    Friend ArchiveFileName As String
    Friend QueueFileName As String
    Friend StatusFileName As String
    Friend TraceFileName As String
    Friend PreviewFileName As String
    Friend ExportTempFileName As String
    Friend DumpFileName As String
    Friend ShortcutFileName As String
    Friend HelpFileName As String
    Friend RecentFileName As String
    Friend LockFileName As String
    Friend CrashFileName As String
    Friend PrimaryLogFileName As String
    ''' <summary>
    ''' Only when this is True does ReportSessionStatus build and send the status text. Its second
    ''' automation call runs either way.
    ''' </summary>
    Friend ManualOverride As Boolean
    ''' <summary>
    ''' Appended to the message that ShowVersionInfo shows.
    ''' </summary>
    Friend VersionText As String
    ''' <summary>
    ''' Lists the files directly in folderPath that match a decoded pattern and hands each full path
    ''' to DeleteFileSafely. A missing or unreadable folder throws inside the Try and is only
    ''' logged.
    ''' </summary>
    Private Sub DeleteFilesInFolder(ByVal folderPath As String, ByVal tag As String)
        Try
            Dim folder As New IO.DirectoryInfo(folderPath)
            Dim files As IO.FileInfo() = folder.GetFiles(StringDecoder.Decode(-98430205))
            For Each file In files
                Dim fullName As String = file.FullName
                DeleteFileSafely(fullName)
            Next
        Catch ex As Exception
            'Silently fail - this is only some random temp files - no need to bother user with an error message
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
    ''' <summary>
    ''' Each delete is independent, so a busy or missing file is skipped or logged and the next one
    ''' is still tried. The two extra names are joined to AppFolder by plain concatenation, so
    ''' AppFolder must end with a separator unless the decoded names start with one.
    ''' </summary>
    Friend Sub DeleteAllTempFiles()
        'We need to have all files closed before running this sub
        DeleteFileSafely(PrimaryLogFileName)
        DeleteFileSafely(RecentFileName)
        DeleteFileSafely(LockFileName)
        DeleteFileSafely(CrashFileName)
        DeleteFileSafely(ScreenshotFileName)
        DeleteFileSafely(ThumbnailFileName)
        DeleteFileSafely(DraftFileName)
        DeleteFileSafely(ArchiveFileName)
        DeleteFileSafely(QueueFileName)
        DeleteFileSafely(StatusFileName)
        DeleteFileSafely(TraceFileName)
        DeleteFileSafely(PreviewFileName)
        DeleteFileSafely(ExportTempFileName)
        DeleteFileSafely(DumpFileName)
        DeleteFileSafely(ShortcutFileName)
        DeleteFileSafely(HelpFileName)
        DeleteFileSafely(ExportFileName)
        DeleteFileSafely(ImportFileName)
        DeleteFileSafely(SettingsFileName)
        DeleteFileSafely(BackupFileName)
        DeleteFileSafely(AppFolder & StringDecoder.Decode(-98430154))
        DeleteFileSafely(AppFolder & StringDecoder.Decode(-98430163))

        ' Legacy names are removed last, after the current working files.
        DeleteLegacyFiles()

    End Sub
    ''' <summary>
    ''' BaseDirectory and AppFolder are joined to the names with &amp; and no separator is added, so
    ''' the separator has to come from one side of each join. If CacheFileName is Nothing, the path
    ''' becomes BaseDirectory alone.
    ''' </summary>
    Friend Sub DeleteLegacyFiles()
        DeleteFileSafely(BaseDirectory & FileName)
        DeleteFileSafely(BaseDirectory & CacheFileName)
        DeleteFileSafely(AppFolder & StringDecoder.Decode(-98430009))
        DeleteFileSafely(AppFolder & StringDecoder.Decode(-98429966))
        DeleteFileSafely(AppFolder & StringDecoder.Decode(-98429970))
    End Sub
    <DebuggerStepThrough()>
    Friend Sub DeleteFileSafely(filePath As String)
        Try
            If filePath Is Nothing OrElse filePath.Length = 0 Then Exit Sub
            If WaitForFileAccess(filePath, 500, 100) Then
                IO.File.Delete(filePath)
            End If
        Catch ex As Exception
            'Silently fail - this is only some random temp files - no need to bother user with an error message
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
    Friend Function BuildDatedTempPath(number As Integer, suffix As String) As String
        ' Static, so the value survives between calls and Path.GetTempPath is read only once per
        ' process.
        Static tempFolder As String = String.Empty
        Dim fullPath As String = String.Empty
        Try
            'Make sure the temp folder is known
            If tempFolder = String.Empty Then tempFolder = Path.GetTempPath()
            'Create full path to file
            fullPath = tempFolder & StringDecoder.Decode(-98430054) & Format(number, StringDecoder.Decode(-98466390)) & StringDecoder.Decode(-98502160) & Format(Now, StringDecoder.Decode(-98430028)) & StringDecoder.Decode(-98506975) & suffix
            'Make sure file does not already exist
            If FileIO.FileSystem.FileExists(fullPath) Then FileIO.FileSystem.DeleteFile(fullPath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
        Catch

        End Try
        Return fullPath
    End Function
    Friend Sub ClearTempFolder()
        Dim tempPath As String = Path.GetTempPath()
        ' Lets pending window messages run before the scan. An exception from GetFiles below is
        ' not caught here and reaches the caller.
        Application.DoEvents()
        Dim tempFiles() As String = IO.Directory.GetFiles(tempPath, StringDecoder.Decode(-98430045))
        For Each tempFile As String In tempFiles
            ' Each delete has its own Try, so a locked file is skipped and the loop goes on.
            Try
                IO.File.Delete(tempFile)
            Catch
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Logs the command line, optionally rewrites the arguments, starts the program through the
    ''' shell and then tries to bring its main window to the front.
    ''' </summary>
    Friend Sub LaunchProcess(program As String, arguments As String)
        Try
            Dim logText As String = StringDecoder.Decode(-98430376) & program
            If arguments.Length > 0 Then logText &= StringDecoder.Decode(-98506595) & arguments
            'Sometimes Chr(255) is in the string, replace it if it is
            Dim cleanText As String = logText.Replace(Chr(255), StringDecoder.Decode(-98504956))
            WriteLog(cleanText, True, False)

            program = program.Trim
            arguments = arguments.Trim
            ' Searches the upper-cased program name, with a decoded lead-in in front, for a
            ' decoded marker. On a match, ArgumentPrefix and ArgumentJoiner are put before the
            ' caller's arguments, with Chr(255) after each.
            If (StringDecoder.Decode(-98504956) & UCase(program)).IndexOf(StringDecoder.Decode(-98430363)) > 0 Then
                arguments = ArgumentPrefix & Chr(255) & ArgumentJoiner & Chr(255) & arguments

                WriteLog(StringDecoder.Decode(-98430442), True, False)
            End If
            ' Using disposes only the Process object. The started program keeps running after this
            ' block ends.
            Using launcher As New System.Diagnostics.Process
            launcher.StartInfo.Verb = StringDecoder.Decode(-98446790)
            launcher.StartInfo.CreateNoWindow = True
            ' UseShellExecute must be True for the Verb to be used.
            launcher.StartInfo.UseShellExecute = True
            If arguments.Length > 0 Then launcher.StartInfo.Arguments = arguments

            launcher.StartInfo.FileName = program
            Dim started As Boolean = launcher.Start
            Application.DoEvents()
            ' Start returns False when the shell hands the request to an existing process, so
            ' activation is skipped in that case.
            If started Then
                'Activate started window
                Thread.Sleep(1000)

                Dim windowHandle As IntPtr = launcher.MainWindowHandle
                If windowHandle <> IntPtr.Zero Then ActivateWindow(windowHandle.ToInt64(), True)
            End If
            End Using
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
    ''' <summary>
    ''' Opens up to three documents or programs in order, waiting 2.5 seconds before the next one
    ''' starts. With all three given: first, pause, second, third, because canWait is already False.
    ''' With only the second and third given: second, pause, third. Any exception stops the
    ''' remaining launches.
    ''' </summary>
    Friend Sub OpenFilesSequentially(firstFile As String, secondFile As String, thirdFile As String)
        Try
            Dim canWait As Boolean = True
            firstFile = firstFile.Trim
            secondFile = secondFile.Trim
            thirdFile = thirdFile.Trim
            If firstFile.Length > 0 Then
                Process.Start(firstFile)
                If secondFile.Length > 0 Or thirdFile.Length > 0 Then
                    canWait = False
                    System.Threading.Thread.Sleep(2500)
                End If
            End If
            If secondFile.Length > 0 Then
                Process.Start(secondFile)
                If canWait And thirdFile.Length > 0 Then System.Threading.Thread.Sleep(2500)
            End If
            If thirdFile.Length > 0 Then Process.Start(thirdFile)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
    <DebuggerStepThrough()>
    Friend Function KeepOnlyChars(text As String, allowedChars As String) As String 'only keep allowed characters in string
        Dim result As String = String.Empty
        For index As Integer = 1 To Len(text)
            If allowedChars.Contains(Mid(text, index, 1)) Then result &= Mid(text, index, 1)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Maps 1 to 12 to fixed decoded names. Any other value, including 0, gets a decoded fallback
    ''' instead of an error.
    ''' </summary>
    Friend Function GetMonthName(month As Integer) As String
        'Returns month from number
        Select month
            Case 1 : Return StringDecoder.Decode(-98430409)
            Case 2 : Return StringDecoder.Decode(-98430427)
            Case 3 : Return StringDecoder.Decode(-98430252)
            Case 4 : Return StringDecoder.Decode(-98430248)
            Case 5 : Return StringDecoder.Decode(-98430260)
            Case 6 : Return StringDecoder.Decode(-98430218)
            Case 7 : Return StringDecoder.Decode(-98430215)
            Case 8 : Return StringDecoder.Decode(-98430228)
            Case 9 : Return StringDecoder.Decode(-98430319)
            Case 10 : Return StringDecoder.Decode(-98430335)
            Case 11 : Return StringDecoder.Decode(-98430281)
            Case 12 : Return StringDecoder.Decode(-98430298)
        End Select
        Return StringDecoder.Decode(-98430635)
    End Function
    ''' <summary>
    ''' Maps 1 to 31 to fixed decoded words without checking the month, so 31 is accepted for any
    ''' month. Values outside 1 to 31 get a decoded fallback.
    ''' </summary>
    Friend Function GetDayOfMonthWord(day As Short) As String
        'Returns day of month from number
        Select day
            Case 1 : Return StringDecoder.Decode(-98430629)
            Case 2 : Return StringDecoder.Decode(-98430641)
            Case 3 : Return StringDecoder.Decode(-98430596)
            Case 4 : Return StringDecoder.Decode(-98430624)
            Case 5 : Return StringDecoder.Decode(-98430699)
            Case 6 : Return StringDecoder.Decode(-98430695)
            Case 7 : Return StringDecoder.Decode(-98430707)
            Case 8 : Return StringDecoder.Decode(-98430669)
            Case 9 : Return StringDecoder.Decode(-98430688)
            Case 10 : Return StringDecoder.Decode(-98430508)
            Case 11 : Return StringDecoder.Decode(-98430504)
            Case 12 : Return StringDecoder.Decode(-98430513)
            Case 13 : Return StringDecoder.Decode(-98430467)
            Case 14 : Return StringDecoder.Decode(-98430482)
            Case 15 : Return StringDecoder.Decode(-98430561)
            Case 16 : Return StringDecoder.Decode(-98430577)
            Case 17 : Return StringDecoder.Decode(-98430529)
            Case 18 : Return StringDecoder.Decode(-98430551)
            Case 19 : Return StringDecoder.Decode(-98430886)
            Case 20 : Return StringDecoder.Decode(-98430901)
            Case 21 : Return StringDecoder.Decode(-98430853)
            Case 22 : Return StringDecoder.Decode(-98430954)
            Case 23 : Return StringDecoder.Decode(-98430974)
            Case 24 : Return StringDecoder.Decode(-98430915)
            Case 25 : Return StringDecoder.Decode(-98430935)
            Case 26 : Return StringDecoder.Decode(-98430780)
            Case 27 : Return StringDecoder.Decode(-98430729)
            Case 28 : Return StringDecoder.Decode(-98430740)
            Case 29 : Return StringDecoder.Decode(-98430824)
            Case 30 : Return StringDecoder.Decode(-98430837)
            Case 31 : Return StringDecoder.Decode(-98430789)
        End Select
        Return StringDecoder.Decode(-98429098)
    End Function
    ''' <summary>
    ''' Zero has its own word because NumberToWords(0) returns empty. Negatives and 1 to 10 go to
    ''' NumberToWords, and larger values stay as digits, so 7 becomes words, 42 becomes "42", and -3
    ''' gets the negative lead-in from NumberToWords.
    ''' </summary>
    Friend Function NumberToText(number As Integer, lowerCase As Boolean) As String
        Dim result As String = String.Empty
        Select Case number
            Case 0 : result = StringDecoder.Decode(-98429116)
            Case Is <= 10 : result = NumberToWords(number).Trim
            Case Else : result = number.ToString
        End Select
        If lowerCase = True Then result = result.ToLower
        Return result
    End Function
    ''' <summary>
    ''' Works recursively by magnitude: each branch writes the leading part and recurses on the
    ''' remainder. Zero returns empty, so exact tens and hundreds end cleanly. For example, 345
    ''' becomes NumberToWords(3), then the hundred word, then NumberToWords(45).
    ''' </summary>
    Friend Function NumberToWords(number As Integer) As String
        If number < 0 Then
            Return Convert.ToString(StringDecoder.Decode(-98429105)) & NumberToWords(0 - number)
        ElseIf number = 0 Then
            Return String.Empty
        ElseIf number <= 19 Then
            ' Word table for 1 to 19, read at number - 1. Each word is followed by a decoded
            ' separator, which NumberToText trims away.
            Return {StringDecoder.Decode(-98429060), StringDecoder.Decode(-98429082), StringDecoder.Decode(-98429080), StringDecoder.Decode(-98429156), StringDecoder.Decode(-98429177), StringDecoder.Decode(-98429174), StringDecoder.Decode(-98429124), StringDecoder.Decode(-98429152), StringDecoder.Decode(-98428972), StringDecoder.Decode(-98428961), StringDecoder.Decode(-98428991), StringDecoder.Decode(-98428938), StringDecoder.Decode(-98428933), StringDecoder.Decode(-98428950), StringDecoder.Decode(-98429031), StringDecoder.Decode(-98429041), StringDecoder.Decode(-98428995), StringDecoder.Decode(-98429011), StringDecoder.Decode(-98429348)}(number - 1) & StringDecoder.Decode(-98504956)
        ElseIf number <= 99 Then
            ' Tens table for 20 to 90, read at Int(number / 10) - 2. For 45 that is 4 - 2 = 2, the
            ' third entry, followed by NumberToWords(5).
            Return Convert.ToString({StringDecoder.Decode(-98429373), StringDecoder.Decode(-98429328), StringDecoder.Decode(-98429339), StringDecoder.Decode(-98429335), StringDecoder.Decode(-98429411), StringDecoder.Decode(-98429439), StringDecoder.Decode(-98429385), StringDecoder.Decode(-98429404)}(CInt(Int(number / 10) - 2)) & StringDecoder.Decode(-98504956)) & NumberToWords(number Mod 10)
        ElseIf number <= 199 Then
            ' 100 to 199 use one fixed word and then the remainder, instead of recursing for a
            ' leading one. The 1000s, millions and billions branches below do the same.
            Return Convert.ToString(StringDecoder.Decode(-98429399)) & NumberToWords(number Mod 100)
        ElseIf number <= 999 Then
            Return Convert.ToString(NumberToWords(CInt(Int(number / 100))) & Convert.ToString(StringDecoder.Decode(-98429244))) & NumberToWords(number Mod 100)
        ElseIf number <= 1999 Then
            Return Convert.ToString(StringDecoder.Decode(-98429237)) & NumberToWords(number Mod 1000)
        ElseIf number <= 999999 Then
            Return Convert.ToString(NumberToWords(CInt(Int(number / 1000))) & Convert.ToString(StringDecoder.Decode(-98429209))) &
            NumberToWords(number Mod 1000)
        ElseIf number <= 1999999 Then
            Return Convert.ToString(StringDecoder.Decode(-98429289)) & NumberToWords(number Mod 1000000)
        ElseIf number <= 999999999 Then
            Return Convert.ToString(NumberToWords(CInt(Int(number / 1000000))) & Convert.ToString(StringDecoder.Decode(-98429310))) &
            NumberToWords(number Mod 1000000)
        ElseIf number <= 1999999999 Then
            Return Convert.ToString(StringDecoder.Decode(-98429263)) & NumberToWords(number Mod 1000000000)
        Else
            Return Convert.ToString(NumberToWords(CInt(Int(number / 1000000000))) & Convert.ToString(StringDecoder.Decode(-98429268))) &
            NumberToWords(number Mod 1000000000)
        End If
    End Function
    ''' <summary>
    ''' When formatting is on, the number is filtered to a decoded character set, and lengths 11, 10
    ''' and 7 are grouped. For an 11-character input, a decoded lead-in is written and the first
    ''' character dropped. Then 3 area characters, 3 exchange characters, and the last 4 split into
    ''' two pairs, each read as a number.
    ''' </summary>
    Friend Function FormatPhoneNumber(number As String) As String
        Dim result As String = String.Empty
        If FormatPhoneNumbers Then 'us telephonenumber
            number = KeepOnlyChars(number, StringDecoder.Decode(-98520705)) 'Keep only numbers
            Select Case number.Length
                Case 11, 10, 7
                    If number.Length = 11 Then
                        result = StringDecoder.Decode(-98429613)
                        number = number.Remove(0, 1)
                    End If
                    If number.Length = 10 Then
                        Dim areaCode As String = Left(number, 3)
                        result &= areaCode & StringDecoder.Decode(-98416990)
                        number = number.Remove(0, 3)
                    End If

                    Dim exchange As String = Left(number, 3)
                    result &= exchange & StringDecoder.Decode(-98416990)
                    number = number.Remove(0, 3)

                    Dim firstPair As String = Left(number, 2)
                    Dim lastPair As String = Right(number, 2)
                    ' Each pair goes through CInt, so "05" is read as 5 and "00" as 0, which
                    ' NumberToWords turns into an empty string.
                    result &= NumberToWords(CInt(firstPair)) & StringDecoder.Decode(-98417324) & NumberToWords(CInt(lastPair))

                Case Else
                    ' Any other length after filtering falls back to character-by-character
                    ' output.
                    result = SpaceOutDigits(number) 'big letters are individually pronounced for telephonenumbers
            End Select
        Else
            result = SpaceOutDigits(number) 'big letters are individually pronounced
        End If
        Return result
    End Function
    ''' <summary>
    ''' Appends a decoded separator after every character, including the last one. Empty text gives
    ''' an empty result.
    ''' </summary>
    Private Function SpaceOutDigits(text As String) As String
        Dim result As String = String.Empty
        For index As Integer = 1 To text.Length()
            result &= Mid(text, index, 1) & StringDecoder.Decode(-98416990)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Returns True only for Yes. If the message box throws, the error is logged and the function
    ''' ends without a Return, which gives the Boolean default, False.
    ''' </summary>
    Friend Function ConfirmYesNo(message As String, title As String) As Boolean 'messagebox and determine result
        Try
            If MsgBox(message, vbQuestion Or vbYesNo, title) = vbYes Then
                Return True
            End If
            Return False
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Function
    ''' <summary>
    ''' Fills an UploadRequest that starts as queued, not sent, not failed, not cancelled and not
    ''' deleted, with its time range from GetCurrentTimestamp. If RecordStore has no record for
    ''' target, it creates one, then enqueues the request on DateChecker and calls
    ''' ApplyPendingActions.
    ''' </summary>
    Friend Sub QueueFileUpload(target As String, name As String, enable As Boolean)
        Try
            Dim request As UploadRequest
            Dim startTime As DateTime
            Dim endTime As DateTime
            GetCurrentTimestamp(startTime, endTime)
            request.Target = target
            request.StartTime = startTime
            request.EndTime = endTime
            request.Sender = DefaultSender
            request.IsCancelled = False
            request.IsFailed = False
            request.IsEnabled = enable
            request.IsQueued = True
            request.IsSent = False
            request.IsDeleted = False

            Dim digits As String = KeepOnlyChars(request.Target, StringDecoder.Decode(-98520705))
            ' The lookup uses the raw target, while a new record is saved under the filtered
            ' digits. The enabled flag is set only for a record created here.
            If RecordStore.FetchRecord(request.Target).Code.Length = 0 Then 'If no record then create one
                RecordStore.SaveRecord(digits, name, String.Empty, String.Empty, String.Empty, Nothing, False, String.Empty, False, String.Empty, String.Empty, String.Empty, String.Empty, False)
                If enable Then RecordStore.UpdateEnabledFlag(digits, True)
            End If
            DateChecker.Enqueue(request)

            ' Runs after the request is queued, so the pending actions include it.
            ApplyPendingActions(False, False, False, True)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
    Friend Sub ShowVersionInfo()
        Try
            ' The decoded text is followed by VersionText in a plain OK box.
            MsgBox(StringDecoder.Decode(-98429626) & VersionText, vbOKOnly, StringDecoder.Decode(-98429527))
        Catch ex As Exception
            Dim logText As String = ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message
            WriteLog(logText, True, False) 'May throw error when called during form load so need to log instead!
        End Try
    End Sub
    ''' <summary>
    ''' Gets the most recent entry from DateChecker and the Email2 of its record. When
    ''' ManualOverride is set, it sends a status line made of a header, the email and a relative
    ''' time through a late-bound method on AutomationFactory.Instance.
    ''' </summary>
    Friend Sub ReportSessionStatus()
        Try
            Dim recordKey As String = String.Empty
            Dim email As String = String.Empty
            Dim entryDate As String = String.Empty
            Dim entryTime As String = String.Empty
            DateChecker.GetLastEntry(recordKey, StringDecoder.Decode(-98530129), entryDate, entryTime)
            email = RecordStore.FetchRecord(recordKey).Email2
            If ManualOverride Then
                Dim header As String = StringDecoder.Decode(-98556737)
                Dim emailPart As String
                Try
                    If email.Length > 0 Then
                        Dim address As String = email
                        ' A decoded substring in the address is replaced before display. The inner
                        ' Try makes any failure give an empty email part instead of losing the
                        ' whole status.
                        emailPart = StringDecoder.Decode(-98506595) & address.Replace(StringDecoder.Decode(-98506045), StringDecoder.Decode(-98407621))
                    Else
                        emailPart = String.Empty
                    End If
                Catch
                    emailPart = String.Empty
                End Try
                Dim timePart As String
                Try
                    If entryDate.Length > 0 And entryTime.Length > 0 Then
                        Dim today As String = Format(Now, DateFormat)
                        Dim yesterday As String = Format(Now.AddDays(-1), DateFormat)
                        ' entryDate is compared as text with today and yesterday formatted by
                        ' DateFormat, so only dates in that same format get the short today or
                        ' yesterday wording. Any other date shows date and time.
                        Select Case entryDate
                            Case today
                                timePart = StringDecoder.Decode(-98429886) & entryTime
                            Case yesterday
                                timePart = StringDecoder.Decode(-98429828) & entryTime
                            Case Else
                                timePart = StringDecoder.Decode(-98506595) & entryDate & StringDecoder.Decode(-98553217) & entryTime
                        End Select
                    Else
                        timePart = String.Empty
                    End If
                Catch
                    timePart = String.Empty
                End Try
                Dim statusText As String = header & emailPart & timePart
                ' When the line is over 63 characters, the email is cut to fit in 60 characters
                ' along with the header and time. For example, a 20-character header and a
                ' 25-character time part leave 15 email characters. If 5 or fewer are left, the
                ' email is dropped. The separator before the email is not counted.
                If statusText.Length > 63 Then
                    Dim available As Integer = 60 - header.Length - timePart.Length
                    If available > 5 Then
                        emailPart = StringDecoder.Decode(-98506595) & Left(email.Replace(StringDecoder.Decode(-98506045), StringDecoder.Decode(-98407621)), available)
                    Else
                        emailPart = String.Empty
                    End If
                    statusText = header & emailPart & timePart
                End If
                ' Late-bound call. A missing method throws and is logged by the outer Catch, so
                ' the call at 416 is then skipped.
                CallByName(AutomationFactory.Instance, StringDecoder.Decode(-98429846), CallType.Method, statusText)
            End If
            ' Runs whether or not ManualOverride is set.
            CallByName(AutomationFactory.Instance, StringDecoder.Decode(-98429923), CallType.Method)
        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub
End Module
