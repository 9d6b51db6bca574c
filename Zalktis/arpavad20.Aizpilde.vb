' Fills a printed waybill section report ("Pavadzīme") from the parent form in VecakForma, from
' stored settings read through GetAtslega, and from the Personal and Nauda tables. uzstadijumi
' fills the header, party, bank and totals labels and must be called before the report runs.
' DataInitialize sets the top margin, the logo and six unbound fields, and shows a currency
' conversion line for certain dates. FetchData then streams the rows of IGrid1 into those fields
' using the shared index hy, and PageEnd keeps a page counter in hz. Every handler sends errors to
' ErrorSystem.Kluda, passing Erl, the numeric label of the failing statement.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Public Class arpavad20
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Keeps the source name given to uzstadijumi. Only the value "frmpz15" fills anything; any
    ''' other value leaves the labels at their designer text.
    ''' </summary>
    Private DataAvots As String


    ''' <summary>
    ''' Parent form that every handler reads from: its dates, combo boxes, the row grid IGrid1 and
    ''' the totals grid IGrid2.
    ''' </summary>
    Private VecakForma As frmpz15
    ''' <summary>
    ''' Index of the next IGrid1 row for FetchData. It starts at 0 and is only ever incremented, so
    ''' rows come out in grid order.
    ''' </summary>
    Private hy As Integer

    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Holds the document number text built from Combo10 and Text2. PageEnd reuses this text in the
    ''' continuation-page caption.
    ''' </summary>
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelBanka As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label


    ''' <summary>
    ''' Runs its queries on one command over the shared connection DBcnn, inside a Using block, so
    ''' the command is disposed on both the normal path and the error path. It copies form values
    ''' and settings into labels, looks up the customer and the carrier, and picks the currency
    ''' words. It then writes the totals from IGrid2 and the amount in words.
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:     On Error GoTo Kluda

20:     Dim par As String = ""
30:     Dim par2 As String = ""
        ' par and par3 are the singular and plural main currency words, and par2 and par4 the
        ' singular and plural minor words used for the amount in words. The singular applies when the whole part ends
        ' in 1 but not in 11. For example, 21.05 LVL becomes "<words> lats 05 santīmi", while 12.50 LVL uses
        ' "lati".
        Dim par3 As String = ""
40:     Dim par4 As String = ""
        Dim par5 As String = ""

50:     Dim valutasVards As String


        '***SQL****
        Using objComm As New OleDb.OleDbCommand("", DBcnn)
60:         '***SQL****

120:        DataAvots = Avots

            ' Everything below depends on this source. It also sets svitrkods to False, so
            ' FetchData prints only PreceID without a barcode line.
            If DataAvots = "frmpz15" Then




140:            svitrkods = False

3310:
3320:           Label3.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecakForma.DateTimePicker1.Value.Month)
3330:           Label5.Text = VecakForma.Combo10.Text & " " & VecakForma.Text2.Text

3340:           Label19.Text = GetAtslega("Company")
3350:           Label20.Text = GetAtslega("NMR")
3360:           Label21.Text = GetAtslega("PVN")
3370:           Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
3380:           Label23.Text = VecakForma.Combo8.Text

3480:           LabelBanka.Text = GetAtslega("ppr-banka-v3")

                ' One reader variable serves three queries. Each reader is closed before the next
                ' ExecuteReader, because a connection can have only one open data reader at a
                ' time.
                Dim objRead As OleDb.OleDbDataReader


3520:           If Not VecakForma.cbx_Customer.SelectedIndex = -1 Then
3530:               objComm.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecakForma.cbx_Customer.SelectedValue)

3531:               objRead = objComm.ExecuteReader
3540:               If objRead.Read Then
3550:                   TextBox5.Text = objRead("Name") & " " & objRead("Vards")

3560:                   If CInt(objRead("Tips")) = KlientsTipi.JuridiskaPersona Then
                            ' A legal person always shows NmrNr.
                            Label38.Text = objRead("NmrNr")
                        Else
                            ' For any other client type, NmrNr appears only when RaditPKrekinos is
                            ' 1. Any other value leaves Label38 blank.
                            If CInt(objRead("RaditPKrekinos")) = 1 Then
                                Label38.Text = objRead("NmrNr")
                            Else
                                Label38.Text = ""
                            End If
                        End If

3570:                   Label39.Text = objRead("PvnNr")
3580:                   Label40.Text = objRead("Adressstreet") & ", " & objRead("Adresscity") & ", " & objRead("Pastaindekss")
3590:                   Label41.Text = VecakForma.Combo9.Text

3600:                   Label34.Text = objRead("BankName")
3610:                   Label35.Text = objRead("Bankcode")
3620:                   Label36.Text = objRead("konts1")
3630:               End If
3640:               objRead.Close()
3650:           End If

3660:           If Not VecakForma.cbx_carrier.SelectedIndex = -1 Then
3670:               objComm.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecakForma.cbx_carrier.SelectedValue)

3671:               objRead = objComm.ExecuteReader
3680:               If objRead.Read Then
3691:                   Label48.Text = objRead("Name") & " " & objRead("Vards")
3692:                   Label49.Text = objRead("NmrNr")
3693:                   Label50.Text = objRead("PvnNr")
3694:               End If
3695:               objRead.Close()
3696:           End If

3700:           If VecakForma.ComboBox1.Text = "LVL" Then

3701:               par = "lats"
3702:               par2 = "santīms"

3705:               par3 = "lati"
3706:               par4 = "santīmi"

3707:           ElseIf VecakForma.ComboBox1.Text = "EUR" Then

3708:               par = "EUR"
3709:               par2 = "cents"

3710:               par3 = "EUR"
3711:               par4 = "centi"


3712:           Else
3713:               objComm.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                    ' OleDb matches "?" placeholders by position, so the name given here is
                    ' ignored. If no Nauda row has this code, all four currency words stay empty.
                    objComm.Parameters.AddWithValue("?", VecakForma.ComboBox1.Text)

3714:               objRead = objComm.ExecuteReader
3715:               If objRead.Read Then
3716:                   par = CStr(objRead("Nosaukums")).ToLower
3717:                   par2 = CStr(objRead("Sika")).ToLower

3718:                   par3 = CStr(objRead("NosaukumsDaudz")).ToLower
3719:                   par4 = CStr(objRead("SikaDaudz")).ToLower

3720:               End If
3721:               objRead.Close()

3722:           End If


3723:           Label51.Text = VecakForma.Combo6.Text
3724:           Label52.Text = VecakForma.Combo7.Text

3725:
3726:           Label54.Text = VecakForma.Combo11.Text

3727:
3728:           Label60.Text = "Summa, " & VecakForma.ComboBox1.Text
3729:
3730:           Label63.Text = VecakForma.Text4.Text
3731:           Label65.Text = VecakForma.Text5.Text

3741:           Label90.Text = CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ")

3742:           Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide")

3750:           Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00")

3760:           Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"

3770:           Label69.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1, "-", CDec(VecakForma.IGrid2.Cells(2, 1).Value).ToString("0.00"))
3780:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")

3781:           If Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
3782:               valutasVards = par
3783:           Else
3784:               valutasVards = par3
3785:           End If
                ' Takes the fractional part of the gross total times 100, written as two digits.
                ' For 21.05, 21.05 − 21 = 0.05, times 100 is 5, which gives "05". The minor unit
                ' word follows the same singular rule as the main one: "01" and "21" take par2,
                ' while "11" and "05" take par4.
                Dim CentuTeksts As String = ((CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100).ToString("00")
3790:           Label73.Text = CipariToTekstsLv(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & valutasVards & " " & CentuTeksts & " " & If(CentuTeksts.EndsWith("1") AndAlso Not CentuTeksts.EndsWith("11"), par2, par4)

3799:           Label85.Text = (GetAtslega("ppr-datums")).Replace("{Datums}", VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesii(VecakForma.DateTimePicker1.Value.Month))
3800:           Label84.Text = GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)


3810:           TextBox2.Text = VecakForma.Text1.Text
3820:           TextBox4.Text = VecakForma.Combo5.Text & IIf(VecakForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecakForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecakForma.DateTimePicker2.Value.Month) & ".")
3830:       End If
8000:   End Using
9000:   Exit Sub
' Any failure jumps here. The remaining labels keep whatever text they had, and the error is
' cleared, so the report still runs.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "Public sub uzstadijumi", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Converts the top margin setting from centimetres to inches: the value is parsed with Val,
    ''' rounded to a whole number by CInt, then multiplied by 0.3937. For example, 3 becomes 1.1811.
    ''' It then registers fields "1" to "6", which FetchData fills. The logo is loaded only when the
    ''' configured file exists. Label87 and Label94 are hidden first, so they appear only in the two
    ''' conversion cases. For LVL documents dated October to December 2013, the gross total is
    ''' divided by 0.702804. For EUR documents dated January to June 2014, it is multiplied instead;
    ''' 100 EUR × 0.702804 = 70.2804, shown as "70.28".
    ''' </summary>
    Private Sub arpavad20_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kluda

