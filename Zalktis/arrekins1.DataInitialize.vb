' Fills the invoice report's text boxes and labels just before it runs, taking values mostly from
' the parent form VecākForma and from configuration keys read with GetAtslega. A single OleDb
' command on the shared connection DBcnn is reused in turn: first for the currency lookup in
' Nauda, then for the client and carrier rows in Personal, with one reader open at a time. Totals
' and tax come from fixed rows 0 to 3 of VecākForma.IGrid2, and row 3 is also written out in
' words. When the configured logo file exists, the header is made taller and its controls are
' moved down. Any runtime error jumps to the handler, which logs it with the numeric statement
' label and lets the report carry on.
Imports Zalktis.Zalktis_DB.DatuIegūšana

Partial Public Class arrekins1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Handles the ActiveReports DataInitialize event, which fires before any data is bound. The
    ''' numeric labels on the statements are what Erl reports to the error log, so keep them unique
    ''' when adding code. Everything this method reads from VecākForma must already be filled in
    ''' when the report is started.
    ''' </summary>
    Private Sub arrekins1_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo DataInitialize_Error
        '
30:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        '
40:     Dim i As Integer
41:     Dim piegādātājs As String = ""
42:     Dim i1, q_Summa, q_SummaBezAtlaides, q_Kopā As Decimal
49:     Dim Valuta As String = ""
        ' Starts as Nothing so the error handler can tell whether a Personal reader was ever
        ' opened before it tries to close it.
        Dim dr As OleDb.OleDbDataReader = Nothing
        ' Holds the minor-unit word for the amount-in-words text, and Valuta holds the major-unit
        ' word. Both stay empty if the currency is neither the balance currency nor found in
        ' Nauda. For a total of -12.34, Int gives -13, so "Mīnus " is prepended. The cents part is
        ' Abs(-12.34 - Fix(-12.34)) * 100 = 34, formatted as "34".
        Dim Sika As String = ""
        '
20:     Using cmd As New OleDb.OleDbCommand("", DBcnn)
            ' The top margin is stored in centimetres under a configuration key and is converted
            ' to inches, the unit PageSettings uses. For example, a key value of "2" becomes 2 *
            ' 0.3937 = 0.7874 inch. A missing or non-numeric value gives Val 0, which means no top
            ' margin.
            Dim Apmerums As Decimal
            '
50:         Apmerums = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:         Apmerums = Apmerums * 0.3937D
70:         Me.PageSettings.Margins.Top = Apmerums
            '
80:         TextBox3.Text = GetAtslega("ppr-apaksdala-teksts") & GetAtslega("ppr-apaksdala-teksts1") & GetAtslega("ppr-apaksdala-teksts2") & GetAtslega("ppr-apaksdala-teksts3")
            '
81:         If VecākForma.cb_Bankasrekviziti.SelectedIndex = 0 Then
82:             Label12.Text = GetAtslega("frmrekins_bankas_rekviziti")
83:         ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 1 Then
84:             Label12.Text = GetAtslega("frmrekins_bankas_rekviziti1")
85:         ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 2 Then
86:             Label12.Text = GetAtslega("frmrekins_bankas_rekviziti2")
87:         End If
            '
