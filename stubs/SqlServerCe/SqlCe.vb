' Stand-in for SQL Server Compact (System.Data.SqlServerCe), a Windows engine that can't be had here.
' It keeps each .sdf database as a SQLite file through Mono.Data.Sqlite, with only the members that
' MyChecksums calls, and behaves as the engine does where the program relies on it: a missing
' database file is an error on Open, |DataDirectory| comes from the AppDomain, "\" in a Data Source
' is a path separator, and SELECT TOP (n) runs.

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Friend Inner As SqliteConnection

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath(_connectionString)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports the SQLite library version, where SQL Server Compact gives its own
                ' engine version.
                Return "SQLite " & SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        ''' <summary>The file named by a connection string's Data Source, with |DataDirectory| expanded.</summary>
        Friend Shared Function FilePath(connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim path As String = CStr(builder("Data Source"))
            Dim dataDirectory As Object = AppDomain.CurrentDomain.GetData("DataDirectory")
            ' With no DataDirectory set, the token becomes empty, which leaves a path relative to
            ' the working directory; SQL Server Compact uses the application's folder instead.
            path = path.Replace("|DataDirectory|", If(dataDirectory Is Nothing, "", CStr(dataDirectory)))
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Public Overrides Sub Open()
            Inner = OpenFile(FilePath(_connectionString))
        End Sub

        ''' <summary>Opens an existing database file; a missing one is an error, never created.</summary>
        Friend Shared Function OpenFile(path As String) As SqliteConnection
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("The database file cannot be found. Check the path to the database. [ Data Source = " & path & " ]", path)
            End If
            Dim connection As New SqliteConnection("Data Source=" & path & ";Version=3")
            connection.Open()
            Return connection
        End Function

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Dispose()
                Inner = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' The requested isolation level is ignored, so the SQLite transaction gets its
            ' default, whereas SQL Server Compact applies the level asked for.
            Return New SqlCeTransaction(Me, Inner.BeginTransaction())
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As SqlCeConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(connection As SqlCeConnection, inner As SqliteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class SqlCeCommand
        Inherits DbCommand

        Private ReadOnly _parameters As New SqlCeParameterCollection()

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Public Shadows Property Connection As SqlCeConnection
        Public Shadows Property Transaction As SqlCeTransaction

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, SqlCeConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Transaction
            End Get
            Set(value As DbTransaction)
                Transaction = CType(value, SqlCeTransaction)
            End Set
        End Property

        ''' <summary>Rewrites each SELECT TOP (n) as the same SELECT ending in LIMIT (n), within its own parentheses.</summary>
        Friend Shared Function TranslateTop(sql As String) As String
            Dim top As New Text.RegularExpressions.Regex("\bTOP\s*\(([^)]*)\)\s*", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim m As Text.RegularExpressions.Match = top.Match(sql)
            Do While m.Success
                sql = sql.Remove(m.Index, m.Length)
                Dim depth As Integer = 0
                Dim i As Integer = m.Index
                Do While i < sql.Length
                    If sql(i) = "("c Then depth += 1
                    If sql(i) = ")"c Then
                        If depth = 0 Then Exit Do
                        depth -= 1
                    End If
                    i += 1
                Loop
                sql = sql.Insert(i, " LIMIT (" & m.Groups(1).Value & ")")
                m = top.Match(sql)
            Loop
            Return sql
        End Function

        Private Function Prepared() As SqliteCommand
            Dim command As New SqliteCommand(TranslateTop(CommandText), Connection.Inner)
            If Transaction IsNot Nothing Then command.Transaction = Transaction.Inner
            For Each p As SqlCeParameter In _parameters
                ' Only name and value reach SQLite, and SqlDbType, Size and Direction are not
                ' applied, whereas SQL Server Compact converts the value to the parameter's
                ' SqlDbType.
                command.Parameters.AddWithValue(p.ParameterName, If(p.Value Is Nothing, DBNull.Value, p.Value))
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Prepared()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using command As SqliteCommand = Prepared()
                Return command.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Prepared().ExecuteReader(behavior)
        End Function

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here; SQL Server Compact's Prepare creates a compiled version of the
        ''' command on the data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function
    End Class

    Public Class SqlCeParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Precision and scale are accepted but dropped; the SQL Server Compact parameter keeps
        ''' them in its Precision and Scale properties.
        ''' </summary>
        Public Sub New(parameterName As String, dbType As SqlDbType, size As Integer, direction As ParameterDirection, isNullable As Boolean,
                       precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
            Me.ParameterName = parameterName
            Me.SqlDbType = dbType
            Me.Size = size
            Me.Direction = direction
            Me.IsNullable = isNullable
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.Value = value
        End Sub

        ''' <summary>
        ''' SqlDbType and DbType are independent here, so setting one leaves the other as it was,
        ''' whereas in SQL Server Compact each setter updates the other.
        ''' </summary>
        Public Property SqlDbType As SqlDbType
        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ''' <summary>
        ''' Leaves DbType as it is, where SQL Server Compact returns it to its original setting.
        ''' </summary>
        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of SqlCeParameter)

        Public Overloads Function Add(value As SqlCeParameter) As SqlCeParameter
            _items.Add(value)
            Return value
        End Function

        Public Overrides Function Add(value As Object) As Integer
            _items.Add(CType(value, SqlCeParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Public Overloads Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overloads Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(CType(value, SqlCeParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = CType(value, SqlCeParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, SqlCeParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property
    End Class

    Public Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As SqlCeCommand
            Get
                Return CType(MyBase.InsertCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As SqlCeCommand
            Get
                Return CType(MyBase.UpdateCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As SqlCeCommand
            Get
                Return CType(MyBase.DeleteCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    Public Enum RepairOption
        RecoverCorruptedRows = 1
    End Enum

    ''' <summary>Checks and rebuilds a database file.</summary>
    Public Class SqlCeEngine
        Implements IDisposable
        Private ReadOnly _path As String

        Public Sub New(connectionString As String)
            _path = SqlCeConnection.FilePath(connectionString)
        End Sub

        ''' <summary>True when the file passes SQLite's integrity check.</summary>
        Public Function Verify() As Boolean
            Try
                Using connection As SqliteConnection = SqlCeConnection.OpenFile(_path)
                    ' Checks with SQLite's integrity_check rather than recomputing page checksums
                    ' as SQL Server Compact's Verify does.
                    Using command As New SqliteCommand("PRAGMA integrity_check", connection)
                        Return CStr(command.ExecuteScalar()) = "ok"
                    End Using
                End Using
            Catch ex As SqliteException
                Return False
            End Try
        End Function

        ''' <summary>Rebuilds the file: its schema and every row that can still be read go into a new file that replaces it.</summary>
        Public Sub Repair(connectionString As String, options As RepairOption)
            ' Options is not read, so every RepairOption rebuilds the same way, whereas SQL Server
            ' Compact recovers or deletes damaged rows according to the option given.
            Dim target As String = If(connectionString Is Nothing, _path, SqlCeConnection.FilePath(connectionString))
            Dim rebuilt As String = target & ".repair"
            If IO.File.Exists(rebuilt) Then IO.File.Delete(rebuilt)
            Using source As SqliteConnection = SqlCeConnection.OpenFile(target), copy As New SqliteConnection("Data Source=" & rebuilt & ";Version=3")
                copy.Open()
                Dim tables As New List(Of String)
                Using command As New SqliteCommand("SELECT name, sql, type FROM sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite_%' ORDER BY type DESC", source)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        Do While reader.Read()
                            Using create As New SqliteCommand(reader.GetString(1), copy)
                                create.ExecuteNonQuery()
                            End Using
                            If reader.GetString(2) = "table" Then tables.Add(reader.GetString(0))
                        Loop
                    End Using
                End Using
                For Each table As String In tables
                    CopyRows(source, copy, table)
                Next
            End Using
            SqliteConnection.ClearAllPools()
            IO.File.Copy(rebuilt, target, True)
            IO.File.Delete(rebuilt)
        End Sub

        ''' <summary>Each call opens and closes its own connection, so nothing is left to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Shared Sub CopyRows(source As SqliteConnection, copy As SqliteConnection, table As String)
            Dim rowids As New List(Of Long)
            Try
                ' The table itself is read, not an index that may be the damaged part.
                Using command As New SqliteCommand("SELECT rowid FROM [" & table & "] NOT INDEXED", source)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        Do While reader.Read()
                            rowids.Add(reader.GetInt64(0))
                        Loop
                    End Using
                End Using
            Catch ex As SqliteException
                ' A damaged table lists no further rows; what was read so far is copied.
            End Try
            For Each rowid As Long In rowids
                Try
                    Using command As New SqliteCommand("SELECT * FROM [" & table & "] WHERE rowid = @rowid", source)
                        command.Parameters.AddWithValue("@rowid", rowid)
                        Using reader As SqliteDataReader = command.ExecuteReader()
                            If reader.Read() Then
                                Dim names As New List(Of String)
                                Using insert As New SqliteCommand("", copy)
                                    For i As Integer = 0 To reader.FieldCount - 1
                                        names.Add("@c" & i)
                                        insert.Parameters.AddWithValue("@c" & i, reader.GetValue(i))
                                    Next
                                    insert.CommandText = "INSERT INTO [" & table & "] VALUES (" & String.Join(", ", names) & ")"
                                    insert.ExecuteNonQuery()
                                End Using
                            End If
                        End Using
                    End Using
                Catch ex As SqliteException
                    ' A row that can't be read is left out of the rebuilt file.
                End Try
            Next
        End Sub
    End Class
End Namespace
