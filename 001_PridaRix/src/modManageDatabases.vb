Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.IO

Module modManageHistory

    'This function is an example of how to update the History data base
    Private Sub ExampleUpdateDataBase()

        Dim NewDate As Date
        Dim NewTime As Date

        GetCurrentDateAndTime(NewDate, NewTime)

        'Write data to data base 
        AddEntryToHistory("5551234", NewDate, NewTime, "Line 1")
    End Sub

    ''' <summary>
    ''' Failures are logged together with the phone number and are not raised, so callers cannot
    ''' tell that an entry was lost.
    ''' </summary>
    Sub AddEntryToHistory(ByVal newPhoneNumber As String, ByVal newDate As Date, ByVal newTime As Date, ByVal newPhoneLine As String)
        'PURPOSE: Add the newPhoneNumber, newDate, newTime and newPhoneLine in the History data base.

        Dim myDataSet As New DataSet
        'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
        Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

        'Grab the ENTIRE history table, that is "Select * ... " command
        Dim mySelectQuery As String = "SELECT * FROM History"

        'Make up a database connection
        Dim myConnection As New OleDbConnection(myDataBaseConnect)

        'Make up data adapter to get to the data base
        Dim myDataAdapter As New OleDbDataAdapter(mySelectQuery, myConnection)

        Dim newHistoryRow As DataRow
        ' The command builder derives the INSERT from the SELECT. The "Table" to "History" mapping
        ' lets Update(myDataSet) find the History table in the data set.
        Dim myCommandBuilder As OleDbCommandBuilder

        ' Fill loads every History row, but Update sends back only the one added row.
        Try
            'Fill the data set with the History table
            myDataAdapter.Fill(myDataSet, "History")

            '****Add a new row
            'Make up a new row 
            newHistoryRow = myDataSet.Tables("History").NewRow

            'Populate the row
            newHistoryRow.Item("HistoryPhoneNumber") = newPhoneNumber
            newHistoryRow.Item("HistoryDate") = newDate
            newHistoryRow.Item("HistoryTime") = newTime
            newHistoryRow.Item("HistoryPhoneLine") = newPhoneLine

            'Add the row to the table
            myDataSet.Tables("History").Rows.Add(newHistoryRow)

            'Map the default table name to the History table in the data set (myDataSet)
            myDataAdapter.TableMappings.Add("Table", "History")

            'Lets OLEDB know how to update the database
            myCommandBuilder = New OleDbCommandBuilder(myDataAdapter)

            'Updates the data base
            myDataAdapter.Update(myDataSet)

        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message & "Phone Number = " & newPhoneNumber)
        Finally
            ' Fill and Update open and close the connection themselves when it starts closed. This
            ' check covers a connection left open by a failure.
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
            If Not myDataSet Is Nothing Then
                myDataSet.Dispose()
            End If
            If Not myDataAdapter Is Nothing Then
                myDataAdapter.Dispose()
            End If
        End Try
    End Sub

    'This function is an example of how to read the History data base
    Private Sub ExampleReadHistory()

        Dim myHistoryEntry As gHistoryRecord
        ' A failed read is detected by the returned phone number not matching this key.
        Dim KeyToFind As String = "5551234"
        Dim PN As String
        Dim ND As Date
        Dim NT As Date
        Dim PL As Date


        'Read the database with "5551234" Key/Pass phrase
        myHistoryEntry = ReadHistory(KeyToFind)

        'Extract the record
        If (myHistoryEntry.HistoryPhoneNumber = KeyToFind) Then
            PN = myHistoryEntry.HistoryPhoneNumber
            ND = myHistoryEntry.HistoryDate
            NT = myHistoryEntry.HistoryTime
            PL = CDate(myHistoryEntry.HistoryPhoneLine)
        Else
            '"Read the failed, key not found"
        End If
    End Sub

    'Reads all data from the History Table called History, where HistoryPhoneNumber = key
    Function ReadHistory(ByVal Key As String) As gHistoryRecord
        ' Returns only the first History row that matches Key. The reader is read by ordinal, so
        ' the table's column order matters, and column 0 is never read.
        Dim NewDate As gHistoryRecord
        Dim mySelectedResults As OleDb.OleDbDataReader

        Try
            'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
            Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
            Dim mySelectQuery As String = "SELECT * FROM History WHERE HistoryPhoneNumber = @Key"

            Dim myConnection As New OleDbConnection(myDataBaseConnect)
            Dim myCommand As OleDbCommand = New OleDbCommand(mySelectQuery, myConnection)
            myCommand.Parameters.Add("@Key", OleDbType.VarChar).Value = Key

            Try
                myConnection.Open()
                ' CloseConnection makes closing the reader close the connection as well. The State
                ' check in Finally covers failures that happen before a reader exists.
                mySelectedResults = myCommand.ExecuteReader(CommandBehavior.CloseConnection)
                mySelectedResults.Read()
                NewDate.HistoryPhoneNumber = mySelectedResults.GetString(1)
                NewDate.HistoryDate = mySelectedResults.GetDateTime(2)
                NewDate.HistoryTime = mySelectedResults.GetDateTime(3)
                NewDate.HistoryPhoneLine = mySelectedResults.GetString(4)

            Catch ex As Exception
                NewDate.HistoryPhoneNumber = ""
                NewDate.HistoryDate = Nothing
                NewDate.HistoryTime = Nothing
                NewDate.HistoryPhoneLine = ""
                DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
            Finally
                If Not mySelectedResults Is Nothing Then
                    mySelectedResults.Close()
                End If
                If myConnection.State = ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try
            Return NewDate
        Catch
            ' An exception that escapes the inner handler lands here, so callers always get a
            ' record and never an exception. A default record has a phone number that does not
            ' equal the key.
            Return New gHistoryRecord
        End Try
    End Function

    ''' <summary>
    ''' Deletes every History row for Key. It returns True even when no row matched. Exceptions
    ''' other than OleDbException are not caught here and reach the caller.
    ''' </summary>
    Function GroupDeleteofHistoryEntries(ByVal Key As String) As Boolean
        Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
        Dim myDeleteQuery As String = "DELETE * FROM History WHERE HistoryPhoneNumber = @Key"

        ' Create a new database connection:
        Dim myConnection As New OleDbConnection(myDataBaseConnect)

        Try
            myConnection.Open()
            ' Create a New OleDbCommand object and pass it the
            ' SQL statement and the connection object.
            Dim myCommand As OleDbCommand
            myCommand = New OleDbCommand(myDeleteQuery, myConnection)
            myCommand.Parameters.Add("@Key", OleDbType.VarChar).Value = Key

            ' Execute the command.
            myCommand.ExecuteNonQuery()
            myConnection.Close()
            myCommand.Dispose()
            Return True
        Catch e As OleDb.OleDbException
            DebugHandler((e.TargetSite.Name & gFail & e.Message))
            Return False
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of History rows for Key. It returns 0 when nothing matches or when the
    ''' open or query fails.
    ''' </summary>
    Function CountHistory(ByVal Key As String) As Integer
        Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
        Dim mySelectQuery As String = "SELECT * FROM History WHERE HistoryPhoneNumber = @Key"
        Dim myCount As Integer = 0

        ' Create a new database connection:
        Dim myConnection As New OleDbConnection(myDataBaseConnect)
        Dim myCommand As OleDbCommand
        myCommand = New OleDbCommand(mySelectQuery, myConnection)
        myCommand.Parameters.Add("@Key", OleDbType.VarChar).Value = Key
        Dim mySelectedResults As OleDb.OleDbDataReader

        Try
            myConnection.Open()
            mySelectedResults = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

            ' The loop ends only when GetString throws after Read has moved past the last row. The
            ' empty Catch swallows that exception, so myCount holds the number of rows read.
            Try
                Dim Flag As Boolean = True

                mySelectedResults.Read()
                While Flag
                    Dim myFieldString As String = mySelectedResults.GetString(1)
                    If myFieldString = Key Then
                        myCount += 1
                    End If
                    mySelectedResults.Read()
                End While
            Catch ex As Exception
            End Try
        Catch ex As Exception
        Finally
            If mySelectedResults IsNot Nothing Then
                mySelectedResults.Close()
            End If
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        Return myCount

    End Function


    Private Sub ExampleDeleteHistoryEntry()
        ' This key is a HistoryKey value, not a phone number.
        Dim Key As Integer = 123
        Dim TorF As Boolean

        TorF = DeleteHistoryEntry(Key)

    End Sub

    ''' <summary>
    ''' DeleteNumber is a HistoryKey value, not a phone number. The function returns True even when
    ''' no row has that key.
    ''' </summary>
    Function DeleteHistoryEntry(ByVal DeleteNumber As Integer) As Boolean
        Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

        'Add the space at the end or this will blow up
        Dim myDeleteQuery As String = "DELETE * FROM History WHERE HistoryKey = " & Str(DeleteNumber) & " ;"

        ' Create a new database connection:
        Dim myConnection As New OleDbConnection(myDataBaseConnect)

        Try
            myConnection.Open()
            ' Create a New OleDbCommand object and pass it the
            ' SQL statement and the connection object.
            Dim myCommand As OleDbCommand
            myCommand = New OleDbCommand(myDeleteQuery, myConnection)

            ' Execute the command.
            myCommand.ExecuteNonQuery()
            myConnection.Close()
            myCommand.Dispose()
            Return True
        Catch e As OleDb.OleDbException
            DebugHandler((e.TargetSite.Name & gFail & e.Message))
            Return False
        Finally
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try
    End Function

    Function FindEarliestDateOnHistoryFile() As Date
        Dim mySelectedResults As OleDb.OleDbDataReader

        Try
            Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
            ' DISTINCT with ASC order makes the first row the earliest date. An empty table makes
            ' GetDateTime throw, and Now is returned.
            Dim mySelectQuery As String = " SELECT DISTINCT HistoryDate FROM History ORDER BY HistoryDate ASC "

            Dim myConnection As New OleDbConnection(myDataBaseConnect)
            Dim myCommand As OleDbCommand = New OleDbCommand(mySelectQuery, myConnection)

            Try
                myConnection.Open()
                mySelectedResults = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

                mySelectedResults.Read()
                Return mySelectedResults.GetDateTime(0)
            Catch ex As Exception
                'no data in File
                Return Now
            Finally
                If Not mySelectedResults Is Nothing Then
                    mySelectedResults.Close()
                End If
                If myConnection.State = ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try

        Catch ex As OleDb.OleDbException
            ' After this handler the function falls through without a Return, so the caller gets
            ' the default Date value.
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try

    End Function


