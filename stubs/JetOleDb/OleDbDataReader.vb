' Stand-in for System.Data.OleDb (the Access/Jet provider): the data reader and data adapter over
' SQLite. Values come back in the types Access gives: Long Integer columns as Integer, Currency
' as Decimal, Date/Time as Date; computed numbers (sums, constants) as Decimal. A column name
' that two tables share in one result is given as Table.Column, as Jet does.

Namespace Global.System.Data.OleDb

    Friend Class OleDbDataReader
        Inherits Common.DbDataReader

        Private ReadOnly _command As Global.Mono.Data.Sqlite.SqliteCommand
        Private ReadOnly _inner As Global.Mono.Data.Sqlite.SqliteDataReader
        Private ReadOnly _connection As OleDbConnection
        Private ReadOnly _closeConnection As Boolean
        Private ReadOnly _names As String()
        Private ReadOnly _types As Type()
        ' Columns with no declared type (constants, or a union's columns): their type is seen in
        ' the first row, and other rows may hold text where that row held a number.
        Private ReadOnly _untyped As Boolean()

        Friend Sub New(command As Global.Mono.Data.Sqlite.SqliteCommand, inner As Global.Mono.Data.Sqlite.SqliteDataReader, connection As OleDbConnection, closeConnection As Boolean)
            _command = command
            _inner = inner
            _connection = connection
            _closeConnection = closeConnection
            Dim n = inner.FieldCount
            ReDim _names(n - 1)
            ReDim _types(n - 1)
            ReDim _untyped(n - 1)
            For i = 0 To n - 1
                _names(i) = inner.GetName(i)
                _untyped(i) = inner.GetDataTypeName(i).Trim() = ""
                _types(i) = FieldType(i)
            Next
            Dim schema As DataTable = Nothing
            For i = 0 To n - 1
                Dim name = inner.GetName(i)
                If Enumerable.Range(0, n).Count(Function(j) String.Equals(inner.GetName(j), name, StringComparison.OrdinalIgnoreCase)) < 2 Then Continue For
                If schema Is Nothing Then schema = inner.GetSchemaTable()
                Dim table = Convert.ToString(schema.Rows(i)("BaseTableName"))
                If table <> "" AndAlso Enumerable.Range(0, n).Any(Function(j) String.Equals(inner.GetName(j), name, StringComparison.OrdinalIgnoreCase) AndAlso
                    Not String.Equals(Convert.ToString(schema.Rows(j)("BaseTableName")), table, StringComparison.OrdinalIgnoreCase)) Then _names(i) = table & "." & name
            Next
        End Sub

        Private Function FieldType(i As Integer) As Type
            Dim declared = _inner.GetDataTypeName(i).ToUpperInvariant()
            Dim paren = declared.IndexOf("("c)
            If paren >= 0 Then declared = declared.Substring(0, paren)
            Select Case declared.Trim()
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT", "SMALLINT", "SHORT", "BYTE", "TINYINT"
                    Return GetType(Integer)
                Case "BIGINT"
                    Return GetType(Long)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC"
                    Return GetType(Decimal)
                Case "DATE", "DATETIME", "TIME", "SMALLDATETIME", "TIMESTAMP"
                    Return GetType(DateTime)
                Case "YESNO", "BIT", "BOOL", "BOOLEAN", "LOGICAL"
                    Return GetType(Boolean)
                Case "DOUBLE", "FLOAT", "REAL"
                    Return GetType(Double)
                Case "SINGLE"
                    Return GetType(Single)
                Case "BLOB", "BINARY", "VARBINARY", "LONGBINARY", "OLEOBJECT", "IMAGE"
                    Return GetType(Byte())
                Case ""
                    Dim t = _inner.GetFieldType(i)
                    If t Is GetType(Long) OrElse t Is GetType(Double) Then Return GetType(Decimal)
                    Return t
            End Select
            Return GetType(String)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            If _inner.IsDBNull(ordinal) Then Return DBNull.Value
            Dim t = _types(ordinal)
            If t Is GetType(DateTime) Then
                Dim d = JetSql.StoredDate(_inner.GetValue(ordinal))
                If d IsNot Nothing Then Return d.Value
                Return DateTime.FromOADate(_inner.GetDouble(ordinal))
            End If
            Dim v = _inner.GetValue(ordinal)
            ' A date in a column with no declared type (arsasaite's union of '' AS Datums2 and
            ' dates) comes back as a date, as Jet gives it, not as the text SQLite keeps it in.
            Dim stored = If(_untyped(ordinal), JetSql.StoredDate(v), Nothing)
            If stored IsNot Nothing Then Return stored.Value
            If t Is GetType(Object) OrElse t Is v.GetType() Then Return v
            ' Jet types a union column of text and numbers (frmsasaite's '' AS HronoID2 beside
            ' document numbers) as text, so such text comes back as it is.
            If _untyped(ordinal) AndAlso TypeOf v Is String Then Return v
            If t Is GetType(Boolean) Then Return Convert.ToInt64(v, Globalization.CultureInfo.InvariantCulture) <> 0
            If t Is GetType(Byte()) Then Return v
            Return Convert.ChangeType(v, t, Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i = Array.IndexOf(_names, name)
            If i < 0 Then i = Array.FindIndex(_names, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _names(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _types(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            ' Gives SQLite's declared type text, whereas the real reader returns OLE DB type names
            ' such as DBTYPE_I4.
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _names.Length
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides Sub Close()
            If _inner.IsClosed Then Return
            _inner.Close()
            _command.Dispose()
            _connection.OpenReaders.Remove(Me)
            If _closeConnection Then _connection.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            ' Returns SQLite's schema table, whose columns differ from the one the real
            ' OleDbDataReader builds.
            Return _inner.GetSchemaTable()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New Common.DbEnumerator(Me)
        End Function

        ''' <summary>
        ''' The typed getters here go through GetValue and Convert, so a column of another type is
        ''' converted to the requested one, while the real getters throw InvalidCastException on a
        ''' type mismatch.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return New Guid(Convert.ToString(GetValue(ordinal)))
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

    End Class

    Friend Class OleDbDataAdapter
        Inherits Common.DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        ''' <summary>
        ''' Only SelectCommand is typed here, while the real adapter also exposes OleDb Insert,
        ''' Update and Delete commands and row-update events.
        ''' </summary>
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

    End Class

End Namespace
