' Builds a bank-account statement report for the account and date range chosen on frmbankaAR.
' DataInitialize fills the header labels and the balance totals, declares the unbound fields and
' opens a reader over a three-part UNION query. FetchData then copies one row per call into those
' fields until the reader runs out. The command and reader are shared fields, so DataInitialize
' must open the reader before FetchData can read from it.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arbanka1
    ''' <summary>
    ''' The command runs on the shared DBcnn connection and starts with empty text. DataInitialize
    ''' sets the text, and FetchData disposes the command when the rows end or an error occurs.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)
    Private dread As OleDb.OleDbDataReader
    Dim sika As Decimal
    ''' <summary>
    ''' Holds the numeric value of the "frmgrama-karta-univaigada" setting. A value of 0 shows
    ''' HronoID with the "Unik.k.nr." heading; any other value shows GadaID with "Gada k.nr.".
    ''' </summary>
    Dim Unik As Integer

    ''' <summary>
    ''' Label20 and Label24 are each the difference of two Saldoapr calls (DTS minus KTS, DTB minus
    ''' KTB), while Label22 and Label25 show single calls. Every call gets the same account, date
    ''' range and Combo1.Tag, and each result is formatted to two decimals. The fields must be added
    ''' here before FetchData assigns them by name.
    ''' </summary>
    Private Sub arbanka1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

21:     sika = -1

80:     Label31.Text = "Bilances valūtā, " & Sistēmdati.BilancesValutaKods

100:    Unik = Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
101:    If Unik = 0 Then
102:        Label27.Text = "Unik.k.nr."
103:    Else
104:        Label27.Text = "Gada k.nr."
105:    End If

110:    Me.PageSettings.Orientation = PageOrientation.Landscape

130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")

150:    Label3.Text = Dažādi.ZalktisVersija()

160:    Label11.Text = frmbankaAR.Combo1.Text
170:    Label19.Text = frmbankaAR.Combo1.Tag

180:    Label12.Text = "Bankas konta izraksts laikā no " & _
            frmbankaAR.DateTimePicker1.Value.ToString("dd/MM/yyyy") & " līdz " & _
            frmbankaAR.DateTimePicker2.Value.ToString("dd/MM/yyyy")

190:    Label20.Text = (DatuIegūšana.Saldoapr("DTS", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                 frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                 frmbankaAR.Combo1.Tag, -1) _
                               - DatuIegūšana.Saldoapr("KTS", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                 frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                 frmbankaAR.Combo1.Tag, -1)).ToString("0.00")

200:    Label22.Text = DatuIegūšana.Saldoapr("DTA", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                frmbankaAR.Combo1.Tag, -1).ToString("0.00")
210:    Label25.Text = DatuIegūšana.Saldoapr("KTA", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                frmbankaAR.Combo1.Tag, -1).ToString("0.00")
220:    Label24.Text = (DatuIegūšana.Saldoapr("DTB", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                 frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                 frmbankaAR.Combo1.Tag, -1) _
                               - DatuIegūšana.Saldoapr("KTB", Trim(CStr(Val(frmbankaAR.Combo1.Text))), _
                                 frmbankaAR.DateTimePicker1.Value, frmbankaAR.DateTimePicker2.Value, _
                                 frmbankaAR.Combo1.Tag, -1)).ToString("0.00")

230:    Me.Fields.Add("1")
240:    Me.Fields.Add("2")
250:    Me.Fields.Add("3")
260:    Me.Fields.Add("4")
270:    Me.Fields.Add("5")
280:    Me.Fields.Add("6")
290:    Me.Fields.Add("7")
291:    Me.Fields.Add("8")

292:    Me.Fields.Add("9")
293:    Me.Fields.Add("10")

294:    Me.Fields.Add("GR")

        ' Each of the three SELECTs covers one side of the chosen account. The first takes rows
        ' where the account is debited and another is credited: the amount goes to Debets, and
        ' Konts shows the other account prefixed "K". The second takes the credited side, with
        ' Kredits and the prefix "D". The third takes rows where both sides are the account, with
        ' the amount in both columns and the prefix "DK". Trim(Str(Val(...))) keeps only the
        ' leading number, so "2620 Bank" becomes "2620". Only Kontets = 1 entries are included.
        ' The dates are Access #MM/dd/yyyy# literals with strict bounds: a midnight date on the
        ' start day is before 2:00 PM and is excluded, while a midnight date on the end day is
        ' before 4:00 PM and is included.
        Dim sSQL As String
300:    sSQL = "SELECT Hrono.HronoID, GadaID, Datums AS Datums, Docnr AS Numurs, "
310:    sSQL &= " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, 0 AS Kredits, 'K' & KKonts AS Konts, "
311:    sSQL &= " Hronokont.SummaLVL AS DebetsLs, 0 AS KreditsLs "
320:    sSQL &= " FROM Hrono, Hronokont, Personal "
330:    sSQL &= " WHERE DKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
340:    sSQL &= "' AND KKonts <> '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
350:    sSQL &= "' AND Hrono.HronoID = Hronokont.HronoID"
360:    sSQL &= " AND Hrono.Kontets = 1"
370:    sSQL &= " AND Hrono.PersonalID = Personal.PersonalID"
380:    sSQL &= " AND Hrono.Datums > #"
390:    sSQL &= frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
400:    sSQL &= " AND Hrono.Datums < #"
410:    sSQL &= frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

430:    sSQL &= "UNION ALL SELECT Hrono.HronoID, GadaID, Datums AS Datums, Docnr AS Numurs, "
440:    sSQL &= " Name + ' ' + Vards AS Klients, Pamatojums, 0 AS Debets, Hronokont.Summa AS Kredits, 'D' & DKonts AS Konts, "
441:    sSQL &= " 0 AS DebetsLs, Hronokont.SummaLVL AS KreditsLs "
450:    sSQL &= " FROM Hrono, Hronokont, Personal "
460:    sSQL &= " WHERE DKonts <> '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
470:    sSQL &= "' AND KKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
480:    sSQL &= "' AND Hrono.HronoID = Hronokont.HronoID"
490:    sSQL &= " AND Hrono.Kontets = 1"
500:    sSQL &= " AND Hrono.PersonalID = Personal.PersonalID"
510:    sSQL &= " AND Hrono.Datums > #"
520:    sSQL &= frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
530:    sSQL &= " AND Hrono.Datums < #"
540:    sSQL &= frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

560:    sSQL &= "UNION ALL SELECT Hrono.HronoID, GadaID, Datums AS Datums, Docnr AS Numurs, "
570:    sSQL &= " Name + ' ' + Vards AS Klients, Pamatojums, Hronokont.Summa AS Debets, Hronokont.Summa AS Kredits, 'DK' & DKonts AS Konts, "
571:    sSQL &= " Hronokont.SummaLVL AS DebetsLs, Hronokont.SummaLVL AS KreditsLs "
580:    sSQL &= " FROM Hrono, Hronokont, Personal "
590:    sSQL &= " WHERE DKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
600:    sSQL &= "' AND KKonts = '" & Trim(Str(Val(frmbankaAR.Combo1.Text)))
610:    sSQL &= "' AND Hrono.HronoID = Hronokont.HronoID"
620:    sSQL &= " AND Hrono.Kontets = 1"
630:    sSQL &= " AND Hrono.PersonalID = Personal.PersonalID"
640:    sSQL &= " AND Hrono.Datums > #"
650:    sSQL &= frmbankaAR.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
660:    sSQL &= " AND Hrono.Datums < #"
670:    sSQL &= frmbankaAR.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"

690:    sSQL = "SELECT * FROM (" & sSQL & ") ORDER BY Datums, Hrono.HronoID, Numurs"

700:    cmd.CommandText = sSQL
710:    dread = cmd.ExecuteReader
9000:   Exit Sub
' Errors are logged with Erl, the numeric line label. The sub then ends without opening the
' reader, so FetchData's first Read raises an error, and its own handler ends the report.
ErrorHandler:
9030:   Call ErrorSystem.Kluda("arbanka1", "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Each call advances the reader by one row. When Read returns False, EOF is set and the reader
    ''' and command are released, so the report stops asking for rows. Debets and Kredits are passed
    ''' on as strings, while DebetsLs and KreditsLs stay Decimal in fields 9 and 10. "GR" always
    ''' gets HronoID, whatever value Unik has.
    ''' </summary>
    Private Sub arbanka1_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler
30:     eArgs.EOF = False

100:    If Not dread.Read Then
110:        eArgs.EOF = True
120:        dread.Close()
130:        cmd.Dispose()
140:        Exit Sub
        End If

370:    If Unik = 0 Then
380:        Fields("8").Value = CInt(dread("HronoID"))
390:    Else
391:        Fields("8").Value = CInt(dread("GadaID"))
392:    End If
400:    Fields("1").Value = CDate(dread("Datums"))
410:    Fields("2").Value = CStr(dread("Numurs"))
420:    Fields("3").Value = CStr(dread("Klients"))
430:    Fields("4").Value = CStr(dread("Pamatojums"))
440:    Fields("5").Value = CStr(dread("Debets"))
450:    Fields("6").Value = CStr(dread("Kredits"))
460:    Fields("7").Value = CStr(dread("Konts"))
470:    Fields("GR").Value = CInt(dread("HronoID"))

480:    Fields("9").Value = CDec(dread("DebetsLs"))
490:    Fields("10").Value = CDec(dread("KreditsLs"))

9000:   Exit Sub
' The handler closes the reader only if it was opened, then disposes the command. It sets EOF so
' the report ends instead of requesting more rows.
ErrorHandler:
9030:   Call ErrorSystem.Kluda("arbanka1", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   If dread IsNot Nothing Then dread.Close()
9055:   cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetAinava. Any failure is logged, and the report continues.
    ''' </summary>
    Private Sub arbanka1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Call Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
ErrorHandler:
9030:   Call ErrorSystem.Kluda("arbanka1", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