End Module

Module modManageDirectory

    Function ReadDirectory(ByVal CalleridNumber As String) As gDirectoryRecord
        Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName
        Dim mySelectQuery As String = "SELECT * FROM Directory WHERE CallerIDPhoneNumber = @CIDNumber"
        Dim myConnection As New OleDbConnection(myDataBaseConnect)
        Dim myCommand As OleDbCommand = New OleDbCommand(mySelectQuery, myConnection)
        myCommand.Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = CalleridNumber
        Dim myDirectoryInfo As gDirectoryRecord
        Dim mySelectedResults As OleDb.OleDbDataReader
        Dim myPictureData As Byte()

        Dim ms As New MemoryStream

        Try
            'Open Connnection 
            myConnection.Open()

            'Query the database
            mySelectedResults = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

            'Read the row from the data base
            mySelectedResults.Read()

            ' Ordinals 0 to 5 follow the Directory table's column order, not the INSERT column
            ' list, which names DirectoryName before DirectoryNumber.
            myDirectoryInfo.CallerIDNumber = mySelectedResults.GetString(0)
            myDirectoryInfo.CallerIDName = mySelectedResults.GetString(1)
            myDirectoryInfo.DirectoryNumber = mySelectedResults.GetString(2)
            myDirectoryInfo.DirectoryName = mySelectedResults.GetString(3)
            myDirectoryInfo.Block = mySelectedResults.GetBoolean(4)
            Try
                myPictureData = CType(mySelectedResults.GetValue(5), Byte())
                ' convert the image stream back to an image
                Dim m As New System.IO.MemoryStream(myPictureData)
                myDirectoryInfo.Picture = Image.FromStream(m)
            Catch ex As Exception 'There is no picture
                ' A row with no picture holds DBNull, which cannot be cast to Byte(), so Picture
                ' is set to Nothing and the rest of the row is still returned.
                myDirectoryInfo.Picture = Nothing
            End Try

        Catch ex As Exception
            ' When no row matches, Read returns False and GetString throws, so the caller gets
            ' this blank record. CallerIDNumber = "" marks a failed lookup.
            myDirectoryInfo.CallerIDNumber = ""
            myDirectoryInfo.CallerIDName = ""
            myDirectoryInfo.DirectoryNumber = ""
            myDirectoryInfo.DirectoryName = ""
            myDirectoryInfo.Block = False
            myDirectoryInfo.Picture = Nothing
            DebugHandler("ReadDirectory: Directory read failed - " & ex.Message.ToString)
        Finally
            If Not mySelectedResults Is Nothing Then
                mySelectedResults.Close()
            End If
            If myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

        Return myDirectoryInfo
    End Function

    ''' <summary>
    ''' Only CallerIDNumber is required. An empty name is stored as "UNKNOWN", and Block defaults to
    ''' False. Errors are logged, not raised.
    ''' </summary>
    Sub AddEntrytoDirectory(ByVal CallerIDNumber As String, ByVal CallerIDName As String, Optional ByVal DirectoryNumber As String = "", Optional ByVal DirectoryName As String = "", Optional ByVal Block As Boolean = False, Optional ByVal Picture As Image = Nothing)
        Dim myAddEntryQuery As String

        Try
            ' A directory row is never added without a caller ID number; the attempt is only
            ' logged.
            If CallerIDNumber = "" Then
                DebugHandler("AddEntrytoDirectory: failed - CallerID Number missing.")
                Exit Sub
            End If

            If CallerIDName = "" Then
                CallerIDName = "UNKNOWN"
            End If

            ' A missing directory number or name is derived by passing the caller ID number or
            ' name through FormatCallerIDNumber.
            If DirectoryNumber = "" Then
                DirectoryNumber = FormatCallerIDNumber(CallerIDNumber) 'do not clobber directory entry, only known numbers will be added to directory
            End If

            If DirectoryName = "" Then
                DirectoryName = FormatCallerIDNumber(CallerIDName) 'do not clobber directory entry, only known numbers will be added to directory
            End If

            ' The picture is stored as PNG bytes, and ReadDirectory turns them back into an image
            ' with Image.FromStream.
            If Picture Is Nothing Then 'Add a directory entry without a picture
                'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
                Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

                'Build the query string to add an entry to the directory table
                myAddEntryQuery = "INSERT INTO Directory (CallerIDPhoneNumber, CallerIDName, DirectoryName, DirectoryNumber, Block) Values(@CIDNumber, @CIDName, @DirName, @DirNumber, @Block)"

                'Open the data base
                Using myConnection As New OleDbConnection(myDataBaseConnect)
                myConnection.Open()

                'Connect to the database with an OledbCommand instance 
                Dim myCommand As OleDbCommand = New OleDbCommand(myAddEntryQuery, myConnection)

                ' Parameters are bound by position, so this order must match the Values list:
                ' DirectoryName comes before DirectoryNumber, as in the column list.
                With myCommand
                    .Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = CallerIDNumber
                    .Parameters.Add("@CIDName", OleDbType.VarChar).Value = CallerIDName
                    .Parameters.Add("@DirName", OleDbType.VarChar).Value = DirectoryName
                    .Parameters.Add("@DirNumber", OleDbType.VarChar).Value = DirectoryNumber
                    .Parameters.Add("@Block", OleDbType.Boolean).Value = Block
                End With

                'The command returns no values so we use executenonquery to make the command with the .text that we assigned
                myCommand.ExecuteNonQuery()

                'Close the database
                myConnection.Close()


                'Free resources used by the Command object.
                'See Also the description for the Dispose() 
                'method.
                myCommand.Dispose()
                End Using
            Else 'Add a directory entry with a picture

                Dim ms As New MemoryStream
                Picture.Save(ms, ImageFormat.Png)

                Dim myPictureData As Byte()
                myPictureData = ms.ToArray
                ms.Close()

                'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
                Dim myDataBaseConnect As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

                'Build the query string to add an entry to the directory table
                myAddEntryQuery = "INSERT INTO Directory (CallerIDPhoneNumber, CallerIDName, DirectoryName, DirectoryNumber, Block, Picture) Values(@CIDNumber, @CIDName, @DirName, @DirNumber, @Block, @Picture)"

                'Open the data base
                Using myConnection As New OleDbConnection(myDataBaseConnect)
                myConnection.Open()

                'Connect to the database with an OledbCommand instance 
                Dim myCommand As OleDbCommand = New OleDbCommand(myAddEntryQuery, myConnection)

                ' Same positional binding as above, with @Picture last to match the Values list.
                With myCommand
                    .Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = CallerIDNumber
                    .Parameters.Add("@CIDName", OleDbType.VarChar).Value = CallerIDName
                    .Parameters.Add("@DirName", OleDbType.VarChar).Value = DirectoryName
                    .Parameters.Add("@DirNumber", OleDbType.VarChar).Value = DirectoryNumber
                    .Parameters.Add("@Block", OleDbType.Boolean).Value = Block
                    .Parameters.Add(New OleDbParameter("@Picture", OleDbType.VarBinary)).Value = myPictureData
                End With

                'The command returns no values so we use executenonquery to make the command with the .text that we assigned
                myCommand.ExecuteNonQuery()

                'Close the database
                myConnection.Close()

                'Free resources used by the Command object.
                'See Also the description for the Dispose() 
                'method.
                myCommand.Dispose()
                End Using
            End If
        Catch ex As OleDb.OleDbException
            DebugHandler((ex.TargetSite.Name & gFail & ex.Message))
        Catch e As Exception
            DebugHandler(e.TargetSite.Name & gFail & e.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Updates only the directory fields and the block flag for one caller ID number. If no row has
    ''' that number, nothing changes and no error is logged.
    ''' </summary>
    Sub UpdateDirectoryEntry(ByVal CallerIDPhoneNumber As String, ByVal newDirectoryName As String, ByVal newDirectoryNumber As String, ByVal newDirectoryBlock As Boolean, ByVal newPicture As Image)
        'do not update caller id number or caller id name
        Dim myUpdateEntryQuery As String, myPictureData As Byte()
        Dim myDataBaseConnect As String
        Dim ms As New MemoryStream

        Try
            'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
            myDataBaseConnect = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

            ' When newPicture is Nothing the Picture column is left out of the UPDATE, so passing
            ' Nothing keeps the stored picture and cannot clear it.
            If newPicture Is Nothing Then

                'Build the query string to update an entry in the directory table
                myUpdateEntryQuery = "UPDATE Directory SET DirectoryName = @DirName , DirectoryNumber = @DirNumber , Block = @Block WHERE CallerIDPhoneNumber = @CIDNumber"

                'Open the data base
                Using myConnection As New OleDbConnection(myDataBaseConnect)
                myConnection.Open()

                'Connect to the database with an OledbCommand instance 
                Dim myCommand As OleDbCommand = New OleDbCommand(myUpdateEntryQuery, myConnection)

                ' OleDb binds parameters by position, not by name, so these Adds must follow the
                ' order of the placeholders in the query text. @CIDNumber is added last because
                ' its placeholder is last, in the WHERE clause; reordering the Adds would write
                ' the values into the wrong columns.
                With myCommand
                    .Parameters.Add("@DirName", OleDbType.VarChar).Value = newDirectoryName
                    .Parameters.Add("@DirNumber", OleDbType.VarChar).Value = newDirectoryNumber
                    .Parameters.Add("@Block", OleDbType.Boolean).Value = newDirectoryBlock
                    .Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = CallerIDPhoneNumber
                End With

                'The command returns no values so we use executenonquery to make the command with the .text that we assigned
                myCommand.ExecuteNonQuery()

                'Close the database
                myConnection.Close()

                'Free resources used by the Command object.
                'See Also the description for the Dispose() 
                'method.
                myCommand.Dispose()
                End Using
            Else
                ' add the image to the data base and GDI+ save it as a PNG
                newPicture.Save(ms, ImageFormat.Png)
                myPictureData = ms.ToArray
                ms.Close()

                'Build the query string to update an entry in the directory table
                myUpdateEntryQuery = "UPDATE Directory SET DirectoryName = @DirName , DirectoryNumber = @DirNumber , Block = @Block , Picture = @Picture WHERE CallerIDPhoneNumber = @CIDNumber"

                'Open the data base
                Using myConnection As New OleDbConnection(myDataBaseConnect)
                myConnection.Open()

                'Connect to the database with an OledbCommand instance 
                Dim myCommand As OleDbCommand = New OleDbCommand(myUpdateEntryQuery, myConnection)

                ' Binding is by position here as well: @Picture comes before @CIDNumber because
                ' that is the placeholder order in the SET and WHERE clauses.
                With myCommand
                    .Parameters.Add("@DirName", OleDbType.VarChar).Value = newDirectoryName
                    .Parameters.Add("@DirNumber", OleDbType.VarChar).Value = newDirectoryNumber
                    .Parameters.Add("@Block", OleDbType.Boolean).Value = newDirectoryBlock
                    .Parameters.Add(New OleDbParameter("@Picture", OleDbType.VarBinary)).Value = myPictureData
                    .Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = CallerIDPhoneNumber
                End With

                'The command returns no values so we use executenonquery to make the command with the .text that we assigned
                myCommand.ExecuteNonQuery()

                'Close the database
                myConnection.Close()

                'Free resources used by the Command object.
                'See Also the description for the Dispose() 
                'method.
                myCommand.Dispose()
                End Using
            End If
        Catch ex As OleDb.OleDbException
            DebugHandler((ex.TargetSite.Name & gFail & ex.Message))
        Catch e As Exception
            DebugHandler(e.TargetSite.Name & gFail & e.Message)
        End Try

    End Sub

    Private Sub ExampleDeleteDirectoryEntry()
        Try
            Dim Key As String = "5551234"
            Dim TorF As Boolean

            TorF = DeleteDirectoryEntry(Key)
        Catch e As Exception
            DebugHandler(e.TargetSite.Name & gFail & e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True after the delete runs, even if no row matched. When an exception is logged, the
    ''' function falls through and returns False, the Boolean default.
    ''' </summary>
    Function DeleteDirectoryEntry(ByVal DeleteNumber As String) As Boolean
        Dim myDataBaseConnect As String
        Dim myDeleteQuery As String
        Dim myConnection As OleDbConnection
        Dim myCommand As OleDbCommand

        Try

            'Microsoft.Jet.OLEDB.4.0 is a driver that handles MDB and MDD type data bases
            myDataBaseConnect = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName

            myDeleteQuery = "DELETE * FROM Directory WHERE CallerIDPhoneNumber = @CIDNumber"

            ' Create a new database connection:
            myConnection = New OleDbConnection(myDataBaseConnect)
            myConnection.Open()

            ' Create a New OleDbCommand object and pass it the SQL statement and the connection object.
            myCommand = New OleDbCommand(myDeleteQuery, myConnection)
            myCommand.Parameters.Add("@CIDNumber", OleDbType.VarChar).Value = DeleteNumber

            ' Execute the command.
            myCommand.ExecuteNonQuery()

            myConnection.Close()
            myCommand.Dispose()
            Return True
        Catch ex As OleDb.OleDbException
            DebugHandler((ex.TargetSite.Name & gFail & ex.Message))
        Catch e As Exception
            DebugHandler(e.TargetSite.Name & gFail & e.Message)
        Finally
            If myConnection IsNot Nothing AndAlso myConnection.State = ConnectionState.Open Then
                myConnection.Close()
            End If
        End Try

    End Function

End Module

Module modManageClipboard
    ''' <summary>
    ''' Action 0 clears the text, 1 copies cbstring, and 2 reads the clipboard text into cbstring.
    ''' cbstring is left unchanged when no text is present, and any other Action does nothing.
    ''' </summary>
    Sub ManageClipboard(ByVal Action As Integer, ByRef cbstring As String)
        Dim myDataObject As DataObject


        Try
            myDataObject = New DataObject 'create a new instance
            Select Case Action
                Case 0  'clear clipboard
                    myDataObject.SetData(DataFormats.Text, "")
                    Clipboard.SetDataObject(myDataObject)
                Case 1  'copy
                    myDataObject.SetData(DataFormats.Text, cbstring)
                    Clipboard.SetDataObject(myDataObject)
                Case 2  'read clipboard
                    If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then
                        cbstring = CType(Clipboard.GetDataObject.GetData(DataFormats.Text), String) 'read in clipboard
                    End If
            End Select
        Catch e As Exception
            ' Clipboard errors, such as calls from a non-STA thread, are logged here and are not
            ' raised.
            DebugHandler(e.TargetSite.Name & gFail & e.Message)
        End Try
    End Sub
End Module
