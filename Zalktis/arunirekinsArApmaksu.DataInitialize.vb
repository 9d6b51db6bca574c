' Builds a printable invoice with payment details from the open parent form Vecākforma and from
' settings read by key through GetAtslega. DataInitialize runs once, before any row is fetched. It
' sets the top margin, signature, company, buyer, carrier and bank texts, registers eight bound
' fields, and fills totals, the amount in words, posting lines and the barcode, querying Personal,
' Nauda, Hrono, Piesaiste and Account through the shared connection DBcnn. FetchData then copies
' one IGrid1 row per call into those fields and advances Me.io until the rows run out. Both
' methods use On Error GoTo with numbered lines, so a failure is logged with the line number from
' Erl() and the rest of that method is skipped.
Imports System.Data.OleDb
Imports Zalktis.Globals
Partial Public Class arunirekinsArApmaksu
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Must finish before FetchData runs, because FetchData writes to the fields added here. Almost
    ''' every value comes from controls on Vecākforma, so that form must still hold the invoice
    ''' being printed.
    ''' </summary>
    Private Sub arunirekinsArApmaksu_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo hell


31:     Dim summaval As Decimal
32:     Dim summa1val As Decimal

        ' Currency name printed after the whole part of the amount in words; the second currency
        ' block further down overwrites it, so that block's value is the one printed.
        Dim bilancvalutas As String = ""
        ' Name of the fractional currency unit, printed after the two-digit fractional part in the
        ' amount in words.
        Dim bilancvalutassimbols As String = ""
33:     Dim konts As String = ""
40:     Dim i As Integer
41:     Dim text As String = ""
        ' One command is reused for every query below; each parameterized use clears its
        ' parameters afterwards, so the next text runs with no leftover parameter.
        Dim cmd As OleDbCommand

42:     cmd = New OleDbCommand("", DBcnn)


43:     'izmeram augskejo korekciju
        ' Top margin setting, stored in centimetres and converted to inches before it is applied;
        ' for example, 2 cm gives 2 × 0.39370079 ≈ 0.787 in.
        Dim headerkorekcija As Decimal
50:     headerkorekcija = CDec(Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))
        'cm parveido uz inch-iem.... 1 inch=2,54 cm
60:     headerkorekcija = CDec(headerkorekcija * 0.39370079)
70:     Me.PageSettings.Margins.Top = headerkorekcija

100:    Label77.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-1rinda")
110:    Label78.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-vards-uzv")
120:    Label79.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-2rinda")

130:    Label80.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-3rinda")
140:    Label81.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-1rinda")
150:    Label82.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-2rinda")
160:    Label97.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-3rinda")
170:    Label98.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-4rinda")

180:    TextBox1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts") & Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts1")

200:    Me.Fields.Add("Kods")
211:    Me.Fields.Add("Nosaukums")
212:    Me.Fields.Add("PVN%")
213:    Me.Fields.Add("Vieniba")
214:    Me.Fields.Add("Daudzums")
215:    Me.Fields.Add("Cena")
216:    Me.Fields.Add("SummaVAL")
217:    Me.Fields.Add("SummaBIL")

        ' Running total of SummaVAL over all IGrid1 rows, built up in the loop below.
        Dim summavals As Decimal = 0
        Dim daudzums As Decimal
220:    For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
230:        daudzums = CDec(Vecākforma.IGrid1.Cells.Item(i, "Daudzums").Value)
            'datu iegūšana
301:        summaval = CDec(Vecākforma.IGrid1.Cells.Item(i, "SummaVAL").Value)

            ' Adds each row's SummaVAL; a row with 10.00 followed by one with 2.50 leaves 12.50.
            summavals = summavals + summaval
320:    Next

400:    'valutas noteiksana
401:    If Vecākforma.Combo3.Text = Sistēmdati.BilancesValuta Then

402:        If Vecākforma.Combo3.Text = "LVL" Then
                ' The first branch applies only when the form's currency equals the balance
                ' currency from Sistēmdati; any other currency takes its words from the Nauda
                ' table.
                bilancvalutas = "lati"
            Else
                ' The italic tags are part of the text itself; the second block later writes plain
                ' "euro" instead.
                bilancvalutas = "<I>euro</I>"
            End If

403:        If Vecākforma.Combo3.Text = "LVL" Then
                ' Fractional unit name chosen by the same LVL test as the currency name above.
                bilancvalutassimbols = "santīmi"
            Else
                bilancvalutassimbols = "cents(-i)"
            End If
404:    Else
410:        cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
            ' OleDb fills "?" placeholders by position, so the parameter name does not link it to
            ' the placeholder; the order of added parameters does.
            cmd.Parameters.AddWithValue("@Kods", Vecākforma.Combo3.Text)
            ' Only the first matching Nauda row is read; if none matches, both currency strings
            ' keep their empty starting values.
            Dim dr As OleDb.OleDbDataReader
411:        dr = cmd.ExecuteReader

420:        If dr.Read Then
430:            bilancvalutas = dr.Item("Nosaukums")
440:            bilancvalutassimbols = dr.Item("Sika")
450:        End If

460:        dr.Close()
            ' Without clearing, the next reuse of cmd would still carry the "@Kods" parameter.
            cmd.Parameters.Clear()
470:    End If

        'bildes ieladesana

480:    If Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde")) Then
490:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde"))
500:    End If

510:    Label1.Text = Vecākforma.Combo101.Text & " Nr." & Vecākforma.Combo1.Text & " " & Vecākforma.txtFields.Text

520:    Label60.Text = "Summa, " & Vecākforma.Combo3.Text

        ' Holds the selected carrier entry; an ItemData of -1 means no carrier, and the carrier
        ' block is then left unchanged.
        Dim pv As Zalktis_Citi.ComboIeraksts

529:    If Vecākforma.Combo6.SelectedIndex = -1 Then
            ' Runs only when nothing is selected, before the cast below reads
            ' Items(SelectedIndex).
            Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(Vecākforma.Combo6, -1)
        End If

530:    pv = DirectCast(Vecākforma.Combo6.Items(Vecākforma.Combo6.SelectedIndex), Zalktis_Citi.ComboIeraksts)

540:    If pv.ItemData <> -1 Then

541:        Dim regnr As String = Zalktis_DAL.DAL.SelectScalar(Name, "SELECT NMRNR FROM Personal WHERE PersonalID = @PersonalID", New String() {"@PersonalID"}, New Object() {pv.ItemData})

550:        TextBox7.Text = "Pārvadātājs:" & pv.ToString & ", reģ.Nr." & regnr & ", " &
                Environment.NewLine & "Transportlīdzekļa v.reģ.nr.:" & Vecākforma.Combo12.Text & "," & Environment.NewLine &
                "Šoferis: " & Vecākforma.Combo13.Text
560:    End If

        ' Joins up to three extra charge lines from IGrid2 rows 0–2, each as "Postenis = amount
        ' currency", but only for visible rows, with a line break before rows 1 and 2. IIf
        ' evaluates both of its branches, so each row's SummaVAL is converted to Decimal even when
        ' the row is hidden.
        Label6.Text = IIf(Vecākforma.IGrid2.Rows.Item(0).Visible, Vecākforma.IGrid2.Cells.Item(0, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells.Item(0, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "") &
                        IIf(Vecākforma.IGrid2.Rows.Item(1).Visible, Environment.NewLine & Vecākforma.IGrid2.Cells.Item(1, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells.Item(1, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "") &
                        IIf(Vecākforma.IGrid2.Rows.Item(2).Visible, Environment.NewLine & Vecākforma.IGrid2.Cells.Item(2, "Postenis").Value & " = " & CDec(Vecākforma.IGrid2.Cells.Item(2, "SummaVAL").Value).ToString("0.00") & " " & Vecākforma.Combo3.Text, "")


        ' Sums SummaVAL of IGrid2 rows 0–2 whether or not they are visible; 10.00 + 0 + 2.50
        ' prints "12.50".
        Dim hrsumma As Decimal = CDec(Vecākforma.IGrid2.Cells.Item(0, "SummaVAL").Value) + CDec(Vecākforma.IGrid2.Cells.Item(1, "SummaVAL").Value) + CDec(Vecākforma.IGrid2.Cells.Item(2, "SummaVAL").Value)
        ' Formatted with two decimals, in the invoice currency shown in Label60.
        Label69.Text = hrsumma.ToString("0.00")

577:    If Vecākforma.Combo3.Text <> Sistēmdati.BilancesValuta Then
578:        Label99.Text = " Summa, " & Sistēmdati.BilancesValutaKods
            ' Left, right and top borders are drawn only for the extra balance-currency column,
            ' which appears only when the invoice currency differs from the balance currency.
            CType(Label99, GrapeCity.ActiveReports.SectionReportModel.ARControl).Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            CType(Label99, GrapeCity.ActiveReports.SectionReportModel.ARControl).Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            CType(Label99, GrapeCity.ActiveReports.SectionReportModel.ARControl).Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid

581:        Dim sqlhrsumma As Decimal = CDec(Vecākforma.IGrid2.Cells.Item(0, "SummaBIL").Value) + CDec(Vecākforma.IGrid2.Cells.Item(1, "SummaBIL").Value) + CDec(Vecākforma.IGrid2.Cells.Item(2, "SummaBIL").Value)

            ' The same three-row sum as hrsumma, taken from the SummaBIL column.
            Label102.Text = sqlhrsumma.ToString("0.00")
582:        Label103.Text = Vecākforma.IGrid2.Cells.Item(3, "SummaBIL").Text

583:        CType(Shape1, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
584:        CType(Line87, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
585:        CType(Shape3, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
586:        CType(Line83, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
589:        CType(Line86, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
590:        CType(Field12, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True
591:        CType(Field13, GrapeCity.ActiveReports.SectionReportModel.ARControl).Visible = True

        End If

600:    If Trim(Vecākforma.Combo8.Text) = "" Then

610:        Label11.Text = ""
            ' An empty Combo8 also clears Label11, so the row prints neither caption nor value.
            TextBox4.Text = ""

620:    Else

630:        TextBox4.Text = Trim(Vecākforma.Combo8.Text)

640:    End If

650:    If Trim(Vecākforma.Combo9.Text) = "" Then

660:        Label29.Text = ""
            ' Same rule for Combo9 and its caption Label29.
            TextBox5.Text = ""

670:    Else

680:        TextBox5.Text = Trim(Vecākforma.Combo9.Text)


690:    End If

700:    Label3.Text = "Datums: " & Vecākforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(Vecākforma.DateTimePicker1.Value.Month)

720:    Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
731:    Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
742:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
753:    Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

754:    If Vecākforma.ComboBox4.SelectedIndex = 0 Then
755:        Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti")
756:    ElseIf Vecākforma.ComboBox4.SelectedIndex = 1 Then
757:        Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti1")
758:    ElseIf Vecākforma.ComboBox4.SelectedIndex = 2 Then
759:        Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti2")
760:    End If


761:    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then
            ' Bold is applied only when the stored flag reads as 1; otherwise the font set in the
            ' designer is kept.
            Label14.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label14.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
        End If

762:    If Vecākforma.ComboBox1.SelectedIndex = -1 Then GoTo skip

770:    cmd.CommandText = "Select * FROM Personal WHERE PersonalID = " & Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(Vecākforma.ComboBox1)

        ' Reached only when ComboBox1 has a selection; otherwise the GoTo skip above leaves every
        ' buyer label with its designer text.
        Dim dr1 As OleDb.OleDbDataReader

781:    dr1 = cmd.ExecuteReader

790:    If dr1.Read Then
800:        Label37.Text = dr1.Item("Name") & " " & dr1.Item("Vards")
810:        Label40.Text = dr1.Item("Adressstreet") & ", " & dr1.Item("Adresscity") & ", " & dr1.Item("Pastaindekss")
820:        If dr1.Item("Tips") = 0 Then
                ' For Tips 0 the NmrNr value is always printed; for any other Tips it is printed
                ' only when RaditPKrekinos is 1.
                Label38.Text = dr1.Item("NmrNr").ToString
            Else
                If dr1.Item("RaditPKrekinos") = 1 Then
                    Label38.Text = dr1.Item("NmrNr").ToString
                Else
                    ' Blanked so the designer's placeholder text is not printed.
                    Label38.Text = ""
                End If
            End If

830:        Label39.Text = dr1.Item("PvnNr").ToString
840:        Label34.Text = dr1.Item("BankName").ToString
850:        Label35.Text = dr1.Item("Bankcode").ToString
860:        Label36.Text = dr1.Item("konts1").ToString
870:    End If

880:    dr1.Close()
881:
skip:

1400:   'valutas noteiksana
1401:   If Vecākforma.Combo3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then

1402:       If Vecākforma.Combo3.Text = "LVL" Then
                ' Repeats the currency choice, but compares with the Bilancesvaluta setting, and
                ' writes "euro" without italic tags; these values are the ones used in Label2.
                bilancvalutas = "lati"
            Else
                bilancvalutas = "euro"
            End If

1403:       If Vecākforma.Combo3.Text = "LVL" Then
                bilancvalutassimbols = "santīmi"
            Else
                bilancvalutassimbols = "cents(-i)"
            End If
1404:   Else
1410:       cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
            ' Same positional parameter rule as the earlier Nauda query, cleared again after the
            ' read.
            cmd.Parameters.AddWithValue("@Kods", Vecākforma.Combo3.Text)
            ' Closed before cmd is reused for the next query.
            Dim dr As OleDb.OleDbDataReader
1411:       dr = cmd.ExecuteReader

1420:       If dr.Read Then
1430:           bilancvalutas = dr.Item("Nosaukums")
1440:           bilancvalutassimbols = dr.Item("Sika")
1450:       End If

1460:       dr.Close()
            cmd.Parameters.Clear()
1470:   End If

1882:   Label93.Text = Vecākforma.Combo5.Text & IIf(Vecākforma.DateTimePicker2.Checked, "; līdz: " & Vecākforma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")

1883:   TextBox3.Text = Vecākforma.Text1.Text

1908:   Label71.Tag = CDec(Vecākforma.IGrid2.Cells.Item(3, "SummaVAL").Value)
1909:   Label71.Text = CDec(Label71.Tag).ToString("0.00")

1910:   Label12.Tag = CDec(Zalktis_DAL.DAL.SelectScalar(Name, "SELECT sum(PiesaisteSumma) FROM Hrono, Piesaiste  WHERE HronoID= PayHronoID  AND RaditIzdruka = 1 AND InvoiceHronoID = " & Vecākforma.hronoidentifikācija))

1911:   Label12.Text = CDec(Label12.Tag).ToString("0.00")

1912:   Label16.Tag = CDec(Label71.Tag) - CDec(Label12.Tag)
1913:   Label16.Text = CDec(Label16.Tag).ToString("0.00")

1914:   Label2.Text = "Apmaksa vārdiem: " & IIf(Int(CDec(Label16.Tag)) < 0, "Mīnus ", "") & Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(Label16.Tag)) & " " & bilancvalutas & " " &
                        Format(Math.Abs(CDec(Label16.Tag) - Fix(CDec(Label16.Tag))) * 100, "00") & " " & bilancvalutassimbols


1915:   cmd.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"

        ' Walks Account rows with Sinan = 1 and Tips = 2 and stops at the first whose
        ' "<Konts>Pazime" setting equals "1". If none matches, konts keeps the last row read, and
        ' if there are no rows it stays empty.
        Dim dr2 As OleDbDataReader

1916:   dr2 = cmd.ExecuteReader
1917:   Do While dr2.Read
1918:       konts = Trim(dr2.Item("konts"))
1921:       If Zalktis_DB.DatuIegūšana.GetAtslega(konts & "Pazime") = "1" Then
1920:           Exit Do
            End If
1950:   Loop
1960:   dr2.Close()



1980:   'aplikacija neizdrukajam grāmatojumu
1990:   'kontejuma rakstišana tekstlogu
11000:


11010:  If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-kontejumu")) = 1 Then
11020:      If Vecākforma.hronoidentifikācija <> -1 Then
11030:          If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                    ' Header of the posting text: the Hrono record id itself when the setting is
                    ' 0; the yearly number GadaID from Hrono when it is 1.
                    text = "Unik.kārtas.nr." & Vecākforma.hronoidentifikācija
                End If
11040:          If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 1 Then
11050:              cmd.CommandText =
                       "SELECT GadaID FROM Hrono WHERE HronoID = " & Vecākforma.hronoidentifikācija
11060:              text = "Gada.kārtas.nr." & cmd.ExecuteScalar
11070:          End If
            Else
                If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                    ' With no saved Hrono record (id -1), a blank line stands in for the number.
                    text = "Unik.kārtas.nr. ____"
                Else
                    text = "Gada.kārtas.nr. ____"
                End If
11080:      End If
11090:
11100:      For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
11110:          text = text & vbCrLf & "D" & Vecākforma.IGrid1.Cells(i, "Debets").Value & " K" & Vecākforma.IGrid1.Cells(i, "Kredits").Value & " " & Vecākforma.IGrid1.Cells.Item(i, "SummaBIL").Text
11200:      Next

11220:      If CInt(Vecākforma.IGrid2.Rows.Item(0).Tag) <> -1 Then text = text & vbCrLf & "D" & Vecākforma.IGrid2.Cells.Item(0, "Debets").Value & " K" & Vecākforma.IGrid2.Cells.Item(0, "Kredits").Value & " " & Vecākforma.IGrid2.Cells.Item(0, "SummaBIL").Text
11230:      If CInt(Vecākforma.IGrid2.Rows.Item(1).Tag) <> -1 Then text = text & vbCrLf & "D" & Vecākforma.IGrid2.Cells.Item(1, "Debets").Value & " K" & Vecākforma.IGrid2.Cells.Item(1, "Kredits").Value & " " & Vecākforma.IGrid2.Cells.Item(1, "SummaBIL").Text
11240:      If CInt(Vecākforma.IGrid2.Rows.Item(2).Tag) <> -1 Then text = text & vbCrLf & "D" & Vecākforma.IGrid2.Cells.Item(2, "Debets").Value & " K" & Vecākforma.IGrid2.Cells.Item(2, "Kredits").Value & " " & Vecākforma.IGrid2.Cells.Item(2, "SummaBIL").Text

11250:      TextBox2.Text = text
        Else
            ' Clearing keeps the designer's text out of the print when postings are switched off.
            TextBox2.Text = ""
11260:  End If


11270:  cmd.Dispose()

        ' The barcode is filled only when the setting is exactly "1".
        If Zalktis_DB.DatuIegūšana.GetAtslega("komunrekins-svitrkods-on") = "1" Then
            ' Text is "<zirokods>/<invoice number>/<total>"; for example, the key value, invoice
            ' 15 and total 12.50 give ".../15/12.50".
            Barcode1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("komunrekins-zirokods") & "/" & Vecākforma.txtFields.Text.Trim & "/" & Vecākforma.IGrid2.Cells.Item(3, "SummaVAL").Text
        Else
            Barcode1.Text = ""
        End If


9000:   Exit Sub
' Every error in DataInitialize lands here; Erl() returns the last numbered line passed, so the
' log points to the failing step. The remaining steps are not run.
hell:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arunirekins", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Called by the report once per detail record. Each call copies IGrid1 row Me.io into the
    ''' fields registered in DataInitialize and then adds 1 to Me.io. With 3 rows, Rows.Count - 1 is
    ''' 2, so when Me.io reaches 3 the test sets EOF and ends the detail section. A PVN% value of -1
    ''' is printed as an empty cell.
    ''' </summary>
    Private Sub arunirekinsArApmaksu_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo hell

20:     'tiek atgriezts ieraksta beigu stavoklis <<end-of-file>> 

30:     eArgs.EOF = False

50:     If Vecākforma.IGrid1.Rows.Count - 1 < Me.io Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Fields.Item("Kods").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "Kods").Value
120:    Fields.Item("Nosaukums").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "Nosaukums").Value

130:    Fields.Item("PVN%").Value = If(CInt(Vecākforma.IGrid1.Cells.Item(Me.io, "PVN%").Value) = -1, "", Vecākforma.IGrid1.Cells.Item(Me.io, "PVN%").Value)

131:    Fields.Item("Vieniba").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "Vieniba").Value
132:    Fields.Item("Daudzums").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "Daudzums").Value


140:    Fields.Item("Cena").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "Cena").Value

170:    Fields.Item("SummaVAL").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "SummaVAL").Value

180:    Fields.Item("SummaBIL").Value = Vecākforma.IGrid1.Cells.Item(Me.io, "SummaBIL").Value

220:    Me.io = Me.io + 1

9000:   Exit Sub
' Setting EOF here stops the report from asking for further rows after a failed fetch, so it does
' not call FetchData again and again.
hell:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True


    End Sub
End Class
