' Builds a printable advance-settlement report for one employee and one advance account, using the
' Frmavans form's current selections. DataInitialize fills the header labels from stored settings
' and the form, then writes grouped debit totals and itemised credits for the account into two
' parallel text boxes. It also opens the reader that feeds the detail rows. FetchData then pulls
' one ledger line per call from that still-open reader, so it depends on DataInitialize having run
' first. The shared command, reader and counters live as class fields for this reason.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Public Class aravans
    ''' <summary>
    ''' A single command on the shared DBcnn connection runs all three queries in turn. It is
    ''' disposed either when FetchData runs out of rows or when DataInitialize fails.
    ''' </summary>
    Dim cmd As OleDbCommand = New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Reused for every query; only the third query's reader is left open for FetchData to consume.
    ''' </summary>
    Dim dread As OleDbDataReader
    ''' <summary>
    ''' Comes from Val of a stored setting, so a missing or non-numeric value gives 0. When it is 1,
    ''' the entry column shows GadaID and Label4 is retitled; otherwise it shows HronoID.
    ''' </summary>
    Dim UnikKarta As Integer

    ''' <summary>
    ''' Any runtime error here, including an empty account selection, jumps to labojums, which logs
    ''' the error and cancels the report.
    ''' </summary>
    Private Sub aravans_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        Dim sSQL As String
10:     On Error GoTo labojums

80:     If Sistēmdati.BilancesValuta = "EUR" Then
81:         Label49.Text = "Avansa sākuma atlikums(+) vai pārtēriņš(-), EUR:"
82:         Label50.Text = "Saņemti avansi no uzņēmuma, EUR:"
83:         Label51.Text = "Izlietots pēc šī avansa norēķinu pārskata, EUR:"
84:         Label52.Text = "Avansa beigu atlikums(+) vai pārtēriņš(-), EUR:"
85:         Label42.Text = "Summa, EUR"
86:         Label20.Text = "Summa, EUR"
87:     End If

        ' Konts and Nosaukums are read from this row, and Konts is bound into all three queries.
        Dim Rinda As DataRowView = Frmavans.cbxAvNorKonts.SelectedItem

90:     UnikKarta = Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
91:     If UnikKarta = 1 Then
            ' Changes the column heading when the per-year number is shown instead of the unique
            ' one.
            Label4.Text = "Gada k."
        End If

100:    Label3.Text = Dažādi.ZalktisVersija()

110:    Label15.Text = DatuIegūšana.GetAtslega("Company")
120:    Label16.Text = DatuIegūšana.GetAtslega("Adressstreet") + ", " + DatuIegūšana.GetAtslega("Adresscity") + ", " + DatuIegūšana.GetAtslega("PostalID")
130:    Label17.Text = DatuIegūšana.GetAtslega("NMR")

140:    Label32.Text = Frmavans.Text1.Text

150:    Label33.Text = "Par laika periodu no " & Frmavans.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & Frmavans.DateTimePicker2.Value.ToString("dd.MM.yyyy.")

160:    Label46.Text = Frmavans.cbxDarbinieks.Text
170:    Label36.Text = "(" + Frmavans.cbxDarbinieks.Text + ")"

180:    Label53.Text = Frmavans.Label6.Text
190:    Label54.Text = Frmavans.Label10.Text
200:    Label55.Text = Frmavans.Label11.Text
210:    Label56.Text = Frmavans.Label12.Text

220:    Label40.Text = "Avansa norēķinu konts: " + Rinda.Item("Konts").ToString + " " + Rinda.Item("Nosaukums").ToString

230:    cmd.CommandText = "SELECT NmrNr FROM Personal WHERE PersonalID = " & CInt(Frmavans.cbxDarbinieks.SelectedValue)
231:    dread = cmd.ExecuteReader
250:    If dread.Read Then
260:        Label48.Text = Convert.ToString(dread.Item("NmrNr"))
270:    End If
280:    dread.Close()

        ' TextBox2 holds account captions and TextBox3 holds amounts, one line each, so both must
        ' gain a line every time to keep them aligned.
        TextBox2.Text = "DEBETS (sagrupēti)" & Chr(13) & Chr(10)
        ' The "." line pairs with the heading in TextBox2 to preserve that alignment.
        TextBox3.Text = "." & Chr(13) & Chr(10)
330:    sSQL = "SELECT DKonts, SUM(SummaLVL) AS SummaLVL FROM Hrono, Hronokont "
340:    sSQL += " WHERE Hrono.HronoID = Hronokont.HronoID "
350:    sSQL += " AND Kontets = 1 "
360:    sSQL += " AND KKonts = ?"
370:    sSQL += " AND Datums > #" & Frmavans.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
380:    sSQL += " AND Datums < #" & Frmavans.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
390:    sSQL += " GROUP BY DKonts ORDER BY DKonts"

400:    cmd.CommandText = sSQL
        ' OleDb binds parameters by position, so the name is ignored and the value fills the
        ' single "?". The old value must be cleared because the command is reused. This query sums
        ' amounts per debit account for entries that credit the selected account; for example, two
        ' entries debiting one account for 10.00 and 5.50 print one "D" line with 15.50.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Konts", Convert.ToString(Rinda.Item("Konts").ToString))
401:    dread = cmd.ExecuteReader
410:    While dread.Read
420:        TextBox2.Text += "D " & dread.Item("DKonts") & Chr(13) & Chr(10)
430:        TextBox3.Text += CDec(dread.Item("SummaLVL")).ToString("0.00") & Chr(13) & Chr(10)
450:    End While
460:    dread.Close()

470:    TextBox2.Text += "KREDĪTS (detalizēti)" & Chr(13) & Chr(10)
480:    TextBox3.Text += "." & Chr(13) & Chr(10)
500:    sSQL = "SELECT Datums, KKonts, SummaLVL FROM Hrono, Hronokont "
510:    sSQL += " WHERE Hrono.HronoID = Hronokont.HronoID "
520:    sSQL += " AND Kontets = 1 "
530:    sSQL += " AND DKonts = ?"
540:    sSQL += " AND Datums > #" & Frmavans.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
550:    sSQL += " AND Datums < #" & Frmavans.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
560:    sSQL += " ORDER BY Datums"

570:    cmd.CommandText = sSQL
        ' Same account, but matched on the debit side, with one line per entry showing its credit
        ' account and date.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Konts", Convert.ToString(Rinda.Item("Konts").ToString))
571:    dread = cmd.ExecuteReader
580:    While dread.Read
590:        TextBox2.Text += "K " & dread.Item("KKonts") & " (" & CDate(dread.Item("Datums")).ToString("dd.MM.yyyy.") & ")" & Chr(13) & Chr(10)
600:        TextBox3.Text += CDec(dread.Item("SummaLVL")).ToString("0.00") & Chr(13) & Chr(10)
620:    End While
630:    dread.Close()

700:    sSQL = "SELECT Hrono.HronoID, GadaID, Datums, Name, Vards, PvnNr, DocName, Hrono.Rezerve1 AS Serija, DocNr, Pamatojums, DKonts, SummaLVL "
710:    sSQL += " FROM Hrono, Hronokont, Personal"
720:    sSQL += " WHERE Hrono.HronoID = Hronokont.HronoID"
730:    sSQL += " AND Hrono.PersonalID = Personal.PersonalID"
740:    sSQL += " AND KKonts = ?"
750:    sSQL += " AND Kontets = 1"
760:    sSQL += " AND Datums > #" + Frmavans.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") + " 02:00:00 PM#"
770:    sSQL += " AND Datums < #" + Frmavans.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") + " 04:00:00 PM#"

        'Pagaidām saglabās iepriekšējo iespēju - unik nr pēc datuma
780:    If Val(DatuIegūšana.GetAtslega("frmavans-ceku-sakartosana")) = 1 Then
781:        'Nav gājis - nodosim unikālā numura secībā
782:        sSQL += " ORDER BY Hrono.HronoID"
783:    Else
784:        'Arī tā būs ok, bet paliekot pie vecā - nodosim pēc datuma
785:        sSQL += " ORDER BY Datums, Hrono.HronoID"
786:    End If

790:    cmd.CommandText = sSQL
        ' This reader stays open after the method returns; FetchData reads it row by row. Rows are
        ' joined to Personal, so entries without a matching person do not appear.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Konts", Convert.ToString(Rinda.Item("Konts").ToString))
791:    dread = cmd.ExecuteReader

800:    Me.Fields.Add("1")
801:    Me.Fields.Add("2")
810:    Me.Fields.Add("N2")
820:    Me.Fields.Add("3")
830:    Me.Fields.Add("4")
840:    Me.Fields.Add("5")
850:    Me.Fields.Add("6")
860:    Me.Fields.Add("7")
870:    Me.Fields.Add("8")
880:    Me.Fields.Add("9")

9000:   Exit Sub
' The numeric labels exist so Erl can report the failing step. After logging, the error is cleared
' and the report is cancelled.
labojums:
9030:   Call ErrorSystem.Kluda("aravans", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' If the error came before the last query, this may close one of the earlier readers
        ' instead.
        If dread IsNot Nothing Then dread.Close()
        cmd.Dispose()
        ' Stops the report so FetchData is never reached with a missing reader.
        Me.Cancel()
    End Sub
    ''' <summary>
    ''' Running sequence number shown in field "1", advanced once per distinct entry.
    ''' </summary>
    Dim jx As Integer
    ''' <summary>
    ''' HronoID of the previous row, starting at 0.
    ''' </summary>
    Dim jy As Integer


    ''' <summary>
    ''' Sets EOF to True when the reader is exhausted, which ends the report. Only consecutive rows
    ''' are compared, and both sort orders keep an entry's lines together. For HronoIDs 7, 7, 9 the
    ''' sequence numbers are 1, 1, 2. A null amount leaves field "9" empty rather than zero.
    ''' </summary>
    Private Sub aravans_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo labojums

