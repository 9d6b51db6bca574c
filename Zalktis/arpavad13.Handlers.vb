' Builds a printed report from the parent form VecakForma and lays it out. DataInitialize reads
' settings through GetAtslega to set the top margin, the footer text, the header label and an
' optional picture, and registers the six fields that FetchData then fills once for each row of
' IGrid1. For two date windows it also shows a second currency total in Label12 and Label24: the
' IGrid2 gross sum is divided by 0.702804 for LVL and multiplied by it for EUR, so 70.2804 LVL
' becomes 100 before Apalot and the 0.00 format are applied. The li and lj counters carry state
' from one event call to the next. Each handler sends runtime errors to Kluda together with the
' numbered label that Erl reports.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports GrapeCity.ActiveReports

Partial Public Class arpavad13
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index of the next IGrid1 row for FetchData. It starts at 0 and only advances after that
    ''' row's fields are filled, so it also counts the rows already emitted.
    ''' </summary>
    Dim li%
    ''' <summary>
    ''' Page counter that PageEnd uses for the continuation labels. It keeps its value from one page
    ''' to the next.
    ''' </summary>
    Dim lj%

    ''' <summary>
    ''' Header section whose Height grows when the picture loads, so the controls shifted downward
    ''' still fit inside it.
    ''' </summary>
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    ''' <summary>
    ''' These four lines move down by the same offset as the labels when Image1 is filled, which
    ''' keeps the header drawing aligned with the text.
    ''' </summary>
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture

    '****************************************************************************
    Private Sub arpavad13_DataInitialize(sender As System.Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Error_

40:
50:     Dim BriviAugsa As Decimal = CInt(Val(GetAtslega("pz-briva-augsa-cm")))
60:     BriviAugsa = BriviAugsa * 0.3937D
70:     Me.PageSettings.Margins.Top = BriviAugsa

80:     TextBox2.Text = GetAtslega("ppr-apaksdala-teksts") & GetAtslega("ppr-apaksdala-teksts1") & GetAtslega("ppr-apaksdala-teksts2") & GetAtslega("ppr-apaksdala-teksts3")
120:    Label1.Text = VecakForma.Text3.Text

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")

300:    If ExistFile(GetAtslega("pavadzime-bilde")) Then
320:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(GetAtslega("pavadzime-bilde"))

            ' The offset is 15 mm expressed in inches (15 * 0.03937 ≈ 0.59). The header grows
            ' first, then every listed label, text box and line moves by that amount to leave room
            ' above them for the picture. The top margin set earlier uses the same cm-to-inch
            ' factor: CInt rounds the setting to whole centimetres, so a setting of 2 gives 0.7874
            ' inches.
            ReportHeader.Height = ReportHeader.Height + 15 * 0.03937F
            Label1.Top = Label1.Top + 15 * 0.03937F
            Label2.Top = Label2.Top + 15 * 0.03937F
            Label3.Top = Label3.Top + 15 * 0.03937F
            Label4.Top = Label4.Top + 15 * 0.03937F
            Label5.Top = Label5.Top + 15 * 0.03937F
            Label6.Top = Label6.Top + 15 * 0.03937F
            Label7.Top = Label7.Top + 15 * 0.03937F
            Label8.Top = Label8.Top + 15 * 0.03937F
            Label9.Top = Label9.Top + 15 * 0.03937F
            Label10.Top = Label10.Top + 15 * 0.03937F
            Label11.Top = Label11.Top + 15 * 0.03937F
            Label13.Top = Label13.Top + 15 * 0.03937F
            Label14.Top = Label14.Top + 15 * 0.03937F
            Label15.Top = Label15.Top + 15 * 0.03937F
            Label16.Top = Label16.Top + 15 * 0.03937F
            Label17.Top = Label17.Top + 15 * 0.03937F
            Label18.Top = Label18.Top + 15 * 0.03937F
            Label20.Top = Label20.Top + 15 * 0.03937F
            Label21.Top = Label21.Top + 15 * 0.03937F
            Label22.Top = Label22.Top + 15 * 0.03937F
            Label23.Top = Label23.Top + 15 * 0.03937F
            Label25.Top = Label25.Top + 15 * 0.03937F
            Label26.Top = Label26.Top + 15 * 0.03937F
            Label27.Top = Label27.Top + 15 * 0.03937F
            Label28.Top = Label28.Top + 15 * 0.03937F
            Label29.Top = Label29.Top + 15 * 0.03937F
            Label31.Top = Label31.Top + 15 * 0.03937F
            Label32.Top = Label32.Top + 15 * 0.03937F
            Label33.Top = Label33.Top + 15 * 0.03937F
            Label34.Top = Label34.Top + 15 * 0.03937F
            Label35.Top = Label35.Top + 15 * 0.03937F
            Label36.Top = Label36.Top + 15 * 0.03937F
            Label38.Top = Label38.Top + 15 * 0.03937F
            Label39.Top = Label39.Top + 15 * 0.03937F
            Label40.Top = Label40.Top + 15 * 0.03937F
            Label41.Top = Label41.Top + 15 * 0.03937F
            Label56.Top = Label56.Top + 15 * 0.03937F
            Label37.Top = Label37.Top + 15 * 0.03937F
            Label19.Top = Label19.Top + 15 * 0.03937F
            Label55.Top = Label55.Top + 15 * 0.03937F
            Label57.Top = Label57.Top + 15 * 0.03937F
            Label58.Top = Label58.Top + 15 * 0.03937F
            Label59.Top = Label59.Top + 15 * 0.03937F
            Label60.Top = Label60.Top + 15 * 0.03937F
            Label61.Top = Label61.Top + 15 * 0.03937F
            Label74.Top = Label74.Top + 15 * 0.03937F
            Label83.Top = Label83.Top + 15 * 0.03937F
            Label93.Top = Label93.Top + 15 * 0.03937F
            TextBox5.Top = TextBox5.Top + 15 * 0.03937F

            Line9.Top = Line9.Top + 15 * 0.03937F
            Line8.Top = Line8.Top + 15 * 0.03937F
            Line7.Top = Line7.Top + 15 * 0.03937F
            Line4.Top = Line4.Top + 15 * 0.03937F

430:
        End If

4300:
4301:   Label12.Visible = False
4302:   Label24.Visible = False

4310:   If VecakForma.DateTimePicker1.Value.Year = 2013 And VecakForma.DateTimePicker1.Value.Month >= 10 And VecakForma.DateTimePicker1.Value.Month <= 12 And VecakForma.ComboBox1.Text = "LVL" Then

4320:       Label12.Visible = True
4330:       Label24.Visible = True

4340:       Label12.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Label24.Text = Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")

4360:
        End If

4410:   If VecakForma.DateTimePicker1.Value.Year = 2014 And VecakForma.DateTimePicker1.Value.Month >= 1 And VecakForma.DateTimePicker1.Value.Month <= 6 And VecakForma.ComboBox1.Text = "EUR" Then

4420:       Label12.Visible = True
4430:       Label24.Visible = True

4440:       Label12.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Label24.Text = Apalot(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")

4460:
        End If

9000:   Exit Sub
' A failure in any step above is logged and cleared, and the report still runs with whatever
' layout and texts were set before the failing line.
Error_:
9030:   Kluda("arpavad13", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
    '****************************************************************************
    Private Sub arpavad13_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        'Atkarībā no formas, kura lietota, kas izsauca šo formu, aizpilda nepieciešamos datus par precēm.
10:     On Error GoTo Error_
20:
30:     eArgs.EOF = False

50:     If li > VecakForma.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        ' Form code 17 prints the barcode in field 1, and every other code prints the product ID.
        ' Codes 10, 14 and 17 copy price and sum as they are. Code 13 adds a second line with the
        ' other currency, chosen by ComboBox1: a price of 7.02804 LVL prints as 7.02804 and then
        ' 10.00€ on the next line. Any other code, or any other ComboBox1 text, leaves fields 5
        ' and 6 unassigned for that row.
        If IzdrukasVeidlapasKods = 17 Then
101:        Me.Fields.Item("1").Value = VecakForma.IGrid1.Cells(li, "Svitrkods").Value
        Else
100:        Me.Fields.Item("1").Value = VecakForma.IGrid1.Cells(li, "PreceID").Value
        End If
110:    Me.Fields.Item("2").Value = VecakForma.IGrid1.Cells(li, "Nosaukums").Text
120:    Me.Fields.Item("3").Value = VecakForma.IGrid1.Cells(li, "Mervieniba").Value
130:    Me.Fields.Item("4").Value = VecakForma.IGrid1.Cells(li, "Daudzums").Value

200:    If IzdrukasVeidlapasKods = 10 Or IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then
240:        Me.Fields.Item("5").Value = VecakForma.IGrid1.Cells(li, "Cena").Value
250:        Me.Fields.Item("6").Value = VecakForma.IGrid1.Cells(li, "Summaaratl").Value
260:
        ElseIf IzdrukasVeidlapasKods = 13 Then
261:        If VecakForma.ComboBox1.Text = "LVL" Then
270:            Me.Fields.Item("5").Value = String.Format("{0:0.00####}", CDec(VecakForma.IGrid1.Cells(li, "Cena").Value)) & vbNewLine & String.Format("{0:0.00####}", CDec(VecakForma.IGrid1.Cells(li, "Cena").Value) / 0.702804D) & "€"
280:            Me.Fields.Item("6").Value = CStr(VecakForma.IGrid1.Cells(li, "Summaaratl").Value) & vbNewLine & String.Format("{0:0.00}", CDec(VecakForma.IGrid1.Cells(li, "Summaaratl").Value) / 0.702804D) & "€"
281:
            ElseIf VecakForma.ComboBox1.Text = "EUR" Then
282:            Me.Fields.Item("5").Value = String.Format("{0:0.00####}", CDec(VecakForma.IGrid1.Cells(li, "Cena").Value)) & vbNewLine & String.Format("{0:0.00####}", CDec(VecakForma.IGrid1.Cells(li, "Cena").Value) * 0.702804D) & "Ls"
283:            Me.Fields.Item("6").Value = CStr(VecakForma.IGrid1.Cells(li, "Summaaratl").Value) & vbNewLine & String.Format("{0:0.00}", CDec(VecakForma.IGrid1.Cells(li, "Summaaratl").Value) * 0.702804D) & "Ls"
284:
            Else
285:
            End If
400:
        Else
410:
420:
        End If

480:    li = li + 1

9000:   Exit Sub
' EOF is forced here because li was not advanced for the failing row, so otherwise the same row
' would be fetched again. The report ends at that row.
Error_:
9030:   Kluda("arpavad13", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True

    End Sub
    '****************************************************************************
    Private Sub arpavad13_PageEnd(sender As Object, e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Error_
20:
30:     If lj = 0 Then
            ' lj starts at 0, so the first PageEnd sets it to 1 and then increments it to 2, and
            ' each later page adds one. That value goes into Label92, and Label91 repeats Label5's
            ' text after a fixed prefix.
            lj = 1
        End If
31:     lj = lj + 1

40:     If lj > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = lj
70:
        Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:
        End If
9000:   Exit Sub
' A failure is logged and cleared, and the page labels keep their previous texts.
Error_:
9030:   Kluda("arpavad13", "PageEnd", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
    '****************************************************************************
    Private Sub arpavad13_ReportStart(sender As System.Object, e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Error_

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
' arSetPortrets receives the report itself. A failure there is logged and cleared, so the report
' goes on with its existing page settings.
Error_:
9030:   Kluda("arpavad13", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
    '****************************************************************************
End Class
