' Writes contact records and text entries into an OLE DB database, creates and upgrades its
' tables, and reports which stored setting value the database holds. Every method builds its
' connection string from ConnectionPrefix + DatabasePath, opens its own short-lived connection and
' runs statement text returned by StringDecoder.qj. CreateTables and RunUpgrade store a setting
' value through DatabaseAccess.ExecuteUpdate when they succeed. GetColumnType reads that value
' back through DatabaseAccess.ReadSettingValue and accepts both of those values among its known
' cases. Data-entry methods report errors in a message box, while the two schema methods log them
' and end the application when they fail.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.IO

Partial Module AppUtilities

    ' ===================================================================================================
    ' Saves the photo to the database.
    ' ===================================================================================================
    Private Sub SaveRecord(
                    ByVal target As ChannelRecord,
                    ByVal source As ChannelRecord
                )

        ' Only Code is taken from source, and it is copied before any statement is built, so both
        ' branches bind source's code as their last parameter while every other value comes from
        ' target.
        target.Code = source.Code

        Dim mstr As New MemoryStream
        Dim myByteArray() As Byte
        Dim myConnectionString As String = ConnectionPrefix + DatabasePath
        Dim Conn As OleDbConnection = Nothing
        Dim sqlStr As String
        Dim cmd As OleDbCommand = Nothing
        Dim rcd As Integer

        Try

            ' With a photo, the first statement is used with eight parameters, including the image
            ' bytes; without one, a different statement is used with seven parameters and no
            ' image.
            If target.Photo2 IsNot Nothing Then

                ' The image is always stored as PNG bytes, whatever its original format; ToArray
                ' copies the buffer, so the bytes stay usable after the stream is closed.
                target.Photo2.Save(mstr, ImageFormat.Png)
                myByteArray = mstr.ToArray()
                mstr.Close()

                sqlStr = StringDecoder.qj(-98308537)

                Conn = New OleDbConnection(myConnectionString)
                Conn.Open()

                cmd = New OleDbCommand(sqlStr, Conn)

                ' OleDb binds parameters by position, not by name, so the order of these Add calls
                ' must match the placeholder order in the statement text; here the photo sits
                ' fifth, between Phone and IsActive.
                cmd.Parameters.Add(StringDecoder.qj(-98400337), OleDbType.BSTR).Value = target.FirstName
                cmd.Parameters.Add(StringDecoder.qj(-98400674), OleDbType.BSTR).Value = target.Email2
                cmd.Parameters.Add(StringDecoder.qj(-98400691), OleDbType.BSTR).Value = target.LastName
                cmd.Parameters.Add(StringDecoder.qj(-98400642), OleDbType.BSTR).Value = target.Phone
                cmd.Parameters.Add(New OleDbParameter(StringDecoder.qj(-98400844), OleDbType.Binary)).Value = myByteArray
                cmd.Parameters.Add(StringDecoder.qj(-98400664), OleDbType.Boolean).Value = target.IsActive
                cmd.Parameters.Add(StringDecoder.qj(-98400737), OleDbType.BSTR).Value = target.Notes
                cmd.Parameters.Add(StringDecoder.qj(-98400322), OleDbType.BSTR).Value = target.Code

                rcd = cmd.ExecuteNonQuery()

                Conn.Close()
                cmd.Dispose()

            Else
                sqlStr = StringDecoder.qj(-98308304)

                Conn = New OleDbConnection(myConnectionString)
                Conn.Open()

                cmd = New OleDbCommand(sqlStr, Conn)

                ' This is the same order as the photo branch with the image parameter removed, and
                ' Code is still last.
                cmd.Parameters.Add(StringDecoder.qj(-98400337), OleDbType.BSTR).Value = target.FirstName
                cmd.Parameters.Add(StringDecoder.qj(-98400674), OleDbType.BSTR).Value = target.Email2
                cmd.Parameters.Add(StringDecoder.qj(-98400691), OleDbType.BSTR).Value = target.LastName
                cmd.Parameters.Add(StringDecoder.qj(-98400642), OleDbType.BSTR).Value = target.Phone
                cmd.Parameters.Add(StringDecoder.qj(-98400664), OleDbType.Boolean).Value = target.IsActive
                cmd.Parameters.Add(StringDecoder.qj(-98400737), OleDbType.BSTR).Value = target.Notes
                cmd.Parameters.Add(StringDecoder.qj(-98400322), OleDbType.BSTR).Value = target.Code

                rcd = cmd.ExecuteNonQuery()

                Conn.Close()
                cmd.Dispose()
            End If

        Catch exOle As OleDbException
            ' OleDbException is caught before Exception because Visual Basic uses the first
            ' matching Catch. The text joins ErrorPrefix, the name of the failing method from
            ' TargetSite, a separator and the message.
            MsgBox(ErrorPrefix + exOle.TargetSite.Name + StringDecoder.qj(-98506715) + exOle.Message)
        Catch ex As Exception
            MsgBox(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message)
        Finally
            ' When an exception is thrown, the Close and Dispose calls inside Try are skipped, so
            ' Finally releases the command and connection on that path too.
            If cmd IsNot Nothing Then cmd.Dispose()
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs one statement with two parameters: a copy of entryText passed through KeepOnlyChars
    ''' with a fixed character set, then the unchanged entryText under the same parameter name
    ''' SaveRecord uses for Code.
    ''' </summary>
    Private Sub InsertEntry(
                    ByVal entryText As String
                )

        Try

            Dim sConString As String = ConnectionPrefix + DatabasePath
            Dim sSQL As String = StringDecoder.qj(-98308453)

            ' Using disposes the connection even if ExecuteNonQuery throws; the exception then
            ' reaches the Catch blocks below.
            Using oConnection As OleDbConnection = New OleDbConnection(sConString)
            oConnection.Open()

            Dim oCommand As OleDbCommand = New OleDbCommand(sSQL, oConnection)

            oCommand.Parameters.Add(StringDecoder.qj(-98308348), OleDbType.BSTR).Value = KeepOnlyChars(entryText, StringDecoder.qj(-98520705))
            oCommand.Parameters.Add(StringDecoder.qj(-98400322), OleDbType.BSTR).Value = entryText

            Dim lnNumRows As Int32 = oCommand.ExecuteNonQuery()

            oConnection.Close()
            oCommand.Dispose()
            End Using
        Catch exOleDB As OleDbException
            MsgBox(ErrorPrefix + exOleDB.TargetSite.Name + StringDecoder.qj(-98506715) + exOleDB.Message)
        Catch ex As Exception
            MsgBox(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works like InsertEntry, with the same two parameters and the same filtering, but runs a
    ''' different statement.
    ''' </summary>
    Private Sub InsertMessage(
                    ByVal messageText As String
                )

        Try

            Dim sConString As String = ConnectionPrefix + DatabasePath
            Dim sSQL As String = StringDecoder.qj(-98308767)

            Using oConnection As OleDbConnection = New OleDbConnection(sConString)
            oConnection.Open()

            Dim oCommand As OleDbCommand = New OleDbCommand(sSQL, oConnection)

            oCommand.Parameters.Add(StringDecoder.qj(-98308348), OleDbType.BSTR).Value = KeepOnlyChars(messageText, StringDecoder.qj(-98520705))
            oCommand.Parameters.Add(StringDecoder.qj(-98400322), OleDbType.BSTR).Value = messageText

            Dim lnNumRows As Int32 = oCommand.ExecuteNonQuery()

            oConnection.Close()
            oCommand.Dispose()
            End Using
        Catch exOleDB As OleDbException
            MsgBox(ErrorPrefix + exOleDB.TargetSite.Name + StringDecoder.qj(-98506715) + exOleDB.Message)
        Catch ex As Exception
            MsgBox(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Runs four statements, each on its own connection inside its own Try, so a failing statement
    ''' is only logged and the remaining ones still run.
    ''' </summary>
    Private Sub CreateTables()

        WriteLog(StringDecoder.qj(-98308667), True, False)
        Dim cexito As Boolean = False
        Dim sConString As String = ConnectionPrefix + DatabasePath

        Try

            Dim sSQL2 As String

            Try
                Using oConnection2 As OleDbConnection = New OleDbConnection(sConString)
                oConnection2.Open()
                sSQL2 = StringDecoder.qj(-98308627)
                Dim oCommand2 As OleDbCommand = New OleDbCommand(sSQL2, oConnection2)
                Dim lnNumRows2 As Int32 = oCommand2.ExecuteNonQuery()
                oConnection2.Close()
                oCommand2.Dispose()
                End Using
            Catch ex As Exception
                WriteLog(ex.Message.ToString, True, False)
            End Try

            Try
                Using oConnection3 As OleDbConnection = New OleDbConnection(sConString)
                oConnection3.Open()
                Dim sSQL3 As String = StringDecoder.qj(-98309051)
                Dim oCommand3 As OleDbCommand = New OleDbCommand(sSQL3, oConnection3)
                Dim lnNumRows3 As Int32 = oCommand3.ExecuteNonQuery()
                oConnection3.Close()
                oCommand3.Dispose()
                End Using
            Catch ex As Exception
                WriteLog(ex.Message.ToString, True, False)
            End Try

            Try
                Using oConnection4 As OleDbConnection = New OleDbConnection(sConString)
                oConnection4.Open()
                Dim sSQL4 As String = StringDecoder.qj(-98309059)
                Dim oCommand4 As OleDbCommand = New OleDbCommand(sSQL4, oConnection4)
                Dim lnNumRows4 As Int32 = oCommand4.ExecuteNonQuery()
                oConnection4.Close()
                oCommand4.Dispose()
                End Using
            Catch ex As Exception
                WriteLog(ex.Message.ToString, True, False)
            End Try

            Try
                Using oConnection5 As OleDbConnection = New OleDbConnection(sConString)
                oConnection5.Open()
                Dim sSQL6 As String = StringDecoder.qj(-98308969)
                Dim oCommand6 As OleDbCommand = New OleDbCommand(sSQL6, oConnection5)
                Dim lnNumRows6 As Int32 = oCommand6.ExecuteNonQuery()
                oConnection5.Close()
                oCommand6.Dispose()
                End Using
            Catch ex As Exception
                WriteLog(ex.Message.ToString, True, False)
            End Try

            ' This line is reached even if all four inner statements failed, because the inner
            ' Catch blocks absorb their errors; only an exception outside them leaves cexito
            ' False.
            cexito = True

        Catch exOle As OleDbException
            WriteLog(ErrorPrefix + exOle.TargetSite.Name + StringDecoder.qj(-98506715) + exOle.Message, True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message, True, False)
        End Try

        ' On success, the stored setting is set to a value that GetColumnType also lists as a
        ' known case, then the result is logged and shown to the user. On failure, End stops the
        ' whole application at once.
        If cexito = True Then
            DatabaseAccess.ExecuteUpdate(StringDecoder.qj(-98428111))
            WriteLog(StringDecoder.qj(-98307255), True, False)
            MsgBox(StringDecoder.qj(-98307301), MsgBoxStyle.Exclamation, StringDecoder.qj(-98310560))
        Else
            MsgBox(StringDecoder.qj(-98311690), MsgBoxStyle.Critical, StringDecoder.qj(-98561286))
            End
        End If

    End Sub

    ''' <summary>
    ''' Runs a single statement. Unlike CreateTables, a failure of that statement leaves cexito
    ''' False and ends the application.
    ''' </summary>
    Private Sub RunUpgrade()

        WriteLog(StringDecoder.qj(-98307563), True, False)
        Dim cexito As Boolean = False
        Dim sConString As String = ConnectionPrefix + DatabasePath

        Try

            Dim oConnection As OleDbConnection = New OleDbConnection(sConString)
            oConnection.Open()

            Dim sSQL As String = StringDecoder.qj(-98307523)
            Dim oCommand As OleDbCommand = New OleDbCommand(sSQL, oConnection)
            Dim lnNumRows As Int32 = oCommand.ExecuteNonQuery()
            oConnection.Close()
            oCommand.Dispose()

            cexito = True

        Catch exOleDB As OleDbException
            WriteLog(ErrorPrefix + exOleDB.TargetSite.Name + StringDecoder.qj(-98506715) + exOleDB.Message, True, False)
        Catch ex As Exception
            WriteLog(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message, True, False)
        End Try

        If cexito = True Then
            ' Stores a second value that GetColumnType also accepts, so the stored setting shows
            ' that this upgrade was done.
            DatabaseAccess.ExecuteUpdate(StringDecoder.qj(-98428123))
            WriteLog(StringDecoder.qj(-98307349), True, False)
        Else
            MsgBox(StringDecoder.qj(-98311690), MsgBoxStyle.Critical, StringDecoder.qj(-98561286))
            End
        End If

    End Sub

    ''' <summary>
    ''' Returns one of three kinds of string: a fixed value when WaitForFileAccess reports the file
    ''' as unavailable, the stored setting when it is one of the listed cases, or a fallback value
    ''' in every other case, including errors.
    ''' </summary>
    Friend Function GetColumnType() As String

        If WaitForFileAccess(DatabasePath, 500, 100) = False Then
            Return StringDecoder.qj(-98307395)
        Else

            Dim sConString As String = ConnectionPrefix + DatabasePath

            Dim oConnection As OleDbConnection = New OleDbConnection(sConString)

            Try

                Dim oTableCallsMade As DataTable
                Dim oTableCallsReceived As DataTable
                Dim oTableCallsMissed As DataTable
                Dim sVersion As String

                oConnection.Open()

                ' The OLE DB Columns restriction array is catalog, schema, table name, column
                ' name, so each call lists every column of one named table.
                oTableCallsMade = oConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,
                                                                  New Object() {Nothing, Nothing, StringDecoder.qj(-98407355),
                                                                                Nothing})
                oTableCallsReceived = oConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,
                                                                      New Object() {Nothing, Nothing, StringDecoder.qj(-98555572),
                                                                                    Nothing})
                oTableCallsMissed = oConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Columns,
                                                                    New Object() {Nothing, Nothing, StringDecoder.qj(-98541086),
                                                                                  Nothing})

                ' The connection is closed before the setting is read, because ReadSettingValue
                ' works through DatabaseAccess rather than through this connection.
                oConnection.Close()

                ' Only the first schema table decides the outcome. For example, a table with 5
                ' columns gives 5 rows, which is more than 1, so the setting is read. A table that
                ' is missing gives 0 rows, so the fallback value is used.
                If oTableCallsMade.Rows.Count > 1 Then

                    sVersion = DatabaseAccess.ReadSettingValue()

                    ' The Case branches are empty on purpose, so a value that matches one of the
                    ' nine cases is returned unchanged; any other value, for example an empty
                    ' setting, is replaced by the fallback.
                    Select Case sVersion

                        Case StringDecoder.qj(-98428135)

                        Case StringDecoder.qj(-98428147)

                        Case StringDecoder.qj(-98428035)

                        Case StringDecoder.qj(-98428123)

                        Case StringDecoder.qj(-98428111)

                        Case StringDecoder.qj(-98428139)

                        Case StringDecoder.qj(-98428119)

                        Case StringDecoder.qj(-98309311)

                        Case StringDecoder.qj(-98428063)

                        Case Else
                            sVersion = StringDecoder.qj(-98528418)

                    End Select

                Else
                    sVersion = StringDecoder.qj(-98528418)
                End If

                oTableCallsMissed.Dispose()
                oTableCallsReceived.Dispose()
                oConnection.Dispose()

                ' Return inside Try still runs Finally, which disposes the connection again before
                ' the method exits.
                Return sVersion

            Catch exOleDB As OleDbException
                WriteLog(ErrorPrefix + exOleDB.TargetSite.Name + StringDecoder.qj(-98506715) + exOleDB.Message, True, False)
            Catch ex As Exception
                WriteLog(ErrorPrefix + ex.TargetSite.Name + StringDecoder.qj(-98506715) + ex.Message, True, False)
            Finally
                oConnection.Dispose()
            End Try

            ' This line is reached only after one of the Catch blocks has logged an error, so
            ' callers get the same fallback value as for an unknown setting.
            Return StringDecoder.qj(-98528418)

        End If

    End Function

End Module