91:         If Val(GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then Label12.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label12.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
            '
120:        For i = 0 To VecākForma.IGrid1.Rows.Count - 1
                '
130:            i1 += CDec(VecākForma.IGrid1.Cells(i, "Daudzums").Value)
140:            q_Summa += CDec(VecākForma.IGrid1.Cells(i, "Summa").Value)
                '
190:            q_SummaBezAtlaides += Math.Abs(CDec(VecākForma.IGrid1.Cells(i, "Atlaide").Value))
                '
192:            q_Kopā += CDec(VecākForma.IGrid1.Cells(i, "SummaVAL").Value)
                '
193:        Next
            '
200:        Me.Fields.Add("1")
210:        Me.Fields.Add("2")
220:        Me.Fields.Add("3")
230:        Me.Fields.Add("4")
240:        Me.Fields.Add("5")
250:        Me.Fields.Add("6")
            '
300:        If Zalktis_Citi.Dažādi.ExistFile(GetAtslega("rekins-bilde")) Then
                '
310:
320:            Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("rekins-bilde"))
                '
                Me.ReportHeader.Height += 0.59055F
                ' Each control in the header moves down by the same 0.59055 inch (1.5 cm at the
                ' 0.3937 factor) that the header grew by. This keeps the logo from overlapping the
                ' text and keeps the controls in the same positions relative to one another. Any
                ' control added to the header must get the same shift, or it will stay behind in
                ' the logo area.
                Me.Label1.Top += 0.59055F
                Me.Label2.Top += 0.59055F
                Me.Label3.Top += 0.59055F
                Me.Label4.Top += 0.59055F
                Me.Label5.Top += 0.59055F
                '
                Me.Line3.Top += 0.59055F
                '
                Me.Label6.Top += 0.59055F
                Me.Label7.Top += 0.59055F
                Me.Label8.Top += 0.59055F
                Me.Label9.Top += 0.59055F
                Me.Label10.Top += 0.59055F
                Me.Label11.Top += 0.59055F
                Me.Label12.Top += 0.59055F
                '
                Me.Label20.Top += 0.59055F
                ' The Label20 to Label25 block is shifted by the same amount, so it stays aligned
                ' with the other header labels.
                Me.Label21.Top += 0.59055F
                Me.Label22.Top += 0.59055F
                Me.Label23.Top += 0.59055F
                Me.Label24.Top += 0.59055F
                Me.Label25.Top += 0.59055F
                '
                Me.Label26.Top += 0.59055F
                Me.Label27.Top += 0.59055F
                Me.Label28.Top += 0.59055F
                '
                Me.Label29.Top += 0.59055F
                '
                Me.Label30.Top += 0.59055F
                ' Every label in this run is moved by the same offset, so vertical gaps between
                ' neighbouring rows are kept.
                Me.Label31.Top += 0.59055F
                Me.Label32.Top += 0.59055F
                Me.Label33.Top += 0.59055F
                Me.Label34.Top += 0.59055F
                Me.Label35.Top += 0.59055F
                Me.Label36.Top += 0.59055F
                Me.Label38.Top += 0.59055F
                Me.Label39.Top += 0.59055F
                Me.Label40.Top += 0.59055F
                Me.Label41.Top += 0.59055F
                '
                Me.Label42.Top += 0.59055F
                Me.Label43.Top += 0.59055F
                Me.Label44.Top += 0.59055F
                Me.Label45.Top += 0.59055F
                Me.Label46.Top += 0.59055F
                Me.Label47.Top += 0.59055F
                Me.Label48.Top += 0.59055F
                Me.Label49.Top += 0.59055F
                Me.Label50.Top += 0.59055F
                Me.Label51.Top += 0.59055F
                '
                Me.Label52.Top += 0.59055F
                Me.Label53.Top += 0.59055F
                '
                Me.Label54.Top += 0.59055F
                ' The Label37 and Label19 lines are out of numeric order, but they get the same
                ' shift as the rest.
                Me.Label56.Top += 0.59055F
                Me.Label37.Top += 0.59055F
                Me.Label19.Top += 0.59055F
                Me.Label55.Top += 0.59055F
                Me.Label57.Top += 0.59055F
                Me.Label58.Top += 0.59055F
                Me.Label59.Top += 0.59055F
                Me.Label60.Top += 0.59055F
                Me.Label61.Top += 0.59055F
                '
                Me.Line10.Top += 0.59055F
                ' Ruling lines are shifted as well. Otherwise they would cut through the text that
                ' was moved beneath them.
                Me.Line11.Top += 0.59055F
                Me.Line12.Top += 0.59055F
                Me.Line13.Top += 0.59055F
                Me.Line14.Top += 0.59055F
                Me.Line15.Top += 0.59055F
                Me.Line16.Top += 0.59055F
                Me.Line17.Top += 0.59055F
                Me.Line24.Top += 0.59055F
                Me.Line9.Top += 0.59055F
                Me.Line8.Top += 0.59055F
                Me.Line7.Top += 0.59055F
                Me.Line6.Top += 0.59055F
                Me.Line4.Top += 0.59055F
                Me.Line5.Top += 0.59055F
                '
430:        End If
            '
500:        Dim drNauda As OleDb.OleDbDataReader
            '
501:        If VecākForma.cb_CurrencyCode.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
                '
402:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then
                    ' When the document currency equals the configured balance currency, the
                    ' currency words are fixed here rather than looked up in Nauda.
                    Valuta = "lati"
                Else
                    ' The italic tags take effect because Valuta is later put into
                    ' RichTextBox1.Html, not into plain text.
                    Valuta = "<I>euro</I>"
                End If
                '
403:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then
                    Sika = "santīmi"
                Else
                    ' The plural form is written with a bracketed ending, because the same word is
                    ' used whatever the cents value is.
                    Sika = "cents(-i)"
                End If
                '
504:        Else
                '
510:            cmd.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' OleDb matches parameters to the ? placeholders by position, so the "@Kods" name
                ' is not used for matching.
                cmd.Parameters.AddWithValue("@Kods", VecākForma.cb_CurrencyCode.Text)
511:            drNauda = cmd.ExecuteReader
                '
520:            If drNauda.Read = True Then
                    '
530:                Valuta = drNauda("Nosaukums")
                    '
540:                Sika = drNauda("Sika")
                    '
550:            End If
                '
560:            drNauda.Close()
                ' The cmd object is reused for the Personal queries below, which build their SQL
                ' by concatenation and have no placeholders. Clearing here keeps this query's
                ' parameter off those commands.
                cmd.Parameters.Clear()
                '
570:        End If
            '
3310:       Label1.Text = VecākForma.cb_DokName.Text
            '
3320:       Label3.Text = VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(VecākForma.DateTimePicker1.Value.Month)
3330:       Label5.Text = VecākForma.cb_Serial.Text & " " & VecākForma.tb_DocNr.Text
            '
            'Piegādātājs
3340:       Label19.Text = GetAtslega("Company")
3350:       Label20.Text = GetAtslega("NMR")
3360:       Label21.Text = GetAtslega("PVN")
3370:       Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
            '
3371:       If VecākForma.cb_izsniegsVieta.Text.Trim = "" Then
3372:           Label11.Text = ""
                ' An empty issuing place blanks both Label11 and Label23, so nothing is printed
                ' for that line.
                Label23.Text = ""
3373:       Else
3374:           Label23.Text = VecākForma.cb_izsniegsVieta.Text.Trim
3375:       End If
            '
3376:       If VecākForma.cb_SanemsVieta.Text.Trim = "" Then
3377:           Label29.Text = ""
                ' The same rule applies to the receiving place: an empty value blanks both Label29
                ' and Label41.
                Label41.Text = ""
3378:       Else
3379:           Label41.Text = VecākForma.cb_SanemsVieta.Text.Trim
3380:       End If
            '
            'Pircējs
3520:       If Not VecākForma.cbx_Klients.SelectedIndex = -1 Then
                '
3530:           cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(VecākForma.cbx_Klients.SelectedValue)
                '
3531:           dr = cmd.ExecuteReader
                '
3540:           If dr.Read = True Then
                    '
3550:               Label37.Text = CStr(dr("Name")) & " " & CStr(dr("Vards"))
                    '
3560:               If CInt(dr("Tips")) = KlientsTipi.JuridiskaPersona Then
                        ' For a client of type JuridiskaPersona, the NmrNr value is always
                        ' printed.
                        Label38.Text = dr("NmrNr")
                    Else
                        ' For any other client type, NmrNr is printed only when that client's
                        ' RaditPKrekinos flag is 1. Otherwise Label38 is left empty.
                        If CInt(dr("RaditPKrekinos")) = 1 Then
                            Label38.Text = dr("NmrNr")
                        Else
                            Label38.Text = ""
                        End If
                    End If
                    '
3570:               Label39.Text = dr("PvnNr")
3580:               Label40.Text = CStr(dr("Adressstreet")) & ", " & CStr(dr("Adresscity")) & ", " & CStr(dr("Pastaindekss"))
                    '
3600:               Label34.Text = dr("BankName")
3610:               Label35.Text = dr("Bankcode")
3620:               Label36.Text = dr("konts1")
                    '
3630:           End If
                '
3640:           dr.Close()
                '
3650:       End If
            '
3660:       If Not VecākForma.cbx_Carrier.SelectedIndex = -1 Then
                '
3670:           cmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(VecākForma.cbx_Carrier)
                '
3671:           dr = cmd.ExecuteReader
                '
3680:           If dr.Read = True Then
                    '
3691:               Label48.Text = CStr(dr("Name")) & " " & CStr(dr("Vards"))
3692:               Label49.Text = dr("NmrNr")
3693:               Label50.Text = dr("PvnNr")
                    '
