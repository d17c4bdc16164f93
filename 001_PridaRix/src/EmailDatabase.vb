' Stores queued Chilkat emails in an ACE OLE DB database, one row per email in LookUpInfo.
' SaveEmail turns an email into XML through a temp file and inserts the bytes under a generated
' key. LoadEmailXml returns the key of the first row read, LoadEmail rebuilds the email for a key
' through the same temp file, and DeleteEmail or ClearEmails remove rows. While
' AppUtilities.IsSuccessful is true, every method returns at once with 0, an empty string or
' Nothing. Most failures are logged through AppUtilities.WriteLog rather than thrown.
Imports System.Data.OleDb

''' <summary>
''' Keeps each email as XML bytes in the LookUpInfo table, keyed by the save date and a unique
''' suffix, stored as text.
''' </summary>
Module EmailDatabase
    ''' <summary>
    ''' Each method that uses this prefix appends AppUtilities.DatabasePath after Data Source=.
    ''' </summary>
    Private ConnectionStringBase As String = "Provider=Microsoft.ACE.OLEDB.12.0;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Persist Security Info=False;Data Source="
    ' SaveEmail (caller thread) and LoadEmail (sending worker) share one temp file.
    Private ReadOnly TempFileLock As New Object

    Friend Function FetchCount() As Integer
        ' A failed open or query is logged and also yields 0, so a result of 0 cannot tell an
        ' empty table from an error.
        If AppUtilities.IsSuccessful Then Return 0
        Dim count As Integer = 0
        Dim reader As OleDbDataReader = Nothing

        Dim connectionString As String = ConnectionStringBase & AppUtilities.DatabasePath
        Dim query As String = "SELECT Count(*) from LookUpInfo"
        Dim connection As New OleDbConnection(connectionString)
        Dim command As New OleDbCommand(query, connection)

        Try
            connection.Open()
            ' CloseConnection makes closing the reader also close the connection. The state check
            ' in Finally still covers the case where Open succeeded but ExecuteReader failed.
            reader = command.ExecuteReader(CommandBehavior.CloseConnection)
            reader.Read()
            ' Count(*) returns exactly one row, so a single Read is enough.
            count = CInt(reader.GetValue(0))
        Catch OleEx As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & OleEx.TargetSite.Name & " had an error: " & OleEx.Message, True, False)
        Finally
            If reader IsNot Nothing Then reader.Close()
            If connection.State = System.Data.ConnectionState.Open Then connection.Close()
        End Try
        Return count
    End Function

    Friend Sub SaveEmail(ByVal email As Chilkat.Email)
        If AppUtilities.IsSuccessful Then Return
        Try

            ' The same temp file is shared with LoadEmail, under TempFileLock. It is deleted first
            ' so that a leftover from an earlier call is never read back as this email.
            Dim tempPath As String = AppUtilities.AppFolder & "tempimage.xml"
            Dim imageBytes As Byte()
            SyncLock TempFileLock
                If System.IO.File.Exists(tempPath) Then System.IO.File.Delete(tempPath)
                email.SaveXml(tempPath)

                imageBytes = AppUtilities.ReadFileBytes(tempPath)
                System.IO.File.Delete(tempPath)
            End SyncLock

            Dim connectionString As String = AppUtilities.ConnectionPrefix & AppUtilities.DatabasePath
            Dim sql As String = "INSERT into lookupinfo (datesaved,imagedata) values(?,?)"
            Dim connection As New OleDbConnection(connectionString)
            connection.Open()
            Dim command As New OleDbCommand(sql, connection)
            ' The day alone would give two saves on the same day the same datesaved, and
            ' DeleteEmail would remove both, so each key ends in a unique suffix.
            command.Parameters.Add("datesaved", OleDbType.BSTR).Value = Format(Now, "MM/dd/yyyy") & " " & Guid.NewGuid().ToString("N")
            ' OLE DB binds the ? placeholders by position, so the parameters must be added in
            ' column order. The XML bytes go in as binary and are stored unchanged.
            command.Parameters.Add(New OleDbParameter("imagedata", OleDbType.Binary)).Value = imageBytes
            command.ExecuteNonQuery()
            connection.Close()
            command.Dispose()
            imageBytes = Nothing
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " had an error: " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this returns the datesaved key of whichever row the reader yields first,
    ''' not XML; with no ORDER BY, that order is up to the provider. On an empty table Read returns
    ''' False and GetString throws, which is logged, so the empty string is returned.
    ''' </summary>
    Friend Function LoadEmailXml() As String
        If AppUtilities.IsSuccessful Then Return String.Empty
        Dim dateSaved As String = String.Empty
        Try
            Dim reader As OleDbDataReader = Nothing
            Dim connectionString As String = ConnectionStringBase & AppUtilities.DatabasePath
            Dim query As String = "SELECT datesaved from LookUpInfo"
            Dim connection As New OleDbConnection(connectionString)
            Dim command As New OleDbCommand(query, connection)
            Try
                connection.Open()
                reader = command.ExecuteReader(CommandBehavior.CloseConnection)
                reader.Read()
                dateSaved = reader.GetString(0)
            Catch OleEx As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & OleEx.TargetSite.Name & " had an error: " & OleEx.Message, True, False)
            Finally
                If reader IsNot Nothing Then reader.Close()
                If connection.State = System.Data.ConnectionState.Open Then connection.Close()
            End Try
        Catch e As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & e.TargetSite.Name & " had an error: " & e.Message, True, False)
        End Try
        Return dateSaved
    End Function


    ''' <summary>
    ''' Finds the row whose datesaved equals the key and writes its bytes to the temp file for
    ''' Chilkat to parse. Any failure, including no matching row, is logged and returns Nothing, so
    ''' callers must check the result.
    ''' </summary>
    Friend Function LoadEmail(ByVal str As String) As Chilkat.Email
        If AppUtilities.IsSuccessful Then Return Nothing
        Dim email As New Chilkat.Email
        Try
            ' The write, parse and delete steps stay inside TempFileLock. This keeps a concurrent
            ' SaveEmail from replacing or deleting the file between WriteFileBytes and LoadXml.
            SyncLock TempFileLock
                Dim tempPath As String = AppUtilities.AppFolder & "tempimage.xml"
                If System.IO.File.Exists(tempPath) Then System.IO.File.Delete(tempPath)
                Dim reader As OleDbDataReader = Nothing

                Dim connectionString As String = ConnectionStringBase & AppUtilities.DatabasePath
                Dim query As String = "Select imagedata from LookupInfo where datesaved = ?"
                Dim connection As New OleDbConnection(connectionString)
                Dim command As New OleDbCommand(query, connection)
                ' A Nothing key is sent as an empty string.
                command.Parameters.AddWithValue("datesaved", If(str, String.Empty))
                Try
                    connection.Open()
                    reader = command.ExecuteReader(CommandBehavior.CloseConnection)
                    reader.Read()
                    ' The binary column comes back as a Byte array; a DBNull value fails this cast
                    ' and lands in the Catch.
                    Dim imageBytes As Byte() = CType(reader.GetValue(0), Byte())
                    AppUtilities.WriteFileBytes(tempPath, imageBytes)
                    email.LoadXml(tempPath)
                    System.IO.File.Delete(tempPath)
                Catch loadEx As Exception
                    AppUtilities.WriteLog(AppUtilities.ErrorPrefix & loadEx.TargetSite.Name & " had an error: " & loadEx.Message, True, False)
                    email = Nothing
                Finally
                    If reader IsNot Nothing Then reader.Close()
                    If connection.State = System.Data.ConnectionState.Open Then connection.Close()
                End Try
            End SyncLock
        Catch e As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & e.TargetSite.Name & " had an error: " & e.Message, True, False)
            email = Nothing
        End Try
        Return email

    End Function

    ''' <summary>
    ''' Removes the row with the given key, which is normally one just passed to LoadEmail. An
    ''' unknown key deletes nothing without error. Only OleDbException is caught, so other
    ''' exceptions reach the caller.
    ''' </summary>
    Friend Sub DeleteEmail(ByVal str As String)

        If AppUtilities.IsSuccessful Then Return
        Dim connectionString As String = ConnectionStringBase & AppUtilities.DatabasePath
        Dim sql As String = "Delete from LookupInfo where datesaved = ?"
        Dim connection As New OleDbConnection(connectionString)
        Try
            connection.Open()
            Dim command As New OleDbCommand(sql, connection)
            command.Parameters.AddWithValue("datesaved", If(str, String.Empty))
            command.ExecuteNonQuery()
            connection.Close()
            command.Dispose()
        Catch ex As OleDbException
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " had an error: " & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every queued email.
    ''' </summary>
    Friend Sub ClearEmails()
        ' Deletes all rows in one statement; like DeleteEmail, it logs only OleDbException.
        If AppUtilities.IsSuccessful Then Return
        Dim connectionString As String = ConnectionStringBase & AppUtilities.DatabasePath
        Dim sql As String = "Delete from LookupInfo"
        Dim connection As New OleDbConnection(connectionString)
        Try
            connection.Open()
            Dim command As New OleDbCommand(sql, connection)
            command.ExecuteNonQuery()
            connection.Close()
            command.Dispose()
        Catch ex As OleDbException
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & " had an error: " & ex.Message, True, False)
        End Try
    End Sub

End Module
