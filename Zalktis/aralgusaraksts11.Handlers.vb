' Builds a printable payroll list for the list whose key is in column 0 of the current row of
' frmalguatskaites.IGrid2. DataInitialize runs a summary query to fill the header and signature
' labels, registers fields "1" to "33", and then leaves a per-employee detail reader open in the
' shared dread, run through the shared cmd. ActiveReports then calls FetchData once per detail
' record, and FetchData copies the current row into those numbered fields. When the rows run out,
' or on an error, FetchData closes the reader and disposes cmd. Each handler reports errors to
' ErrorSystem.Kluda together with Erl, which is why the statements carry numeric labels.
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi

Partial Public Class aralgusaraksts11
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label


    ''' <summary>
    ''' The summary query groups by list number and months, so a filled list yields one row whose
    ''' Izmaksa is the total payout. If no row comes back, the user is warned, the report is
    ''' disposed and the handler returns before any field is added. For a total of 1234.56 in a
    ''' currency other than LVL, Label27 reads "1234.56 € (" plus the words for 1234, then " € 56
    ''' centi )". The whole part comes from Int, and the cents come from (1234.56 - 1234) * 100
    ''' formatted as "00".
    ''' </summary>
    Private Sub aralgusaraksts11_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

20:     Label48.Text = "Izmaksa, " & Sistēmdati.BilancesValuta

        Dim s As String
50:     s = "SELECT Algassaraksts.Numurs, AprMenesis, IzmMenesis, SUM(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss) AS Izmaksa "

51:     s = s & "FROM Alga, Personal, Algassaraksts "
52:     s = s & " WHERE Alga.PersonalID = Personal.PersonalID "
53:     s = s & " AND Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "

54:     s = s & " AND Algassaraksts.AlgassarakstsID = ?"
55:     s = s & " GROUP BY Algassaraksts.Numurs, AprMenesis, IzmMenesis"

57:     cmd.CommandText = s
        ' The parameters are cleared because cmd is reused by both queries. Exactly one value is
        ' then added to match the single ? placeholder.
        cmd.Parameters.Clear()
        ' The key comes from the currently selected grid row. The same expression is used again
        ' for the detail query, so both queries describe the same list as long as the selection
        ' does not change in between.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
58:     dread = cmd.ExecuteReader

        ' nez kapēc tomēr veido tukšu lapu MsApp

59:     If dread.Read = False Then
60:         MessageBox.Show("Tam algu sarakstam nav neviena ieraksta !" & vbCrLf & "Netiek rādīts algu saraksta izdruka !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
61:         dread.Close()
62:         cmd.Dispose()
63:         Me.Dispose()
64:         Exit Sub
        End If

100:    Label18.Text = "Darba devēja nosaukums: " & Zalktis_DB.DatuIegūšana.GetAtslega("Company")
110:    Label19.Text = "Adrese: " & Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
120:    Label21.Text = "Nodokļu maks.reģ.nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
130:    Label20.Text = ""

140:    Label27.Text = "Atļauju izmaksāt " & CDec(dread("Izmaksa")).ToString("0.00") & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & "(" & Zalktis_Citi.Dažādi.CipariToTekstsLv(Int(CDec(dread("Izmaksa")))) & IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ") & ((CDec(dread("Izmaksa")) - Int(CDec(dread("Izmaksa")))) * 100).ToString("00") & " " & IIf(Sistēmdati.BilancesValuta = "LVL", " sant.", " centi ") & ")"
150:    Label29.Text = "Vadītājs: _____________(" & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & ")"

        ' Papildus rakstame periodu un 'PK iepriekšējās nodaļiņās

180:    Label24.Text = "Par periodu: " & CDate(dread("AprMenesis")).Year & ".gada " & Menesi(CDate(dread("AprMenesis")).Month)
190:    Label26.Text = dread("Numurs")

200:    Label3.Text = ZalktisVersija()

300:    Me.Fields.Add("1")
310:    Me.Fields.Add("2")
320:    Me.Fields.Add("3")
330:    Me.Fields.Add("4")
340:    Me.Fields.Add("5")
350:    Me.Fields.Add("6")
360:    Me.Fields.Add("7")
370:    Me.Fields.Add("8")
380:    Me.Fields.Add("9")
390:    Me.Fields.Add("10")
400:    Me.Fields.Add("11")
401:    Me.Fields.Add("12")
402:    Me.Fields.Add("13")
403:    Me.Fields.Add("14")
404:    Me.Fields.Add("15")
405:    Me.Fields.Add("16")
406:    Me.Fields.Add("17")
407:    Me.Fields.Add("18")
408:    Me.Fields.Add("19")
409:    Me.Fields.Add("20")
410:    Me.Fields.Add("21")
411:    Me.Fields.Add("22")
412:    Me.Fields.Add("23")
413:    Me.Fields.Add("24")
414:    Me.Fields.Add("25")
415:    Me.Fields.Add("26")
416:    Me.Fields.Add("27")
417:    Me.Fields.Add("28")
418:    Me.Fields.Add("29")
419:    Me.Fields.Add("30")
420:    Me.Fields.Add("31")
421:    Me.Fields.Add("32")
422:    Me.Fields.Add("33")