40:     Dim augsa As Decimal

50:     augsa = CInt(Val(GetAtslega("pz-briva-augsa-cm")))

60:     augsa = augsa * 0.3937D

70:     Me.PageSettings.Margins.Top = augsa

80:     TextBox3.Text = GetAtslega("ppr-apaksdala-teksts") & GetAtslega("ppr-apaksdala-teksts1") & GetAtslega("ppr-apaksdala-teksts2") & GetAtslega("ppr-apaksdala-teksts3")

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")

300:    If ExistFile(GetAtslega("ppr-bilde-v3")) Then
320:        PictureLogo.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("ppr-bilde-v3"))
430:    End If

440:    LabelTituls.Text = GetAtslega("ppr-labeltituls-3")

4300:
4301:   Label87.Visible = False
4302:   Label94.Visible = False

4310:   If VecakForma.DateTimePicker1.Value.Year = 2013 And VecakForma.DateTimePicker1.Value.Month >= 10 And VecakForma.DateTimePicker1.Value.Month <= 12 And VecakForma.ComboBox1.Text = "LVL" Then
4320:       Label87.Visible = True
4330:       Label94.Visible = True

4340:       Label87.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label94.Text = Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:   End If

4410:   If VecakForma.DateTimePicker1.Value.Year = 2014 And VecakForma.DateTimePicker1.Value.Month >= 1 And VecakForma.DateTimePicker1.Value.Month <= 6 And VecakForma.ComboBox1.Text = "EUR" Then
4420:       Label87.Visible = True
4430:       Label94.Visible = True

