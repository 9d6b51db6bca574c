' Fills a section report from the parent form VecākForma and the database when the report
' initialises its data. It sets the top margin and bank-details text from stored settings, totals
' the quantities in the IGrid1 rows, and adds the report's fields. If the configured picture file
' exists, it moves the header controls down to make room for it. It then looks up the currency
' words, the client and the carrier, and fills the summary amounts from the first four IGrid2
' rows, including the total spelled out in words. The three lookups share one OleDbCommand on
' DBcnn, so each reader must be closed before the next query runs.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB.DatuIegūšana

Partial Public Class arrekins11
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Reads every value from VecākForma, so that form must be open and filled in when the report
    ''' starts. Any failure jumps to L0, which logs the numeric line label that failed.
    ''' </summary>
    Private Sub arrekins11_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo L0
20:     Dim NmrCom As New OleDb.OleDbCommand("", DBcnn)
21:
30:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
40:
41:     Dim rss As OleDb.OleDbDataReader

        Dim s As String = ""

        Dim Summa As Decimal
        ' Sum of the IGrid1 "Daudzums" cells, shown in Label87 with up to four decimals. For
        ' example, 2.5 and 1.25 print as 3.75, and a whole 3 prints as 3 with no decimal point.
        Dim DaudzumsKopa As Decimal

        Dim Atlaide As Decimal
        Dim i As Integer
        Dim SummaVAL As Decimal

        ' Currency name used in the spelled-out total. It goes into RichTextBox1.Html, so it may
        ' carry HTML tags such as the italics around euro.
        Dim Valuta As String
        ' Name of the minor currency unit for the spelled-out total. For a total of -5.20, Int
        ' gives -6, so the text starts with "Mīnus ". The fraction is Abs(-5.20 - Fix(-5.20)) =
        ' 0.20, times 100 prints as "20". A total of 12.34 gives "34".
        Dim Sika As String

        ' Stored setting for the top margin, in centimetres. Val turns non-numeric text into 0,
        ' and CInt rounds to a whole number. A setting of "2" becomes 2 × 0.3937 = 0.7874, the
        ' inch value the report margin expects.
        Dim Aug As Decimal
42:
50:     Aug = CInt(Val(GetAtslega("pz-briva-augsa-cm")))

60:     Aug = Aug * 0.3937D

70:     Me.PageSettings.Margins.Top = Aug


80:     TextBox5.Text = GetAtslega("ppr-apaksdala-teksts") & GetAtslega("ppr-apaksdala-teksts1") & GetAtslega("ppr-apaksdala-teksts2") & GetAtslega("ppr-apaksdala-teksts3")
81:     If VecākForma.cb_Bankasrekviziti.SelectedIndex = 0 Then
82:         Label12.Text = GetAtslega("frmrekins_bankas_rekviziti")
83:
        ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 1 Then
84:         Label12.Text = GetAtslega("frmrekins_bankas_rekviziti1")
85:
        ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 2 Then
86:         Label12.Text = GetAtslega("frmrekins_bankas_rekviziti2")
87:
        End If

