' Routes SQL reads and writes to one of three database engines, chosen on each call by
' Sistēmdati.DBrežīms: Access through OLE DB, Azure SQL through SqlClient, or VistaDB. The Friend
' entry points GetDataTable, SelectScalar and CRUD dispatch on that mode to an engine-specific
' private twin. The twin builds a command from the SQL text, binds names and values pairwise
' through a FillParameters helper, and runs it. Access calls share the connection DBcnn, which
' OpenAccessDBConnection configures and opens first; Azure and VistaDB calls build a fresh
' connection per call and dispose it afterwards. Errors go to On Error handlers, are logged
' through ErrorSystem.Kluda with the label from Erl, and become a Nothing or zero result instead
' of an exception.
Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DAL
''' <summary>
''' Every member is Shared, so the class holds no instance state; what it depends on lives in DBcnn,
''' Parole and Sistēmdati.
''' </summary>
Friend Class DAL
    ''' <summary>
    ''' UNIVERSĀLĀ datu bāzes lasīšanas funkcija, kur sākotnēji var norādīt SQL izteiksmi
    ''' </summary>
    ''' <param name="Avots">Klases un procedūras nosaukums, kurā tiek izsaukta šī funkcija</param>
    Friend Shared Function GetDataTable(ByVal Avots As String, ByVal sql As String, ByVal parameterNames() As String, ByVal parameterVals() As Object) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
50:     GetDataTable = Nothing

        'algoritms
