' Builds a printable payroll list report for the list chosen in the current row of
' frmalguatskaites.IGrid2. DataInitialize first runs a totals query to fill the header labels and
' register 33 report fields. It then closes that reader and opens a second one over the
' per-employee rows, leaving it in the shared dread field. FetchData reads from that reader once
' per report record and closes the reader and disposes cmd when the rows run out or an error
' occurs. DataInitialize must therefore finish with dread open before FetchData is first called.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class aralgusaraksts
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The first query adds up net pay (income columns minus deductions) over all Alga rows of the
    ''' list and returns one grouped row. If Izmaksa is 1234.56 and the currency is not LVL, Label27
    ''' reads "1234.56 € (" + CipariToTekstsLv(1234) + " € 56  centi )". The whole part comes from
    ''' Int and the cents from (1234.56 - 1234) * 100 formatted as "00". The fields must be added
    ''' here so FetchData can address them by the names "1" to "33".
    ''' </summary>
    Private Sub aralgusaraksts_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

20:     Label48.Text = "Izmaksa, " & Sistēmdati.BilancesValuta

40:
50:     Dim sqlQuery As String = "SELECT Algassaraksts.Numurs, AprMenesis, IzmMenesis, " & _
                           "SUM(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss) AS Izmaksa "
51:     sqlQuery &= "FROM Alga, Personal, Algassaraksts "
52:     sqlQuery &= " WHERE Alga.PersonalID = Personal.PersonalID "
53:     sqlQuery &= " AND Alga.AlgassarakstsID = Algassaraksts.AlgassarakstsID "
54:     sqlQuery &= " AND Algassaraksts.AlgassarakstsID = ?"
55:     sqlQuery &= " GROUP BY Algassaraksts.Numurs, AprMenesis, IzmMenesis"

        'Secibas no iegutā 

57:     cmd.CommandText = sqlQuery
        ' cmd is reused for both queries, so earlier parameters are cleared before the single ?
        ' marker is bound.
        cmd.Parameters.Clear()
        ' The list id is the value in column 0 of the grid's current row. The same expression is
        ' bound again for the second query, so both queries read the same list.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)
58:     dread = cmd.ExecuteReader

59:     If dread.Read = False Then                  'Ja nav neviena ieraksta
60:         MessageBox.Show("Tam algu sarakstam nav neviena ieraksta !" & vbCrLf & "Netiek rādīts algu saraksta izdruka !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
61:         dread.Close()
62:         cmd.Dispose()
63:         Dispose()
            ' With no rows, the reader is closed and both cmd and the report are disposed. Leaving
            ' here skips the field registration and the second query.
            Exit Sub
64:     End If

100:    Label18.Text = "Darba devēja nosaukums: " & DatuIegūšana.GetAtslega("Company")
110:    Label19.Text = "Adrese: " & DatuIegūšana.GetAtslega("Adressstreet") & ", " & _
                                   DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
120:    Label21.Text = "Nodokļu maks.reģ.nr. " & DatuIegūšana.GetAtslega("NMR")
130:    Label20.Text = ""

140:    Label27.Text = "Atļauju izmaksāt " & CDec(dread("Izmaksa")).ToString("0.00") & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ")) & "(" & Dažādi.CipariToTekstsLv(Int(CDec(dread("Izmaksa")))) & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " Ls ", " € ")) & ((CDec(dread("Izmaksa")) - Int(CDec(dread("Izmaksa")))) * 100).ToString("00") & " " & CStr(IIf(Sistēmdati.BilancesValuta = "LVL", " sant.", " centi ")) & ")"

150:    Label29.Text = "Vadītājs: _____________(" & DatuIegūšana.GetAtslega("Direktors") & ")"

170:
180:    Label24.Text = "Par periodu: " & CDate(dread("AprMenesis")).Year & ".gada " & Dažādi.Menesi(CDate(dread("AprMenesis")).Month)

190:    Label26.Text = dread("Numurs")

200:    Label3.Text = Dažādi.ZalktisVersija()

        'Paskaidrojumu lauki
210:    If DatuIegūšana.GetAtslega("aralgusaraksts-1paraksts") = "" Then
220:        Label25.Text = "Pēc šī saraksta izmaksāti _______________, neizmaksāti __________________."
230:    Else
240:        Label25.Text = DatuIegūšana.GetAtslega("aralgusaraksts-1paraksts")
250:    End If
260:    If DatuIegūšana.GetAtslega("aralgusaraksts-2paraksts") = "" Then
270:        Label52.Text = "Kasieris:_______________ /__________________/   Datums:_________________; iegrāmatots kases grāmatā ar Nr.______"
280:    Else
290:        Label52.Text = DatuIegūšana.GetAtslega("aralgusaraksts-2paraksts")
291:    End If

300:    Me.Fields.Add("1")         'Kartas numurs
310:    Me.Fields.Add("2")         'Vārds, uzvārds
320:    Me.Fields.Add("3")         'Kods
330:    Me.Fields.Add("4")         'Faktiski nostrādātās dienas
340:    Me.Fields.Add("5")         'Plānotās (normatīvās) d.
350:    Me.Fields.Add("6")         'Faktiski nostrādātās stundas
360:    Me.Fields.Add("7")         'Faktiski nostrādātā laika alga
370:    Me.Fields.Add("8")         'Faktiski nostrādāto stundu alga
380:    Me.Fields.Add("9")         'Piemaksa
390:    Me.Fields.Add("10")         'Slimība
400:    Me.Fields.Add("11")         'Atvaļinājumi
401:    Me.Fields.Add("12")         'Piemaksa virsstundām
402:    Me.Fields.Add("13")         'PiemaksaNakts
403:    Me.Fields.Add("14")         'Ieturēšana pensiju fondam
404:    Me.Fields.Add("15")         'Citi ienākumi (tiks likts "Citi")
405:    Me.Fields.Add("16")         'Neapliekamie ienākumi
406:    Me.Fields.Add("17")         'Bruto (Izm.pirms nodokļiem)
407:    Me.Fields.Add("18")         'Valsts sociālās apdrošināšanas iemaksa
408:    Me.Fields.Add("19")         'Sociālā uzņēmuma iemaksas
409:    Me.Fields.Add("20")         'Neapliekamais minimums
410:    Me.Fields.Add("21")         'Neapliekamais apgādājamais
411:    Me.Fields.Add("22")         'Neapliekamais repatriantam
412:    Me.Fields.Add("23")         'Neapliekamais nacionālajiem pretestības kustības dalībniekiem
413:    Me.Fields.Add("24")         'Neapliekamais invalīdam
414:    Me.Fields.Add("25")         'Attaisnotie izdevumi
415:    Me.Fields.Add("26")         'Neaplieko pensiju fonds
416:    Me.Fields.Add("27")         'Izmaksas pirms iedzīvotāju ienākuma nodokļa
417:    Me.Fields.Add("28")         'Iedzīvotāju ienākuma nodoklis
418:    Me.Fields.Add("29")         'Ieturēšana pensiju fondam
419:    Me.Fields.Add("30")         'Atvilkumi
420:    Me.Fields.Add("31")         'Avanss
421:    Me.Fields.Add("32")        'Kopā ieturēts
422:    Me.Fields.Add("33")         'Izmaksa

1425:   dread.Close()
        '-----------------------------------------------------------------

1430:   sqlQuery = "SELECT *, Vards + ' ' + Name AS Darbinieks, " & _
                    "Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen AS Bruto, "
1440:   sqlQuery &= " Socnem + IIN + Iempensijuf + Atvilkumi + Avanss AS Ietur, "

1450:   sqlQuery &= " Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi + NeapliekIen - Socnem - IIN - Iempensijuf - Atvilkumi - Avanss AS Izmaksa, "
1460:   sqlQuery &= " IIF(Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev > 0, Faktalgasdiena + Faktalgasstunda + Piemaksa + PiemaksaNakts + PiemaksaVirsSt + Atvalin + Slimiba + Iempensijuf + Citiienakumi - Socnem - Neapliekmin - Neapliekinval - Neapliekapg - Neapliekpolrep - Neaplieknacpretkd - Neapliekiempensijuf - Attaisnotieizdev, 0) AS PirmsIIN "
1470:   sqlQuery &= "FROM Alga, Personal "
1480:   sqlQuery &= "WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ?"
1490:   sqlQuery &= " ORDER BY AlgaID "

1550:   cmd.CommandText = sqlQuery
        ' The second query selects every Alga and Personal column plus computed values. Bruto is
        ' the sum of the income columns. Ietur is Socnem + IIN + Iempensijuf + Atvilkumi + Avanss.
        ' Izmaksa is Bruto - Ietur. PirmsIIN is taxable income after the non-taxable items,
        ' clamped at zero: a raw result of -20 gives 0, and 150 gives 150. Rows come in AlgaID
        ' order.
        cmd.Parameters.Clear()
        ' Binding the same grid value keeps the per-employee rows consistent with the header
        ' totals.
        cmd.Parameters.AddWithValue("@AlgassarakstsID", frmalguatskaites.IGrid2.Cells(frmalguatskaites.IGrid2.CurRow.Index, 0).Value)

1560:   dread = cmd.ExecuteReader

9000:   Exit Sub
' Kluda receives the report name, the method name, Erl (the last numbered line reached), and the
' error details. No cleanup happens here, so an open reader or command is left as it was.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' The report calls FetchData once per record. Setting EOF to False means a row was supplied,
    ''' and setting it to True ends the detail section. i is a Static local, so it keeps its value
    ''' between calls on the same report instance and gives the running order number.
    ''' </summary>
    Private Sub aralgusaraksts_FetchData(ByVal sender As System.Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

20:     Static i As Integer = 1

30:     eArgs.EOF = False   'Pirm datu bloka nepārbauda, ka beidzies, tāpēc jāīsteno mākslīgi

50:     If dread.IsClosed OrElse dread.Read = False Then            'Ja pēdējais ieraksts
51:         dread.Close()
52:         cmd.Dispose()
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("1").Value = i
        ' i is incremented after it is assigned, so the rows are numbered 1, 2, 3 and so on.
        i += 1
110:    Me.Fields("2").Value = CStr(dread("Darbinieks"))              'Vārds, uzvārds
120:    Me.Fields("3").Value = CStr(dread("NMRNr"))                   'Kods
130:    Me.Fields("4").Value = CDec(dread("Faktdiena"))                'Faktiski nostrādātās dienas
140:    Me.Fields("5").Value = CDec(dread("Plandiena"))               'Plānotās (normatīvās) d.
150:    Me.Fields("6").Value = CDec(dread("Faktstunda"))                'Faktiski nostrādātās stundas
160:    Me.Fields("7").Value = CDec(dread("Faktalgasdiena"))              'Faktiski nostrādātā laika alga
170:    Me.Fields("8").Value = CDec(dread("Faktalgasstunda"))                'Faktiski nostrādāto stundu alga (atbrīv.personām)
180:    Me.Fields("9").Value = CDec(dread("Piemaksa"))                'Piemaksa
190:    Me.Fields("10").Value = CDec(dread("Slimiba"))                'Slimība
200:    Me.Fields("11").Value = CDec(dread("Atvalin"))                'Atvaļinājumi
210:    Me.Fields("12").Value = CDec(dread("PiemaksaVirsSt"))              'PiemaksaVirsSt
220:    Me.Fields("13").Value = CDec(dread("PiemaksaNakts"))              'PiemaksaNakts
230:    Me.Fields("14").Value = CDec(dread("Iempensijuf"))                'Ieturēšana pensiju fondam
240:    Me.Fields("15").Value = CDec(dread("Citiienakumi"))              'Citi ienākumi (tiks likts "Citi")
250:    Me.Fields("16").Value = CDec(dread("Neapliekien"))              'Neapliekamie ienākumi
260:    Me.Fields("17").Value = CDec(dread("Bruto"))                'Bruto (Izm.pirms nodokļiem)
270:    Me.Fields("18").Value = CDec(dread("Socnem"))                'Valsts sociālās apdrošināšanas iemaksa
280:    Me.Fields("19").Value = CDec(dread("Socdev"))                'Sociālā uzņēmuma iemaksas
290:    Me.Fields("20").Value = CDec(dread("Neapliekmin"))              'Neapliekamais minimums
300:    Me.Fields("21").Value = CDec(dread("Neapliekapg"))              'Neapliekamais apgādājamais
310:    Me.Fields("22").Value = CDec(dread("Neapliekpolrep"))              'Neapliekamais repatriantam
320:    Me.Fields("23").Value = CDec(dread("Neaplieknacpretkd"))              'Neapliekamais naceonālajiem pretestības kustības dalībniekiem
330:    Me.Fields("24").Value = CDec(dread("Neapliekinval"))              'Neapliekamais invalīdam
340:    Me.Fields("25").Value = CDec(dread("Attaisnotieizdev"))              'Attaisnotie izdevumi
350:    Me.Fields("26").Value = CDec(dread("Neapliekiempensijuf"))              'Neaplieko pensiju fonds
360:    Me.Fields("27").Value = CDec(dread("PirmsIIN"))              'Izmaksas pirms iedzīvotāju ienākuma nodokļa
370:    Me.Fields("28").Value = CDec(dread("IIN"))              'Iedzīvotāju ienākuma nodoklis
380:    Me.Fields("29").Value = CDec(dread("Iempensijuf"))                'Ieturēšana pensiju fondam
390:    Me.Fields("30").Value = CDec(dread("Atvilkumi"))              'Atvilkumi
400:    Me.Fields("31").Value = CDec(dread("Avanss"))                'Avanss
410:    Me.Fields("32").Value = CDec(dread("Ietur"))        'Kopā ieturēts
420:    Me.Fields("33").Value = CDec(dread("Izmaksa"))                'Izmaksa

9000:   Exit Sub

' After logging, the error is cleared and the reader and command are released. EOF is set to True
' so the report stops requesting rows instead of failing again on the same reader.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' The reader is closed only when it exists and is still open, because it may already have
        ' been closed by the end-of-data branch.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        ' cmd is disposed here just as in the end-of-data branch. The reader and command are not
        ' used again after EOF is set.
        cmd.Dispose()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' ReportStart runs before DataInitialize and passes this report instance to
    ''' arDruka.arSetAinava.
    ''' </summary>
    Private Sub aralgusaraksts_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    Call arDruka.arSetAinava(Me)

9000:   Exit Sub

' The error is logged and cleared, and report generation continues from there.
ErrorHandler:
9030:   ErrorSystem.Kluda("aralgusaraksts", System.Reflection.MethodInfo.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