91:     If (Val(GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1) Then
            ' Only a setting equal to 1 makes the bank details bold. A missing or other value
            ' leaves the font as designed.
            Label12.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label12.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
        End If

120:    For i = 0 To VecākForma.IGrid1.Rows.Count - 1
130:        DaudzumsKopa = DaudzumsKopa + CDec(VecākForma.IGrid1.Cells(i, "Daudzums").Value)
140:        Summa = Summa + CDec(VecākForma.IGrid1.Cells(i, "Summa").Value)
190:        Atlaide = Atlaide + Math.Abs(CDec(VecākForma.IGrid1.Cells(i, "Atlaide").Value))
192:        SummaVAL = SummaVAL + CDec(VecākForma.IGrid1.Cells(i, "SummaVAL").Value)
193:
        Next

200:    Fields.Add("1")
210:    Fields.Add("2")
220:    Fields.Add("3")
230:    Fields.Add("4")
240:    Fields.Add("5")
250:    Fields.Add("6")
260:    Fields.Add("Atl")
270:    Fields.Add("Suma")

300:    If ExistFile(GetAtslega("rekins-bilde")) Then
310:
320:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("rekins-bilde"))

            ' When the picture exists, the header section grows by the same offset that every
            ' listed control moves down. This keeps their positions relative to each other and
            ' stops the lowest controls from being clipped.
            ReportHeader.Height += 0.59055F
            Label1.Top += 0.59055F
            Label2.Top += 0.59055F
            Label3.Top += 0.59055F
            Label4.Top += 0.59055F
            Label5.Top += 0.59055F
            Line3.Top += 0.59055F
            Label6.Top += 0.59055F
            Label7.Top += 0.59055F
            Label8.Top += 0.59055F
            Label9.Top += 0.59055F
            Label10.Top += 0.59055F
            Label11.Top += 0.59055F
            Label12.Top += 0.59055F
            Label20.Top += 0.59055F
            Label21.Top += 0.59055F
            Label22.Top += 0.59055F
            Label23.Top += 0.59055F
            Label24.Top += 0.59055F
            Label25.Top += 0.59055F
            Label26.Top += 0.59055F
            Label27.Top += 0.59055F
            Label28.Top += 0.59055F
            Label29.Top += 0.59055F
            Label30.Top += 0.59055F
            Label31.Top += 0.59055F
            Label32.Top += 0.59055F
            Label33.Top += 0.59055F
            Label34.Top += 0.59055F
            Label35.Top += 0.59055F
            Label36.Top += 0.59055F
            Label38.Top += 0.59055F
            Label39.Top += 0.59055F
            Label40.Top += 0.59055F
            Label41.Top += 0.59055F
            Label42.Top += 0.59055F
            Label43.Top += 0.59055F
            Label44.Top += 0.59055F
            Label45.Top += 0.59055F
            Label46.Top += 0.59055F
            Label47.Top += 0.59055F
            Label48.Top += 0.59055F
            Label49.Top += 0.59055F
            Label50.Top += 0.59055F
            Label51.Top += 0.59055F
            Label52.Top += 0.59055F
            Label53.Top += 0.59055F
            Label54.Top += 0.59055F
            Label56.Top += 0.59055F
            Label37.Top += 0.59055F
            Label19.Top += 0.59055F
            Label55.Top += 0.59055F

            ' These controls are shifted by the same offset as the ones above. Any control later
            ' added to the header must also be added here, or it will overlap the picture.
            Label57.Top += 0.59055F
            Label58.Top += 0.59055F
            Label59.Top += 0.59055F
            Label60.Top += 0.59055F
            Label61.Top += 0.59055F
            Label97.Top += 0.59055F
            Label98.Top += 0.59055F
            ' Drawn lines in the header move with the labels so the boxes still line up with their
            ' text.
            Line46.Top += 0.59055F
            Line10.Top += 0.59055F
            Line11.Top += 0.59055F
            Line12.Top += 0.59055F
            Line13.Top += 0.59055F
            Line14.Top += 0.59055F
            Line15.Top += 0.59055F
            Line16.Top += 0.59055F
            Line17.Top += 0.59055F
            Line24.Top += 0.59055F
            Line9.Top += 0.59055F
            Line8.Top += 0.59055F
            Line7.Top += 0.59055F
            Line6.Top += 0.59055F
            Line4.Top += 0.59055F
            Line5.Top += 0.59055F
            Line1.Top += 0.59055F
430:
        End If


490:    Valuta = ""
        ' Both words start empty. If the Nauda lookup finds no row, the spelled-out total prints
        ' without currency names instead of failing.
        Sika = ""
500:
501:    If VecākForma.cb_CurrencyCode.Text = GetAtslega("Bilancesvaluta") Then
406:        If VecākForma.cb_CurrencyCode.Text = "LVL" Then
                ' The base currency skips the database. The code text alone picks the words: "LVL"
                ' gives lati, and any other code gives euro.
                Valuta = "lati"
            Else
                Valuta = "<I>euro</I>"
            End If

