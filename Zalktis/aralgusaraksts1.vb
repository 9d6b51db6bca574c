' Prints a salary list as an ActiveReports section report, one detail record per salary row of the
' list selected in the frmalguatskaites grid. DataInitialize checks that the list has rows, fills
' the header and registers the fields. It then loads per-employee planned-time sums into five
' hashtables and leaves the detail query's reader open. FetchData consumes that open reader one
' row per call, copying columns into fields and looking up the hashtables by PersonalID. The
' shared command and reader are therefore owned across events and are released only when FetchData
' reaches the end or fails.
Option Strict Off
Option Explicit On
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports System.Data.OleDb

Public Class aralgusaraksts1

    ''' <summary>
    ''' One command object is reused for all three queries in turn. Each query clears the parameters
    ''' first, because OleDb binds the ? placeholders by position, in the order the values are
    ''' added.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Holds, in turn, the check query, the planned-time sums and finally the detail rows, which
    ''' stay open for FetchData to read.
    ''' </summary>
    Dim dread As OleDbDataReader
    ''' <summary>
    ''' tb0..tb4 map PersonalID to the summed day values of work sheets with Numurs 0..4. A
    ''' PersonalID missing from a table comes back as Nothing, which CType turns into 0, so its
    ''' label is left empty.
    ''' </summary>
    Dim tb0 As New Hashtable
    Dim tb1 As New Hashtable
    Dim tb2 As New Hashtable
    Dim tb3 As New Hashtable
    Dim tb4 As New Hashtable
    ''' <summary>
    ''' Calculation month of the list; both DataInitialize and FetchData test it against the same
    ''' fixed window to decide whether the currency recalculation column is shown and filled.
    ''' </summary>
    Dim AprekinaDatums As Date

    ''' <summary>
    ''' Runs before any FetchData call and prepares everything the rows need. If the first query
    ''' returns no row, it shows a message, disposes the reader, the command and the report, and
    ''' stops.
    ''' </summary>
    Private Sub aralgusaraksts1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

10:     On Error GoTo ErrorHandler

        ' One string is rebuilt for each of the three SQL texts before it is assigned to
        ' cmd.CommandText.
        Dim stmt As String
        'DB sagatavošana

50:     stmt = "SELECT AccessID, Algassaraksts.Numurs, AprMenesis, IzmMenesis, " & _
          "SUM(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss) AS Izmaksa "
51:     stmt &= "FROM Alga, Personal, Algassaraksts "
52:     stmt &= " WHERE Alga.PersonalID = Personal.PersonalID "
53:     stmt &= " AND Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
54:     stmt &= " AND Algassaraksts.AlgassarakstsID = ?"
55:     stmt &= " GROUP BY AccessID, Algassaraksts.Numurs, AprMenesis, IzmMenesis"

57:     cmd.CommandText = stmt
        ' The list id comes from the "ID" cell of the grid's current row; the later queries read
        ' column 0 of the same row.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, "ID").Value)
