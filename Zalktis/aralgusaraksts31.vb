' Builds a printable payroll payout list for the list selected in frmalguatskaites.IGrid2.
' DataInitialize fills the header labels from stored settings and the list's own record. It sums
' the payout for the whole list into a spoken-amount line. It then leaves the shared reader open
' on one row per employee, ordered by surname and first name. FetchData drains that reader one row
' per call and closes it at the end. The command and reader fields are the state the two handlers
' share, so DataInitialize must run before FetchData.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class aralgusaraksts31
    ''' <summary>
    ''' Runs on the shared DBcnn connection and is reused for all three queries, so the parameter
    ''' added below serves each of them.
    ''' </summary>
    Private cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Left open at the end of DataInitialize; FetchData reads it and closes it.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader

    Private Sub aralgusaraksts31_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler
11:     Dim m As String
50:     Label15.Text = DatuIegūšana.GetAtslega("Company")
60:     Label16.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
70:     Label17.Text = DatuIegūšana.GetAtslega("NMR")
80:     Label13.Text = "Vadītājs:____________(" & DatuIegūšana.GetAtslega("Direktors") & ")"
90:     If Sistēmdati.BilancesValuta = "LVL" Then
91:         Label22.Text = "Izmaksājamā summa, Ls"
92:     Else
            ' Any other currency leaves the label's designer text unchanged, yet the total line
            ' below prints euro wording for everything but LVL. For example, 1234.56 EUR gives
            ' "1234.56 € (" plus the words for 1234, then " € 56 centi)", because Int drops the
            ' fraction and (1234.56 − 1234) × 100 is formatted as "56".
            If Sistēmdati.BilancesValuta = "EUR" Then
93:             Label22.Text = "Izmaksājamā summa, €"
94:         End If
        End If

100:
101:    cmd.CommandText = "SELECT * FROM Algassaraksts WHERE AlgassarakstsID = ?"
        ' This is the only place the parameter list is cleared and filled. Later queries rely on
        ' this single positional value matching their one "?".
        cmd.Parameters.Clear()
        ' The list ID is taken from column 0 of the grid's current row, so that form must have a
        ' current row when the report runs.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
102:    dread = cmd.ExecuteReader()
103:    dread.Read()
110:    Label14.Text = "Datums:" & CDate(dread.Item("IzmMenesis")).ToString("yyyy\.\g\a\d\a dd\. MMMM")
120:    Label32.Text = (dread.Item("Numurs"))
130:    Label33.Text = "Par periodu: " & CDate(dread.Item("AprMenesis")).ToString("yyyy") & ".gada " & Menesi(CDate(dread.Item("AprMenesis")).Month)
140:    dread.Close()
190:    Label3.Text = ZalktisVersija()

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")

250:    m = "SELECT SUM(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss) AS Izmaksa "
251:    m &= "FROM Alga, Personal "
252:    m &= "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
253:    cmd.CommandText = m
254:    dread = cmd.ExecuteReader()
255:    If dread.Read Then
256:        Label11.Text = "Atļauju izmaksāt " & CDec(dread.Item("Izmaksa")).ToString("0.00") & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & "(" & CipariToTekstsLv(Int(CDec(dread.Item("Izmaksa")))) & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & ((CDec(dread.Item("Izmaksa")) - Int(CDec(dread.Item("Izmaksa")))) * 100).ToString("00") & IIf(Sistēmdati.BilancesValuta = "LVL", " sant. ", " centi ") & ")"
257:    End If

258:    dread.Close()
300:    m = "SELECT *, "
310:    m &= " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa "
320:    m &= "FROM Alga, Personal "
330:    m &= "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
340:    m &= " ORDER BY Name, Vards"
350:    cmd.CommandText = m
360:    dread = cmd.ExecuteReader()

9000:   Exit Sub
' Errors are logged with the Erl line number, and the report keeps whatever labels were already
' set.
ErrorHandler:
9030:   Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "aralgusaraksts31_DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Each call supplies one employee row. Field 5 is the per-row payout computed in the SQL, and
    ''' the payout sum above was built from the same expression.
    ''' </summary>
    Private Sub aralgusaraksts31_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData


10:     On Error GoTo ErrorHandler
20:     Static bg As Int32 = 1
30:     eArgs.EOF = False
50:     If dread.Read = False Then
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    Me.Fields("1").Value = bg
        ' A Static local persists between calls, so each row gets the next sequence number
        ' starting from 1.
        bg += 1
101:    Me.Fields("2").Value = Convert.ToString(dread.Item("Vards"))
102:    Me.Fields("3").Value = Convert.ToString(dread.Item("Name"))
103:    Me.Fields("4").Value = Convert.ToString(dread.Item("NMRNr"))
104:    Me.Fields("5").Value = CDec(dread.Item("Izmaksa"))
9000:   Exit Sub
' Setting EOF on failure stops the report from asking for more rows.
ErrorHandler:
9030:   Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Hands the report to arSetPortrets before any data is laid out.
    ''' </summary>
    Private Sub aralgusaraksts31_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arSetPortrets(Me)
        Exit Sub
ErrorHandler:
9030:   Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
