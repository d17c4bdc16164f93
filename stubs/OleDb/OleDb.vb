' Stands in for the Jet OLE DB engine (Microsoft.Jet.OLEDB.4.0, Microsoft.ACE.OLEDB.12.0) behind
' System.Data.OleDb, which Mono does not implement: only the classes and members the VB code calls.
' The work goes to Mono.Data.Sqlite: the file named by "Data Source" in the connection string is an
' SQLite database. Jet's SQL forms that the callers use are translated in OleDbCommand.Build.
Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
        BSTR = 8
        [Boolean] = 11
        Binary = 128
        VarChar = 200
        VarBinary = 204
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public NotInheritable Class OleDbException
        Inherits Common.DbException
        Friend Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public NotInheritable Class OleDbConnection
        Inherits Common.DbConnection
        Friend ReadOnly Inner As New Mono.Data.Sqlite.SqliteConnection()
        ' Other database files that this connection's SQL names, [C:\x\Other.mdb].Table: file -> alias
        Friend ReadOnly Attached As New Dictionary(Of String, String)
        Private _connectionString As String

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' The file named by "Data Source"; Provider and Jet's other keys are not needed.
        Friend Shared Function FileOf(connectionString As String) As String
            Dim keys As New Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            Return CStr(keys("Data Source")).Replace("\"c, "/"c)
        End Function

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
                ' As Jet, a missing file is an error, not a new empty database.
                Inner.ConnectionString = "Data Source=" & FileOf(value) & ";FailIfMissing=True"
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Attached.Clear()
            Try
                Inner.Open()
            Catch ex As Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As Common.DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' Jet's Columns rowset: a row per column, in table and column name order, COLUMN_NAME at 3.
        ' Of the restrictions {catalog, schema, table, column} the table is the one the code gives.
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Columns Then Throw New NotSupportedException(schema.ToString())
            Dim result As New DataTable("Columns")
            For Each name As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME"}
                result.Columns.Add(name)
            Next
            result.Columns.Add("ORDINAL_POSITION", GetType(Long))
            Dim tables As New List(Of String)
            Using command As New Mono.Data.Sqlite.SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table'", Inner), reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    If restrictions(2) Is Nothing OrElse String.Equals(reader.GetString(0), CStr(restrictions(2)), StringComparison.OrdinalIgnoreCase) Then tables.Add(reader.GetString(0))
                End While
            End Using
            For Each table As String In tables
                Using command As New Mono.Data.Sqlite.SqliteCommand("PRAGMA table_info(""" & table & """)", Inner), reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        result.Rows.Add(Nothing, Nothing, table, reader.GetString(1), reader.GetInt64(0) + 1)
                    End While
                End Using
            Next
            result.DefaultView.Sort = "TABLE_NAME, COLUMN_NAME"
            Return result.DefaultView.ToTable()
        End Function
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits Common.DbCommand
        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        ' SQLite's transaction covers the whole connection, so a command needs no link to it.
        Protected Overrides Property DbTransaction As Common.DbTransaction

        Protected Overrides Property DbConnection As Common.DbConnection
            Get
                Return _connection
            End Get
            Set(value As Common.DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As Common.DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter()
        End Function

        ' Commands run to their end before they return, so there is nothing left to cancel.
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using command As Mono.Data.Sqlite.SqliteCommand = Build()
                    Return command.ExecuteNonQuery()
                End Using
            Catch ex As Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using command As Mono.Data.Sqlite.SqliteCommand = Build()
                    Return command.ExecuteScalar()
                End Using
            Catch ex As Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return DirectCast(ExecuteDbDataReader(behavior), OleDbDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As Common.DbDataReader
            Try
                Dim command As Mono.Data.Sqlite.SqliteCommand = Build()
                Return New OleDbDataReader(command, command.ExecuteReader(behavior))
            Catch ex As Mono.Data.Sqlite.SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        ' Jet's SQL in SQLite's words: "DELETE * FROM" drops the "*"; LEFT(x, n) is substr(x, 1, n);
        ' a table in another file, [C:\x\Other.mdb].Table, is read from that file attached to this
        ' connection; each @name or ? outside quotes is bound to the next parameter added, as Jet
        ' binds by position and not by name. ALTER TABLE t ALTER COLUMN k COUNTER(s, 1) sets the next
        ' AutoNumber of t (an AUTOINCREMENT key) to s.
        Private Function Build() As Mono.Data.Sqlite.SqliteCommand
            Dim sql As String = Text.RegularExpressions.Regex.Replace(CommandText, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
            sql = Text.RegularExpressions.Regex.Replace(sql, "^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+\w+\s+COUNTER\s*\(\s*(\d+)\s*,\s*1\s*\)\s*$", "UPDATE sqlite_sequence SET seq = $2 - 1 WHERE name = '$1'", Text.RegularExpressions.RegexOptions.IgnoreCase)
            sql = Text.RegularExpressions.Regex.Replace(sql, "\bLEFT\s*\(([^,()]+),", "substr($1, 1,", Text.RegularExpressions.RegexOptions.IgnoreCase)
            sql = Text.RegularExpressions.Regex.Replace(sql, "\[([^\]]+\.(mdb|accdb))\]\.", AddressOf Attach, Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim command As New Mono.Data.Sqlite.SqliteCommand(_connection.Inner)
            Dim result As New Text.StringBuilder()
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    j = sql.IndexOf(If(c = "["c, "]"c, c), j) + 1
                    If j = 0 Then j = sql.Length
                    result.Append(sql, i, j - i)
                ElseIf c = "?"c OrElse (c = "@"c AndAlso j < sql.Length AndAlso (Char.IsLetter(sql(j)) OrElse sql(j) = "_"c)) Then
                    While c = "@"c AndAlso j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim n As Integer = command.Parameters.Count
                    If n >= _parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.", Nothing)
                    result.Append("@p" & n)
                    command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter("@p" & n, If(_parameters(n).Value, DBNull.Value)))
                Else
                    result.Append(c)
                End If
                i = j
            End While
            command.CommandText = result.ToString()
            Return command
        End Function

        Private Function Attach(match As Text.RegularExpressions.Match) As String
            Dim file As String = match.Groups(1).Value.Replace("\"c, "/"c)
            Dim name As String = Nothing
            If Not _connection.Attached.TryGetValue(file, name) Then
                name = "db" & _connection.Attached.Count
                Using command As New Mono.Data.Sqlite.SqliteCommand("ATTACH DATABASE @file AS " & name, _connection.Inner)
                    command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter("@file", file))
                    command.ExecuteNonQuery()
                End Using
                _connection.Attached.Add(file, name)
            End If
            Return name & "."
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits Common.DbParameter

        Public Sub New()
        End Sub

        ' The value is bound as its own type; the SQLite column's type converts it as Jet's would.
        Public Sub New(name As String, type As OleDbType)
            ParameterName = name
        End Sub

        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits Common.DbParameterCollection
        Private ReadOnly items As New List(Of OleDbParameter)

        Public Overloads Function Add(name As String, type As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, type))
        End Function

        Public Overloads Function Add(parameter As OleDbParameter) As OleDbParameter
            items.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter() With {.ParameterName = name, .Value = value})
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            items.Add(DirectCast(value, OleDbParameter))
            Return items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As Common.DbParameter
            Return items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As Common.DbParameter
            Return items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As Common.DbParameter)
            items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As Common.DbParameter)
            items(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits Common.DbDataAdapter
        Friend Builder As OleDbCommandBuilder

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ' Update asks the command builder, if one is set, for each row's INSERT, UPDATE or DELETE.
        Protected Overrides Sub OnRowUpdating(value As Common.RowUpdatingEventArgs)
            If Builder IsNot Nothing Then Builder.Handle(value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits Common.DbCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            DataAdapter = adapter
        End Sub

        Friend Sub Handle(e As Common.RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub

        ' Called once to set and once more to clear the adapter's link to this builder.
        Protected Overrides Sub SetRowUpdatingHandler(adapter As Common.DbDataAdapter)
            Dim oleDbAdapter As OleDbDataAdapter = DirectCast(adapter, OleDbDataAdapter)
            oleDbAdapter.Builder = If(oleDbAdapter.Builder Is Me, Nothing, Me)
        End Sub

        Protected Overrides Sub ApplyParameterInfo(parameter As Common.DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "@p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function
    End Class

End Namespace
