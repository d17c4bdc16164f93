Public Module FrameParser

    Public Structure ParseResult
        Friend _serial As String
        Friend _checksum As String
        Friend _model As String
        Friend _payload As String
        Friend _extra As String
        Friend _flag As Integer
        Friend _mode As Integer
        Friend _label As String
    End Structure

    '*******************************************************************************************************
    '******************************************************************************************************
    ' SUPER MEMO 2
    Friend Sub ParseRecord(sIn As String, ByRef r As ParseResult, ByRef iOffset As Integer, ByRef sError As String)

        r._serial = String.Empty                           ' v6.1.0
        r._checksum = String.Empty                         ' v6.0.1
        r._model = String.Empty
        r._payload = String.Empty
        r._extra = String.Empty
        r._flag = 0
        r._mode = 0
        r._label = String.Empty

        ' DecodeSM2Test writes a code only when a check fails, so this 0 is what marks a block as
        ' valid.
        iOffset = 0

        Dim sDecode As String = sIn
        DecodeHex(sDecode)

        DecodeSM2Test(sDecode, iOffset)

        ' block corrupted or blank
        ' If block corrupted exit as soon as possble
        If iOffset = 21 Then
            DecodeSM2Recover(sDecode, iOffset)
            If iOffset > 0 Then
                iOffset = 21             ' 21- Block unrecoverable
            Else
                iOffset = 10             ' 10- Block recovered
            End If
        End If

        ' sError receives the decoded (and possibly repaired) block for every outcome, not only
        ' failures.
        sError = sDecode

        ' Codes below 20 are decoded: 0 valid, 10 recovered, and 11 (unrecognised field type).
        ' Unknown types fall through the Select Case below and are skipped.
        If iOffset < 20 Then

            ' Decode all fields in the block
            Dim lLengthOfField As Integer

            If Asc(Left(sDecode, 1)) = 4 Then

                ' Simple structure
                '-----------------------------
                lLengthOfField = Asc(Mid(sDecode, 2, 1))
                r._serial = Mid(sDecode, 3, 4)
                r._checksum = Mid(sDecode, 7, 4)
                ' The length byte counts everything from position 3 to the end of the payload, so
                ' 8 is subtracted for serial and checksum. For example, a length of 12 gives a
                ' 4-character payload at positions 11 to 14, with the block checksum at 15.
                r._payload = Mid(sDecode, 11, lLengthOfField - 8)


            Else

                Dim i As Integer = 3
                ' Stops before the final character, which holds the block checksum.
                While i < Len(sDecode) - 1
                    Dim lType As String = Asc(Mid(sDecode, i, 1))
                    i = i + 1
                    lLengthOfField = Asc(Mid(sDecode, i, 1))
                    i = i + 1

                    Select Case lType
                        Case 1
                            ' SM2 code used for document description
                            r._serial = Mid(sDecode, i, 4)
                            r._checksum = Mid(sDecode, i + 4, 4)

                        Case 2, 3, 4
                            ' SM1 Date codes
                            r._payload = Mid(sDecode, i, lLengthOfField)

                        Case 6
                            ' Document produced date
                            r._extra = Mid(sDecode, i, lLengthOfField)

                        Case 7, 8
                            ' Simple date
                            r._model = Mid(sDecode, i, lLengthOfField)


                        Case 17
                            ' Claim class
                            r._flag = Asc(Mid(sDecode, i, lLengthOfField))

                        Case 18
                            ' Claim drawn on
                            r._label = Mid(sDecode, i, lLengthOfField)

                        Case 21
                            ' Case status code for Torts claims
                            r._mode = Asc(Mid(sDecode, i, lLengthOfField))

                    End Select

                    ' i now points at the next type byte.
                    i = i + lLengthOfField

                End While
            End If
        End If

    End Sub

    '****************************************************************
    '****************************************************************
    Friend Sub DecodeHex(ByRef sDecode As String)
        Try
            Dim iasc As Integer
            Dim sCode As String = Mid(sDecode, 1, 2)

            ' Only text starting "EF" or "FE" is treated as hex. Anything else is left untouched
            ' and parsed as raw characters.
            If Not (sCode = "EF" Or sCode = "FE") Then
                Exit Sub
            End If

            Dim sDecodedString As String = String.Empty
            For i As Integer = 1 To Len(sDecode) Step 2
                ' Each pair of hex digits becomes one character, so "EF0A" becomes Chr(239) &
                ' Chr(10). A missing second digit on odd-length input counts as 0.
                iasc = Val("&H" & Mid(sDecode, i, 1)) * 16 + Val("&H" & Mid(sDecode, i + 1, 1))
                sDecodedString = sDecodedString & Chr(iasc)
            Next i
            sDecode = sDecodedString

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    '****************************************************************
    '****************************************************************
    Friend Sub EncodeString(sString As String, ByRef sDecodedString As String)

        Try
            sDecodedString = String.Empty
            Dim i As Integer
            Dim c As Integer
            Dim x As Integer

            For i = 1 To Len(sString)

                c = Asc(Mid(sString, i, 1))
                x = c Mod 16
                ' c - x is a multiple of 16, so this division is exact. For example, "A" (65)
                ' gives c = 4 and x = 1, which becomes "41", high nibble first.
                c = (c - x) / 16
                sDecodedString = sDecodedString & Trim$(Mid("0123456789ABCDEF", c + 1, 1)) _
                & Trim$(Mid("0123456789ABCDEF", x + 1, 1))

            Next i
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

    '****************************************************************
    '****************************************************************
    Private Function DecodeSM2Initial(sIn As String) As Boolean

        Try
            Dim sCode As String = Left(sIn, 1)
            Dim sCode2 As String = Mid(sIn, 1, 2)
            ' 04 - Complete block
            ' 80 - Joint Block
            If Asc(sCode) = 4 Or Asc(sCode) = 128 Or sCode2 = "FE" Or sCode2 = "EF" Or Asc(sCode) = 239 Or Asc(sCode) = 254 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Function
    '****************************************************************
    '****************************************************************
    Private Function DecodeSM2Checksum(sString As String) As Integer

        Try
            Dim lRet As Integer = 0
            For i As Integer = 1 To Len(sString)
                lRet = lRet + Asc(Mid(sString, i, 1))
            Next i
            ' Example: characters summing to 300 give 300 Mod 256 = 44, so the checksum is 256 -
            ' 44 = 212.
            lRet = lRet Mod 256
            Return CInt((2 ^ 8 - lRet) Mod 256)

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Function
    '****************************************************************
    '****************************************************************
    Private Function DecodeSM2CheckOK(sString As String) As Boolean

        Try
            ' The last character is the checksum of everything before it.
            Dim lChecksum As Integer = Asc(Right(sString, 1))
            Dim sLeft As String = Left(sString, Len(sString) - 1)
            Dim lChecksum2 As Integer = DecodeSM2Checksum(sLeft)

            If lChecksum = lChecksum2 Then
                Return True
            End If

            Return False

        Catch
            Return False
        End Try
    End Function
    '****************************************************************
    '****************************************************************
    Private Sub DecodeSM2Test(ByRef sIn As String, ByRef by As Integer)

        Try
            Dim lLengthAtStart As Integer
            Dim lpos As Integer
            Dim lLengthValue As Integer
            Dim li As Integer

            ' Test 1 - Length of block greater than 2
            ' --------------------------------
            If Len(sIn) < 3 Then
                by = 20        ' 20- Block too short
                Exit Sub
            End If

            ' Checksum check
            ' --------------------------------
            If Not DecodeSM2CheckOK(sIn) Then
                by = 21         ' 21- Block corrupted
                Exit Sub
            End If

            ' Test 2 - Initial header
            ' --------------------------------
            If Not DecodeSM2Initial(sIn) Then
                by = 22        ' 22- Block corrupted
                Exit Sub
            End If

            ' Test 3 - First length value
            ' --------------------------------
            lLengthAtStart = Asc(Mid(sIn, 2, 1))

            ' Test 4 - the first length value should be the length of the block
            ' --------------------------------
            If Len(sIn) <> lLengthAtStart + 3 Then
                by = 23          ' Block corrupted -- The first length value should be the length of the block
                Exit Sub
            End If

            ' Test 5 - Length check on all the fields
            ' Cycle through the block hopping from length indicator to length indicator and see
            ' whether you get an even number of hops
            '-----------------------------------------
            lpos = 3

            If lLengthAtStart = 0 Then
                by = 24         ' Block corrupted - Indicated length is zero
                Exit Sub
            ElseIf Asc(Left(sIn, 1)) = 4 Then

                ' The length of a simple card has to be greater than 8 since you always
                ' have the initial header, the length indicator, the type field (1), the
                ' length field (should be 4), the SM2 code (2 bytes) and the
                ' SM2P code (2 bytes)
                ' ------------------------------------------------------------------------
                If Asc(Mid(sIn, 2, 1)) < 9 Then
                    by = 25         ' Block corrupted - Simple card. Length of block should be greater than 8
                    Exit Sub
                End If
            Else

                Do While lpos < Len(sIn) - 1
                    ' Jump to the length value
                    li = Asc(Mid(sIn, lpos, 1))
                    lpos = lpos + 1
                    lLengthValue = Asc(Mid(sIn, lpos, 1))

                    If lLengthValue = 0 Then
                        by = 26             ' Block corrupted - Field length is zero
                        Exit Sub
                    End If

                    Select Case li

                        ' No including year if 4 digits or more in  code
                        Case 1
                            ' lpos already points at the length byte here, so a type 1 field must
                            ' be exactly 8 characters: the 4 + 4 that ParseRecord reads.
                            If Asc(Mid(sIn, lpos, 1)) <> 8 Then
                                by = 27     ' Block corrupted - Problem with SM2 code
                                Exit Sub
                            End If

                        Case 2, 3, 4, 6, 7, 8, 17, 18, 21

                            ' 2,3,4 - SM1 Dates
                            ' 6 - Date produced
                            ' 7, 8 - User fields
                            ' 17 - Claim class code
                            ' 18 - Claim drawn on
                            ' 21 - Case status code (Torts)

                        Case Else
                            by = 11     ' 11 Unrecognised field - Cannot interpret block
                            Exit Sub

                    End Select
                    ' Moves from the length byte over the field data to the next type byte. For
                    ' example, type at 3 and length 5 at 4 puts the next type at 10.
                    lpos = lpos + lLengthValue + 1
                    ' A field that runs past the end of the string means the block was truncated.
                    If lpos > Len(sIn) Then
                        by = 29         ' Usually because the indicated end of block occurs after the
                        ' actual end of block. i.e. the block has been truncated
                        Exit Sub
                    End If

                Loop

            End If

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try

    End Sub
    '****************************************************************
    '****************************************************************
    Private Sub DecodeSM2Recover(ByRef sIn As String, ByRef by As Integer)

        Try
            ' Reports 0 when a repair passed DecodeSM2Test and 1 when none did. ParseRecord remaps
            ' these to 10 and 21.
            by = 0

            Dim iPos2 As Integer = 0
            Dim lLenOfBlock As Integer = Len(sIn)
            Dim sTemp As String
            Dim lpos As Integer
            Dim iPos As Integer
            Dim li As Integer

            ' Each repair is tried on a copy, and sIn is replaced only when the copy passes
            ' DecodeSM2Test. The first repair that passes wins.
            If Not DecodeSM2Initial(sIn) Then

                ' Remove the beginning of the block and replace it with a valid header
                ' -------------------------------------------------------------------------------------
                sTemp = sIn
                sTemp = Chr(128) & Right(sIn, lLenOfBlock - 1)
                DecodeSM2Test(sTemp, lpos)

                If lpos = 0 Then
                    sIn = sTemp
                    Exit Sub
                End If

                sTemp = Chr(4) & Right(sIn, lLenOfBlock - 1)
                DecodeSM2Test(sTemp, lpos)

                If lpos = 0 Then
                    sIn = sTemp
                    Exit Sub
                End If
            End If

            ' The checksum at the end of the block may be missing
            ' -----------------------------------------------------------------------------------------
            If Asc(Mid(sIn, 2, 1)) = lLenOfBlock - 2 Then
                If Asc(Left(sIn, 1)) = 4 Then
                    iPos = DecodeSM2Checksum(sIn)
                    sTemp = sIn & Chr(iPos)
                    DecodeSM2Test(sTemp, lpos)
                    If lpos = 0 Then
                        sIn = sTemp
                        Exit Sub
                    End If
                Else
                    iPos = 4
                    ' Hops from length byte to length byte (length + 2 each time). A zero length
                    ' aborts the walk.
                    While iPos < Len(sIn)
                        li = Asc(Mid(sIn, iPos, 1))
                        If li = 0 Then
                            iPos = 999
                        Else
                            iPos = iPos + li + 2
                        End If
                    End While

                    ' Landing exactly at len + 2 means the fields fill the block with no room left
                    ' for a checksum.
                    If iPos = lLenOfBlock + 2 Then
                        iPos = DecodeSM2Checksum(sIn)
                        sTemp = sIn & Chr(iPos)
                        DecodeSM2Test(sTemp, lpos)
                        If lpos = 0 Then
                            sIn = sTemp
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The total length value at the start of the block may be wrong
            ' -----------------------------------------------------------------------------------------
            If Asc(Mid(sIn, 2, 1)) <> lLenOfBlock - 3 Then
                ' Rewrites the length byte to fit the actual size. For example, a 15-character
                ' block gets Chr(12).
                sTemp = Left(sIn, 1) & Chr(lLenOfBlock - 3) & Right(sIn, lLenOfBlock - 2)
                DecodeSM2Test(sTemp, lpos)
                If lpos = 0 Then
                    sIn = sTemp
                    Exit Sub
                End If
            End If

            ' Find the length value of the SM2 code and try to correct it
            '-------------------------------------------------------------------------------------------------------
            If Asc(Left(sIn, 1)) = 4 Then
                iPos2 = 3
            Else
                iPos = 3
                While iPos < Len(sIn) - 1
                    Dim li0 As Integer = Asc(Mid(sIn, iPos, 1))

                    li = Asc(Mid(sIn, iPos + 1, 1))
                    If li = 0 Then
                        iPos = Len(sIn)
                    Else
                        If li0 = 1 Then iPos2 = iPos + 1
                        iPos = iPos + li + 2
                    End If

                End While
            End If

            If (iPos2 > 0) Then
                If Asc(Mid(sIn, iPos2, 1)) <> 8 Then
                    sTemp = Left(sIn, iPos2 - 1) & Chr(8) & Right(sIn, lLenOfBlock - iPos2)
                    DecodeSM2Test(sTemp, lpos)
                    If lpos = 0 Then
                        sIn = sTemp
                        Exit Sub
                    End If
                End If
            End If

            ' If by this point the block can't be recovered
            ' Lose the whole block and hope that the rest of the data in the block which may well
            ' be recoverable.
            ' At the very least lose all the information till the next data block
            ' ------------------------------------------------------------------------------------
            by = 1      ' Block unrecoverable


        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
        End Try
    End Sub

End Module