30:     eArgs.EOF = False

50:     If dread.Read Then
        Else
60:         eArgs.EOF = True
61:         dread.Close()
62:         cmd.Dispose()
70:         Exit Sub
        End If

90:     If jy <> CInt(dread.Item("HronoID")) Then
91:         jy = dread.Item("HronoID")
92:         jx = jx + 1
93:     End If

94:     Me.Fields("1").Value = jx
95:     If UnikKarta = 0 Then
96:         Me.Fields("2").Value = CInt(dread.Item("HronoID"))
97:     Else
98:         Me.Fields("2").Value = CInt(dread.Item("GadaID"))
99:     End If
100:    Me.Fields("N2").Value = CInt(dread.Item("HronoID"))
101:    Me.Fields("3").Value = CDate(dread.Item("Datums"))
102:    Me.Fields("4").Value = dread.Item("Vards") & " " & dread.Item("Name") & Chr(13) & Chr(10) & dread.Item("PvnNr")
103:    Me.Fields("5").Value = Convert.ToString(dread.Item("Docname"))

104:    Me.Fields("6").Value = dread.Item("Serija") & " " & dread.Item("Docnr")
105:    Me.Fields("7").Value = Convert.ToString(dread.Item("Pamatojums"))
106:    Me.Fields("8").Value = CStr(dread.Item("DKonts"))
107:    Me.Fields("9").Value = If(IsDBNull(dread.Item("SummaLVL")), Nothing, CObj(CDec(dread.Item("SummaLVL"))))

9000:   Exit Sub
' The error is logged and cleared, and the fields already set for this row are kept.
labojums:
9030:   Call ErrorSystem.Kluda("aravans", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' Ends the report only when no reader remains to read from; otherwise the next call tries
        ' the following row.
        If dread Is Nothing OrElse dread.IsClosed Then eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched and hands the report to arDruka.arSetPortrets.
    ''' </summary>
    Private Sub aravans_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo labojums

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Logs the error under the class's full type name plus the method name, then clears it so report
' generation continues.
labojums:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
