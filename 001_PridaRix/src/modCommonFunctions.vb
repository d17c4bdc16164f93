Imports System.Environment
Imports System.Data
Imports System.Data.OleDb
Module modCommonFunctions
  Public Sub ProblemsWithHelp()
    Try
      Dim strMsg As String
      Dim iAnswer As Integer
      strMsg = "Problems were experianced accessing PridaRix's built in help function." & _
        vbCrLf & vbCrLf & _
        "PridaRix requires Internet Explorer 5.1 or later to be installed to access the built in help function." & _
        vbCrLf & vbCrLf & _
        "As an alternative online Help is available at " & modSecurity.EncryptDecrypt("Decrypt", gDirectToPridaRixHome) & vbCrLf & vbCrLf & _
        "Click 'Yes' to start your default browser and view PridaRix's Online Help."
      ' MsgBox returns a MsgBoxResult, which is compared as an integer.
      iAnswer = CInt(MsgBox(strMsg, MsgBoxStyle.YesNo, "PridaRix - Notice"))
      If iAnswer = MsgBoxResult.Yes Then
        ' The help address is stored encrypted in gDirectToPridaRixHome and decrypted both for
        ' the message and for the browser launch.
        Process.Start(modSecurity.EncryptDecrypt("Decrypt", gDirectToPridaRixHome))
      End If
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
#Region "Upgrade Database to Version 2 Functions"
  Private bUpgradeCompleted As Boolean
  ''' <summary>
  ''' Returns "Missing" when the file is absent, "v2" for the current layout, and "Unknown"
  ''' otherwise. A version 1 database is upgraded in place as a side effect before "v2" is returned.
  ''' </summary>
  Public Function ConfirmDatabaseVersion() As String
    If System.IO.File.Exists(gDatabasePathAndFileName) = False Then Return "Missing"
    Dim ConfirmDatabaseVersionConnection As OleDbConnection
    Dim ConfirmDatabaseVersionConnectionString, ActualHistoryColumns, ActualDirectoryColumns As String
    Dim HistoryTableData As DataTable
    Dim DirectoryTableData As DataTable
    Dim iRowCounter As Integer
    ConfirmDatabaseVersionConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
    ConfirmDatabaseVersionConnection = New OleDbConnection(ConfirmDatabaseVersionConnectionString)
    Try
      'Open the database
      ConfirmDatabaseVersionConnection.Open()
      'Build a list of column names in the History table
      HistoryTableData = ConfirmDatabaseVersionConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "History", Nothing})
      'Build a list of column names in the Directory table
      DirectoryTableData = ConfirmDatabaseVersionConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, "Directory", Nothing})
      'Close the database
      ConfirmDatabaseVersionConnection.Close()
      'Build the list of Actual Lists
      For iRowCounter = 0 To HistoryTableData.Rows.Count - 1
        ' Item(3) is COLUMN_NAME in the Columns schema rows. The expected strings below are in
        ' alphabetical order, so a layout only matches if the schema returns its columns in that
        ' order.
        ActualHistoryColumns = ActualHistoryColumns & (HistoryTableData.Rows(iRowCounter).Item(3) & ";")
      Next iRowCounter
      'If the History table matches that of version two then check the Directory table
      If ActualHistoryColumns = "HistoryDate;HistoryKey;HistoryPhoneLine;HistoryPhoneNumber;HistoryTime;" Then
        ' The Directory table is examined only when History already matches. A History mismatch
        ' falls through to "Unknown".
        For iRowCounter = 0 To DirectoryTableData.Rows.Count - 1
          ActualDirectoryColumns = ActualDirectoryColumns & (DirectoryTableData.Rows(iRowCounter).Item(3) & ";")
        Next iRowCounter
        'If the History table matches that of version two and the Directory table matches that of version two then return "v2"
        If ActualDirectoryColumns = "Block;CallerIDName;CallerIDPhoneNumber;DirectoryName;DirectoryNumber;Picture;" Then
          ' Version 2 differs from version 1 only by the extra Picture column in Directory.
          Return "v2"
        ElseIf ActualDirectoryColumns = "Block;CallerIDName;CallerIDPhoneNumber;DirectoryName;DirectoryNumber;" Then
          'Actual first version Directory list matches version 1 list
          'Convert the database to version 2 format
          UpgradeDatabaseToVersion2()
          If bUpgradeCompleted = True Then Return "v2"
        Else
          Return "Unknown"
        End If
      End If
    Catch excError As OleDbException
      ' Any error while reading the schema is logged and the function falls through to return
      ' "Unknown".
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
    'If we got this far, must be an unknown database format
    Return "Unknown"
  End Function
  ''' <summary>
  ''' The order of steps matters. The current file is copied to ~FallBack.mdb before it is deleted,
  ''' so the old data survives while empty.mdb takes its place and rows are migrated back. If
  ''' anything throws after the delete, the Catch leaves ~FallBack.mdb in place with the only copy
  ''' of the old records.
  ''' </summary>
  Private Sub UpgradeDatabaseToVersion2()
    Try
      bUpgradeCompleted = False
      DebugHandler("Converting database to version 2 format - starting")
      Dim PridaRixDatabase, EmptyDatabase, FallBackDatabase As String
      PridaRixDatabase = gDatabasePathAndFileName
      ' Both the template and the fallback file are located through the process's current
      ' directory, not the database's folder.
      EmptyDatabase = System.Environment.CurrentDirectory & "\empty.mdb"
      FallBackDatabase = System.Environment.CurrentDirectory & "\~FallBack.mdb"
      'Make sure PridaRix's database exists
      If System.IO.File.Exists(PridaRixDatabase) = False Then
        DebugHandler("Could not find " & PridaRixDatabase)
        Exit Sub
      End If
      'Make sure the empty database exists
      If System.IO.File.Exists(EmptyDatabase) = False Then
        DebugHandler("Could not find " & EmptyDatabase)
        Exit Sub
      End If
      'Make sure the FallBack.mdb file does not exist before we make a copy of it
      If System.IO.File.Exists(FallBackDatabase) = True Then System.IO.File.Delete(FallBackDatabase)
      'Make a copy of the current database called FallBack
      System.IO.File.Copy(PridaRixDatabase, FallBackDatabase)
      'Delete the PridaRix database
      System.IO.File.Delete(PridaRixDatabase)
      'Make a copy of the empty version called PridaRix file
      System.IO.File.Copy(EmptyDatabase, PridaRixDatabase)
      'Copy records from the old Directory table to the new Directory table
      CopyDirectoryRecords(FallBackDatabase)
      'Copy records from the old History table to the new History table
      CopyHistoryRecords(FallBackDatabase)
      'Delete the FallBack database we no longer need it
      System.IO.File.Delete(FallBackDatabase)
      'Log success of this update
      DebugHandler("Converting database to version 2 format - completed with success")
      bUpgradeCompleted = True
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Reads the old Directory table by column position: 0 caller ID number, 1 caller ID name, 2
  ''' directory number, 3 directory name, 4 block flag. Each row is re-added with no picture.
  ''' </summary>
  Private Sub CopyDirectoryRecords(ByVal FallBackFile As String)
    Dim FallBackConnectionString As String
    Dim FallBackSQL As String
    Dim FallBackConnection As OleDbConnection
    Dim FallBackCommand As OleDbCommand
    Dim FallBackData As OleDbDataReader
    Dim bReadNext As Boolean
    Dim iPhoneNumberCounter As Integer
    Dim dirDirectoryData As gDirectoryRecord
    Try
      FallBackConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & FallBackFile
      FallBackSQL = "SELECT * FROM Directory"
      iPhoneNumberCounter = 0
      FallBackConnection = New OleDbConnection(FallBackConnectionString)
      FallBackCommand = New OleDbCommand(FallBackSQL, FallBackConnection)
      Try
        FallBackConnection.Open()
        ' CloseConnection makes closing the reader close the connection too.
        FallBackData = FallBackCommand.ExecuteReader(CommandBehavior.CloseConnection)
        Try
          bReadNext = FallBackData.Read()
          ' The loop ends when Read has passed the last row. A NULL field is copied as an empty value.
          Do While bReadNext = True
            With dirDirectoryData
              .CallerIDNumber = FallBackData.Item(0).ToString()
              .CallerIDName = FallBackData.Item(1).ToString()
              .DirectoryNumber = FallBackData.Item(2).ToString()
              .DirectoryName = FallBackData.Item(3).ToString()
              .Block = (FallBackData.IsDBNull(4) = False) AndAlso FallBackData.GetBoolean(4)
            End With 'dirDirectoryData 
            'Add the entry to the new Directory
            AddEntrytoDirectory(dirDirectoryData.CallerIDNumber, _
                                dirDirectoryData.CallerIDName, _
                                dirDirectoryData.DirectoryNumber, _
                                dirDirectoryData.DirectoryName, _
                                dirDirectoryData.Block, _
                                Nothing)
            iPhoneNumberCounter = iPhoneNumberCounter + 1
            bReadNext = FallBackData.Read()
          Loop
        Catch excError As Exception
          'A record could not be read
        End Try
      Catch excError As Exception
        'Problem opening database
      Finally
        ' Runs on success and failure alike, so the logged count is the number of rows copied
        ' before any stop.
        If FallBackData Is Nothing = False Then FallBackData.Close()
        If FallBackConnection.State = ConnectionState.Open Then FallBackConnection.Close()
        DebugHandler(CStr(iPhoneNumberCounter) & " Directory entries migrated.")
      End Try
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Field 0 is skipped so the new History table assigns its own keys.
  ''' </summary>
  Private Sub CopyHistoryRecords(ByVal FallBackFile As String)
    Dim FallBackConnectionString As String
    Dim FallBackSQL As String
    Dim FallBackConnection As OleDbConnection
    Dim FallBackCommand As OleDbCommand
    Dim FallBackData As OleDbDataReader
    Dim bReadNext As Boolean
    Dim iPhoneNumberCounter As Integer
    Dim HistoryData As gHistoryRecord
    Try
      FallBackConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & FallBackFile
      FallBackSQL = "SELECT * FROM History"
      FallBackConnection = New OleDbConnection(FallBackConnectionString)
      FallBackCommand = New OleDbCommand(FallBackSQL, FallBackConnection)
      'History Table fields
      'Field 0 = Autoincreamenter
      'Field 1 = History Phone Number
      'Field 2 = History Date
      'Field 3 = History Time
      'Field 4 = History Phone Line
      iPhoneNumberCounter = 0
      Try
        FallBackConnection.Open()
        FallBackData = FallBackCommand.ExecuteReader(CommandBehavior.CloseConnection)
        Try
          bReadNext = FallBackData.Read()
          Do While bReadNext = True
            If FallBackData.IsDBNull(2) = False AndAlso FallBackData.IsDBNull(3) = False Then
              With HistoryData
                .HistoryPhoneNumber = FallBackData.Item(1).ToString()
                .HistoryDate = FallBackData.GetDateTime(2)
                .HistoryTime = FallBackData.GetDateTime(3)
                .HistoryPhoneLine = FallBackData.Item(4).ToString()
              End With
              AddEntryToHistory(HistoryData.HistoryPhoneNumber, _
                                HistoryData.HistoryDate, _
                                HistoryData.HistoryTime, _
                                HistoryData.HistoryPhoneLine)
              iPhoneNumberCounter = iPhoneNumberCounter + 1
            End If
            bReadNext = FallBackData.Read()
          Loop
        Catch excError As Exception
          'A record could not be read
        End Try
      Catch excError As Exception
        'Problem opening database
      Finally
        If FallBackData Is Nothing = False Then FallBackData.Close()
        If FallBackConnection.State = ConnectionState.Open Then FallBackConnection.Close()
        DebugHandler(CStr(iPhoneNumberCounter) & " History entries migrated.")
      End Try
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
#End Region
  ''' <summary>
  ''' Blocks the caller until speech finishes while still pumping window messages. Other event
  ''' handlers can therefore run during an announcement.
  ''' </summary>
  Public Function Speak(ByVal WordsToSay As String) As Boolean
    Try
      Dim spSpeechObject As SpeechLib.SpVoice
      DebugHandler("Announce: " & WordsToSay)
      spSpeechObject = New SpeechLib.SpVoice()
      ' PlayRingSound checks this flag, so rings are not played over an announcement.
      gSpeechInProgress = True
      spSpeechObject.Speak(WordsToSay, SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync)
      ' Polls every 10 ms. DoEvents keeps the UI responsive between polls.
      Do While (spSpeechObject.WaitUntilDone(10) = False)
        Application.DoEvents()
      Loop
      gSpeechInProgress = False
      spSpeechObject = Nothing
      Return True
    Catch excError As Exception
      gSpeechInProgress = False
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
      Return False
    End Try
  End Function
  ''' <summary>
  ''' Returns the folder including its trailing backslash, e.g. "C:\a\b.wav" gives "C:\a\". A name
  ''' without a backslash, an empty string or Nothing gives "".
  ''' </summary>
  Public Function FindPath(ByVal FullFileName As String) As String
    'Finds the path from the full file name
    Dim i As Integer
    Try
      If FullFileName.Length > 0 Then
        For i = FullFileName.Length To 1 Step -1
          If Mid(FullFileName, i, 1) = "\" Or Mid(FullFileName, i, 1) = IO.Path.DirectorySeparatorChar Then Return Left(FullFileName, i)
        Next
      End If
      Return ""
    Catch excError As Exception
      Return ""
    End Try
  End Function
  ''' <summary>
  ''' Busy-waits while pumping messages, so other handlers can run during the wait.
  ''' </summary>
  Public Sub WaitxSeconds(ByVal WaitTime As Integer)
    Dim Now As DateTime
    Try
      ' The local variable named Now hides the Now function, which is why DateAndTime.Now is
      ' written out in full.
      Now = DateAndTime.Now.AddSeconds(WaitTime)
      Do Until DateAndTime.Now >= Now
        Application.DoEvents()
      Loop
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  Public Function IsRegistrationCodeValid(ByVal EncryptedRegistrationCode As String) As Boolean
    ' Valid means the decrypted code begins with the 13-character marker. Nothing after the marker
    ' is checked.
    Return (Left(modSecurity.EncryptDecrypt("Decrypt", EncryptedRegistrationCode), 13) = "**PridaRix**")
  End Function
  Public Function RegistrationCodeForSpecifiedDateNotYetPassed(ByVal EncryptedRegistrationCode As String) As Boolean
    Try
      Dim strDecryptedCode As Object = modSecurity.EncryptDecrypt("Decrypt", EncryptedRegistrationCode)
      ' Only 17 characters of the code are compared, so a match needs the decrypted gDateText to
      ' be exactly six characters long.
      Dim strLeft17 As Object = "**PridaRix" & modSecurity.EncryptDecrypt("Decrypt", gDateText)
      If Left(CStr(strDecryptedCode), 17) = strLeft17 Then
        ' The date is read from characters 18 to 29 of the decrypted code. The function returns
        ' True when that date is today or earlier. An unparsable date is caught and gives False.
        Return CDate(Mid(modSecurity.EncryptDecrypt("Decrypt", EncryptedRegistrationCode), 18, 12)) <= CDate(Now.Date)
      Else
        Return False
      End If
    Catch excError As Exception
      Return False
    End Try
  End Function
  ''' <summary>
  ''' gReportSliderFrom is read as a 3x3 grid: 1-3 top row, 4-6 middle row, 7-9 bottom row, with the
  ''' left, middle and right columns in that order. 5 means centred in every respect. Values outside
  ''' 1-9 fall through to Bottom/Right.
  ''' </summary>
  Public Sub SetSlidingDirection(ByRef Direction As String, ByRef StartingPosition As String, ByRef StartingSide As String)
    Try
      If gReportSliderFrom = 5 Then
        Direction = "Centre"
        StartingPosition = "Centre"
        StartingSide = "Centre"
        Exit Sub
      End If
      ' Only 1 means sideways. Every other value slides up and down.
      If gReportSliderDirection = 1 Then
        Direction = "Sideways"
      Else
        Direction = "Up and Down"
      End If
      If gReportSliderFrom = 1 Or gReportSliderFrom = 2 Or gReportSliderFrom = 3 Then
        StartingPosition = "Top"
      ElseIf gReportSliderFrom = 4 Or gReportSliderFrom = 6 Then
        StartingPosition = "Middle"
      Else
        StartingPosition = "Bottom"
      End If
      If gReportSliderFrom = 1 Or gReportSliderFrom = 4 Or gReportSliderFrom = 7 Then
        StartingSide = "Left"
      ElseIf gReportSliderFrom = 2 Or gReportSliderFrom = 8 Then
        StartingSide = "Middle"
      Else
        StartingSide = "Right"
      End If
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Sets the panel width and the X positions only. Y positions are left unchanged.
  ''' </summary>
  Public Sub SetDisplayLook(ByVal StartingSide As String, ByRef Panel As System.Windows.Forms.Panel, ByRef SlidingDisplay As System.Windows.Forms.TextBox, ByRef PhonePicture As System.Windows.Forms.PictureBox)
    Dim ControlGap, PanelGap As Integer
    Try
      PanelGap = 5
      ControlGap = 5
      If gSliderIncludePicture Then
        'Size and locate the panel
        Panel.Width = PanelGap * 2 + ControlGap + SlidingDisplay.Width + PhonePicture.Width
        ' For the left starting side the picture sits on the left. For every other side it sits on
        ' the right.
        If StartingSide = "Left" Then
          PhonePicture.Location = New System.Drawing.Point(Panel.Location.X + PanelGap, PhonePicture.Location.Y)
          SlidingDisplay.Location = New System.Drawing.Point(Panel.Location.X + PanelGap + PhonePicture.Width + ControlGap, SlidingDisplay.Location.Y)
        Else
          SlidingDisplay.Location = New System.Drawing.Point(Panel.Location.X + PanelGap, SlidingDisplay.Location.Y)
          PhonePicture.Location = New System.Drawing.Point(Panel.Location.X + PanelGap + SlidingDisplay.Width + ControlGap, PhonePicture.Location.Y)
        End If
      Else
        ' The +2 and -2 cancel, so the width is the display width plus 10.
        Panel.Width = PanelGap * 2 + (SlidingDisplay.Width + 2) - 2
        SlidingDisplay.Location = New System.Drawing.Point(Panel.Location.X + PanelGap, SlidingDisplay.Location.Y)
      End If
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  Public Sub PlayRingSound()
    Try
      If gSpeechInProgress = True Then Exit Sub
      Dim objSound As New ModSound.SoundClass
      objSound.PlaySoundFile(gRingFileName)
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  Public Sub GetCurrentDateAndTime(ByRef CurrentDate As Date, ByRef CurrentTime As Date)
    Try
      CurrentDate = DateAndTime.Now.Date
      ' TimeValue keeps only the time of day. CurrentTime carries no date of its own and must be
      ' paired with CurrentDate.
      CurrentTime = CDate(TimeValue(TimeString))
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Only 0 to 10 become words. Any other value is returned as digits, e.g. 11 gives "11" and -3
  ''' gives "-3". Trim removes the leading space that Str adds to non-negative numbers.
  ''' </summary>
  Public Function ConvertNumberToText(ByVal NumberIn As Integer, Optional ByVal Capital As Boolean = False) As String
    Dim TextWord As String
    Try
      If NumberIn < 0 Or NumberIn > 10 Then
        TextWord = Trim(Str(NumberIn))
      Else
        If Capital = True Then
          Select Case NumberIn
            Case 0
              TextWord = "Zero"
            Case 1
              TextWord = "One"
            Case 2
              TextWord = "Two"
            Case 3
              TextWord = "Three"
            Case 4
              TextWord = "Four"
            Case 5
              TextWord = "Five"
            Case 6
              TextWord = "Six"
            Case 7
              TextWord = "Seven"
            Case 8
              TextWord = "Eight"
            Case 9
              TextWord = "Nine"
            Case 10
              TextWord = "Ten"
          End Select
        Else
          Select Case NumberIn
            Case 0
              TextWord = "zero"
            Case 1
              TextWord = "one"
            Case 2
              TextWord = "two"
            Case 3
              TextWord = "three"
            Case 4
              TextWord = "four"
            Case 5
              TextWord = "five"
            Case 6
              TextWord = "six"
            Case 7
              TextWord = "seven"
            Case 8
              TextWord = "eight"
            Case 9
              TextWord = "nine"
            Case 10
              TextWord = "ten"
          End Select
        End If
      End If
      Return TextWord
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
      Exit Function
    End Try
  End Function
  Public Function FormatCallerIDNumber(ByVal CallerIDNumber As String) As String
    Dim X As String
    X = ""
    Try
      'Leave unchanged if blank or zero
      If CallerIDNumber = "" Then
        Return CallerIDNumber
      ElseIf CallerIDNumber = "0" Then
        Return CallerIDNumber
      End If
      Try
        'Do quick check only if number contains all numbers 
        If Trim(Str(Val(CallerIDNumber))) <> Trim(CallerIDNumber) Then
          'There are non-numeric characters
          Return CallerIDNumber
        End If
      Catch excErrorQuickCheck As Exception
      End Try
      X = Trim(CallerIDNumber)
      Try
        'Seven digits if no area code
        'Area code but no 1
        'Area code and 1
        Select Case Len(X)
          Case Is = 7
            ' For example, "1234567" gives "123-4567".
            X = Format(Val(CallerIDNumber), "###""-""####")
          Case Is = 10
            ' Ten digits get a literal leading 1, e.g. "2345678901" gives "1 (234) 567-8901".
            X = Format(Val(CallerIDNumber), "1 ""(""###"")"" ###""-""####")
          Case Is = 11
            ' Eleven digits use their own first digit, e.g. "12345678901" gives "1 (234)
            ' 567-8901".
            X = Format(Val(CallerIDNumber), "# ""(""###"")"" ###""-""####")
          Case Else
            Return CallerIDNumber
        End Select
      Catch excError As Exception
        DebugHandler(excError.TargetSite.name & "-a" & gFail & excError.Message)
      End Try
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & "-b" & gFail & excError.Message)
    End Try
    Return X
  End Function
  ''' <summary>
  ''' Drops every character with a code below 32, which includes tab, CR and LF, then trims. Empty
  ''' input gives "".
  ''' </summary>
  Private Function CleanString(ByVal StringToBeCleaned As Object) As String
    'Deleat any characters that can't be converted to HTML
    Dim StrOut As String = ""
    Dim y As String
    Dim x As Integer
    Try
      If StringToBeCleaned = "" Then Exit Try
      For x = 1 To Len(StringToBeCleaned)
        y = Mid(CStr(StringToBeCleaned), x, 1)
        If Asc(y) > 31 Then StrOut = StrOut & y
      Next
      StrOut = Trim(StrOut)
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
    Return StrOut
  End Function
  ''' <summary>
  ''' Does nothing unless gSessionLog is set. New entries are prepended, so the log reads newest
  ''' first.
  ''' </summary>
  Public Sub DebugHandler(ByVal MessageToBeDisplayed As String)
    Try
      Dim sRTFHeader, sRTFFooter, sCRLF As String
      Dim sBold, sNotBold As String
      If gSessionLog = False Then Exit Sub
      If MessageToBeDisplayed = "" Then Exit Sub
      ' Counted before formatting. The Catch gives the number back if the entry fails.
      gLogCount = gLogCount + 1
      'Make the log pretty
      'Header and Footer text in the log is stored as RTF but behaves as Text strings
      sRTFHeader = "{\rtf1\ansi "
      sRTFFooter = "}"
      'Turn carridge-line-feeds into a Rich Text Carriage Return, Line Feed
      sCRLF = "{ \par "
      'Rich Text bold block (will remain in effect until bold off block) 
      sBold = "\b "
      sNotBold = "\b0 "
      ' The separator line is stored as given, without escaping, numbering or a timestamp.
      If MessageToBeDisplayed = gAllDashes Then
        'MessageToBeDisplayed is standar single-line seperater, do not process it.
        gSessionLogText = sCRLF & MessageToBeDisplayed & sCRLF & sCRLF & gSessionLogText
      Else
        'The MessageToBeDisplayed is some sort of caption, process it so that it beinges easy to read
        'Remove unwanted character and then convert to string to the RTF format
        MessageToBeDisplayed = Trim(Replace(MessageToBeDisplayed, "\", "\\", , , CompareMethod.Binary)) 'Convert Backslash / Reverse Slash \ to Rich Text \\
        ' Must follow the backslash doubling; in the other order the \par markers just inserted
        ' would be escaped into literal text. CRLF is replaced before lone CR and LF so each pair
        ' gives one break, not two.
        MessageToBeDisplayed = Trim(Replace(MessageToBeDisplayed, vbCrLf, sCRLF, , , CompareMethod.Binary))
        MessageToBeDisplayed = Trim(Replace(MessageToBeDisplayed, vbCr, sCRLF, , , CompareMethod.Binary))
        MessageToBeDisplayed = Trim(Replace(MessageToBeDisplayed, vbLf, sCRLF, , , CompareMethod.Binary))
        ' Runs after line breaks become RTF markers, because CleanString would otherwise strip
        ' them.
        MessageToBeDisplayed = CleanString(MessageToBeDisplayed)
        If MessageToBeDisplayed = "" Then
          'Just return if the message to be displayed turned out to be nothing but invalid characters or control characters
          Exit Sub
        End If
        'Add the new text to the log
        gSessionLogText = sBold & _
                          "(" & Trim(Str(gLogCount)) & ") " & Now & " " & sNotBold & sCRLF & _
                          MessageToBeDisplayed & sCRLF & sCRLF & _
                          gSessionLogText
        If gDebugMessageBox = True Then MsgBox(Now & vbCrLf & MessageToBeDisplayed)
      End If
      ' Truncates from the end, so the oldest entries are the ones dropped once the log passes
      ' 51200 characters.
      gSessionLogText = Left(gSessionLogText, 51200)
      ' The rich text box is refreshed only while the session log form exists and is visible.
      If frmMaster.frmSessionLog Is Nothing = False AndAlso frmMaster.frmSessionLog.IsDisposed = False Then
        'The Session Log form has been laoded
        If frmMaster.frmSessionLog.visible = True Then
          'The Session Log form is visible
          frmMaster.frmSessionLog.BeginInvoke(New MethodInvoker(Sub() frmMaster.frmSessionLog.rtbSessionLog.rtf = sRTFHeader & gSessionLogText & sRTFFooter)) 'Update the log on the form, on the form's own thread
        End If
      End If
    Catch excError As Exception
      gLogCount = gLogCount - 1
    End Try
  End Sub
  ''' <summary>
  ''' Event IDs 1-2 are gated by gReportStartStop, IDs 3-5 by gReportCallsEMails, and type "Error"
  ''' by gReportErrors. Entries matching none of these are always written.
  ''' </summary>
  Public Sub WriteALogEntry(ByVal LogType As String, ByVal LogText As String, ByVal LogEventID As Integer)
    Dim objLogEntryType As EventLogEntryType
    Dim EventLogTarget As EventLog
    Try
      'Check to see if the event should be logged / is selected in user preferences
      'Checking for LogEventID 1 and 2 - Start/Stop of Program
      If LogEventID = 1 OrElse LogEventID = 2 Then
        'Check if Start/Stop is selected in user preferences
        If gReportStartStop = True Then
          'Continue to log this event
        Else
          'Do not log this event - Start/Stop is not selected in user preferences
          Exit Sub
        End If
      End If
      'Checking for LogEventID 3 and 4 - Timed dialer activation (an EMail or Call made)
      'Checking for LogEventID 5 - Auto Answer activation (an EMail or Call made)
      'Used by the following subs
      '   GeneralCalls_Sub()
      '   TimeCalls_Sub()
      '   AutoAnswer_Sub()
      '   SendPhoneNumbers()
      If LogEventID = 3 OrElse LogEventID = 4 OrElse LogEventID = 5 Then
        'Check if Calls/EMails is selected in user preferences
        If gReportCallsEMails = True Then
          'Continue to log this event
        Else
          'Do not log this event - Calls/EMails is not selected in user preferences
          Exit Sub
        End If
      End If
      'Check to see if we should log Errors
      If LogType = "Error" Then
        'Check if Errors is selected in user preferences
        If gReportErrors = True Then
          'Continue to log this event
        Else
          'Do not log this event - Errors is not selected in user preferences
          Exit Sub
        End If
      End If
      'Set default type before determining the type of entry to place in the Log
      objLogEntryType = EventLogEntryType.Information
      'Open a connection to the Event Log
      EventLogTarget = New EventLog("Application", Environment.MachineName, "PridaRix")
      ' An unrecognised LogType is still written, using the Information default set above.
      Select Case LogType
        Case "Error"
          objLogEntryType = EventLogEntryType.Error
        Case "Warning"
          objLogEntryType = EventLogEntryType.Warning
        Case "Info"
          objLogEntryType = EventLogEntryType.Information
        Case Else
          DebugHandler("WriteALogEntry: User selected an event log type that is not currently handled.")
      End Select
      Try
        ' A failed write is caught here so the viewer refresh below still runs.
        EventLogTarget.WriteEntry(LogText, objLogEntryType, LogEventID)
        'Close the event log connection
        EventLogTarget.Close()
        DebugHandler("Write to Windows Application Log:" & vbCrLf & LogText)
      Catch excError As Exception
        DebugHandler("Write to Windows Application Log Failed!")
      End Try
      If frmMaster.frmViewWindowsLog Is Nothing = False AndAlso frmMaster.frmViewWindowsLog.IsDisposed = False Then
        'The Windows Log form has been laoded
        If frmMaster.frmViewWindowsLog.Visible = True Then
          ' Refreshes the log viewer only when it is loaded and visible.
          frmMaster.frmViewWindowsLog.BeginInvoke(New MethodInvoker(Sub() frmMaster.frmViewWindowsLog.ViewEntries()))
        End If
      End If
    Catch excError As Exception
      DebugHandler(excError.TargetSite.name & gFail & excError.Message)
    End Try
  End Sub
End Module