100:    Select Case Sistēmdati.DBrežīms
            ' The mode is read on every call, so changing Sistēmdati.DBrežīms redirects later
            ' calls with nothing to rebuild here; the parameter arrays are passed on untouched for
            ' the engine helper to bind.
            Case ZalktisDBType.AccessDB
                Return GetDataTableMSAccess(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.AzureDB
                Return GetDataTableMSAzure(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.VistaDB
                Return GetDataTableVistaDB(Avots, sql, parameterNames, parameterVals)
        End Select

        ' Reached only when DBrežīms matches none of the three cases; the function then returns
        ' the Nothing set at label 50.
        Exit Function
' An error not trapped by the helper lands here; after logging and Err.Clear the function ends
' with Nothing, so callers must test the result for Nothing rather than catch exceptions.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL.GetDataTable(4)", "GetDataTable",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' universāla datu bāzes lasīšanas FUNKCIJA GetDataTable - (Strādā arī ar Access datu bāzēm)
    ''' </summary>
    ''' <param name="Avots">Klases un procedūras nosaukums, no kuras tiek izsaukta šī funkcija</param>
    ''' <param name="sql">Pilna SQL izteiksme ka vaicājuma rezultātā iegūsim DataTable</param>
    Friend Shared Function GetDataTable(ByVal Avots As String, ByVal sql As String) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
50:     GetDataTable = Nothing

        'algoritms
100:    Select Case Sistēmdati.DBrežīms
            ' Same dispatch without parameters, so sql must be complete as written.
            Case ZalktisDBType.AccessDB
                Return GetDataTableMSAccess(Avots, sql)
            Case ZalktisDBType.AzureDB
                Return GetDataTableMSAzure(Avots, sql)
            Case ZalktisDBType.VistaDB
                Return GetDataTableVistaDB(Avots, sql)
        End Select

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL.GetDataTableMSAccess(2)", "Function GetDataTable",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Uses the shared DBcnn rather than a new connection, so OpenAccessDBConnection must have set
    ''' its connection string first. Fill opens a closed connection for the duration of the fill and
    ''' leaves an open one open, so DBcnn ends in the state it started in.
    ''' </summary>
    Private Shared Function GetDataTableMSAccess(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

110:    Using da = New OleDb.OleDbDataAdapter(sql, DBcnn)
120:        Dim dt As New DataTable

130:        FillParametersMSAccess(da.SelectCommand, parameterNames, parameterVals)

140:        da.Fill(dt)
150:        Return dt
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL.GetDataTableMSAccess(4)", "GetDataTableMSAccess",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & parameterNames.ToString & ";" & parameterVals.ToString)
9040:   Err.Clear()
        ' The Using has already disposed the adapter but not DBcnn, which was only lent to it;
        ' after a logged failure the caller gets Nothing.
        Return Nothing
    End Function

    ''' <summary>
    ''' Same as the four-argument version minus parameter binding.
    ''' </summary>
    Private Shared Function GetDataTableMSAccess(ByVal Avots As String, ByVal sql As String) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

110:    Using da = New OleDb.OleDbDataAdapter(sql, DBcnn)
120:        Dim dt As New DataTable

130:        da.Fill(dt)
140:        Return dt
        End Using

        Exit Function
' With no explicit Return after the handler, the function ends with its default value, Nothing.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL.GetDataTableMSAccess", "GetDataTableMSAccess",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql)
9040:   Err.Clear()
    End Function
    ''' <summary>
    ''' Builds a private connection per call with GetAzureSQLConnection; the outer Using closes and
    ''' disposes it after the fill. No Open call is needed because Fill opens the closed connection
    ''' itself and closes it again.
    ''' </summary>
    Private Shared Function GetDataTableMSAzure(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda


100:    Using Cnn As SqlClient.SqlConnection = GetAzureSQLConnection()

110:        Using da = New SqlClient.SqlDataAdapter(sql, Cnn)
120:            Dim dt As New DataTable

130:            FillParametersAzureSQL(da.SelectCommand, parameterNames, parameterVals)

140:            da.Fill(dt)
150:            Return dt
            End Using

        End Using


        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "GetDataTableMSAzure",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & parameterNames.ToString & ";" & parameterVals.ToString)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Parameterless variant with the same connection lifetime as the overload above.
    ''' </summary>
    Private Shared Function GetDataTableMSAzure(ByVal Avots As String, ByVal sql As String) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda


100:    Using Cnn As SqlClient.SqlConnection = GetAzureSQLConnection()

110:        Using da = New SqlClient.SqlDataAdapter(sql, Cnn)
120:            Dim dt As New DataTable

130:            da.Fill(dt)
140:            Return dt
            End Using

        End Using


        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "GetDataTableMSAzure",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql)
9040:   Err.Clear()
    End Function
    ''' <summary>
    ''' GetVistaDBConnection receives no explicit string here, so it uses Sistēmdati.DBVistaDBcnn;
    ''' Avots is forwarded only for that function's error log. As with Azure, Fill opens and closes
    ''' the connection itself.
    ''' </summary>
    Private Shared Function GetDataTableVistaDB(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using Cnn As VistaDB.Provider.VistaDBConnection = GetVistaDBConnection(Avots)

110:        Using da = New VistaDB.Provider.VistaDBDataAdapter(sql, Cnn)

120:            Dim dt As New DataTable

130:            FillParametersVistaDBSQL(da.SelectCommand, parameterNames, parameterVals)

140:            da.Fill(dt)
150:            Return dt
            End Using

        End Using


        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "GetDataTableVistaDB",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & parameterNames.ToString & ";" & parameterVals.ToString)
9040:   Err.Clear()
    End Function
    ''' <summary>
    ''' Parameterless VistaDB read; same connection handling as the overload above.
    ''' </summary>
    Private Shared Function GetDataTableVistaDB(ByVal Avots As String, ByVal sql As String) As DataTable
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using Cnn As VistaDB.Provider.VistaDBConnection = GetVistaDBConnection(Avots)

110:        Using da = New VistaDB.Provider.VistaDBDataAdapter(sql, Cnn)

120:            Dim dt As New DataTable

130:            da.Fill(dt)
140:            Return dt
            End Using

        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "GetDataTableVistaDB",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Returns ExecuteScalar's result: the first column of the first row. With no rows that is
    ''' Nothing, and a database NULL arrives as DBNull.Value, so callers must handle both.
    ''' </summary>
    Friend Shared Function SelectScalar(ByVal Avots As String, ByVal sql As String, ByVal parameterNames() As String, ByVal parameterVals() As Object) As Object
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
50:     SelectScalar = Nothing

        'algoritms
100:    Select Case Sistēmdati.DBrežīms
            ' The Azure and VistaDB scalar helpers have no trap of their own, so their connection,
            ' binding and execution errors are handled by this function's handler.
            Case ZalktisDBType.AccessDB
                Return SelectScalarMSAccess(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.AzureDB
                Return SelectScalarMSAzure(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.VistaDB
                Return SelectScalarVistaDB(Avots, sql, parameterNames, parameterVals)
        End Select

        ' Falls through to return the preset Nothing for an unknown mode.
        Exit Function
' Only Avots is added to the log here, since sql lives in the helpers; the Nothing returned
' afterwards cannot be told apart from a query that found no row.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "SelectScalar",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & Avots)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Parameterless dispatch following the same rules as the overload above.
    ''' </summary>
    Friend Shared Function SelectScalar(ByVal Avots As String, ByVal sql As String) As Object
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
50:     SelectScalar = Nothing

        'algoritms
100:    Select Case Sistēmdati.DBrežīms
            Case ZalktisDBType.AccessDB
                Return SelectScalarMSAccess(Avots, sql)
            Case ZalktisDBType.AzureDB
                Return SelectScalarMSAzure(Avots, sql)
            Case ZalktisDBType.VistaDB
                Return SelectScalarVistaDB(Avots, sql)
        End Select

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "SelectScalar(2)",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & Avots)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' ExecuteScalar, unlike Fill, needs an open connection, so this relies on DBcnn already being
    ''' open from OpenAccessDBConnection; Using disposes only the command, and the shared connection
    ''' stays open.
    ''' </summary>
    Private Shared Function SelectScalarMSAccess(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Object

        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using cmd = New OleDb.OleDbCommand(sql, DBcnn)
110:        FillParametersMSAccess(cmd, parameterNames, parameterVals)


120:        Return cmd.ExecuteScalar()
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "SelectScalarMSAccess",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & parameterNames.ToString & ";" & parameterVals.ToString)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Parameterless Access scalar read; DBcnn must be open just as for the overload above.
    ''' </summary>
    Private Shared Function SelectScalarMSAccess(ByVal Avots As String, ByVal sql As String) As Object

        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using cmd = New OleDb.OleDbCommand(sql, DBcnn)
120:        Return cmd.ExecuteScalar()
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "SelectScalarMSAccess",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql)
9040:   Err.Clear()
    End Function
    ''' <summary>
    ''' No error trap: an exception propagates to SelectScalar's handler. Parameters are bound
    ''' before Open because binding touches only the command, not the connection.
    ''' </summary>
    Private Shared Function SelectScalarMSAzure(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Object
        'ZALKTIS1.APISANA 10

        Using Cnn = GetAzureSQLConnection()
            Using cmd = New SqlClient.SqlCommand(sql, Cnn)
                FillParametersAzureSQL(cmd, parameterNames, parameterVals)
                ' Open is explicit here because ExecuteScalar fails on a closed connection; the
                ' outer Using closes it again once Return has its value.
                Cnn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Parameterless variant; the same open-then-dispose sequence applies.
    ''' </summary>
    Private Shared Function SelectScalarMSAzure(ByVal Avots As String, ByVal sql As String) As Object
        'ZALKTIS1.APISANA 10

        Using Cnn = GetAzureSQLConnection()
            Using cmd = New SqlClient.SqlCommand(sql, Cnn)
                Cnn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Same pattern as the Azure version, with the VistaDB connection string from
    ''' Sistēmdati.DBVistaDBcnn.
    ''' </summary>
    Private Shared Function SelectScalarVistaDB(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Object
        'ZALKTIS1.APISANA 10

        Using Cnn = GetVistaDBConnection(Avots)
            Using cmd = New VistaDB.Provider.VistaDBCommand(sql, Cnn)
                FillParametersVistaDBSQL(cmd, parameterNames, parameterVals)
                Cnn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Parameterless VistaDB scalar read; same open-then-dispose sequence.
    ''' </summary>
    Private Shared Function SelectScalarVistaDB(ByVal Avots As String, ByVal sql As String) As Object
        'ZALKTIS1.APISANA 10

        Using Cnn = GetVistaDBConnection(Avots)
            Using cmd = New VistaDB.Provider.VistaDBCommand(sql, Cnn)
                Cnn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Runs non-query SQL and returns ExecuteNonQuery's affected-row count. Zero comes back both
    ''' when no row matched and after a logged failure, because CRUD is preset to 0 at label 50.
    ''' </summary>
    Friend Shared Function CRUD(ByVal Avots As String, ByVal sql As String, ByVal parameterNames() As String, ByVal parameterVals() As Object) As Integer
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
50:     CRUD = 0

        'algoritms
100:    Select Case Sistēmdati.DBrežīms
            Case ZalktisDBType.AccessDB
                Return CRUDMSAccess(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.AzureDB
                Return CRUDMSAzure(Avots, sql, parameterNames, parameterVals)
            Case ZalktisDBType.VistaDB
                Return CRUDvistadb(Avots, sql, parameterNames, parameterVals)
        End Select

        ' Unknown mode: returns the preset 0.
        Exit Function
' Here Avots, sql and both arrays are packed into the procedure-name field of the log instead of
' the description.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "CRUD(4);Avots=" & Avots & ";sql=" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals),
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Passes empty arrays instead of Nothing: with Length 0 the binding loop runs For i = 0 To -1,
    ''' zero times, so the helpers need no parameterless overloads.
    ''' </summary>
    Friend Shared Function CRUD(ByVal Avots As String, ByVal sql As String) As Integer
        Return CRUD(Avots, sql, New String() {}, New Object() {})
    End Function

    ''' <summary>
    ''' Needs DBcnn already open, since ExecuteNonQuery fails on a closed connection; only the
    ''' command is disposed.
    ''' </summary>
    Private Shared Function CRUDMSAccess(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Integer

        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using cmd = New OleDb.OleDbCommand(sql, DBcnn)
110:        FillParametersMSAccess(cmd, parameterNames, parameterVals)
120:        Return cmd.ExecuteNonQuery()
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "CRUDMSAccess; Avots=" & Avots & ";sql=" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals),
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Builds a private connection per call; both the command and the connection are disposed when
    ''' the Using blocks end.
    ''' </summary>
    Private Shared Function CRUDMSAzure(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Integer

        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using Cnn = GetAzureSQLConnection()
110:        Using cmd = New SqlClient.SqlCommand(sql, Cnn)
120:            FillParametersAzureSQL(cmd, parameterNames, parameterVals)
                ' Open comes after binding but must precede ExecuteNonQuery.
                Cnn.Open()
130:            Return cmd.ExecuteNonQuery()
            End Using
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "CRUDMSAzure; Avots=" & Avots & ";sql=" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals),
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals))
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Passes the fixed label "cls_Zalktis_DAL" to GetVistaDBConnection instead of the caller's
    ''' Avots, so a connection failure is logged under that label; the connection string still comes
    ''' from Sistēmdati.DBVistaDBcnn.
    ''' </summary>
    Private Shared Function CRUDvistadb(ByVal Avots As String, ByVal sql As String,
                                            ByVal parameterNames() As String,
                                            ByVal parameterVals() As Object) As Integer
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

100:    Using Cnn = GetVistaDBConnection("cls_Zalktis_DAL")
110:        Using cmd = New VistaDB.Provider.VistaDBCommand(sql, Cnn)
120:            FillParametersVistaDBSQL(cmd, parameterNames, parameterVals)
                ' Opened explicitly because ExecuteNonQuery needs an open connection.
                Cnn.Open()
130:            Return cmd.ExecuteNonQuery()
            End Using
        End Using

        Exit Function
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "CRUDVistaDB; Avots=" & Avots & ";sql=" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals),
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description & "papildus:" & sql & ";" & Convert.ToString(parameterNames) & ";" & Convert.ToString(parameterVals))
9040:   Err.Clear()
    End Function

    ''' <summary>
    ''' Pairs parameterNames(i) with parameterVals(i) by index: names {"p1","p2"} and values {5,"A"}
    ''' give p1=5, p2="A". Values must be at least as many as names; extra values are ignored, and a
    ''' shorter array raises an error that is logged here, after which the caller goes on with the
    ''' parameters bound so far. OLE DB binds Jet parameters by position, so the order of names must
    ''' follow the order of ? placeholders in the SQL. A Nothing names array binds nothing.
    ''' </summary>
    Private Shared Sub FillParametersMSAccess(ByVal command As OleDb.OleDbCommand, ByVal parameterNames() As String, ByVal parameterVals() As Object)
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

500:    If parameterNames IsNot Nothing Then
510:        For i = 0 To parameterNames.Length - 1
520:            command.Parameters.AddWithValue(parameterNames(i), parameterVals(i))
530:        Next
540:    End If

550:    Exit Sub
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "SUB FillParametersMSAccess; parameterNames;" & parameterNames.ToString & ";" & parameterVals.ToString,
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Same index pairing, but with no trap, so a mismatch raises to the nearest handler up the
    ''' call chain. SqlClient matches parameters to the SQL by name, so spelling matters more than
    ''' order.
    ''' </summary>
    Private Shared Sub FillParametersAzureSQL(ByVal command As SqlClient.SqlCommand, ByVal parameterNames() As String, ByVal parameterVals() As Object)
        'ZALKTIS1.APISANA 10

        If parameterNames IsNot Nothing Then
            For i = 0 To parameterNames.Length - 1
                command.Parameters.AddWithValue(parameterNames(i), parameterVals(i))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Same index pairing and the same lack of a trap as the SqlClient helper.
    ''' </summary>
    Private Shared Sub FillParametersVistaDBSQL(ByVal command As VistaDB.Provider.VistaDBCommand, ByVal parameterNames() As String, ByVal parameterVals() As Object)
        'ZALKTIS1.APISANA 10

        If parameterNames IsNot Nothing Then
            For i = 0 To parameterNames.Length - 1
                command.Parameters.AddWithValue(parameterNames(i), parameterVals(i))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Closes any open DBcnn, points it at the file DataFails through the Jet 4.0 provider with
    ''' Parole as the database password, and opens it. Mode=Share Deny None lets other processes
    ''' open the same file concurrently. Returns True when the open succeeds and False after a
    ''' logged failure.
    ''' </summary>
    Friend Shared Function OpenAccessDBConnection(ByVal Avots As String, ByVal DataFails As String) As Boolean
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
        Dim cnnstring As String

        'algoritms
        'noņemam pieslēgšanos pie datubāzes, ja tāda ir bijusi
        'ja ir bijusi atvērta pieslēgšanās pie kādas citas datubāzes, tad to aizveram
100:    If DBcnn.State = ConnectionState.Open Then
150:        DBcnn.Close()
        End If

        'slēdzamies pie datubāzes
        cnnstring = "Data Source=" & DataFails & ";" &
            "Provider=""Microsoft.Jet.OLEDB.4.0"";" &
            "Jet OLEDB:System Database="""";" &
            "Mode=Share Deny None;" &
            "Jet OLEDB:Database Password=" & Parole

200:    DBcnn.ConnectionString = cnnstring
210:    DBcnn.Open()
220:    Return True

        Exit Function
' Before logging, Replace swaps every occurrence of Parole in the connection string for ***, so
' the password does not reach the log.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "Function OpenAccessDBConnection;Avots:" & Avots & "; cnnstring:" & Replace(cnnstring, Parole, "***"),
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   Return False
    End Function

    ''' <summary>
    ''' Returns a new, unopened SqlConnection on each call; the caller owns it, opens it when needed
    ''' and disposes it through Using. Encrypt=True with TrustServerCertificate=False makes the
    ''' client encrypt traffic and validate the server certificate. Server, catalog and credentials
    ''' are fixed here, so changing the target database means editing this function.
    ''' </summary>
    Private Shared Function GetAzureSQLConnection() As SqlClient.SqlConnection
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
100:    Dim zalktisAzureConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection
110:    Dim zalktisAzureConnectionStringBuilder As SqlClient.SqlConnectionStringBuilder = New SqlClient.SqlConnectionStringBuilder


        'algoritms
        'Connection string tiek pagatavots lietotājam draudzīgā formātā, obligātie lauki ir:
        ' 1. Network Address
        ' 2. Database
        ' 3. Encrypt
        ' 4. Trust Server Certificate
        ' 5. User ID
        ' 6. Password

        ' Specify the connection options in the form of a connection string:
120:    zalktisAzureConnectionStringBuilder.DataSource = "dbserver.example"
130:    zalktisAzureConnectionStringBuilder.InitialCatalog = "master"
140:    zalktisAzureConnectionStringBuilder.Encrypt = True
150:    zalktisAzureConnectionStringBuilder.TrustServerCertificate = False
160:    zalktisAzureConnectionStringBuilder.UserID = "dbadmin"
170:    zalktisAzureConnectionStringBuilder.Password = "<password>"

180:    zalktisAzureConnection.ConnectionString = zalktisAzureConnectionStringBuilder.ToString

200:    Return zalktisAzureConnection

        Exit Function
' After a logged failure the function ends with its default, Nothing.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL", "GetAzureSQLConnection",
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function
    ''' <summary>
    ''' Returns an unopened connection built from cnnstring, or from Sistēmdati.DBVistaDBcnn (the open
    ''' VistaDB company database) when none is given. Avots is used only in the error log.
    ''' </summary>
    Private Shared Function GetVistaDBConnection(ByVal Avots As String, Optional ByVal cnnstring As String = "") As VistaDB.Provider.VistaDBConnection
        'ZALKTIS1.APISANA 10
10:     On Error GoTo Kļūda

        'mainīgo deklarēšana un definēšana
100:    Dim zalktisVistaDBConnection As VistaDB.Provider.VistaDBConnection = New VistaDB.Provider.VistaDBConnection

        'algoritms
140:    zalktisVistaDBConnection.ConnectionString = If(cnnstring = "", Sistēmdati.DBVistaDBcnn, cnnstring)

160:    Return zalktisVistaDBConnection

        Exit Function
' After a logged failure the function returns Nothing instead of a connection.
Kļūda:
9030:   ErrorSystem.Kluda("cls_Zalktis.DAL",
                          "GetVistaDBSQLConnection; Avots: " & Avots & ";cnnstring: " & cnnstring,
                          Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Function
End Class
End Namespace
