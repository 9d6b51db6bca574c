' Stand-in for System.Data.OleDb (the Access/Jet provider, which Mono does not implement): the
' connection, its transaction and schema lists, over a SQLite file through Mono.Data.Sqlite. The
' file is the Data Source of the Access connection string; the other keys (Provider, Mode,
' Jet OLEDB:...) have no meaning for SQLite.

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Inherits Common.DbConnection

        Private _connectionString As String = ""
        Private _dataSource As String = ""
        Friend Sqlite As Global.Mono.Data.Sqlite.SqliteConnection
        ' Readers not closed yet: closing the connection closes them first, as Jet does, so that no
        ' SQLite statement is left for the finalizer thread to free beside a closing connection.
        Friend ReadOnly OpenReaders As New HashSet(Of OleDbDataReader)

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If Sqlite IsNot Nothing Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = If(value, "")}
                Dim source As Object = Nothing
                _dataSource = If(builder.TryGetValue("Data Source", source), CStr(source).Trim(), "")
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' A fixed string here, even while closed, whereas the real ServerVersion comes
                ' from the provider and throws while the connection is closed.
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>A Windows path (C:\dir\file.zal) names the same file here with / between folders.</summary>
        Friend Shared Function LocalPath(path As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return path.Replace("\"c, "/"c)
            Return path
        End Function

        Public Overrides Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            If _dataSource = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
            Dim file = LocalPath(_dataSource)
            ' A missing file throws FileNotFoundException here, while the real Jet provider
            ' reports it as an OleDbException.
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
            JetSql.RegisterFunctions()
            Dim builder As New Global.Mono.Data.Sqlite.SqliteConnectionStringBuilder With {.DataSource = file, .FailIfMissing = True}
            Dim c As New Global.Mono.Data.Sqlite.SqliteConnection(builder.ConnectionString)
            c.Open()
            Sqlite = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If Sqlite Is Nothing Then Return
            For Each reader In OpenReaders.ToArray()
                reader.Close()
            Next
            Sqlite.Dispose()
            Sqlite = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            ' The isolation level is only recorded, and SQLite gets a plain BEGIN TRANSACTION,
            ' where the real provider asks Jet for that level.
            Return New OleDbTransaction(Me, isolationLevel)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As Common.DbTransaction
            Return New OleDbTransaction(Me, isolationLevel)
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As Common.DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Friend Sub Run(sql As String)
            Using c = Sqlite.CreateCommand()
                c.CommandText = sql
                c.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>"Tables": TABLE_NAME and TABLE_TYPE ("TABLE") of each table in the open file.</summary>
        Public Overrides Function GetSchema(collectionName As String) As DataTable
            If Sqlite Is Nothing Then Throw New InvalidOperationException("Invalid operation. The connection is closed.")
            Dim result As New DataTable(collectionName)
            Dim tables As New List(Of String)
            Using c = Sqlite.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY name"
                Using r = c.ExecuteReader()
                    While r.Read()
                        tables.Add(r.GetString(0))
                    End While
                End Using
            End Using
            ' Only the Tables collection exists here, listing user tables with two columns, while
            ' the real GetSchema knows more collections, also lists views and system tables, and
            ' gives more columns such as TABLE_CATALOG and TABLE_SCHEMA.
            Select Case collectionName.ToUpperInvariant()
                Case "TABLES"
                    result.Columns.Add("TABLE_NAME")
                    result.Columns.Add("TABLE_TYPE")
                    For Each table In tables
                        result.Rows.Add(table, "TABLE")
                    Next
                Case Else
                    Throw New ArgumentException("The requested collection (" & collectionName & ") is not defined.")
            End Select
            Return result
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Friend Class OleDbTransaction
        Inherits Common.DbTransaction

        Private _connection As OleDbConnection
        Private ReadOnly _isolationLevel As IsolationLevel

        Friend Sub New(connection As OleDbConnection, isolationLevel As IsolationLevel)
            If connection.Sqlite Is Nothing Then Throw New InvalidOperationException("BeginTransaction requires an open and available Connection.")
            connection.Run("BEGIN TRANSACTION")
            _connection = connection
            _isolationLevel = isolationLevel
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As Common.DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _isolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Finish("COMMIT TRANSACTION")
        End Sub

        Public Overrides Sub Rollback()
            Finish("ROLLBACK TRANSACTION")
        End Sub

        Private Sub Finish(sql As String)
            If _connection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            _connection.Run(sql)
            _connection = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _connection IsNot Nothing AndAlso _connection.Sqlite IsNot Nothing Then Rollback()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