4440:       Label87.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label94.Text = Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:   End If
9000:   Exit Sub

' Reports under the DataInitialize name and clears the error, so the report still runs.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Each call puts one IGrid1 row into the six fields and then advances hy. With 3 rows, the
    ''' calls at hy 0, 1 and 2 deliver data, and the fourth call sees 3 &gt; 2 and sets EOF; an
    ''' empty grid ends at the first call. When svitrkods or Derīgums is True, the barcode or the
    ''' expiry date is added on a second line after vbCrLf.
    ''' </summary>
    Private Sub arpavad20_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda

20:
30:     eArgs.EOF = False

50:     If hy > VecakForma.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    If svitrkods = False Then
101:        Fields("1").Value = VecakForma.IGrid1.Cells(hy, "PreceID").Value
102:    Else
103:        Fields("1").Value = VecakForma.IGrid1.Cells(hy, "PreceID").Value & vbCrLf & VecakForma.IGrid1.Cells(hy, "Svitrkods").Value
104:    End If
105:    If Derīgums = False Then
110:        Fields("2").Value = VecakForma.IGrid1.Cells(hy, "Nosaukums").Text
111:    Else
112:        Fields("2").Value = VecakForma.IGrid1.Cells(hy, "Nosaukums").Text & vbCrLf & "(Derīguma termiņš:" & VecakForma.IGrid1.Cells(hy, "Derigums").Value & ")"
113:    End If

120:    Fields("3").Value = VecakForma.IGrid1.Cells(hy, "Mervieniba").Value

130:    Fields("4").Value = VecakForma.IGrid1.Cells(hy, "Daudzums").Value

140:    Fields("5").Value = VecakForma.IGrid1.Cells(hy, "Cena").Value

150:    Fields("6").Value = VecakForma.IGrid1.Cells(hy, "Summaaratl").Value

280:    hy += 1
9000:   Exit Sub
' hy is incremented only after all six fields are set, so a failed row would be read again on the
' next call. Setting EOF here ends the detail data instead.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Page counter used by PageEnd. It starts at 0.
    ''' </summary>
    Private hz As Integer

    ''' <summary>
    ''' Traced through: the first page end moves hz from 0 to 1 and then to 2, and each later page
    ''' end adds 1. At the end of page n, hz is n + 1. Because hz is then greater than 1, Label91
    ''' receives the document caption and Label92 receives that number.
    ''' </summary>
    Private Sub arpavad20_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Kluda

20:
30:     If hz = 0 Then
            ' This runs only on the first call, while hz is still 0.
            hz = 1
        End If

31:     hz = hz + 1

40:     If hz > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = hz
70:     Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:    End If

9000:   Exit Sub
' Logs the failure under the PageEnd name and clears it.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the whole report to arSetPortrets once, when the report starts.
    ''' </summary>
    Private Sub arpavad20_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kluda

100:    arSetPortrets(Me)
9000:   Exit Sub

' Logs the failure under the ReportStart name and clears it.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
