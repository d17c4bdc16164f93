' Keeps the shared state and helpers for logging, screen fonts, audio conversion and database
' backup. WriteLog formats each message, numbers highlighted entries and appends them to
' LogBuffer, which is capped at 100000 characters. When file logging is on, WriteLog hands the
' text to WriteLogFile, which opens the file on first use and dumps the buffer into it. The font
' helpers either pick a preset font from the screen height or scale a font to fit a control,
' caching one result. ConvertRecording waits on a flag that UpdateConversionFlag clears.
' CheckAudioFormat matches a voice file against DefaultOption, and BackupLogFile copies the
' database to a dated recovery file.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Drawing.Imaging
Imports System.Drawing.Text


Partial Module AppUtilities
    Friend VerboseLogging As Boolean
    Friend BackupNameSuffix As String
    Friend LogPrefix As String
    Friend LogFilePath As String
    Friend CurrentFont As Drawing.Font
    Friend FontSizeSmall As Drawing.Font
    Friend FontSizeMedium As Drawing.Font
    Friend FontSizeLarge As Drawing.Font
    Friend FontSizeXLarge As Drawing.Font
    Friend FontSizeXXLarge As Drawing.Font
    ''' <summary>
    ''' ScreenIndex 0 and 1 both select Screens(0) in SelectFontForScreen; any higher value n
    ''' selects Screens(n - 1).
    ''' </summary>
    Friend ScreenIndex As Integer
    Friend FileLoggingEnabled As Boolean
    Friend HasErrorMarker As Boolean
    ''' <summary>
    ''' Counts numbered highlighted log entries; 0 means no highlighted entry has been written yet,
    ''' so the next one gets a time stamp but no number.
    ''' </summary>
    Friend LogSequence As Integer
    Friend Screens() As Screen
    ''' <summary>
    ''' When True, WriteLogFile closes the writer after each write and the next write reopens the
    ''' file in append mode.
    ''' </summary>
    Friend CloseLogAfterWrite As Boolean
    Private Recorder As WAVEEXCONTROLLib.WaveExCtrl
    ''' <summary>
    ''' Set before a conversion starts; ConvertRecording keeps pumping messages until
    ''' UpdateConversionFlag sets it to False.
    ''' </summary>
    Private ConversionInProgress As Boolean
    ''' <summary>
    ''' Used only for MeasureString in GetScaledFont; if it is Nothing the measurement throws, and
    ''' that call returns the base font.
    ''' </summary>
    Private MeasureGraphics As Drawing.Graphics
    ''' <summary>
    ''' Must be assigned before WriteLog runs with IsUpdating set, because SyncLock on Nothing
    ''' throws.
    ''' </summary>
    Private LogLock As Object
    ''' <summary>
    ''' Set by an internal highlighted entry; the next non-internal entry written to the file then
    ''' puts a renumbered copy of LastMessage into LogBuffer.
    ''' </summary>
    Private PendingRollover As Boolean
    ''' <summary>
    ''' Once True, LastMessage is frozen and the renumbering in WriteLog does not happen again.
    ''' </summary>
    Private RolloverDone As Boolean
    Private LastMessage As String

    ''' <summary>
    ''' Returns the text unchanged unless a length-and-prefix rule below matches; a match replaces
    ''' the whole text with zeros of the mask's length.
    ''' </summary>
    Friend Function MaskSensitiveText(ByVal text As String) As String
        Dim mask As String
        Dim result As String = String.Empty
        ' Default all-"x" mask: every character is copied, so the result equals the text.
        mask = StrDup(text.Length, "x")
        Try
            ' Text starting with "00" always keeps the all-"x" mask.
            If Left(text, 2) <> "00" Then
                Try
                    If text.Length = 11 Then
                        If text.StartsWith("044") Then
                            mask = "0330"
                        ElseIf text.StartsWith("001") Then
                            mask = "0330"
                        ElseIf text.StartsWith("077") Then
                            mask = "0330"

                        ElseIf text.StartsWith("079") Then
                            mask = "7900"
                        ElseIf text.StartsWith("070") Then

                            mask = "3000"
                        ElseIf text.StartsWith("04") Then

                            If Mid(text, 4, 1) = "4" Then
                                mask = "3000"
                            End If

                        ElseIf text.StartsWith("065") Or text.StartsWith("064") Or text.StartsWith("090") Or text.StartsWith("095") Or text.StartsWith("051") Or text.StartsWith("052") Then

                            mask = "7900"
                        ElseIf text.StartsWith("050") Then
                            mask = "0000"
                        Else
                            mask = "0000"
                        End If
                    ElseIf text.Length = 10 AndAlso text.StartsWith("05") Then

                        mask = "1800"
                    ElseIf text.Length = 7 AndAlso text.StartsWith("501") Then
                        mask = "999"
                    ElseIf text.Length = 7 AndAlso text.StartsWith("503") Then
                        mask = "999"
                    ElseIf text.Length = 7 AndAlso text.StartsWith("507") Then
                        mask = "999"
                    ElseIf text.Length = 7 AndAlso text.StartsWith("504") Then
                        mask = "999"
                    ElseIf text.Length = 7 AndAlso text.StartsWith("553") Then
                        mask = "999"
                    ElseIf text.StartsWith("700") Then
                        If text.Length = 10 Then
                            mask = "1000"
                        Else
                            mask = "3000"
                        End If
                    Else
                        mask = StrDup(text.Length, "x")
                    End If
                Catch
                End Try
            Else
                mask = StrDup(text.Length, "x")
            End If
            Try
                Dim intPointer1 As Integer
                Dim strPointer As String
                Dim strPointer2 As String

                ' Both strings are reversed so characters are matched from the right. Each "x" in
                ' the mask copies the next character of the text and any other mask character
                ' writes "0". The result therefore has the mask's length.
                strPointer = StrReverse(text)
                strPointer2 = StrReverse(mask)
                intPointer1 = 0
                Dim intPointer2 As Integer = 0
                result = String.Empty
                Try
                    For intPointer1 = 1 To strPointer2.Length

                        If Mid(strPointer2, intPointer1, 1) = "x" Then

                            intPointer2 += 1

                            result = result & Mid(strPointer, intPointer2, 1)
                        Else
                            result = result & "0"
                        End If
                    Next

                Catch
                End Try

                result = StrReverse(result)
            Catch
                result = text
            End Try
        Catch
            result = text
        End Try
        Return result
    End Function
    ''' <summary>
    ''' The font is chosen from the working-area height of the screen picked by DetectPrimaryScreen,
    ''' which sets up ScreenIndex and Screens for the lookup below. fallbackFont is used only if the
    ''' selection block throws.
    ''' </summary>
    Friend Sub SelectFontForScreen(ByRef fallbackFont As Drawing.Font)

        DetectPrimaryScreen()

        Dim workingArea As Rectangle
        If ScreenIndex = 0 Then
            workingArea = Screens(0).WorkingArea
        Else
            workingArea = Screens(ScreenIndex - 1).WorkingArea
        End If
        Dim screenHeight As Integer = workingArea.Height
        Try

            ' Example: a height of 900 fails the 1024 and 959 tests and passes 863, so
            ' FontSizeLarge is chosen; a height of 767 or less gets FontSizeSmall.
            If screenHeight > 1024 Then
                CurrentFont = FontSizeXXLarge
            ElseIf screenHeight > 959 Then
                CurrentFont = FontSizeXLarge
            ElseIf screenHeight > 863 Then
                CurrentFont = FontSizeLarge
            ElseIf screenHeight > 767 Then
                CurrentFont = FontSizeMedium
            Else
                CurrentFont = FontSizeSmall
            End If

        Catch
            CurrentFont = fallbackFont
        End Try

    End Sub

    Friend Function GetRecorder() As WAVEEXCONTROLLib.WaveExCtrl

        Return Recorder

    End Function

    ''' <summary>
    ''' The result is True whenever no exception occurs; it does not report whether the converted
    ''' file is valid.
    ''' </summary>
    Friend Function ConvertRecording(ByVal sourceFile As String, ByVal targetFile As String, ByVal format As FileImportOptions) As Boolean

        Dim converted As Boolean = False

        Try
            Dim logMessage As String = "Convert wav file:"
            Dim highlight As Boolean = False
            Dim isInternal As Boolean = False
            WriteLog(logMessage, highlight, isInternal)
            GetRecorder().RecordFormat.FormatIndex = format

            ConversionInProgress = True
            GetRecorder().ConvertFile(sourceFile, targetFile)
            WriteLog("Converting complete", False, False)
            ' Blocks the caller while still processing window messages, so the flag can be cleared
            ' through UpdateConversionFlag during the loop.
            Do While ConversionInProgress
                Windows.Forms.Application.DoEvents()
            Loop
            converted = True

            WriteLog("Conversion  end.", False, False)
        Catch ex As Exception
            WriteLog("Error " & ex.ToString(), True, False)
        End Try
        Return converted
    End Function
    ''' <summary>
    ''' Example: current 5 of total 10 keeps the flag True; current 10 of 10 clears it and ends the
    ''' wait in ConvertRecording.
    ''' </summary>
    Private Sub UpdateConversionFlag(ByVal current As Integer, ByVal total As Integer)

        ConversionInProgress = current < total

    End Sub
    ''' <summary>
    ''' Returns True only when SplitChannels returns 0 and all four format values match the set
    ''' chosen by DefaultOption (4, 8 or 6); any other option or split result gives False.
    ''' </summary>
    Friend Function CheckAudioFormat(ByVal fileName As String) As Boolean
        Dim channels As Integer
        Dim samplesPerSec As Integer
        Dim isValid As Boolean = False
        Try
            Dim splitResult As Object = AutomationFactory.TelephonyControl.VoiceFileFormat.SplitChannels(fileName, 100)

            If CInt(splitResult) = 0 Then
                channels = AutomationFactory.TelephonyControl.VoiceFileFormat.NumChannels
                samplesPerSec = AutomationFactory.TelephonyControl.VoiceFileFormat.SamplesPerSec
                Dim bitsPerSample As Integer = AutomationFactory.TelephonyControl.VoiceFileFormat.BitsPerSample
                Dim addChecksum As Integer = AutomationFactory.TelephonyControl.VoiceFileFormat.AddChecksum

                If DefaultOption = 4 Then
                    isValid = channels = 1 AndAlso samplesPerSec = 8000 AndAlso bitsPerSample = 8 AndAlso addChecksum = 1
                ElseIf DefaultOption = 8 Then
                    isValid = channels = 1 AndAlso samplesPerSec = 11025 AndAlso bitsPerSample = 8 AndAlso addChecksum = 1
                ElseIf DefaultOption = 6 Then
                    isValid = channels = 1 AndAlso samplesPerSec = 8000 AndAlso bitsPerSample = 16 AndAlso addChecksum = 1
                Else
                    isValid = False
                End If
            End If

        Catch ex As Exception

            ' Errors are logged and the result stays False.
            WriteLog(ErrorPrefix & ex.TargetSite.Name & ": " & ex.Message, True, False)
        End Try
        Return isValid
    End Function

    <DebuggerStepThrough()>
    Friend Function CreateRoundedRectPath(ByVal bounds As Rectangle, ByVal radius As Integer) As GraphicsPath

        If radius = -1 Then radius = CInt(bounds.Width / 40)
        Dim diameter As Integer = 2 * radius

        Dim arc As New Rectangle(bounds.Location, New Size(diameter, diameter))
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        path.AddArc(arc, 180, 90)
        arc.X = bounds.Right - diameter
        path.AddArc(arc, 270, 90)
        arc.Y = bounds.Bottom - diameter
        path.AddArc(arc, 0, 90)
        arc.X = bounds.Left
        path.AddArc(arc, 90, 90)

        path.CloseFigure()

        Return path
    End Function

    ''' <summary>
    ''' Fits the font to the control's text, taking width from Text and height from Text2. Buttons
    ''' get 60% of their size for bold fonts and 70% otherwise; other controls get 90%. The smaller
    ''' of the two ratios sets the size. Only the last result is cached, keyed on Text, Width and
    ''' Height.
    ''' </summary>
    Friend Function GetScaledFont(ByVal baseFont As Drawing.Font, ByVal control As Object) As Drawing.Font
        Static CachedFontKey As String = "Wedfsy"
        Static CachedFont As Drawing.Font
        Dim workFont As Drawing.Font
        Dim wholeSize As Single
        Dim roundedSize As Single
        Dim availableWidth As Single
        Dim availableHeight As Single
        Dim fraction As Single
        Dim result As Drawing.Font
        Dim exactSize As Single
        Dim fontError As Exception
        ' The cache compares the control text and size, so only a control with the same text and
        ' size gets the cached font.
        If control.Text & "|" & control.Width & "|" & control.Height = CachedFontKey Then
            If CachedFont IsNot Nothing Then
                result = CachedFont

                Return result
            End If
        End If
        workFont = baseFont
        Try
            Dim textSize As SizeF = MeasureGraphics.MeasureString(CStr(control.Text), workFont)
            Dim textWidth As Integer = CInt(textSize.Width)
            textSize = MeasureGraphics.MeasureString(CStr(control.Text2), workFont)
            Dim textHeight As Integer = CInt(textSize.Height)
            If control.GetType.ToString = "System.Windows.Forms.Button" Then
                If workFont.Style = FontStyle.Bold Then
                    availableWidth = CSng(control.width * 0.6)
                    availableHeight = CSng(control.Height * 0.6)
                Else
                    availableWidth = CSng(control.width * 0.7)
                    availableHeight = CSng(control.Height * 0.7)
                End If
            Else
                availableWidth = CSng(control.width * 0.9)
                availableHeight = CSng(control.height * 0.9)
            End If
            ' Example: base size 10, room 90 by 27, text 60 by 15 gives ratios 1.5 and 1.8, so the
            ' scale is 1.5 and the size 15.
            Dim widthRatio As Single = availableWidth / textWidth
            Dim scale As Single = Math.Min(availableHeight / textHeight, widthRatio)
            exactSize = (workFont.Size * scale)
            wholeSize = CSng(Fix(exactSize))
            If workFont.Style = FontStyle.Bold Then
                workFont = New Drawing.Font(workFont.FontFamily, wholeSize, workFont.Style)
            Else
                ' Non-bold sizes are rounded down to a quarter point: exactSize 12.6 has fraction
                ' 0.6 and becomes 12.5. A bold font is simply truncated, so 12.6 becomes 12.
                fraction = exactSize - wholeSize
                If fraction < 0.25 Then
                    roundedSize = wholeSize
                ElseIf fraction < 0.5 Then
                    roundedSize = wholeSize + 0.25
                ElseIf fraction < 0.75 Then
                    roundedSize = wholeSize + 0.5
                Else
                    roundedSize = wholeSize + 0.75
                End If
                workFont = New Drawing.Font(workFont.FontFamily, roundedSize, workFont.Style)
            End If
        Catch fontError
            WriteLog(ErrorPrefix & CStr(fontError.TargetSite.Name) & ": " & CStr(fontError.Message), True, False)
        End Try
        CachedFont = workFont
        CachedFontKey = control.Text & "|" & control.Width & "|" & control.Height
        result = workFont
        Return result
    End Function

    <DebuggerStepThrough()>
    Friend Sub WriteLog(ByVal message As String, ByVal highlight As Boolean, ByVal isInternal As Boolean)

        If IsUpdating Then
            SyncLock LogLock
                ' A message containing "Edit Finish" sets HasErrorMarker; with VerboseLogging on,
                ' it also starts ed.mov from the LogPrefix folder.
                HasErrorMarker = message.Contains("Edit Finish")
                If VerboseLogging Then
                    If HasErrorMarker Then
                        Dim moviePath As String = LogPrefix & "\ed.mov"
                        Dim arguments As String = String.Empty
                        LaunchProcess(moviePath, arguments)
                    End If
                End If

                If FileLoggingEnabled = True Then
                    If isInternal = False Then
                        If RolloverDone = False Then
                            LastMessage = message
                        End If
                    End If
                End If


                ' Example: the first highlighted message "A" becomes "****** <time>: A" and sets
                ' LogSequence to 1. The next, "B", becomes "****** 2. <time>: B". An internal
                ' highlighted entry reuses the current number and sets PendingRollover.
                If highlight = True Then
                    If LogSequence = 0 Then
                        LogSequence = LogSequence + 1

                        message = "****** " & Now.ToString & ": " & message
                    Else
                        If isInternal Then
                            PendingRollover = True
                        Else
                            LogSequence = LogSequence + 1
                        End If

                        message = "****** " & LogSequence.ToString & ". " & Now.ToString & ": " & message
                    End If
                Else
                    message = ": " & message
                End If
                ' The file gets the formatted current message. If a rollover is pending, LogBuffer
                ' instead gets LastMessage renumbered with the next sequence value.
                If FileLoggingEnabled = True Then
                    WriteLogFile(message, False)
                    If PendingRollover = True Then
                        If isInternal = False Then
                            PendingRollover = False
                            RolloverDone = True
                            LogSequence = LogSequence + 1

                            message = "****** " & LogSequence.ToString & ". " & Now.ToString & ": " & LastMessage
                        End If
                    End If
                End If
                LogBuffer.Insert(LogBuffer.Length, message)

                ' Keeps only the newest 100000 characters: a buffer of 100250 characters loses its
                ' first 250.
                If LogBuffer.Length > 100000 Then
                    LogBuffer.Remove(0, LogBuffer.Length - 100000)
                End If
            End SyncLock

            ' Runs outside the lock, so the viewer call does not hold LogLock.
            If AutomationFactory.LogViewer.giIsOpen Then
                AutomationFactory.LogViewer.hla()
            End If

        End If

    End Sub
    <DebuggerStepThrough()>
    Friend Sub WriteLogFile(ByVal message As String, ByVal deleteFile As Boolean)
        Try
            ' Static state lives across calls: True means no file writer is open yet.
            Static LogHeaderWritten As Boolean = True
            Static LogWriter As IO.StreamWriter
            ' Deleting closes the current writer and resets the flag, so the next write starts a
            ' fresh file with the rule line and full buffer. All exceptions here are swallowed.
            If deleteFile = True Then
                If IO.File.Exists(LogFilePath) Then
                    LogHeaderWritten = True
                    LogWriter.Flush()
                    LogWriter.Close()

                    Windows.Forms.Application.DoEvents()
                    IO.File.Delete(LogFilePath)
                    Windows.Forms.Application.DoEvents()
                End If
            Else
                ' True means no writer is open yet. The next call opens the file in append mode
                ' and writes a rule line and the whole LogBuffer followed by this message. It then
                ' logs the file name through WriteLog as an internal highlighted entry.
                If LogHeaderWritten = True Then
                    LogHeaderWritten = False
                    LogWriter = New IO.StreamWriter(LogFilePath, True)
                    LogWriter.WriteLine(": " & StrDup(60, "_") & ": ")
                    LogWriter.Write(LogBuffer)
                    LogWriter.Write(message)

                    WriteLog("Rozpoczecie pliku logowania: " & LogFilePath, True, True)
                Else
                    ' A closed StreamWriter reports a Nothing BaseStream, so this reopens the file
                    ' in append mode after CloseLogAfterWrite closed it.
                    If LogWriter.BaseStream Is Nothing Then LogWriter = New IO.StreamWriter(LogFilePath, True)
                    LogWriter.Write(message)
                End If
                LogWriter.Flush()
                If CloseLogAfterWrite = True Then
                    LogWriter.Close()
                End If
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies the database file, not the log. It closes the database only after WaitForFileAccess
    ''' succeeds. It returns False when the file stays locked or any step throws.
    ''' </summary>
    Friend Function BackupLogFile() As Boolean
        Dim success As Boolean = True
        Try
            If WaitForFileAccess(DatabasePath, 500, 100) Then
                CloseDatabase()
                ' The name carries only the date, so a second backup on the same day replaces the
                ' first one, which DeleteFileSafely removes before the copy.
                Dim backupFile As String = BackupNamePrefix & "\" & BackupNameSuffix & Format(Now.Date, "yyyy-MM-dd") & "-recovery.mdb"

                DeleteFileSafely(backupFile)
                IO.File.Copy(DatabasePath, backupFile)
                WriteLog(DatabasePath & " copied to backup as " _
                    & backupFile, True, False)
            Else
                success = False
                WriteLog("File " & DatabasePath _
                    & " is protected and couldn't be copied to backup.", True, False)
            End If
        Catch ex As Exception
            WriteLog(ErrorPrefix & CStr(ex.TargetSite.Name) & ": " & CStr(ex.Message), True, False)
            success = False
        End Try
        Return success
    End Function

End Module