407:        If VecākForma.cb_CurrencyCode.Text = "LVL" Then
                ' Same test as above, but it picks the minor unit name.
                Sika = "santīms(i)"
            Else
                Sika = "cents(i)"
            End If
504:
        Else
510:        NmrCom.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
            ' OleDb binds ? placeholders by position, so the parameter name is ignored and only
            ' the order counts.
            NmrCom.Parameters.AddWithValue("@Kods", VecākForma.cb_CurrencyCode.Text)
511:        rss = NmrCom.ExecuteReader
520:        If rss.Read Then
530:            Valuta = rss("Nosaukums")
540:            Sika = rss("Sika")
550:
            End If
560:        rss.Close()
            ' NmrCom is reused for the client and carrier queries. Those put the ID straight into
            ' the SQL text, so a leftover parameter must not stay attached.
            NmrCom.Parameters.Clear()
570:
        End If


3310:   Label1.Text = VecākForma.cb_DokName.Text
3320:   Label3.Text = VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecākForma.DateTimePicker1.Value.Month)

3330:   Label5.Text = VecākForma.cb_Serial.Text & " " & VecākForma.tb_DocNr.Text
3340:   Label19.Text = GetAtslega("Company")
3350:   Label20.Text = GetAtslega("NMR")
3360:   Label21.Text = GetAtslega("PVN")
3370:   Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")

3371:   If VecākForma.cb_izsniegsVieta.Text.Trim = "" Then
3372:       Label11.Text = ""
            ' A blank place of issue also blanks its caption Label11, so no empty heading prints.
            Label23.Text = ""
3373:
        Else
3374:       Label23.Text = VecākForma.cb_izsniegsVieta.Text.Trim
3375:
        End If

3376:   If VecākForma.cb_SanemsVieta.Text.Trim = "" Then
3377:       Label29.Text = ""
            ' Same rule for the receiving place: the caption Label29 is cleared along with the
            ' value.
            Label41.Text = ""
3378:
        Else
3379:       Label41.Text = VecākForma.cb_SanemsVieta.Text.Trim
3380:
        End If

3390:
3391:
3400:
3410:
3420:
3430:
3440:
3460:
3470:
3480:
3490:
3500:

3520:   If Not VecākForma.cbx_Klients.SelectedIndex = -1 Then
3530:       NmrCom.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(VecākForma.cbx_Klients.SelectedValue)
3531:       rss = NmrCom.ExecuteReader

3540:       If rss.Read Then
3550:           Label37.Text = CStr(rss("Name")) & " " & CStr(rss("Vards"))

3560:           If CInt(rss("Tips")) = 0 Then
                    ' For Tips 0 the registration number always prints. For other types it prints
                    ' only when RaditPKrekinos is 1, and otherwise Label38 is left blank.
                    Label38.Text = rss("NmrNr")
                Else : If CInt(rss("RaditPKrekinos")) = 1 Then
                        Label38.Text = rss("NmrNr")
                    Else
                        Label38.Text = ""
                    End If
                End If

3570:           Label39.Text = rss("PvnNr")
3580:           Label40.Text = CStr(rss("Adressstreet")) & ", " & CStr(rss("Adresscity")) & ", " & CStr(rss("Pastaindekss"))

3600:           Label34.Text = rss("BankName")
3610:           Label35.Text = rss("Bankcode")
3620:           Label36.Text = rss("konts1")
3630:
            End If
3640:       rss.Close()
3650:
        End If

3660:   If Not VecākForma.cbx_Carrier.SelectedIndex = -1 Then
3670:       NmrCom.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Zalktis.Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(VecākForma.cbx_Carrier)
3671:       rss = NmrCom.ExecuteReader

3680:       If rss.Read Then
3691:           Label48.Text = CStr(rss("Name")) & " " & CStr(rss("Vards"))
3692:           Label49.Text = rss("NmrNr")
3693:           Label50.Text = rss("PvnNr")
3694:
            End If
