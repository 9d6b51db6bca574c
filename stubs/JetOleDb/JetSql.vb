' Stand-in for the Access (Jet) database engine behind System.Data.OleDb: turns the Access SQL the
' program sends into SQLite SQL, and registers the Access functions and comparison rules with
' SQLite (Mono.Data.Sqlite). Dates are stored as text 'yyyy-MM-dd HH:mm:ss', so they compare and
' sort in time order.

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        Private Enum TokenKind
            Space
            Text
            Name
            Quoted
            Number
            Param
            Sym
        End Enum

        Private Class Tok
            Public Kind As TokenKind
            Public Text As String
            Public Sub New(kind As TokenKind, text As String)
                Me.Kind = kind
                Me.Text = text
            End Sub
        End Class

        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

        ' Functions whose numeric result is compared with numbers given as text ("YEAR(Datums) =
        ' '2024'"): wrapped in CAST(... AS NUMERIC) so that SQLite converts the other side, as Access does.
        Private Shared ReadOnly NumericFunctions As String() = {"YEAR", "MONTH", "DAY", "VAL", "LEN", "INSTR"}
        Private Shared ReadOnly TextTypes As String() = {"TEXT", "VARCHAR", "CHAR", "NVARCHAR", "NCHAR", "STRING", "LONGTEXT", "MEMO", "LONGCHAR", "NOTE", "NTEXT"}

        ''' <summary>Translates one Access statement. Parameter markers become @jet1, @jet2...;
        ''' parameterCount tells how many values it takes. An empty result means nothing to run.</summary>
        Friend Shared Function Translate(sql As String, connection As OleDbConnection, ByRef parameterCount As Integer) As String
            Dim t = Lex(sql)
            parameterCount = NumberParameters(t)
            Dim w = Words(t)
            Select Case If(w.Count > 0, Up(t(w(0))), "")
                Case "CREATE"
                    Return CreateStatement(t, w)
                Case "ALTER"
                    Return AlterStatement(t, w, connection)
                Case "DROP"
                    If w.Count > 4 AndAlso Up(t(w(1))) = "INDEX" AndAlso Up(t(w(3))) = "ON" Then Return "DROP INDEX " & t(w(2)).Text
                    Return Join(t, 0, t.Count)
            End Select
            RewriteSubqueryQualifiers(t)
            RewriteInsertSelect(t)
            RewriteDerivedTables(t)
            RewriteTop(t)
            RewriteOperators(t)
            RewriteFunctions(t)
            Return Join(t, 0, t.Count)
        End Function

        ''' <summary>True for statements that change tables or columns.</summary>
        Friend Shared Function IsSchemaChange(sql As String) As Boolean
            Dim s = sql.TrimStart().ToUpperInvariant()
            Return s.StartsWith("CREATE") OrElse s.StartsWith("ALTER") OrElse s.StartsWith("DROP")
        End Function

#Region "Lexer"

        Private Shared Function Lex(sql As String) As List(Of Tok)
            Dim r As New List(Of Tok)
            Dim i = 0
            Dim n = sql.Length
            While i < n
                Dim c = sql(i)
                Dim j = i + 1
                If Char.IsWhiteSpace(c) Then
                    While j < n AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                    r.Add(New Tok(TokenKind.Space, " "))
                ElseIf c = "'"c OrElse c = """"c Then
                    ' Access takes both quotes for text; SQLite only the single one.
                    Dim sb As New Text.StringBuilder
                    Do
                        If j >= n Then Throw New InvalidOperationException("Syntax error in string in query expression '" & sql & "'.")
                        If sql(j) = c Then
                            If j + 1 < n AndAlso sql(j + 1) = c Then
                                sb.Append(c)
                                j += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        sb.Append(sql(j))
                        j += 1
                    Loop
                    j += 1
                    r.Add(New Tok(TokenKind.Text, Quote(sb.ToString())))
                ElseIf c = "#"c Then
                    j = sql.IndexOf("#"c, i + 1)
                    If j < 0 Then Throw New InvalidOperationException("Syntax error in date in query expression '" & sql & "'.")
                    r.Add(New Tok(TokenKind.Text, Quote(ParseDateLiteral(sql.Substring(i + 1, j - i - 1)).ToString(DateFormat, Globalization.CultureInfo.InvariantCulture))))
                    j += 1
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    If j = 0 Then Throw New InvalidOperationException("Invalid bracketing of name in '" & sql & "'.")
                    r.Add(New Tok(TokenKind.Quoted, sql.Substring(i, j - i)))
                ElseIf c = "?"c Then
                    r.Add(New Tok(TokenKind.Param, ""))
                ElseIf c = "@"c Then
                    Dim system = j < n AndAlso sql(j) = "@"c
                    If system Then j += 1
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    If system AndAlso sql.Substring(i + 2, j - i - 2).ToUpperInvariant() = "IDENTITY" Then
                        r.Add(New Tok(TokenKind.Sym, "last_insert_rowid()"))
                    Else
                        r.Add(New Tok(TokenKind.Param, sql.Substring(i, j - i).ToUpperInvariant()))
                    End If
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(sql(j))) Then
                    While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c OrElse
                                        ((sql(j) = "E"c OrElse sql(j) = "e"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c)) OrElse
                                        ((sql(j) = "-"c OrElse sql(j) = "+"c) AndAlso (sql(j - 1) = "E"c OrElse sql(j - 1) = "e"c)))
                        j += 1
                    End While
                    r.Add(New Tok(TokenKind.Number, sql.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "$"c)
                        j += 1
                    End While
                    r.Add(New Tok(TokenKind.Name, sql.Substring(i, j - i)))
                Else
                    If j < n AndAlso {"<=", ">=", "<>", "!=", "||"}.Contains(sql.Substring(i, 2)) Then j += 1
                    ' Access's & treats Null as empty text, so 'a' & Null gives 'a'. This stub
                    ' turns & into SQLite's ||, which gives NULL as soon as either side is NULL.
                    r.Add(New Tok(TokenKind.Sym, If(c = "&"c, "||", sql.Substring(i, j - i))))
                End If
                i = j
            End While
            Return r
        End Function

        Private Shared Function Quote(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Shared Function Up(t As Tok) As String
            Return If(t.Kind = TokenKind.Name, t.Text.ToUpperInvariant(), t.Text)
        End Function

        Private Shared Function Words(t As List(Of Tok)) As List(Of Integer)
            Dim w As New List(Of Integer)
            For i = 0 To t.Count - 1
                If t(i).Kind <> TokenKind.Space Then w.Add(i)
            Next
            Return w
        End Function

        Private Shared Function Join(t As List(Of Tok), first As Integer, last As Integer) As String
            Dim sb As New Text.StringBuilder
            For i = first To last - 1
                sb.Append(t(i).Text)
            Next
            Return sb.ToString().Trim()
        End Function

        ''' <summary>The index of the parenthesis closing the one at open.</summary>
        Private Shared Function Closing(t As List(Of Tok), open As Integer) As Integer
            Dim depth = 0
            For i = open To t.Count - 1
                If t(i).Kind = TokenKind.Sym Then
                    If t(i).Text = "(" Then depth += 1
                    If t(i).Text = ")" Then depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return t.Count
        End Function

        ''' <summary>Reads an Access date literal: #mm/dd/yyyy#, #yyyy-mm-dd#, either with a time
        ''' (24-hour or with AM/PM), or a time alone (on 1899-12-30, as Access keeps it).</summary>
        Friend Shared Function ParseDateLiteral(s As String) As DateTime
            Dim m = Text.RegularExpressions.Regex.Match(s.Trim(), "^(?:(\d{1,4})([/.-])(\d{1,2})\2(\d{1,4}))?\s*(?:(\d{1,2}):(\d{1,2})(?::(\d{1,2}))?\s*([AaPp][Mm])?)?$")
            If Not m.Success OrElse s.Trim() = "" Then Throw New InvalidOperationException("Syntax error in date in query expression '#" & s & "#'.")
            Dim d As New DateTime(1899, 12, 30)
            If m.Groups(1).Success Then
                If m.Groups(1).Value.Length = 4 Then
                    d = New DateTime(CInt(m.Groups(1).Value), CInt(m.Groups(3).Value), CInt(m.Groups(4).Value))
                Else
                    Dim y = CInt(m.Groups(4).Value)
                    If m.Groups(4).Value.Length <= 2 Then y += If(y < 30, 2000, 1900)
                    d = New DateTime(y, CInt(m.Groups(1).Value), CInt(m.Groups(3).Value))
                End If
            End If
            If m.Groups(5).Success Then
                Dim h = CInt(m.Groups(5).Value)
                Dim ampm = m.Groups(8).Value.ToUpperInvariant()
                If ampm = "PM" AndAlso h < 12 Then h += 12
                If ampm = "AM" AndAlso h = 12 Then h = 0
                d = d.AddHours(h).AddMinutes(CInt(m.Groups(6).Value)).AddSeconds(If(m.Groups(7).Success, CInt(m.Groups(7).Value), 0))
            End If
            Return d
        End Function

        ''' <summary>A stored date (text) back to a DateTime; Nothing when the text is no date.</summary>
        Friend Shared Function StoredDate(value As Object) As DateTime?
            If TypeOf value Is DateTime Then Return CDate(value)
            Dim s = TryCast(value, String)
            Dim d As DateTime
            If s IsNot Nothing AndAlso DateTime.TryParseExact(s, {DateFormat, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

#End Region

#Region "Rewriting"

        ''' <summary>? markers take the next value; a named marker takes one value for all its uses.</summary>
        Private Shared Function NumberParameters(t As List(Of Tok)) As Integer
            Dim names As New Dictionary(Of String, Integer)
            Dim count = 0
            For Each x In t
                If x.Kind <> TokenKind.Param Then Continue For
                Dim index As Integer
                ' In this stub a named marker used twice, such as @d in "@d ... @d", takes one
                ' value, and the count returned counts it once. The OleDb provider for Access
                ' ignores parameter names and binds by position, so there each use takes the next
                ' value added to the command.
                If x.Text = "" OrElse Not names.TryGetValue(x.Text, index) Then
                    count += 1
                    index = count
                    If x.Text <> "" Then names(x.Text) = index
                End If
                x.Text = "@jet" & index
            Next
            Return count
        End Function

        ''' <summary>Access lets a query name a column of a subquery in its FROM list by the table the
        ''' subquery took it from ("SELECT Hrono.Rezerve1 FROM (SELECT Hrono.Rezerve1 FROM Hrono, ...) AS b",
        ''' "SELECT * FROM (...) ORDER BY Hrono.HronoID"); SQLite knows that column by its own name, so
        ''' the table name is dropped where no table or alias of that name is in the query's reach.</summary>
        Private Shared Sub RewriteSubqueryQualifiers(t As List(Of Tok))
            ' Each SELECT (a part of a UNION, a subquery) is a block: its depth, the block around it,
            ' the names its FROM list brings in and whether that list holds a subquery.
            Dim blockOf(t.Count - 1) As Integer
            Dim onBlockLevel(t.Count - 1) As Boolean
            Dim blockDepth As New List(Of Integer)
            Dim outer As New List(Of Integer)
            Dim names As New List(Of HashSet(Of String))
            Dim subquery As New List(Of Boolean)
            Dim open As New Stack(Of Integer)
            Dim depth = 0
            For i = 0 To t.Count - 1
                If t(i).Kind = TokenKind.Sym AndAlso t(i).Text = ")" Then
                    depth -= 1
                    While open.Count > 0 AndAlso blockDepth(open.Peek()) > depth
                        open.Pop()
                    End While
                End If
                If Up(t(i)) = "SELECT" Then
                    While open.Count > 0 AndAlso blockDepth(open.Peek()) >= depth
                        open.Pop()
                    End While
                    blockDepth.Add(depth)
                    outer.Add(If(open.Count > 0, open.Peek(), -1))
                    names.Add(New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
                    subquery.Add(False)
                    open.Push(blockDepth.Count - 1)
                End If
                blockOf(i) = If(open.Count > 0, open.Peek(), -1)
                onBlockLevel(i) = blockOf(i) >= 0 AndAlso blockDepth(blockOf(i)) = depth
                If t(i).Kind = TokenKind.Sym AndAlso t(i).Text = "(" Then depth += 1
            Next
            If blockDepth.Count < 2 Then Exit Sub

            Dim inFrom(blockDepth.Count - 1) As Boolean
            For i = 0 To t.Count - 1
                If Not onBlockLevel(i) Then Continue For
                Dim b = blockOf(i)
                Select Case Up(t(i))
                    Case "FROM"
                        inFrom(b) = True
                        Continue For
                    Case "WHERE", "GROUP", "ORDER", "HAVING", "UNION"
                        inFrom(b) = False
                End Select
                If Not inFrom(b) Then Continue For
                If t(i).Kind = TokenKind.Name OrElse t(i).Kind = TokenKind.Quoted Then names(b).Add(Unbracket(t(i).Text))
                If t(i).Kind = TokenKind.Sym AndAlso t(i).Text = "(" Then
                    Dim n = i + 1
                    While n < t.Count AndAlso t(n).Kind = TokenKind.Space
                        n += 1
                    End While
                    If n < t.Count AndAlso Up(t(n)) = "SELECT" Then subquery(b) = True
                End If
            Next

            For i = 0 To t.Count - 3
                If (t(i).Kind <> TokenKind.Name AndAlso t(i).Kind <> TokenKind.Quoted) OrElse t(i + 1).Text <> "." OrElse
                   (t(i + 2).Kind <> TokenKind.Name AndAlso t(i + 2).Kind <> TokenKind.Quoted) OrElse (i > 0 AndAlso t(i - 1).Text = ".") Then Continue For
                Dim b = blockOf(i)
                If b < 0 OrElse Not subquery(b) Then Continue For
                Dim known = False
                Dim x = b
                While x >= 0 AndAlso Not known
                    known = names(x).Contains(Unbracket(t(i).Text))
                    x = outer(x)
                End While
                If Not known Then
                    t(i).Text = ""
                    t(i + 1).Text = ""
                End If
            Next
        End Sub

        ''' <summary>INSERT INTO t SELECT a, b ... without a column list: Access fills the columns of
        ''' the same names, SQLite the columns in order, so the names are listed for SQLite.</summary>
        Private Shared Sub RewriteInsertSelect(t As List(Of Tok))
            Dim w = Words(t)
            If w.Count < 5 OrElse Up(t(w(0))) <> "INSERT" OrElse Up(t(w(1))) <> "INTO" OrElse Up(t(w(3))) <> "SELECT" Then Exit Sub
            Dim names As New List(Of String)
            Dim last As String = Nothing
            Dim depth = 0
            For p = 4 To w.Count
                Dim x = If(p < w.Count, t(w(p)), Nothing)
                If x IsNot Nothing AndAlso x.Kind = TokenKind.Sym AndAlso x.Text = "(" Then depth += 1
                If x IsNot Nothing AndAlso x.Kind = TokenKind.Sym AndAlso x.Text = ")" Then depth -= 1
                If depth > 0 Then Continue For
                If x Is Nothing OrElse (x.Kind = TokenKind.Sym AndAlso x.Text = ",") OrElse Up(x) = "FROM" Then
                    ' SELECT * or an expression with no name of its own: left to SQLite.
                    If last Is Nothing OrElse last = "*" Then Exit Sub
                    names.Add(last)
                    last = Nothing
                    If x Is Nothing OrElse Up(x) = "FROM" Then Exit For
                ElseIf x.Kind = TokenKind.Name OrElse x.Kind = TokenKind.Quoted OrElse (x.Kind = TokenKind.Sym AndAlso x.Text = "*") Then
                    last = x.Text
                Else
                    last = Nothing
                End If
            Next
            t.Insert(w(2) + 1, New Tok(TokenKind.Sym, " (" & String.Join(", ", names) & ")"))
        End Sub

        ''' <summary>A query that reads from queries in parentheses ("SELECT * FROM (SELECT Hrono.HronoID
        ''' ... UNION ALL ...) ORDER BY Hrono.HronoID", "SELECT Hrono.Rezerve1 FROM (...) AS a, (...) AS b"):
        ''' Access still takes the names of the tables inside before their columns, SQLite knows the
        ''' columns only by their own names and the names the FROM list gives, so a table name that
        ''' the FROM list does not give is dropped.</summary>
        Private Shared Sub RewriteDerivedTables(t As List(Of Tok), Optional first As Integer = 0, Optional last As Integer = -1)
            If last < 0 Then last = t.Count
            Dim segment = first
            Dim i = first
            While i <= last
                If i < last AndAlso t(i).Kind = TokenKind.Sym AndAlso t(i).Text = "(" Then
                    Dim c = Closing(t, i)
                    RewriteDerivedTables(t, i + 1, c)
                    i = c + 1
                    Continue While
                End If
                If i = last OrElse Up(t(i)) = "UNION" Then
                    RewriteSelectNames(t, segment, i)
                    segment = i + 1
                End If
                i += 1
            End While
        End Sub

        ''' <summary>One SELECT of a nesting level, the tokens first to last - 1.</summary>
        Private Shared Sub RewriteSelectNames(t As List(Of Tok), first As Integer, last As Integer)
            Dim clauses As String() = {"WHERE", "GROUP", "HAVING", "ORDER", "UNION"}
            ' The words of this level, with the parenthesized parts left out.
            Dim level As New List(Of Integer)
            Dim i = first
            While i < last
                If t(i).Kind = TokenKind.Sym AndAlso t(i).Text = "(" Then
                    level.Add(i)
                    i = Closing(t, i) + 1
                    Continue While
                End If
                If t(i).Kind <> TokenKind.Space Then level.Add(i)
                i += 1
            End While
            Dim from = level.FindIndex(Function(x) Up(t(x)) = "FROM")
            If from < 0 Then Exit Sub
            Dim names As New HashSet(Of String)
            Dim derived = False
            Dim p = from + 1
            While p < level.Count AndAlso Not clauses.Contains(Up(t(level(p))))
                Dim x = t(level(p))
                If x.Kind = TokenKind.Name AndAlso {"JOIN", "ON", "INNER", "LEFT", "RIGHT", "OUTER"}.Contains(Up(x)) Then Exit Sub
                If x.Kind = TokenKind.Sym AndAlso x.Text = "(" Then
                    derived = True
                ElseIf x.Kind = TokenKind.Name OrElse x.Kind = TokenKind.Quoted Then
                    If Up(x) <> "AS" Then names.Add(Unbracket(x.Text).ToUpperInvariant())
                End If
                p += 1
            End While
            If Not derived Then Exit Sub
            For Each w In level
                If w + 2 < last AndAlso t(w).Kind = TokenKind.Name AndAlso t(w + 1).Kind = TokenKind.Sym AndAlso t(w + 1).Text = "." AndAlso
                   (t(w + 2).Kind = TokenKind.Name OrElse t(w + 2).Kind = TokenKind.Quoted) AndAlso Not names.Contains(Up(t(w))) Then
                    t(w).Text = ""
                    t(w + 1).Text = ""
                End If
            Next
        End Sub

        ''' <summary>SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n.</summary>
        Private Shared Sub RewriteTop(t As List(Of Tok))
            For i = 0 To t.Count - 1
                If Up(t(i)) <> "TOP" Then Continue For
                Dim w = Words(t)
                Dim p = w.IndexOf(i)
                If p < 1 OrElse p + 1 >= w.Count OrElse t(w(p + 1)).Kind <> TokenKind.Number Then Continue For
                Dim sel = If(Up(t(w(p - 1))) = "SELECT", w(p - 1), If(p > 1 AndAlso Up(t(w(p - 2))) = "SELECT", w(p - 2), -1))
                If sel < 0 Then Continue For
                Dim n = t(w(p + 1)).Text
                t(i).Text = ""
                t(w(p + 1)).Text = ""
                Dim depth = 0
                Dim e = sel
                While e < t.Count
                    If t(e).Kind = TokenKind.Sym AndAlso t(e).Text = "(" Then depth += 1
                    If t(e).Kind = TokenKind.Sym AndAlso t(e).Text = ")" Then
                        depth -= 1
                        If depth < 0 Then Exit While
                    End If
                    e += 1
                End While
                ' Access's TOP n also returns the rows that tie with the last one on the ORDER BY
                ' columns, so it can give more than n rows. LIMIT n cuts at exactly n rows. TOP n
                ' PERCENT is not handled here: the number becomes a row count, and the word
                ' PERCENT stays in the select list.
                t.Insert(e, New Tok(TokenKind.Sym, " LIMIT " & n & " "))
            Next
        End Sub

        ''' <summary>+ next to a text literal joins text in Access; SQLite joins with ||.</summary>
        Private Shared Sub RewriteOperators(t As List(Of Tok))
            Dim w = Words(t)
            For p = 1 To w.Count - 2
                Dim x = t(w(p))
                If x.Kind = TokenKind.Sym AndAlso x.Text = "+" AndAlso (t(w(p - 1)).Kind = TokenKind.Text OrElse t(w(p + 1)).Kind = TokenKind.Text) Then x.Text = "||"
            Next
        End Sub

        Private Shared Sub RewriteFunctions(t As List(Of Tok))
            Dim i = 0
            While i < t.Count
                Dim w = i + 1
                While w < t.Count AndAlso t(w).Kind = TokenKind.Space
                    w += 1
                End While
                If t(i).Kind = TokenKind.Name AndAlso NumericFunctions.Contains(Up(t(i))) AndAlso w < t.Count AndAlso t(w).Text = "(" Then
                    Dim c = Closing(t, w)
                    t.Insert(Math.Min(c + 1, t.Count), New Tok(TokenKind.Sym, " AS NUMERIC)"))
                    t.Insert(i, New Tok(TokenKind.Sym, "CAST("))
                    i += 1
                End If
                i += 1
            End While
        End Sub

#End Region

#Region "Data definition"

        ''' <summary>Access column types in SQLite: COUNTER becomes the row id, text compares
        ''' without regard to case (as in Access), MEMO is long text.</summary>
        Private Shared Function ColumnDefinition(t As List(Of Tok), first As Integer, last As Integer, dropNullability As Boolean) As String
            Dim w As New List(Of Integer)
            For i = first To last - 1
                If t(i).Kind <> TokenKind.Space Then w.Add(i)
            Next
            If w.Count < 2 OrElse {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN"}.Contains(Up(t(w(0)))) Then Return Join(t, first, last)
            Dim type = Up(t(w(1)))
            Dim afterType = w(1) + 1
            Dim next1 = If(w.Count > 2, w(2), last)
            If next1 < last AndAlso t(next1).Text = "(" Then afterType = Closing(t, next1) + 1
            Dim rest = Join(t, afterType, last)
            ' Access keeps NOT NULL in ALTER TABLE ... ADD COLUMN and enforces it on the new
            ' column. This stub strips NULL and NOT NULL from an added column, so the new column
            ' accepts nulls.
            If dropNullability Then rest = Text.RegularExpressions.Regex.Replace(rest, "\b(NOT\s+)?NULL\b", "", Text.RegularExpressions.RegexOptions.IgnoreCase).Trim()
            Dim sqlType As String
            If {"COUNTER", "AUTOINCREMENT", "IDENTITY"}.Contains(type) Then
                sqlType = "INTEGER PRIMARY KEY AUTOINCREMENT"
            ElseIf TextTypes.Contains(type) Then
                sqlType = If(type = "MEMO", "LONGTEXT", Join(t, w(1), afterType)) & " COLLATE NOCASE"
            Else
                sqlType = Join(t, w(1), afterType)
            End If
            Return t(w(0)).Text & " " & sqlType & If(rest = "", "", " " & rest)
        End Function

        ''' <summary>Splits the part between the parentheses at open into column definitions.</summary>
        Private Shared Function Definitions(t As List(Of Tok), open As Integer, dropNullability As Boolean) As List(Of String)
            Dim r As New List(Of String)
            Dim close = Closing(t, open)
            Dim start = open + 1
            For i = open + 1 To close
                If i = close OrElse (t(i).Text = "," AndAlso t(i).Kind = TokenKind.Sym) Then
                    r.Add(ColumnDefinition(t, start, i, dropNullability))
                    start = i + 1
                ElseIf t(i).Text = "(" AndAlso t(i).Kind = TokenKind.Sym Then
                    i = Closing(t, i)
                End If
            Next
            Return r
        End Function

        Private Shared Function CreateStatement(t As List(Of Tok), w As List(Of Integer)) As String
            If w.Count > 3 AndAlso Up(t(w(1))) = "TABLE" Then
                Dim open = w.First(Function(i) t(i).Text = "(")
                Return Join(t, 0, open) & " (" & String.Join(", ", Definitions(t, open, False)) & ")"
            End If
            ' CREATE [UNIQUE] INDEX ... ON t (c) [WITH PRIMARY | DISALLOW NULL | IGNORE NULL]
            Dim withAt = w.FindIndex(Function(i) Up(t(i)) = "WITH")
            ' Access applies the index options: WITH PRIMARY makes the index the primary key, and
            ' WITH DISALLOW NULL refuses nulls in the indexed fields. This stub cuts everything
            ' from WITH onward, so the index is created as a plain or unique index with none of
            ' those rules.
            Return Join(t, 0, If(withAt < 0, t.Count, w(withAt)))
        End Function

        Private Shared Function AlterStatement(t As List(Of Tok), w As List(Of Integer), connection As OleDbConnection) As String
            If w.Count < 5 OrElse Up(t(w(1))) <> "TABLE" Then Return Join(t, 0, t.Count)
            Dim table = t(w(2)).Text
            Dim action = Up(t(w(3)))
            Dim p = 4
            ' A dropped relation has nothing to drop in SQLite, which keeps none.
            If action = "DROP" AndAlso Up(t(w(p))) = "CONSTRAINT" Then Return ""
            If Up(t(w(p))) = "COLUMN" Then p += 1
            Select Case action
                Case "ADD"
                    Return "ALTER TABLE " & table & " ADD COLUMN " & ColumnDefinition(t, w(p), t.Count, True)
                Case "DROP"
                    Return "ALTER TABLE " & table & " DROP COLUMN " & t(w(p)).Text
                Case "ALTER"
                    Return AlterColumn(connection, Unbracket(table), Unbracket(t(w(p)).Text), ColumnDefinition(t, w(p), t.Count, False))
            End Select
            Return Join(t, 0, t.Count)
        End Function

        Private Shared Function Unbracket(name As String) As String
            Return name.Trim("["c, "]"c)
        End Function

        ''' <summary>SQLite cannot change a column's type: the table is built anew with the new
        ''' definition, its rows copied over and its indexes made again.</summary>
        Private Shared Function AlterColumn(connection As OleDbConnection, table As String, column As String, definition As String) As String
            Dim createSql As String = Nothing
            Dim indexes As New List(Of String)
            Using c = connection.Sqlite.CreateCommand()
                c.CommandText = "SELECT type, sql FROM sqlite_master WHERE tbl_name = @t COLLATE NOCASE AND sql IS NOT NULL"
                c.Parameters.Add(New Global.Mono.Data.Sqlite.SqliteParameter("@t", table))
                Using r = c.ExecuteReader()
                    While r.Read()
                        If r.GetString(0) = "table" Then createSql = r.GetString(1) Else indexes.Add(r.GetString(1))
                    End While
                End Using
            End Using
            If createSql Is Nothing Then Throw New InvalidOperationException("Table '" & table & "' not found.")
            Dim t = Lex(createSql)
            Dim open = t.FindIndex(Function(x) x.Text = "(")
            Dim defs = Definitions(t, open, False)
            Dim at = defs.FindIndex(Function(d) Unbracket(d.Split(" "c)(0)).Equals(column, StringComparison.OrdinalIgnoreCase))
            If at < 0 Then Throw New InvalidOperationException("Field '" & column & "' not found in table '" & table & "'.")
            defs(at) = definition
            Dim temp = "[" & table & "_jet_alter]"
            Return "CREATE TABLE " & temp & " (" & String.Join(", ", defs) & "); " &
                   "INSERT INTO " & temp & " SELECT * FROM [" & table & "]; DROP TABLE [" & table & "]; " &
                   "ALTER TABLE " & temp & " RENAME TO [" & table & "]; " & String.Join("; ", indexes)
        End Function

#End Region

#Region "Access functions"

        Private Shared registered As Boolean

        Friend Shared Sub RegisterFunctions()
            If registered Then Return
            For Each f In {GetType(ValFunction), GetType(FormatFunction), GetType(YearFunction), GetType(MonthFunction), GetType(DayFunction),
                           GetType(CCurFunction), GetType(CDblFunction), GetType(LenFunction), GetType(RoundFunction), GetType(SumFunction),
                           GetType(LikeFunction), GetType(NoCaseCollation)}
                Global.Mono.Data.Sqlite.SqliteFunction.RegisterFunction(f)
            Next
            registered = True
        End Sub

        Private Shared Function Number(value As Object) As Decimal
            If TypeOf value Is String Then Return CDec(Conversion.Val(CStr(value)))
            Return Convert.ToDecimal(value, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A whole number as SQLite's integer, other numbers as its double.</summary>
        Private Shared Function SqliteNumber(value As Decimal) As Object
            If value = Decimal.Truncate(value) AndAlso Math.Abs(value) < Long.MaxValue Then Return CLng(value)
            Return CDbl(value)
        End Function

        Private Shared Function DatePart(value As Object, part As Func(Of DateTime, Integer)) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            Dim d = StoredDate(value)
            ' Text that is not in the stored date formats goes through Val here, so
            ' YEAR('1/1/2024') reads 1 and gives 1899 (FromOADate(1) is 1899-12-31). Access
            ' converts such text as a date and gives 2024.
            If d Is Nothing Then d = DateTime.FromOADate(CDbl(Number(value)))
            Return part(d.Value)
        End Function

        ''' <summary>Formats a date with Access codes (yyyy, mm, dd, hh, nn, ss; m after h is
        ''' minutes; \x and "..." are literal), a number with VB's Format.</summary>
        Friend Shared Function AccessFormat(value As Object, format As String) As String
            Dim d = StoredDate(value)
            If d Is Nothing Then Return Strings.Format(Number(value), format)
            Dim sb As New Text.StringBuilder
            Dim i = 0
            Dim afterHour = False
            While i < format.Length
                Dim c = Char.ToLowerInvariant(format(i))
                Dim j = i
                While j < format.Length AndAlso Char.ToLowerInvariant(format(j)) = c
                    j += 1
                End While
                Dim n = j - i
                ' Only single letter codes are read here. A named format such as "Short Date" is
                ' read code by code, so its s prints seconds and its d prints the day, where
                ' Access prints the short date. AM/PM does not switch h to a 12-hour clock as it
                ' does in Access: h stays 24-hour, the A is copied as is, and the M after it
                ' prints the month.
                Select Case c
                    Case "y"c
                        sb.Append(If(n >= 3, d.Value.ToString("yyyy"), d.Value.ToString("yy")))
                    Case "m"c
                        If afterHour AndAlso n <= 2 Then
                            sb.Append(d.Value.Minute.ToString(New String("0"c, n)))
                        Else
                            sb.Append(d.Value.ToString(If(n = 1, "%M", New String("M"c, Math.Min(n, 4)))))
                        End If
                    Case "d"c
                        sb.Append(d.Value.ToString(If(n = 1, "%d", New String("d"c, Math.Min(n, 4)))))
                    Case "h"c
                        sb.Append(d.Value.Hour.ToString(New String("0"c, Math.Min(n, 2))))
                    Case "n"c
                        sb.Append(d.Value.Minute.ToString(New String("0"c, Math.Min(n, 2))))
                    Case "s"c
                        sb.Append(d.Value.Second.ToString(New String("0"c, Math.Min(n, 2))))
                    Case "\"c
                        If i + 1 < format.Length Then sb.Append(format(i + 1))
                        j = i + 2
                    Case """"c
                        Dim e = format.IndexOf(""""c, i + 1)
                        If e < 0 Then e = format.Length
                        sb.Append(format.Substring(i + 1, e - i - 1))
                        j = e + 1
                    Case Else
                        sb.Append(format.Substring(i, n))
                End Select
                If c <> "\"c AndAlso c <> """"c AndAlso Char.IsLetter(c) Then afterHour = (c = "h"c)
                i = j
            End While
            Return sb.ToString()
        End Function

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class ValFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return Conversion.Val(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture))
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class FormatFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return AccessFormat(args(0), Convert.ToString(args(1)))
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class YearFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return DatePart(args(0), Function(d) d.Year)
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class MonthFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return DatePart(args(0), Function(d) d.Month)
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class DayFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                Return DatePart(args(0), Function(d) d.Day)
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="CCUR", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class CCurFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return SqliteNumber(Math.Round(Number(args(0)), 4))
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="CDBL", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class CDblFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return CDbl(Number(args(0)))
            End Function
        End Class

        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class LenFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture).Length
            End Function
        End Class

        ''' <summary>Access rounds half to even.</summary>
        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="ROUND", Arguments:=-1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class RoundFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull Then Return DBNull.Value
                Return SqliteNumber(Math.Round(Number(args(0)), If(args.Length > 1, CInt(Number(args(1))), 0), MidpointRounding.ToEven))
            End Function
        End Class

        ''' <summary>Sums in decimal, so money adds up to the cent as Access's Currency does.</summary>
        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="SUM", Arguments:=1, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Aggregate)>
        Private Class SumFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Sub [Step](args As Object(), stepNumber As Integer, ByRef contextData As Object)
                If TypeOf args(0) Is DBNull Then Return
                Dim total = If(contextData Is Nothing, 0D, CDec(contextData))
                contextData = total + Number(args(0))
            End Sub
            Public Overrides Function Final(contextData As Object) As Object
                If contextData Is Nothing Then Return DBNull.Value
                Return SqliteNumber(CDec(contextData))
            End Function
        End Class

        ''' <summary>LIKE with % and _ (as through OleDb), without regard to case in any alphabet.</summary>
        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=Global.Mono.Data.Sqlite.FunctionType.Scalar)>
        Private Class LikeFunction
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Invoke(args As Object()) As Object
                If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
                ' Regex.Escape also escapes [ and ], so in this stub a pattern like '[a-c]%'
                ' matches a literal bracket. Access's LIKE reads [a-c] as one character from that
                ' range, and [!a-c] as one character outside it.
                Dim pattern = "^" & Text.RegularExpressions.Regex.Escape(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture)).Replace("%", ".*").Replace("_", ".") & "$"
                Return If(Text.RegularExpressions.Regex.IsMatch(Convert.ToString(args(1), Globalization.CultureInfo.InvariantCulture), pattern,
                          Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline Or Text.RegularExpressions.RegexOptions.CultureInvariant), 1, 0)
            End Function
        End Class

        ''' <summary>Text columns compare and sort as in Access: letters with their accented forms,
        ''' without regard to case.</summary>
        <Global.Mono.Data.Sqlite.SqliteFunction(Name:="NOCASE", FuncType:=Global.Mono.Data.Sqlite.FunctionType.Collation)>
        Private Class NoCaseCollation
            Inherits Global.Mono.Data.Sqlite.SqliteFunction
            Public Overrides Function Compare(param1 As String, param2 As String) As Integer
                Return String.Compare(param1, param2, Globalization.CultureInfo.InvariantCulture, Globalization.CompareOptions.IgnoreCase)
            End Function
        End Class

#End Region

    End Class

End Namespace