58:     dread = cmd.ExecuteReader
59:     If Not dread.Read Then
60:         MessageBox.Show("Tam algu sarakstam nav neviena ieraksta !" & Chr(13) & Chr(10) & "Netiek rādīts algu saraksta izdruka !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
61:         dread.Close()
62:         cmd.Dispose()
63:         Me.Dispose()
            ' Leaving here skips the header, the fields and the open detail reader, so no
            ' FetchData rows follow for an empty list.
            Exit Sub
64:     End If

        ' Hedera sagatavošana
100:    Label16.Text = DatuIegūšana.GetAtslega("Company")
110:    Label20.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
120:    Label17.Text = DatuIegūšana.GetAtslega("NMR")

180:    Label22.Text = "Algu aprēķins par " & Year(dread("AprMenesis")) & ".gada " & Dažādi.Menesi(Month(dread("AprMenesis")))

190:    AprekinaDatums = dread("AprMenesis")

200:    Label3.Text = Dažādi.ZalktisVersija()

        'Fields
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
        'day.
423:    Me.Fields.Add("34")
424:    Me.Fields.Add("35")
        'izmaks
425:    Me.Fields.Add("36")


430:    dread.Close()


        ' Eksportam raksturīgais kods - plānotā darba laika sadale

500:    stmt = "SELECT SUM(IIF(Darbatabele.Numurs=0,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N0, " & _
               " SUM(IIF(Darbatabele.Numurs=1,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N1, " & _
               " SUM(IIF(Darbatabele.Numurs=2,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N2, " & _
               " SUM(IIF(Darbatabele.Numurs=3,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N3, " & _
               " SUM(IIF(Darbatabele.Numurs=4,val(D1)+val(D2)+val(D3)+val(D4)+val(D5)+val(D6)+val(D7)+val(D8)+val(D9)+val(D10)+val(D11)+val(D12)+val(D13)+val(D14)+val(D15)+val(D16)+val(D17)+val(D18)+val(D19)+val(D20)+val(D21)+val(D22)+val(D23)+val(D24)+val(D25)+val(D26)+val(D27)+val(D28)+val(D29)+val(D30)+val(D31),0)) AS N4, " & _
               " PersonalID " & _
               "FROM  Darbatabele, Darbatabelessaraksts WHERE Darbatabele.DarbatabelessarakstsID = Darbatabelessaraksts.DarbatabelessarakstsID AND " & _
               " YEAR(AprMenesis)  = (SELECT YEAR(AprMenesis) FROM Algassaraksts WHERE AlgassarakstsID = ?) AND " & _
               " Month(AprMenesis)  = (SELECT Month(AprMenesis) FROM Algassaraksts WHERE AlgassarakstsID = ?) GROUP BY PersonalID"

505:    cmd.CommandText = stmt
        ' Each row adds the text day cells D1..D31 through val. IIF routes the sum into exactly
        ' one of N0..N4 by Numurs, so an employee with one Numurs=2 sheet holding 8 and 8 gets
        ' N2=16 and 0 in the rest. Grouping by PersonalID keeps the Hashtable.Add keys unique.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@AlgassarakstsID1", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
        ' The statement has two placeholders, for the year and the month subqueries, so the same
        ' list id is bound twice, in order.
        cmd.Parameters.AddWithValue("@AlgassarakstsID2", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
506:    dread = cmd.ExecuteReader

519:    While dread.Read
520:        tb0.Add(CInt(dread("PersonalID")), CDec(dread("N0"))) 'Ieprekš
530:        tb1.Add(CInt(dread("PersonalID")), CDec(dread("N1"))) 'Ieprekš
540:        tb2.Add(CInt(dread("PersonalID")), CDec(dread("N2"))) 'Brīvdienas
550:        tb3.Add(CInt(dread("PersonalID")), CDec(dread("N3"))) 'Svētku dienas
560:        tb4.Add(CInt(dread("PersonalID")), CDec(dread("N4"))) 'N4-rezerves
570:    End While
580:    dread.Close()


730:    stmt = "SELECT *, Vards + ' ' + Name AS Darbinieks, " & _
               "Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen AS Bruto, "
740:    stmt &= " Socnem + IIN + Iempensijuf + Atvilkumi + Avanss AS Ietur, "
750:    stmt &= " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa, "
760:    stmt &= " IIF(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev > 0, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev, 0) AS PirmsIIN "
770:    stmt &= "FROM Alga, Personal "
780:    stmt &= "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
790:    stmt &= " ORDER BY AlgaID "

850:    cmd.CommandText = stmt
        ' Detail rows come in AlgaID order. PirmsIIN is the taxable base after the listed
        ' deductions, floored at 0 by IIF; a gross of 500 with 600 of deductions prints 0.
        cmd.Parameters.Clear()
        ' After binding, ExecuteReader leaves dread open on purpose; it must not be closed here
        ' because FetchData reads it.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
860:    dread = cmd.ExecuteReader


1001:   Label40.Text = "Izmaksa, " & Sistēmdati.BilancesValuta

        'Pārrēķins EUR Aprekina stundas_līdz 01.07.2014
1002:   Label52.Visible = False
1003:   TextBox3.Visible = False
1010:   If AprekinaDatums >= #9/1/2013 12:00:01 AM# And AprekinaDatums <= #7/31/2014 11:59:59 PM# Then
1011:       If Sistēmdati.BilancesValuta = "LVL" Then
1020:           Label52.Visible = True
1030:           TextBox3.Visible = True
1040:           Label52.Text = "Pārrēķins EUR pēc kursa " & "0.702804 LVL / 1 €"
1060:       End If

1110:       If Sistēmdati.BilancesValuta = "EUR" Then
1120:           Label52.Visible = True
1130:           TextBox3.Visible = True
1140:           Label52.Text = "Pārrēķins LVL pēc kursa " & "0.702804 LVL / 1 €"
1160:       End If

1170:   End If

9000:   Exit Sub


' Reports the failure with the statement label from Erl() to ErrorSystem.Kluda and ends the event.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts1", "ActiveReport_DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Called once per report record. Setting EOF to False tells the engine a record follows; when
    ''' dread has no more rows, EOF becomes True and the shared reader and command are released,
    ''' which ends the detail section.
    ''' </summary>
    Private Sub aralgusaraksts1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData

10:     On Error GoTo ErrorHandler

30:     eArgs.EOF = False

50:     If Not dread.Read Then
60:         eArgs.EOF = True
            ' Closing must happen only here or in the error handler, since every earlier call
            ' needed the reader open.
            dread.Close()
            ' The command is disposed last because all three queries shared it.
            cmd.Dispose()
70:         Exit Sub
        End If

110:    Me.Fields("2").Value = CStr(dread("Darbinieks"))
120:    Me.Fields("3").Value = CStr(dread("NMRNr"))

130:    Me.Fields("4").Value = CDec(dread("Faktdiena"))
140:    Me.Fields("5").Value = CDec(dread("Plandiena"))

150:    Me.Fields("6").Value = CDec(dread("Faktstunda"))
160:    Me.Fields("7").Value = CDec(dread("Faktalgasdiena"))
170:    Me.Fields("8").Value = CDec(dread("Faktalgasstunda"))
180:    Me.Fields("9").Value = CDec(dread("Piemaksa"))
190:    Me.Fields("10").Value = CDec(dread("Slimiba"))
200:    Me.Fields("11").Value = CDec(dread("Atvalin"))
210:    Me.Fields("12").Value = CDec(dread("PiemaksaVirsSt"))
220:    Me.Fields("13").Value = CDec(dread("PiemaksaNakts"))
230:    Me.Fields("14").Value = CDec(dread("Iempensijuf"))
240:    Me.Fields("15").Value = CDec(dread("Citiienakumi"))
250:    Me.Fields("16").Value = CDec(dread("Neapliekien"))

260:    Me.Fields("17").Value = CDec(dread("Bruto"))
270:    Me.Fields("18").Value = CDec(dread("Socnem"))
280:    Me.Fields("19").Value = CDec(dread("Socdev"))
290:    Me.Fields("20").Value = CDec(dread("Neapliekmin"))
300:    Me.Fields("21").Value = CDec(dread("Neapliekapg"))
310:    Me.Fields("22").Value = CDec(dread("Neapliekpolrep"))
320:    Me.Fields("23").Value = CDec(dread("Neaplieknacpretkd"))
330:    Me.Fields("24").Value = CDec(dread("Neapliekinval"))
340:    Me.Fields("25").Value = CDec(dread("Attaisnotieizdev"))
350:    Me.Fields("26").Value = CDec(dread("Neapliekiempensijuf"))
360:    Me.Fields("27").Value = CDec(dread("PirmsIIN"))
370:    Me.Fields("28").Value = CDec(dread("IIN"))

380:    Me.Fields("29").Value = CDec(dread("Iempensijuf"))
390:    Me.Fields("30").Value = CDec(dread("Atvilkumi"))
400:    Me.Fields("31").Value = CDec(dread("Avanss"))

410:    Me.Fields("32").Value = CDec(dread("Ietur"))
420:    Me.Fields("33").Value = CDec(dread("Izmaksa"))
430:    Me.Fields("34").Value = CDec(dread("Socnemlikme"))
440:    Me.Fields("35").Value = CDec(dread("Socdevlikme"))



        'Pārrēķins EUR Aprekina stundas_līdz 01.07.2014
510:    If AprekinaDatums >= #9/1/2013 12:00:01 AM# And AprekinaDatums <= #7/31/2014 11:59:59 PM# Then
            ' Field 36 is filled only inside the date window. With LVL the payout is divided by
            ' the rate (70.2804 becomes 100), with EUR it is multiplied (100 becomes 70.2804), and
            ' the result passes through Dažādi.Apalot and the "0.00" format.
            If Sistēmdati.BilancesValuta = "LVL" Then
520:            Me.Fields("36").Value = Dažādi.Apalot(CDec(dread("Izmaksa")) / 0.702804D).ToString("0.00")
530:        End If

550:        If Sistēmdati.BilancesValuta = "EUR" Then
560:            Me.Fields("36").Value = Dažādi.Apalot(CDec(dread("Izmaksa")) * 0.702804D).ToString("0.00")
570:        End If

580:    End If

        ' Eksportam raksturīgais kods - plānotā darba laika sadale
600:    Label44.Text = IIf(CType(tb1.Item(CInt(dread("Alga.PersonalID"))), Decimal) = 0, "", CType(tb1.Item(CInt(dread("Alga.PersonalID"))), Decimal).ToString("0.####")).ToString
610:    Label45.Text = IIf(CType(tb2.Item(CInt(dread("Alga.PersonalID"))), Decimal) = 0, "", CType(tb2.Item(CInt(dread("Alga.PersonalID"))), Decimal).ToString("0.####")).ToString
620:    Label48.Text = IIf(CType(tb3.Item(CInt(dread("Alga.PersonalID"))), Decimal) = 0, "", CType(tb3.Item(CInt(dread("Alga.PersonalID"))), Decimal).ToString("0.####")).ToString
630:    Label49.Text = IIf(CType(tb4.Item(CInt(dread("Alga.PersonalID"))), Decimal) = 0, "", CType(tb4.Item(CInt(dread("Alga.PersonalID"))), Decimal).ToString("0.####")).ToString
640:    Label51.Text = IIf(CType(tb0.Item(CInt(dread("Alga.PersonalID"))), Decimal) = 0, "", CType(tb0.Item(CInt(dread("Alga.PersonalID"))), Decimal).ToString("0.####")).ToString
9000:   Exit Sub

' A failed row is logged and the error cleared. EOF is set to True so the report stops instead of
' asking for more rows, and the reader, if one exists, and the command are released.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts1", "aralgasar1_FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
9070:   If dread IsNot Nothing Then dread.Close()
9080:   cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Runs when the report starts and hands it to arDruka.arSetPortrets.
    ''' </summary>
    Private Sub aralgusaraksts1_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart

10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

' Logs the failure through ErrorSystem.Kluda and clears it, so printing can continue.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts1", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