3694:           End If
                '
3695:           dr.Close()
                '
3696:       End If
            '
3697:   End Using
        '
3698:   Label51.Text = VecākForma.Combo12.Text
        '
3700:   Label52.Text = VecākForma.Combo13.Text
        '
3710:   Label54.Text = VecākForma.ComboBox2.Text
        '
3720:   Label63.Text = VecākForma.Text3.Text
        '
3730:   Label65.Text = VecākForma.Text5.Text
        '
3731:   Label60.Text = "Summa, " & VecākForma.cb_CurrencyCode.Text
        '
3732:   Label70.Text = "Kopējā summa, " & VecākForma.cb_CurrencyCode.Text
        '
3741:   Label90.Text = Format(VecākForma.IGrid2.Cells(0, "SummaVAL").Value, "0.00")
3742:   Label89.Text = IIf(CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide")
        '
3743:   Label87.Text = i1.ToString("0.####")
        '
3750:   Label67.Text = Format(VecākForma.IGrid2.Cells(1, "SummaVAL").Value, "0.00")
        '
3751:   If Not Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = (-1) Then
            '
3752:
3760:       Label68.Text = "Pievienotās vērtības nodoklis, " & VecākForma.IGrid2.Cells(2, "Postenis").Text & " likme"
3770:       Label69.Text = IIf(CInt(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", Format(VecākForma.IGrid2.Cells(2, "SummaVAL").Value, "0.00"))
            '
3771:   Else
            '
3772:       Label68.Text = ""
3773:       Label69.Text = ""
            '
3774:   End If
        '
3780:   Label71.Text = Format(VecākForma.IGrid2.Cells(3, "SummaVAL").Value, "0.00")
        '
3790:   RichTextBox1.Html = "<font size=" & Chr(34) & "2" & Chr(34) & "> " & IIf(Int(CDbl(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "") & Zalktis_Citi.Dažādi.CipariToTekstsLv(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) & " " & Valuta & " " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") & " " & Sika & "</font>"
        '
3800:   Label84.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
3810:   TextBox1.Text = VecākForma.txt_Note.Text
3820:   TextBox2.Text = "Apmaksa " & VecākForma.cb_ApmaksasKartiba.Text & If(VecākForma.DateTimePicker2.Checked = True, "; līdz: " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
        '
3830:
3840:   If VecākForma.cb_PrintTemplate.SelectedIndex = 6 And VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201110" Then
3850:       Label96.Text = "APMAKSAI SUMMA: " & "(" & Format(VecākForma.IGrid2.Cells(1, "SummaVAL").Value, "0.00") & " Ls)" & " " & Zalktis_Citi.Dažādi.CipariToTekstsLv(VecākForma.IGrid2.Cells(1, "SummaVAL").Value) & " lati " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value))) * 100, "00") & " santīmi"
3860:   End If
        '
4300:
4301:   Label13.Visible = False
4302:   Label14.Visible = False
4310:   If VecākForma.DateTimePicker1.Value.Year = 2013 And VecākForma.DateTimePicker1.Value.Month >= 10 And VecākForma.DateTimePicker1.Value.Month <= 12 And VecākForma.cb_CurrencyCode.Text = "LVL" Then
            '
4320:       Label13.Visible = True
4330:       Label14.Visible = True
4340:       Label13.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label14.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) / 0.702804D).ToString("0.00")
            '
4360:   End If
        '
4410:   If VecākForma.DateTimePicker1.Value.Year = 2014 And VecākForma.DateTimePicker1.Value.Month >= 1 And VecākForma.DateTimePicker1.Value.Month <= 6 And VecākForma.cb_CurrencyCode.Text = "EUR" Then
            '
4420:       Label13.Visible = True
4430:       Label14.Visible = True
4440:       Label13.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label14.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) * 0.702804D).ToString("0.00")
            '
4460:   End If
        '
9000:   Exit Sub
' Logs the report name, method name, Erl label, error number, source and description, then closes
' the Personal reader if it is still open. Because the error is cleared and the Sub ends normally,
' the report is still shown with whatever fields were set before the failure.
DataInitialize_Error:
        '
9030:   Zalktis_Citi.ErrorSystem.Kluda("arrekins1", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
        '
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        '
9040:   Err.Clear()
        '
    End Sub

End Class
