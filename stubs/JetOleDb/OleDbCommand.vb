' Stand-in for System.Data.OleDb (the Access/Jet provider): the command and its parameters. The
' Access SQL is translated by JetSql and run by SQLite; parameters are taken by position, as
' OleDb does, whatever their names.

Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        Empty = 0
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        BSTR = 8
        [Boolean] = 11
        [Variant] = 12
        [Decimal] = 14
        TinyInt = 16
        BigInt = 20
        Guid = 72
        Binary = 128
        [Char] = 129
        WChar = 130
        Numeric = 131
        DBDate = 133
        DBTime = 134
        DBTimeStamp = 135
        VarChar = 200
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
        LongVarBinary = 205
    End Enum

    Friend Class OleDbCommand
        Inherits Common.DbCommand

        Private _connection As OleDbConnection
        Private _transaction As OleDbTransaction
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            _transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType is stored but never read: CommandText is always translated as SQL text,
        ''' while the real OleDbCommand also runs StoredProcedure and TableDirect commands.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As Common.DbConnection
            Get
                Return _connection
            End Get
            Set(value As Common.DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(value As OleDbTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As Common.DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As Common.DbTransaction)
                _transaction = DirectCast(value, OleDbTransaction)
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

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As Common.DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' Does nothing in this stub, while the real Cancel asks the provider to stop a running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing and checks no connection here, unlike the real Prepare, which needs an open
        ''' connection and prepares the statement there.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>The SQLite command for CommandText, its parameters bound; Nothing when the
        ''' statement has nothing to do in SQLite (such as dropping a relation).</summary>
        Private Function SqliteCommand() As Global.Mono.Data.Sqlite.SqliteCommand
            If _connection Is Nothing OrElse _connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim count As Integer
            ' The Transaction property is never consulted, while the real provider throws when the
            ' connection has a pending transaction that the command was not given.
            Dim sql = JetSql.Translate(CommandText, _connection, count)
            If sql = "" Then Return Nothing
            If count > _parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Dim c = _connection.Sqlite.CreateCommand()
            c.CommandText = sql
            c.CommandTimeout = CommandTimeout
            For i = 1 To count
                c.Parameters.Add(_parameters(i - 1).ToSqlite("@jet" & i))
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c = SqliteCommand()
                If c Is Nothing Then Return 0
                Dim n = c.ExecuteNonQuery()
                Return If(JetSql.IsSchemaChange(CommandText), 0, n)
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.FieldCount = 0 OrElse Not r.Read() Then Return Nothing
                Return r.GetValue(0)
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim c = SqliteCommand()
            If c Is Nothing Then c = _connection.Sqlite.CreateCommand()
            ' Only CloseConnection is honored here, and other flags such as SchemaOnly or
            ' SingleRow are ignored, while the real provider acts on them.
            Dim reader As New OleDbDataReader(c, c.ExecuteReader(), _connection, (behavior And CommandBehavior.CloseConnection) <> 0)
            _connection.OpenReaders.Add(reader)
            Return reader
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As Common.DbDataReader
            Return ExecuteReader(behavior)
        End Function

    End Class

    Friend Class OleDbParameter
        Inherits Common.DbParameter

        Private _oleDbType As OleDbType = OleDbType.VarWChar

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _oleDbType
            End Get
            Set(value As OleDbType)
                ' OleDbType and DbType stay independent in this stub, whereas setting either one
                ' on the real OleDbParameter changes the other.
                _oleDbType = value
            End Set
        End Property

        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            ' Always resets to String, where the real one goes back to the type inferred from
            ' Value.
            DbType = DbType.String
        End Sub

        ''' <summary>The value as SQLite keeps it: dates as 'yyyy-MM-dd HH:mm:ss' text, money and
        ''' other fractions as double, True as -1 (Access's value).</summary>
        Friend Function ToSqlite(name As String) As Global.Mono.Data.Sqlite.SqliteParameter
            ' The SQLite type comes from the value alone: OleDbType, DbType, Size and Direction
            ' are ignored, where the real provider converts the value to the OleDbType that was
            ' set.
            Dim v = Value
            If v Is Nothing Then Throw New InvalidOperationException("Parameter " & ParameterName & " has no default value.")
            Dim p As New Global.Mono.Data.Sqlite.SqliteParameter(name)
            If TypeOf v Is DBNull Then
                p.DbType = DbType.String
            ElseIf TypeOf v Is DateTime Then
                p.DbType = DbType.String
                v = CDate(v).ToString(JetSql.DateFormat, Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is Boolean Then
                p.DbType = DbType.Int32
                v = If(CBool(v), -1, 0)
            ElseIf TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then
                p.DbType = DbType.Double
                v = Convert.ToDouble(v, Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is [Enum] OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                p.DbType = DbType.Int64
                v = Convert.ToInt64(v, Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is Byte() Then
                p.DbType = DbType.Binary
            Else
                p.DbType = DbType.String
                v = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
            End If
            p.Value = v
            Return p
        End Function

    End Class

    Friend Class OleDbParameterCollection
        Inherits Common.DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As OleDbParameter
            Get
                ' An unknown name gives index -1 here, so List throws ArgumentOutOfRangeException,
                ' where the real collection throws IndexOutOfRangeException.
                Return _items(IndexOfName(parameterName))
            End Get
            Set(value As OleDbParameter)
                _items(IndexOfName(parameterName)) = value
            End Set
        End Property

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            ' Nothing, and a parameter already in another collection, are both accepted here,
            ' while the real collection throws for both.
            _items.Add(value)
            Return value
        End Function

        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType))
        End Function

        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, oleDbType, size))
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            _items.Add(DirectCast(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overloads Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function Contains(value As String) As Boolean
            Return IndexOfName(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overloads Overrides Function GetParameter(index As Integer) As Common.DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(parameterName As String) As Common.DbParameter
            Return _items(IndexOfName(parameterName))
        End Function

        Public Overloads Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overloads Overrides Function IndexOf(parameterName As String) As Integer
            Return IndexOfName(parameterName)
        End Function

        Private Function IndexOfName(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            ' A parameter not in the list is silently ignored here, while the real collection
            ' throws ArgumentException.
            _items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOfName(parameterName))
        End Sub

        Protected Overloads Overrides Sub SetParameter(index As Integer, value As Common.DbParameter)
            _items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(parameterName As String, value As Common.DbParameter)
            _items(IndexOfName(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return DirectCast(_items, ICollection).SyncRoot
            End Get
        End Property

    End Class

End Namespace