1425:   dread.Close()

1430:   s = "SELECT *, Vards + ' ' + Name AS Darbinieks, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen AS Bruto, "

1440:   s = s & " Socnem + IIN + Iempensijuf + Atvilkumi + Avanss AS Ietur, "

1450:   s = s & " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa, "

1460:   s = s & " IIF(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev > 0, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev, 0) AS PirmsIIN "

1470:   s = s & "FROM Alga, Personal "
1480:   s = s & "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
1490:   s = s & " ORDER BY AlgaID "

1550:   cmd.CommandText = s
        ' The detail query returns one row per employee, ordered by AlgaID. It computes Bruto,
        ' Ietur and Izmaksa, and PirmsIIN is clamped at zero by IIF. For example, a taxable sum of
        ' -20 after deductions gives 0, while 300 stays 300. This reader is deliberately left open
        ' because FetchData consumes it.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
1560:   dread = cmd.ExecuteReader

9000:   Exit Sub

' The handler logs the method name, the last numbered label reached (Erl) and the error details.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' EOF is set to False first, so any row that reads successfully is emitted. When the reader is
    ''' already closed or Read returns False, the handler closes it, disposes cmd and sets EOF to
    ''' True, which ends the detail section. The field numbers must match the names added in
    ''' DataInitialize.
    ''' </summary>
    Private Sub aralgusaraksts11_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

        ' Because Nr is Static, its value survives between FetchData calls on this report
        ' instance, which gives a running row number.
        Static Nr As Integer = 1

30:     eArgs.EOF = False

50:     If Not dread.IsClosed AndAlso dread.Read Then
        Else
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Fields("1").Value = Nr
        ' Nr is incremented after it is assigned, so the first employee shows 1, the second shows
        ' 2, and so on.
        Nr += 1
110:    Fields("2").Value = CStr(dread("Darbinieks"))
120:    Fields("3").Value = CStr(dread("NMRNr"))
130:    Fields("4").Value = CDec(dread("Faktdiena"))
140:    Fields("5").Value = CDec(dread("Plandiena"))
150:    Fields("6").Value = CDec(dread("Faktstunda"))
160:    Fields("7").Value = CDec(dread("Faktalgasdiena"))
170:    Fields("8").Value = CDec(dread("Faktalgasstunda"))
180:    Fields("9").Value = CDec(dread("Piemaksa"))
190:    Fields("10").Value = CDec(dread("Slimiba"))
200:    Fields("11").Value = CDec(dread("Atvalin"))
210:    Fields("12").Value = CDec(dread("PiemaksaVirsSt"))
220:    Fields("13").Value = CDec(dread("PiemaksaNakts"))
230:    Fields("14").Value = CDec(dread("Iempensijuf"))
240:    Fields("15").Value = CDec(dread("Citiienakumi"))
250:    Fields("16").Value = CDec(dread("Neapliekien"))
260:    Fields("17").Value = CDec(dread("Bruto"))
270:    Fields("18").Value = CDec(dread("Socnem"))
280:    Fields("19").Value = CDec(dread("Socdev"))
290:    Fields("20").Value = CDec(dread("Neapliekmin"))
300:    Fields("21").Value = CDec(dread("Neapliekapg"))
310:    Fields("22").Value = CDec(dread("Neapliekpolrep"))
320:    Fields("23").Value = CDec(dread("Neaplieknacpretkd"))
330:    Fields("24").Value = CDec(dread("Neapliekinval"))
340:    Fields("25").Value = CDec(dread("Attaisnotieizdev"))
350:    Fields("26").Value = CDec(dread("Neapliekiempensijuf"))
360:    Fields("27").Value = CDec(dread("PirmsIIN"))
370:    Fields("28").Value = CDec(dread("IIN"))
380:    Fields("29").Value = CDec(dread("Iempensijuf"))
390:    Fields("30").Value = CDec(dread("Atvilkumi"))
400:    Fields("31").Value = CDec(dread("Avanss"))
410:    Fields("32").Value = CDec(dread("Ietur"))
420:    Fields("33").Value = CDec(dread("Izmaksa"))

9000:   Exit Sub

' Besides logging, the handler clears the error, closes the reader if it is still open, disposes
' cmd and sets EOF to True. This stops the report from requesting more rows after a failure.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
9055:   cmd.Dispose()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetAinava. Any error is logged and cleared, so report
    ''' generation continues.
    ''' </summary>
    Private Sub aralgusaraksts11_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
