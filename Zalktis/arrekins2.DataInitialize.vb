' Fills an ActiveReports section report for an invoice from the state of the Vecākforma form, from
' settings read through DatuIegūšana.GetAtslega, and from the Nauda, Personal and Hrono tables.
' DataInitialize runs first: it sets the margin, header, supplier, client, totals, amount-in-words
' and posting text, and registers the nine fields "1" to "9". FetchData is then called once per
' detail record and copies row mw of IGrid1 into those fields, advancing mw until it passes the
' last row. IGrid1 supplies the line items, and IGrid2 supplies the summary rows, indexed 0 to 3,
' that feed the totals labels. Both handlers route any runtime error to ErrorSystem.Kluda.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class arrekins2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Steps run top to bottom inside one Using block, so cmd on DBcnn serves up to three queries
    ''' in turn, and each reader is closed before the command is reused. The top margin setting is
    ''' taken as whole centimetres and converted to inches: "2" gives CInt(2) = 2, times 0.3937 =
    ''' 0.7874, while "1.4" is first rounded by CInt to 1. Any error jumps to error_, so labels set
    ''' before the failing statement keep their new values and later ones stay as designed.
    ''' </summary>
    Private Sub arrekins2_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo error_

31:     Dim topposition As Decimal
32:     Dim LatuNosaukums As String = ""
        ' Name of the fractional unit, appended after the two cents digits in both amount-in-words
        ' texts; it stays empty when a foreign code has no Nauda row.
        Dim SantimuNosaukums As String = ""
40:     Dim i As Integer
41:     Dim kontejumaTeksts As String = ""
42:     Using cmd As New OleDb.OleDbCommand("", DBcnn)
43:         Dim rst1 As OleDb.OleDbDataReader
50:         topposition = CInt(Val(DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))
60:         topposition = topposition * 0.3937D
70:         Me.PageSettings.Margins.Top = topposition
80:         If Vecākforma.cb_Bankasrekviziti.SelectedIndex = 0 Then
81:             Label12.Text = DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti")
82:         ElseIf Vecākforma.cb_Bankasrekviziti.SelectedIndex = 1 Then
83:             Label12.Text = DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti1")
84:         ElseIf Vecākforma.cb_Bankasrekviziti.SelectedIndex = 2 Then
85:             Label12.Text = DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti2")
86:         End If
91:         If Val(DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then Label12.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label12.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)

99:         If Not Vecākforma.cb_PrintTemplate.SelectedIndex = 2 Then
100:            Label77.Text = DatuIegūšana.GetAtslega("rekins-izd-paraksts-1rinda")
110:            Label78.Text = DatuIegūšana.GetAtslega("rekins-vards-uzv")
120:            Label79.Text = DatuIegūšana.GetAtslega("rekins-izd-paraksts-2rinda")
130:            Label80.Text = DatuIegūšana.GetAtslega("rekins-izd-paraksts-3rinda")
140:            Label81.Text = DatuIegūšana.GetAtslega("rekins-san-paraksts-1rinda")
150:            Label82.Text = DatuIegūšana.GetAtslega("rekins-san-paraksts-2rinda")
160:            Label97.Text = DatuIegūšana.GetAtslega("rekins-san-paraksts-3rinda")
170:            Label98.Text = DatuIegūšana.GetAtslega("rekins-san-paraksts-4rinda")
180:            TextBox1.Text = DatuIegūšana.GetAtslega("rekins-apaksdala-teksts") & DatuIegūšana.GetAtslega("rekins-apaksdala-teksts1")
181:        Else

183:            Label77.Text = "Izsniedza:_____________________"
184:            Label78.Text = ""
185:            Label79.Text = "Paraksts:______________________"
186:            Label80.Text = "Datums: 20__.g.________________"
187:            Label81.Text = "Saņēma: _______________________"
188:            Label82.Text = ""
189:            Label97.Text = "Paraksts:______________________"
190:            Label98.Text = "Datums: 20__.g.________________"
191:            TextBox1.Text = DatuIegūšana.GetAtslega("rekins-apaksdala-teksts")

195:        End If
200:        Me.Fields.Add("1")
211:        Me.Fields.Add("2")
212:        Me.Fields.Add("3")
213:        Me.Fields.Add("4")
214:        Me.Fields.Add("5")
215:        Me.Fields.Add("6")
216:        Me.Fields.Add("7")
217:        Me.Fields.Add("8")
218:        Me.Fields.Add("9")
            ' Decimal locals start at 0D, so these sums begin from zero; CDec throws on a cell
            ' that cannot convert, which sends control to error_ before any later label is set.
            Dim j As Decimal
            Dim k As Decimal
            ' s sums absolute discounts, so positive and negative discounts cannot cancel out; if
            ' it ends at 0, Label95 is cleared and Label60 reverts to plain "Summa, <currency>".
            Dim s As Decimal
            Dim al As Decimal
220:        For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
230:            j = j + CDec(Vecākforma.IGrid1.Cells(i, "Daudzums").Value)
240:            k = k + CDec(Vecākforma.IGrid1.Cells(i, "Summa").Value)
290:            s = s + Math.Abs(CDec(Vecākforma.IGrid1.Cells(i, "Atlaide").Value))
301:            al = al + CDec(Vecākforma.IGrid1.Cells(i, "SummaVAL").Value)
320:        Next

401:        If Vecākforma.cb_CurrencyCode.Text = DatuIegūšana.GetAtslega("Bilancesvaluta") Then
406:            If Vecākforma.cb_CurrencyCode.Text = "LVL" Then
                    ' Used when the document currency equals the "Bilancesvaluta" setting: only
                    ' the code LVL gives Latvian names and every other code gets euro names, so
                    ' the Nauda table is consulted only for other currencies.
                    LatuNosaukums = "lati"
                Else
                    ' The italic tags are markup for RichTextBox1.Html, where LatuNosaukums is
                    ' embedded in the amount-in-words HTML.
                    LatuNosaukums = "<I>euro</I>"
                End If
407:            If Vecākforma.cb_CurrencyCode.Text = "LVL" Then
                    ' The cents are rebuilt from the amount itself: for 123.45, Fix gives 123 and
                    ' the difference 0.45 times 100 formats as "45"; for -12.30, Abs of -0.30
                    ' gives "30", and "Mīnus " is prefixed because Int(-12.3) is -13, below zero.
                    SantimuNosaukums = "santīms(i)"
                Else
                    SantimuNosaukums = "cents(i)"
                End If
408:        Else
410:            cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' OleDb binds ? placeholders by position, so the name given here is not matched
                ' against the SQL; the order of AddWithValue calls is what counts.
                cmd.Parameters.AddWithValue("Kods", Vecākforma.cb_CurrencyCode.Text)
411:            rst1 = cmd.ExecuteReader
420:            If rst1.Read Then
430:                LatuNosaukums = (rst1.Item("Nosaukums"))
440:                SantimuNosaukums = (rst1.Item("Sika"))
450:            End If
460:            rst1.Close()
                ' Cleared because cmd is reused below for the Personal and Hrono queries, which
                ' have no placeholders.
                cmd.Parameters.Clear()
470:        End If

380:        If Dažādi.ExistFile(DatuIegūšana.GetAtslega("rekins-bilde")) Then
390:            Me.Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(DatuIegūšana.GetAtslega("rekins-bilde"))
399:        End If


510:        If VB6.Support.GetItemData(Vecākforma.cb_InvoiceTips, Vecākforma.cb_InvoiceTips.SelectedIndex) = 9 Then
530:            Label6.Text = "Saņēmējs:"
540:            Label24.Text = "Piegādātājs:"
541:        End If


543:        If Vecākforma.cb_PrintTemplate.SelectedIndex = 5 Then
544:            Label105.Visible = True
545:            Label106.Visible = True
547:            Label105.Text = "Saskaņā ar LR likuma ""Par PVN"" 13.² panta 3.daļu summa apmaksai:" & vbNewLine & CStr(IIf(Int(CDbl(Vecākforma.IGrid2.Cells(1, 1).Value)) < 0, "Mīnus ", "")) & Dažādi.CipariToTekstsLv(Vecākforma.IGrid2.Cells(1, 1).Value) & " " & LatuNosaukums & " " & Format(Math.Abs(CDec(Vecākforma.IGrid2.Cells(1, 1).Value) - Fix(CDec(Vecākforma.IGrid2.Cells(1, 1).Value))) * 100, "00") & " " & SantimuNosaukums
548:            Label106.Text = Vecākforma.IGrid2.Cells(1, 1).Value
550:        End If
551:        Label1.Text = Vecākforma.cb_DokName.Text & " Nr. " & Vecākforma.cb_Serial.Text & " " & Vecākforma.tb_DocNr.Text
552:        Label60.Text = "Summa ar atlaidi, " & Vecākforma.cb_CurrencyCode.Text
554:        Label94.Text = "Summa, " & Vecākforma.cb_CurrencyCode.Text

559:        If s = 0 Then
560:            Label95.Text = ""
561:            Label60.Text = "Summa, " & Vecākforma.cb_CurrencyCode.Text
562:        End If

563:        If Not (Vecākforma.cb_CurrencyCode.Text = Sistēmdati.BilancesValuta) Then
564:            Label99.Text = "Summa," & Sistēmdati.BilancesValuta
565:            Label100.Text = IIf(CDec(Vecākforma.IGrid2.Cells(0, "SummaVAL").Value) = 0, "", Vecākforma.IGrid2.Cells(0, "SummaBIL").Text)
566:            Label101.Text = Vecākforma.IGrid2.Cells(1, "SummaBIL").Text
567:            Label102.Text = IIf(CDec(Vecākforma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", Vecākforma.IGrid2.Cells(2, "SummaBIL").Text)
568:            Label103.Text = Vecākforma.IGrid2.Cells(3, "SummaBIL").Text
569:            Shape1.Visible = True
570:            Line87.Visible = True
571:            Shape3.Visible = True
572:            Line83.Visible = True
573:            Line84.Visible = True
574:            Line85.Visible = True
575:            Line86.Visible = True
                ' These fields, like the shapes and lines above, are only switched on in this
                ' branch; nothing in this handler hides them again, so their visibility otherwise
                ' comes from the report design.
                Field12.Visible = True
                Field13.Visible = True
576:            If Vecākforma.cb_PrintTemplate.SelectedIndex = 5 Then
577:                Label107.Visible = True
578:                Label107.Text = CDec(Vecākforma.IGrid2.Cells(1, "SummaBIL").Value).ToString("0.00")
579:            End If

580:        End If
581:        If Vecākforma.cb_izsniegsVieta.Text.Trim = "" Then
582:            Label11.Text = ""
                ' A blank place clears both Label11 and Label23; a filled place sets only Label23
                ' and leaves Label11 with its designed text.
                Label23.Text = ""
583:        Else
584:            Label23.Text = Vecākforma.cb_izsniegsVieta.Text.Trim
585:        End If
586:        If Vecākforma.cb_SanemsVieta.Text.Trim = "" Then
587:            Label29.Text = ""
                ' Same rule for the receiving place: Label29 and Label41 are both cleared only
                ' when cb_SanemsVieta is blank after Trim.
                Label41.Text = ""
588:        Else
589:            Label41.Text = Vecākforma.cb_SanemsVieta.Text.Trim
590:        End If
591:        Label3.Text = "Datums: " & Vecākforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesis(Vecākforma.DateTimePicker1.Value.Month)



            'Piegādātājs
610:        Label19.Text = DatuIegūšana.GetAtslega("Company")
611:        Label20.Text = DatuIegūšana.GetAtslega("NMR")
612:        Label21.Text = DatuIegūšana.GetAtslega("PVN")
613:        Label22.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

620:        If (Not Vecākforma.cbx_Klients.SelectedIndex = -1) Then
640:            cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(Vecākforma.cbx_Klients.SelectedValue)
641:            rst1 = cmd.ExecuteReader
650:            If rst1.Read Then
670:                Label37.Text = CStr(rst1.Item("Name")) & " " & CStr(rst1.Item("Vards"))
680:                Label40.Text = CStr(rst1.Item("Adressstreet")) & ", " & CStr(rst1.Item("Adresscity")) & ", " & CStr(rst1.Item("Pastaindekss"))
690:                If CInt(rst1.Item("Tips")) = KlientsTipi.JuridiskaPersona Then
                        ' The registration number is printed for legal entities regardless of
                        ' RaditPKrekinos; for any other Tips it prints only when that column is 1,
                        ' otherwise Label38 is blanked. The Personal query builds its ID with
                        ' CInt, so only an integer reaches the SQL text, and CStr on a DBNull
                        ' column raises an error that jumps to error_.
                        Label38.Text = CStr(rst1.Item("NmrNr"))
                    ElseIf CInt(rst1.Item("RaditPKrekinos")) = 1 Then
                        Label38.Text = CStr(rst1.Item("NmrNr"))
                    Else
                        Label38.Text = ""
                    End If
700:                Label39.Text = CStr(rst1.Item("PvnNr"))
710:                Label34.Text = CStr(rst1.Item("BankName"))
720:                Label35.Text = CStr(rst1.Item("Bankcode"))
730:                Label36.Text = CStr(rst1.Item("konts1"))
750:            End If
760:            rst1.Close()
780:        End If

790:        TextBox3.Text = Vecākforma.cb_ApmaksasKartiba.Text & If(Vecākforma.DateTimePicker2.Checked = True, "; līdz: " & Vecākforma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
800:        TextBox4.Text = Vecākforma.txt_Note.Text


810:        Label68.Text = "Pievienotās vērtības nodoklis " & CStr(IIf(Val(Vecākforma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", CStr(Vecākforma.IGrid2.Cells(2, "Postenis").Value))) & " %"
820:        Label69.Text = IIf(Val(Vecākforma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", Vecākforma.IGrid2.Cells(2, "SummaVAL").Text)
821:        If CDec(Vecākforma.IGrid2.Cells(0, "SummaVAL").Value) = 0 Then
822:            Label90.Text = ""
823:            Label96.Text = ""
824:        Else
825:            Label90.Text = Vecākforma.IGrid2.Cells(0, "SummaVAL").Text
826:        End If
830:        Label71.Text = Vecākforma.IGrid2.Cells(3, "SummaVAL").Text
840:        Label67.Text = Vecākforma.IGrid2.Cells(1, "SummaVAL").Text


850:        RichTextBox1.Html = "<font size=" & Chr(34) & "2" & Chr(34) & "> " & CStr(IIf(Int(CDbl(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "")) & Dažādi. _
                CipariToTekstsLv(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value) & " " & LatuNosaukums & " " & Format(Math.Abs(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") & " " & SantimuNosaukums & "</font>"

1010:       If Val(DatuIegūšana.GetAtslega("rekins-radit-kontejumu")) = 1 Then
1020:           If Not Vecākforma.hronoidentifikācija = -1 Then
1030:               If Val(DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        ' With a linked Hrono record, setting 0 prints the stored identifier
                        ' directly, e.g. 57 gives "Unik.kārtas.nr.57", and setting 1 looks up
                        ' GadaID instead; any other value leaves kontejumaTeksts empty, so the
                        ' posting lines below start with a blank line.
                        kontejumaTeksts = "Unik.kārtas.nr." & Vecākforma.hronoidentifikācija
                    End If
1040:               If Val(DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 1 Then
1050:                   cmd.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & Vecākforma.hronoidentifikācija
1060:                   kontejumaTeksts = "Gada.kārtas.nr." & CStr(cmd.ExecuteScalar)
1070:               End If
                Else
                    ' Without a linked record the number is left as an underscore blank; here any
                    ' setting other than 0 picks the yearly wording, whereas the linked branch
                    ' needs exactly 1.
                    If Val(DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        kontejumaTeksts = "Unik.kārtas.nr. ____"
                    Else
                        kontejumaTeksts = "Gada.kārtas.nr. ____"
                    End If
1080:           End If
1100:           For i = 0 To Vecākforma.IGrid1.Rows.Count - 1
1110:               kontejumaTeksts = kontejumaTeksts & vbNewLine & "D" & CStr(Vecākforma.IGrid1.Cells(i, "Debets").Value) & " K" & CStr(Vecākforma.IGrid1.Cells(i, "Kredits").Value) & " " & Vecākforma.IGrid1.Cells(i, "SummaBIL").Text
1200:           Next
1210:           If Not CDec(Vecākforma.IGrid2.Cells(0, "SummaVAL").Value) = 0 Then kontejumaTeksts = kontejumaTeksts & vbNewLine & "D" & CStr(Vecākforma.IGrid2.Cells(0, "Debets").Value) & " K" & CStr(Vecākforma.IGrid2.Cells(0, "Kredits").Value) & " " & Vecākforma.IGrid2.Cells(0, "SummaBIL").Text
1220:           If Not CInt(Vecākforma.IGrid2.Cells(2, "Postenis").Value) = -1 Then kontejumaTeksts = kontejumaTeksts & vbNewLine & "D" & CStr(Vecākforma.IGrid2.Cells(2, "Debets").Value) & " K" & CStr(Vecākforma.IGrid2.Cells(2, "Kredits").Value) & " " & Vecākforma.IGrid2.Cells(2, "SummaBIL").Text
1230:           TextBox2.Text = kontejumaTeksts

            Else
                ' Posting text appears only when "rekins-radit-kontejumu" evaluates to 1 through
                ' Val; any other value clears TextBox2.
                TextBox2.Text = ""
1260:       End If
1270:   End Using

1301:   Label4.Visible = False
1302:   Label13.Visible = False

1310:   If Vecākforma.DateTimePicker1.Value.Year = 2013 And _
        Vecākforma.DateTimePicker1.Value.Month >= 10 And _
        Vecākforma.DateTimePicker1.Value.Month <= 12 And _
        Vecākforma.cb_CurrencyCode.Text = "LVL" Then
1320:       Label4.Visible = True
1330:       Label13.Visible = True
1340:       Label4.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1350:       Label13.Text = (Dažādi.Apalot((CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value) / 0.702804D))).ToString("0.00")
1360:   End If

1410:   If Vecākforma.DateTimePicker1.Value.Year = 2014 And _
       Vecākforma.DateTimePicker1.Value.Month >= 1 And _
       Vecākforma.DateTimePicker1.Value.Month <= 6 And _
       Vecākforma.cb_CurrencyCode.Text = "EUR" Then
1420:       Label4.Visible = True
1430:       Label13.Visible = True
1440:       Label4.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1450:       Label13.Text = (Dažādi.Apalot((CDec(Vecākforma.IGrid2.Cells(3, "SummaVAL").Value) * 0.702804D))).ToString("0.00")
1460:   End If


9000:   Exit Sub
' Any runtime error in the handler lands here; Erl, Err.Number, Err.Source and Err.Description are
' passed to ErrorSystem.Kluda together with the report and handler names.
error_:
9030:   ErrorSystem.Kluda("arrekins2", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' Leaving after Err.Clear lets the report continue with whatever was initialised before
        ' the failure, instead of passing the error on to ActiveReports.
        Exit Sub

    End Sub


    ''' <summary>
    ''' ActiveReports calls this once per detail record until EOF is set, and the fields "1" to "9"
    ''' it writes must already be registered by DataInitialize. The check compares mw with the last
    ''' row index: with 3 rows, Count - 1 is 2, so once mw reaches 3, EOF is set and no field is
    ''' written. mw is advanced only after all nine assignments succeed.
    ''' </summary>
    Private Sub arrekins2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo error_
30:     eArgs.EOF = False
50:     If Vecākforma.IGrid1.Rows.Count - 1 < mw Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Fields("1").Value = Vecākforma.IGrid1.Cells(mw, "Kods").Value
120:    Fields("2").Value = Vecākforma.IGrid1.Cells(mw, "Nosaukums").Value
130:    Fields("3").Value = Vecākforma.IGrid1.Cells(mw, "Vieniba").Value
131:    Fields("4").Value = Vecākforma.IGrid1.Cells(mw, "Daudzums").Value
140:    Fields("5").Value = Vecākforma.IGrid1.Cells(mw, "Cena").Value
150:    Fields("6").Value = Vecākforma.IGrid1.Cells(mw, "Summa").Value
160:    Fields("7").Value = Vecākforma.IGrid1.Cells(mw, "Atlaide").Value
170:    Fields("8").Value = Vecākforma.IGrid1.Cells(mw, "SummaVAL").Value
180:    Fields("9").Value = Vecākforma.IGrid1.Cells(mw, "SummaBIL").Value

220:    mw += 1
9000:   Exit Sub
' Because mw is not advanced on failure, EOF is forced to True here; otherwise the next fetch
' would retry the same row.
error_:
9030:   ErrorSystem.Kluda("arrekins2", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        Exit Sub

    End Sub

End Class