3695:       rss.Close()
3696:
        End If

3697:   NmrCom.Dispose()
3698:   Label51.Text = VecākForma.Combo12.Text
3700:   Label52.Text = VecākForma.Combo13.Text

3710:   Label54.Text = VecākForma.ComboBox2.Text
3720:   Label63.Text = VecākForma.Text3.Text

3730:   Label65.Text = VecākForma.Text5.Text

3731:   Label60.Text = "Summa, " & VecākForma.cb_CurrencyCode.Text
3732:   Label70.Text = "Kopējā summa, " & VecākForma.cb_CurrencyCode.Text

3741:   Label90.Text = Format(VecākForma.IGrid2.Cells(0, "SummaVAL").Value, "0.00")
3742:   Label89.Text = IIf(CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide")

3743:   Label87.Text = DaudzumsKopa.ToString("0.####")

3750:   Label67.Text = Format(VecākForma.IGrid2.Cells(1, "SummaVAL").Value, "0.00")
3760:   Label68.Text = "Pievienotās vērtības nodoklis, " & VecākForma.IGrid2.Cells(2, "Postenis").Text & " likme"
3770:   Label69.Text = IIf(CInt(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", Format(VecākForma.IGrid2.Cells(2, "SummaVAL").Value, "0.00"))
3780:   Label71.Text = Format(VecākForma.IGrid2.Cells(3, "SummaVAL").Value, "0.00")

3790:   RichTextBox1.Html = "<font size=""2""> " & CStr(IIf(Int(CDbl(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "")) & CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) & " " & Valuta & " " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") & " " & Sika & "</font>"
3800:   Label84.Text = GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)

3810:   TextBox3.Text = VecākForma.txt_Note.Text

3820:   TextBox4.Text = "Apmaksa " & VecākForma.cb_ApmaksasKartiba.Text & If(VecākForma.DateTimePicker2.Checked, "; līdz: " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
3830:

3840:   If VecākForma.cb_PrintTemplate.SelectedIndex = 6 And VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201110" Then
3850:       Label96.Text = "APMAKSAI SUMMA: (" & Format(VecākForma.IGrid2.Cells(1, "SummaVAL").Value, "0.00") & " Ls) " & CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value)) & _
                            " lati " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value))) * 100, "00") & " santīmi"
3860:
        End If

4300:
4301:   Label13.Visible = False
4302:   Label14.Visible = False

4310:   If VecākForma.DateTimePicker1.Value.Year = 2013 And (VecākForma.DateTimePicker1.Value.Month >= 10 And VecākForma.DateTimePicker1.Value.Month <= 12) And VecākForma.cb_CurrencyCode.Text = "LVL" Then
4320:       Label13.Visible = True
4330:       Label14.Visible = True

4340:       Label13.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label14.Text = Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:
        End If

4410:   If VecākForma.DateTimePicker1.Value.Year = 2014 And (VecākForma.DateTimePicker1.Value.Month >= 1 And VecākForma.DateTimePicker1.Value.Month <= 6) And VecākForma.cb_CurrencyCode.Text = "EUR" Then
4420:       Label13.Visible = True
4430:       Label14.Visible = True

4440:       Label13.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label14.Text = Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:
        End If


9000:   Exit Sub
' Error target for the whole method. Erl reports the numeric label of the failing statement, which
' is why the statements carry numbers. The report still renders with whatever was filled in before
' the failure.
L0:
9030:   Call ErrorSystem.Kluda("arrekins11", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' rss is Nothing if the failure came before any query. It is still open if the failure
        ' came between ExecuteReader and Close. Closing it here keeps the shared connection from
        ' being left with an open reader.
        If rss IsNot Nothing AndAlso Not rss.IsClosed Then rss.Close()
        ' The normal-path Dispose is skipped when a failure happens before it, so the command is
        ' released here instead.
        NmrCom.Dispose()
    End Sub


End Class
