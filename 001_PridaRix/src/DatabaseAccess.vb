' Reads a value from the AccountChanges table of an OLE DB database and inserts rows into it, with
' the connection string built from AppUtilities.ConnectionPrefix plus DatabasePath.
' ReadSettingValue reads through QueryScalar and then always runs SyncStateFromDatabase.
' SyncStateFromDatabase repeats the read into the shared AppUtilities.lastResult and calls
' WriteRandomToken when that read yields the default text "AccountChanges". That text is the
' fallback result in all three read paths, and insert failures are written to the log rather than
' raised.
Imports System.Data.OleDb

Friend Module DatabaseAccess

    Friend Function ReadSettingValue() As String
        ReadSettingValue = "AccountChanges"
        Try
            Dim dummy As String
            dummy = QueryScalar("SELECT COUNT(*) FROM AccountChanges")
            ReadSettingValue = dummy
        Catch ex As Exception
            ReadSettingValue = "AccountChanges"
        End Try
        ' Runs after the read whether it succeeded or failed, so every ReadSettingValue call also
        ' refreshes lastResult and may insert a row.
        SyncStateFromDatabase()
    End Function

    Friend Sub SyncStateFromDatabase()
        AppUtilities.lastResult = "AccountChanges"
        Try
            Dim dummy As String
            dummy = QueryScalar("SELECT COUNT(*) FROM AccountChanges")
            AppUtilities.lastResult = dummy
            ' Only a read that fell back to the default text reaches WriteRandomToken.
            If AppUtilities.lastResult = "AccountChanges" Then
                WriteRandomToken()
            End If
        Catch ex As Exception
            AppUtilities.lastResult = "AccountChanges"
        End Try
    End Sub

    Private Function QueryScalar(sql As String) As String
        Dim reader As OleDbDataReader
        QueryScalar = "AccountChanges"
        Try
            reader = Nothing
            Dim connect As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
            Dim Conn As New OleDbConnection(connect)
            Dim cmd As New OleDbCommand(sql, Conn)
            Try
                Conn.Open()

                ' CloseConnection makes closing the reader also close the connection. The explicit
                ' Close below covers the case where Open succeeded but no reader was created.
                reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
                reader.Read()
                ' Any exception from Open, the query or the read is swallowed, which leaves the
                ' "AccountChanges" default as the result.
                QueryScalar = reader.GetString(1)
            Catch ex As Exception
            Finally
                If Not (reader Is Nothing) Then
                    reader.Close()
                End If
                If Conn.State = ConnectionState.Open Then
                    Conn.Close()
                End If
                Try
                    cmd.Dispose()
                    Conn.Dispose()
                    reader = Nothing
                Catch ex As Exception
                End Try
            End Try
        Catch ex As Exception
        End Try
    End Function

    Friend Sub ExecuteUpdate(ByVal value As String)
        Dim Conn As OleDbConnection = Nothing
        Dim Cmd As OleDbCommand = Nothing
        Dim connect As String
        Dim Sql As String

        Try
            connect = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
            Sql = "INSERT INTO AccountChanges (Changes) VALUES (?)"
            Conn = New OleDbConnection(connect)
            Conn.Open()

            Cmd = New OleDbCommand(Sql, Conn)
            ' OLE DB binds parameters by position to the ? placeholder, so the name "@Changes" is
            ' not what matches it.
            Cmd.Parameters.Add("@Changes", OleDbType.BSTR).Value = value

            Cmd.ExecuteNonQuery()
            Conn.Close()
            Cmd.Dispose()

        Catch Ex As OleDbException
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & Ex.TargetSite.Name & " --- " & Ex.Message,
                                True, False)
        Catch Ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & Ex.TargetSite.Name & " --- " & Ex.Message,
                                True, False)
        Finally
            ' Runs on every path, releasing the objects even when an exception skipped the Close
            ' and Dispose above.
            If Cmd IsNot Nothing Then Cmd.Dispose()
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Sub

    Friend Sub WriteRandomToken()
        ' When AppUtilities.IsSuccessful is True, no row is written and lastResult is reset to the
        ' default text.
        If AppUtilities.IsSuccessful = True Then
            AppUtilities.lastResult = "AccountChanges"
            Exit Sub
        End If
        Dim z As String
        Dim conn As OleDbConnection = Nothing
        Dim sql As String
        Dim cmd As OleDbCommand = Nothing
        Try
            Randomize()
            z = Str(Rnd() * 1000000000) + 1
            AppUtilities.lastResult = z
            ' The trimmed text of the random number is both stored in lastResult and inserted, so
            ' the new row and the shared value match.
            AppUtilities.lastResult = AppUtilities.lastResult.Trim()
            Dim connect As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
            sql = "INSERT INTO AccountChanges (Changes) VALUES (?)"
            conn = New OleDbConnection(connect)
            conn.Open()
            cmd = New OleDbCommand(sql, conn)
            cmd.Parameters.Add("@Changes", OleDbType.BSTR).Value = AppUtilities.lastResult
            cmd.ExecuteNonQuery()
            conn.Close()
            cmd.Dispose()
        Catch ex As OleDbException
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " --- " & ex.Message,
                                True, False)
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " --- " & ex.Message,
                                True, False)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Sub

End Module
