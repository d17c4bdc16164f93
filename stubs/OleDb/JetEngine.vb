' Stands in for JRO (Jet and Replication Objects) JetEngine of the Jet engine: CompactDatabase writes
' a compacted copy of the database named in the source connection string to the new file named in
' the destination one, here with SQLite's VACUUM INTO (see OleDb.vb). The new file must not exist.
Namespace Global.JRO

    Public Class JetEngine
        Public Sub CompactDatabase(sourceConnection As String, destConnection As String)
            Using source As New System.Data.OleDb.OleDbConnection(sourceConnection), command As New System.Data.OleDb.OleDbCommand("VACUUM INTO ?", source)
                command.Parameters.Add("file", System.Data.OleDb.OleDbType.VarChar).Value = System.Data.OleDb.OleDbConnection.FileOf(destConnection)
                source.Open()
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
