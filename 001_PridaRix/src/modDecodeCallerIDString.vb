Option Strict Off
Option Explicit On 

''' <summary>
''' Turns one modem caller ID message into a CallerIDRecord. Each character is one message byte once
''' the text-hex form has been converted, and the return codes listed below report what happened to
''' it.
''' </summary>
Public Module modDecodeCallerIDString
    '-- -----------------------------------------------------------------------------------
    '--
    '-- Return codes:
    '--
    '--     00 = success
    '--
    '--     01 = input stream was valid after being modified to decodeable form
    '--     02 = input stream is not in hexadecimal format and was converted to hex
	'--
    '--     10 = input stream is not HEX and has been modified for encoding
    '--
    '--     11 = input stream contains an invalid identifier
    '--     20 = input stream contains an invalid length
    '--     21 = invalid checksum
    '--     22 = input stream contains an invalid prefix character
    '--     23 = input stream does not agree with length in Byte 2
    '--     24 = input stream data length value of 00
    '--     25 = invalid length for type 4 input stream (the value in byte 2 was less than 09)
    '--     26 = length of a data element within stream is zero
    '--     27 = invalid input stream data content
    '--     29 = invalid data stream data length
	'--
    '-- -----------------------------------------------------------------------------------

    Sub DecodeCallerIDString(ByVal InputStream As String, ByRef aCallerIDRecord As CallerIDRecord, Optional ByRef ReturnCode As Integer = 0, Optional ByRef RevisedHexString As String = "")
        ' Every record field and the ReturnCode are reset first,
        ' so a message that fails validation leaves those fields empty.
        Dim CodeItem As String
        Dim IDLength As Integer
        Dim InputPointer, cnt As Integer
        Dim OriginalInputStream As String

        aCallerIDRecord.CallDate = ""
        aCallerIDRecord.CallTime = ""
        aCallerIDRecord.CallerName = ""
        aCallerIDRecord.CallerNumber = ""
        aCallerIDRecord.CallLongDistanceIndicator = ""
        aCallerIDRecord.CallType = False
        aCallerIDRecord.CallForwardType = False
        aCallerIDRecord.CallerOriginalNumber = ""
        ReturnCode = 0

        '-- Maybe the most processing, we need to start by ensuring that the incoming stream
        '-- is in "hex mode".  It can come in as a string of binary data, but for validation
        '-- processing, it has to be in hex
        OriginalInputStream = InputStream
        ' Only text beginning "80" or "04" is converted. The converted string comes back into
        ' OriginalInputStream through the ByRef parameter.
        EnsureInputStreamIsInHex(OriginalInputStream)

        ValidateInputStream(OriginalInputStream, ReturnCode)

        ' Only a checksum failure triggers repair. Validation tests the checksum before the prefix
        ' and the length byte, so a missing prefix or a missing checksum byte first shows up as
        ' 21.
        If ReturnCode = 21 Then

            '-- We will attempt to fix the input stream and retest it.
            '-- Adding the prefix and/or the checksum character

            TryAndCorrectABadInputStream(OriginalInputStream, ReturnCode)

            ' The repair routine returns 0 when one of its fixes validated and 1 when none did. A
            ' repaired stream is reported as 10 and an unrepaired one goes back to 21.
            If ReturnCode > 0 Then

                '-- Failed second validation so return the checksum
                ReturnCode = 21

            Else

                '-- Otherwise, flag the return code type as revised for decoding
                ReturnCode = 10

            End If

        End If
        ' The caller gets the byte form, including any repair, even when decoding is skipped
        ' below.
        RevisedHexString = OriginalInputStream
        ' Codes 0, 10 and 11 are decoded. With 11, element codes this routine does not know are
        ' passed over by the Select Case.
        If ReturnCode < 20 Then

            '-- Retrieve and test the first byte
            CodeItem = Left(OriginalInputStream, 1)
            ' Short format: prefix, length byte, 4 date characters, 4 time characters, then the
            ' number.
            If Asc(CodeItem) = 4 Then

                '-- If it is 04 (ascii) then this is a short format stream
                '-- Should just be the "AABBCC" fields.  I believe this is
                '-- common for "no caller information" results
                '-- I have yet to see a Flag stream

                IDLength = Asc(Mid(OriginalInputStream, 2, 1))

                '-- Complete the record object
                aCallerIDRecord.CallDate = Mid(OriginalInputStream, 3, 4)
                aCallerIDRecord.CallTime = Mid(OriginalInputStream, 7, 4)
                ' The number fills what the length byte leaves after the 8 date and time bytes. A
                ' length of 18 gives a 10-character number at positions 11 to 20. Validation
                ' rejects lengths below 9 with code 25, so the number has at least one character.
                aCallerIDRecord.CallerNumber = Mid(OriginalInputStream, 11, IDLength - 8)
            Else

                '-- This appears to be a long format input stream
                '-- First character should have been 0x80

                '-- Start at the first data item (after the checksum fields)
                InputPointer = 3
                ' Each element is a code byte, a length byte and its data. Position 1 is the
                ' prefix, position 2 is the message length and the last byte is the checksum, so
                ' the walk starts at 3.
                Do While InputPointer < Len(OriginalInputStream) - 1

                    '-- Retrieve the hex-code for the next data element
                    CodeItem = CStr(Asc(Mid(OriginalInputStream, InputPointer, 1)))
                    InputPointer = InputPointer + 1

                    '-- now retrieve the integer-value of the data length
                    IDLength = Asc(Mid(OriginalInputStream, InputPointer, 1))
                    InputPointer = InputPointer + 1

                    '-- Finally, test the code item and parse the data to its appropriate
                    '-- variable within the record object
                    Select Case CodeItem
                        Case "1"
                            '-- Month, Date, Hour, Minute
                            '-- (fixed 8 bytes)
                            aCallerIDRecord.CallDate = Mid(OriginalInputStream, InputPointer, 4)
                            ' The first 4 data characters are month and day and the next 4 are
                            ' hour and minute. Validation requires this element's length byte to
                            ' be 8.
                            aCallerIDRecord.CallTime = Mid(OriginalInputStream, InputPointer + 4, 4)

                        Case "2", "3", "4"
                            '-- Caller ID number (variable length)
                            aCallerIDRecord.CallerNumber = Mid(OriginalInputStream, InputPointer, IDLength)

                        Case "6"
                            '-- Long distance indicator (variable length)
                            aCallerIDRecord.CallLongDistanceIndicator = Mid(OriginalInputStream, InputPointer, IDLength)

                        Case "7", "8"
                            '-- Caller name (variable length)
                            aCallerIDRecord.CallerName = Mid(OriginalInputStream, InputPointer, IDLength)

                        Case "17"
                            '-- Call type (fixed length)
                            aCallerIDRecord.CallType = Asc(Mid(OriginalInputStream, InputPointer, IDLength))

                        Case "18"
                            '-- Caller Original Number

                            aCallerIDRecord.CallerOriginalNumber = Mid(OriginalInputStream, InputPointer, IDLength)

                        Case "21"
                            '-- Call Forward Type (fixed length)
                            aCallerIDRecord.CallForwardType = Asc(Mid(OriginalInputStream, InputPointer, IDLength))
                    End Select

                    ' The pointer now sits on the next element's code byte.
                    InputPointer = InputPointer + IDLength
                Loop
            End If

        End If

    End Sub
    ''' <summary>
    ''' Text such as "8005" becomes Chr(128) &amp; Chr(5). Any other input is left untouched,
    ''' including raw bytes that already start with Chr(128) or Chr(4).
    ''' </summary>
    Sub EnsureInputStreamIsInHex(ByRef InputStream As Object)
        Dim FirstChar As String
        Dim cnt As Integer
        Dim OutputStream As String
        Dim workingValue As Integer

        FirstChar = Mid(CType(InputStream, String), 1, 2)

        '-- Calling program and device calls this function several ways
        '-- if hex values were passed in as strings (e.g., "00", "09", "FF")
        '-- they will be read as ascii equivalents (e.g, Chr(10),Chr(12),Chr(255))

        '-- This routine will change the character-string version of the hex values
        '-- into their equivalent hex-value characters for proper handling

        '-- If the hex values are already in this form, "04" and "80" they will be
        '-- seen as types (Chr(4) & Chr(128))

        '-- In this case, just bypass the address these need to be converted
        If FirstChar = "80" Or FirstChar = "04" Then
            OutputStream = ""
            For cnt = 1 To Len(InputStream) Step 2
                ' Each pair of text digits becomes one byte: "8" and "0" give 8 * 16 + 0 = 128.
                workingValue = Val("&H" & Mid$(CStr(InputStream), cnt, 1)) * 16 + Val("&H" & Mid$(CStr(InputStream), cnt + 1, 1))
                OutputStream = OutputStream & Chr(workingValue)
            Next cnt
            InputStream = OutputStream
        End If

    End Sub
    ''' <summary>
    ''' Does the reverse of EnsureInputStreamIsInHex: each character becomes two uppercase hex
    ''' digits, so Chr(128) gives "80".
    ''' </summary>
    Sub ExpandHexString(ByVal InputStream As String, ByRef OutputStream As String)
        Dim cnt, workingValue, B1, B2 As Integer

        OutputStream = ""
        For cnt = 1 To Len(InputStream)
            workingValue = Asc(Mid(InputStream, cnt, 1))
            B2 = workingValue Mod 16
            ' Subtracting the remainder first makes the division exact, so assigning the Double
            ' result to an Integer never rounds.
            B1 = (workingValue - B2) / 16
            OutputStream = OutputStream & Trim(Mid("0123456789ABCDEF", B1 + 1, 1)) & Trim(Mid("0123456789ABCDEF", B2 + 1, 1))
        Next cnt
    End Sub
    ''' <summary>
    ''' Accepts the prefix either as a byte (4 or 128) or as text ("04" or "80").
    ''' </summary>
    Private Function ValidateFirstByte(ByVal InputStream As String) As Boolean
        Dim FirstChar, FirstTwo As String

        '-- Retrieve the first 2 characters
        FirstChar = Left(InputStream, 1)
        FirstTwo = Mid(InputStream, 1, 2)

        '-- Should be either 0x04 or 0x80
        '-- If string is not in hex, either value will be found as "04" or "80"
        '-- OTHERWISE, they would appear as a "control" character as the Chr$(4)
        '-- or Chr$(128)
        If Asc(FirstChar) = 4 Or Asc(FirstChar) = 128 Or FirstTwo = "04" Or FirstTwo = "80" Then
            ValidateFirstByte = True
        Else
            ValidateFirstByte = False
        End If

    End Function
    ''' <summary>
    ''' Returns the byte that brings the sum of all bytes plus the checksum to a multiple of 256. A
    ''' byte sum of 500 leaves 244 after Mod 256, so the checksum is 256 - 244 = 12.
    ''' </summary>
    Private Function CalculateChecksum(ByVal DataStream As String) As Integer
        Dim cnt As Integer
        Dim Sum As Integer
        Dim Total As Integer

        '-- Adds item byte to the running SUM as an unsigned int32 value
        '-- Then masks the SUM with FF so just the low BYTE remains
        '-- Subtract SUM from 256 (0x100h)
        '-- 2's complement function is what sign does

        '-- Sum the data stream byte by byte
        Sum = 0
        For cnt = 1 To Len(DataStream)
            Sum = Sum + Asc(CStr(Mid(DataStream, cnt, 1)))
        Next cnt

        '-- Take only the low-order BYTE (2's complement)
        Sum = Sum Mod 256

        '-- Subtract the sum from 256
        Total = (256 - Sum) Mod 256
        CalculateChecksum = Total

    End Function
    ''' <summary>
    ''' The last character is taken as the received checksum. The only caller has already ensured at
    ''' least 3 characters.
    ''' </summary>
    Private Function ValidateChecksum(ByVal HexDataStream As String) As Boolean
        Dim astring As String
        Dim CheckSum, ExpectedChecksum As Integer

        '-- Pop the checksum byte off the end of the input data stream
        '-- in order to calculate the expected stream
        CheckSum = Asc(Right(HexDataStream, 1))
        astring = Left(HexDataStream, Len(HexDataStream) - 1)

        '-- Now calculate the expected checksum
        ExpectedChecksum = CalculateChecksum(astring)

        '-- now compare what we received vs what we expect
        If CheckSum = ExpectedChecksum Then
            ValidateChecksum = True
        Else
            ValidateChecksum = False
        End If

    End Function
    ''' <summary>
    ''' Sets 0 or the first failing code. The checks run in a fixed order: size, checksum, prefix,
    ''' length byte, then the format-specific checks. Changing that order changes which code a
    ''' damaged message reports, and only 21 leads to repair.
    ''' </summary>
    Private Sub ValidateInputStream(ByRef HexDataStream As String, ByRef ReturnCode As Integer)
        '-- This function will attempt to validate the checksum according the protocol being used
        '-- it will need to account for the shortened and longer forms of the calling stream.
        '-- HexDataStream is a digit string of HEX encoded characters
        Dim InputPointer, IDLength As Integer
        Dim CodeItem As Integer
        Dim Length, cnt As Integer

        ReturnCode = 0

        '-- Must be a minimum of 3 chars

        If Len(HexDataStream) < 3 Then
            ReturnCode = 20
            Exit Sub
        End If

        '-- Length AND checksum validated

        If Not ValidateChecksum(HexDataStream) Then
            '-- checksum failed
            ReturnCode = 21
            Exit Sub
        End If

        '-- Has to start with the constants prefix

        If Not ValidateFirstByte(HexDataStream) Then
            ReturnCode = 22
            Exit Sub
        End If

        '-- 2nd byte should be the length of the remaining data stream

        Length = Asc(CStr(Mid(HexDataStream, 2, 1)))
        ' A message is prefix + length byte + data + checksum, so a length byte of 18 needs 21
        ' characters.
        If Len(HexDataStream) <> Length + 3 Then
            ReturnCode = 23
            Exit Sub
        End If

        '-- 2nd byte should not return 0.

        If Length = 0 Then
            '-- The datalength is zero
            ReturnCode = 24
            Exit Sub
        End If

        '-- The specific Data Stream Validation

        If Asc(Left(HexDataStream, 1)) = 4 Then

            '-- 2nd byte is the total length of the remaining bytes.

            If Asc(Mid(HexDataStream, 2, 1)) < 9 Then
                ' No Exit Sub is needed because nothing else runs for the short format.
                ReturnCode = 25
            End If

        Else

            '-- Call ID Details (2) Stream

            InputPointer = 3
            Do While InputPointer < Len(HexDataStream) - 1
                CodeItem = Asc(Mid(HexDataStream, InputPointer, 1))
                InputPointer = InputPointer + 1
                IDLength = Asc(Mid(HexDataStream, InputPointer, 1))
                If IDLength = 0 Then
                    ReturnCode = 26
                    Exit Sub
                End If

                '-- validate the contents of the stream
                Select Case CodeItem
                    Case 1

                        '-- Month, Date, Hour, Minute (fixed)
                        If Asc(Mid(HexDataStream, InputPointer, 1)) <> 8 Then
                            ReturnCode = 27
                            Exit Sub
                        End If

                    Case 2, 3, 4, 6, 7, 8, 17, 18, 21

                        '-- Nothing to validate

                    Case Else
                        '-- Invalid code item in the stream
                        ReturnCode = 11
                        Exit Sub
                End Select
                ' From the length byte, skipping the data plus one lands on the next code byte. A
                ' length byte at 4 holding 8 moves the pointer to 13.
                InputPointer = InputPointer + IDLength + 1

                '-- Protect against running off the end of the data stream
                If InputPointer > Len(HexDataStream) Then
                    ReturnCode = 29
                    Exit Sub
                End If
            Loop
        End If

    End Sub
    ''' <summary>
    ''' Tries one fix at a time and validates each candidate: prefix 0x80, prefix 0x04, an appended
    ''' checksum, a rewritten length byte, then a date length forced to 8. The first candidate that
    ''' validates to 0 replaces HexDataStream. Otherwise the stream is left unchanged and ReturnCode
    ''' is 1.
    ''' </summary>
    Private Sub TryAndCorrectABadInputStream(ByRef HexDataStream As String, ByRef ReturnCode As Integer)
        Dim CodeItem, cnt, IDLength As Integer
        Dim ValidationCode As Integer
        Dim DatePointer As Integer = 0
        Dim Value As Integer
        Dim Length As Integer
        Dim astring As String

        ReturnCode = 0 ' success

        '-- Help for the two possible "checksum" errors. This testing will attempt
        '-- to correct the incoming stream for both a missing prefix or a missing
        '-- checksum field.

        '-- Determine the value of the length  passed in
        '-- .. use as a check vs a failed input stream and to determine if validated
        '-- was passed because of an actual failed checksum
        '-- or more likely because the prefix or checksum field was missing.

        Length = Len(HexDataStream)

        '-- The first sequence to know is that the input stream STARTS with
        '-- either of the two prefixes (0x80 or 0x04) or that those fields are
        '-- present but in their ascii format ("80" or "04").

        '-- The following test will attempt to fix any invalid prefixes
        '-- 0x80 past was missing hex encoding
        '-- 0x03 will never be valid (1 byte = no content)
        '-- 0x04 same thing but also it was no hex-encoded

        If Not ValidateFirstByte(HexDataStream) Then
            '-- Begins with something other than 0x80 or 0x04 (of it is un-encoded)
            '-- Check for "80" in first byte (most likely case)
            '-- replace the first byte with \x80
            astring = HexDataStream
            ' The first character is replaced, not inserted. This routine runs only after a 21,
            ' which needs at least 3 characters, so Length - 1 is positive.
            astring = Chr(128) & (Right(HexDataStream, Length - 1))
            ValidateInputStream(astring, ValidationCode)
            If ValidationCode = 0 Then
                '-- a successful validation is when the validationerror (returncode) is false and equals a value of 0
                HexDataStream = astring
                Exit Sub   '-- it will exit the sub here if successful after replacing the first byte with \x80.
            End If

            '-- Check if the prefix is 0x04
            '-- replace the first byte with \x04
            astring = Chr(4) + Right(HexDataStream, Length - 1)
            ValidateInputStream(astring, ValidationCode)
            If ValidationCode = 0 Then
                HexDataStream = astring
                Exit Sub
            End If
        End If

        '-- Passing beyond this points means the checksum was failed either because of the prefix check
        '-- (caused by it being wrong or missing) or it is simply a bad checksum. There is no way to tell here
        '-- but we are going to continue and re-calculate the checksum field and append it
        '-- and then assume if the validation passes then the checksum itself was missing!

        '-- Other inconsistencies within any of the active protocol(s) will be picked up via the regular
        '-- validation processing after the checksum is corrected. This routine has done all it can do to
        '-- determine if the incoming (possible valid) input stream is corrected. If the stream is
        '-- completed beyond this point, it is NOT VALID and the validate process will capture the failure as usual

        '-- May be missing the checksum character.  Check for consistency.

        '-- Missing prefix is not the only possible fix. Another is that the Checksum
        '-- field is missing.

        If Asc(Mid(HexDataStream, 2, 1)) = Length - 2 Then

            '-- short format input stream

            If Asc(Left(HexDataStream, 1)) = 4 Then

                '-- Calculate new checksum and append
                Value = CalculateChecksum(CStr(HexDataStream))
                ' A length byte equal to Length - 2 means the message is exactly one byte short of
                ' Length + 3, which fits a missing checksum. A length byte of 18 fits a
                ' 20-character message.
                astring = CStr(HexDataStream) & Chr(Value)
                ValidateInputStream(astring, ValidationCode)
                If ValidationCode = 0 Then
                    HexDataStream = astring
                    Exit Sub
                End If
            Else

                '-- Long format (2)
                '-- Pointer to the length byte of the first data record
                cnt = 4

                '-- Read through the entire message -- any improperly parsed messages
                '-- Any improperly parsed messages will exceed the length of the post data
                '-- or have a zero length and return an error -- next data type should
                '-- be found at the total length + the length info

                Do While cnt < Len(HexDataStream)
                    ' cnt points at length bytes. Adding IDLength + 2 skips the data and the next
                    ' code byte, so a length byte at 4 holding 8 moves cnt to 14.
                    IDLength = Asc(Mid(HexDataStream, cnt, 1))

                    If IDLength = 0 Then

                        ' 999 ends the walk and can never equal Length + 2 for a message whose
                        ' length byte fits in one byte.
                        cnt = 999

                    Else

                        cnt = cnt + IDLength + 2

                    End If

                Loop

                ' When the last element ends at the final character, the next length byte would
                ' fall at Length + 2. This shows the elements fill the message with no checksum
                ' byte after them.
                If cnt = Length + 2 Then

                    '-- Calculate new checksum and append it

                    Value = CalculateChecksum(HexDataStream)
                    astring = HexDataStream & Chr(Value)
                    ValidateInputStream(astring, ValidationCode)
                    If ValidationCode = 0 Then

                        HexDataStream = astring
                        Exit Sub
                    End If
                End If
            End If

        End If

        '-- Not trying to capture the missing checksum errors but the first byte may be correct
        '-- but the 2nd byte (the data length) might be incremented by 1 (the value may have included the
        '-- missing checksum field in the count.  If it is that, fix that

        If Asc(Mid(HexDataStream, 2, 1)) <> Length - 3 Then
            '-- Replace the length byte
            astring = Left(HexDataStream, 1) & Chr(Length - 3) & Right(HexDataStream, Length - 2)
            ' The candidate keeps the prefix, puts Length - 3 in byte 2 and keeps the rest, so a
            ' 21-character message gets 18.
            ValidateInputStream(astring, ValidationCode)
            If ValidationCode = 0 Then
                '-- successful
                HexDataStream = astring
                Exit Sub
            End If
        End If

        '-- Okay, the checksum is correct, the 1st and 2nd bytes are correct
        '-- Cycle through the fields and evaluate the field parse for an improper
        '-- length causing problems with the call encode by any parsing programs
        '-- If the code has a type 01 field, be sure the first data byte is an 08

        '-- Short type header, check it also

        If Asc(Left(HexDataStream, 1)) = 4 Then
            DatePointer = 3
        Else
            '-- Now attempt to parse the fields looking for problems
            cnt = 3
            Do While cnt < Len(HexDataStream) - 1
                CodeItem = Asc(Mid(HexDataStream, cnt, 1))
                IDLength = Asc(Mid(HexDataStream, cnt + 1, 1))
                If IDLength = 0 Then

                    cnt = Len(HexDataStream)
                Else

                    Select Case CodeItem
                        Case 1
                            ' DatePointer marks the date element's length byte, which is forced to
                            ' 8 below.
                            DatePointer = cnt + 1
                    End Select
                    cnt = cnt + IDLength + 2
                End If

            Loop
        End If

        '-- Eliminate a bug that generates a bad data length for the date and time field
        '-- Check only if the field is present in the current stream

        If DatePointer > 0 Then

            If Asc(Mid(HexDataStream, DatePointer, 1)) <> 8 Then

                ' Only the byte at DatePointer is replaced. The total length stays the same.
                astring = Left(HexDataStream, DatePointer - 1) & Chr(8) & Right(HexDataStream, Length - DatePointer)
                ValidateInputStream(astring, ValidationCode)

                If ValidationCode = 0 Then

                    '-- successful
                    HexDataStream = astring
                    Exit Sub

                End If

            End If

        End If

        ' -- give up you cannot fix this
        ReturnCode = 1        '-- Unable to fix - ALTHOUGH A 1 IS "SUCCESS", IT HAS TO BE RETURNED OTHER FUNCTIONS THAN THIS.

    End Sub
    ''' <summary>
    ''' Date and time are kept as raw characters. CallType and CallForwardType hold a single byte
    ''' value from 0 to 255.
    ''' </summary>
    Public Structure CallerIDRecord
        Friend CallDate As String
        Friend CallTime As String
        Friend CallerName As String
        Friend CallerNumber As String
        Friend CallLongDistanceIndicator As String
        Friend CallType As Integer
        Friend CallForwardType As Integer
        Friend CallerOriginalNumber As String
    End Structure
End Module
