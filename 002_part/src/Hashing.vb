''' <summary>
''' The hash a database holds in User_Pw: read from and written to the file named in
''' FileHelper.CombinedText.
''' </summary>
Friend Module Hashing

    Private mHash As String

    ''' <summary>The hash the database holds, or an empty text when it holds none.</summary>
    Friend Function CalculateHash() As String
        Using connection As New OleDbConnection(FileHelper.HeaderText & FileHelper.CombinedText)
            connection.Open()
            Return CStr(New OleDbCommand("SELECT Pw FROM User_Pw", connection).ExecuteScalar())
        End Using
    End Function

    Friend Sub BuildHash(ByVal prefix As String)
        mHash = prefix
    End Sub

    Friend Sub WriteHashString()
        Using connection As New OleDbConnection(FileHelper.HeaderText & FileHelper.CombinedText)
            connection.Open()
            Dim command As New OleDbCommand("INSERT INTO User_Pw (Pw) VALUES (?)", connection)
            command.Parameters.Add("Pw", OleDbType.BSTR).Value = mHash
            command.ExecuteNonQuery()
        End Using
    End Sub

End Module
