' Fills a section report from VecalForma, with one detail record for each row of IGrid1.
' DataInitialize sets the top margin, the footer text and the header labels from stored keys and
' from the form, and registers the named fields. When a logo file exists, it also loads the logo
' and moves the header controls down to make room. FetchData then walks IGrid1 with the shared
' counter ic, copying each row into those fields until it passes the last row. PageEnd keeps a
' page counter in id for the page caption, and each handler sends its errors to ErrorSystem.Kluda
' instead of letting them escape.
Partial Public Class arpavad17
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index of the next IGrid1 row that FetchData reads; it starts at 0, and FetchData only ever
    ''' raises it by one after a row has been copied.
    ''' </summary>
    Private ic As Integer
    ''' <summary>
    ''' Page counter for PageEnd: 0 until the first page ends, then set to 2 on that page, then
    ''' raised by one on each later page.
    ''' </summary>
    Private id As Integer

    ''' <summary>
    ''' The report header section and the controls it holds. When a logo loads, DataInitialize moves
    ''' each of these down by the same offset, so any control added to the header must also be added
    ''' to that list or it will overlap the logo.
    ''' </summary>
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Receives the image file named by the pavadzime-bilde key; it stays empty when ExistFile
    ''' reports that the file is not there.
    ''' </summary>
    Private WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Prepares the report before any record is fetched. The top-margin key is read as whole
    ''' centimetres: Val then CInt rounds it, so "2.5" becomes 2 by banker's rounding, and 2 *
    ''' 0.3937 gives 0.7874 inches. The eight field names added here are the ones FetchData writes
    ''' to, so both lists must change together. The two currency labels start hidden. They show only
    ''' for LVL totals dated October to December 2013, or EUR totals dated January to June 2014, at
    ''' 0.702804 LVL per euro; 100 LVL divides to about 142.287 EUR before Apalot and two-decimal
    ''' formatting.
    ''' </summary>
    Private Sub arpavad17_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo kluda
40:
50:     Dim mm As Decimal = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-briva-augsa-cm")))
60:     mm = mm * 0.3937D
70:     Me.PageSettings.Margins.Top = mm
80:     TextBox2.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts1") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts2") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-apaksdala-teksts3")

120:    Label1.Text = VecalForma.Text3.Text

200:    Me.Fields.Add("1")
210:    Me.Fields.Add("2")
220:    Me.Fields.Add("3")
230:    Me.Fields.Add("4")
240:    Me.Fields.Add("5")
250:    Me.Fields.Add("6")
260:    Me.Fields.Add("Partija")
270:    Me.Fields.Add("AkcizeMarka")


        'Logo
300:    If Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde")) Then
320:        Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde"))
            ' The header grows by exactly the amount each control moves, 0.59055, so the space
            ' below the lowest control stays the same, while Image1, which is not moved, keeps its
            ' designed place.
            Me.ReportHeader.Height = Me.ReportHeader.Height + 0.59055F
            Me.Label1.Top = Me.Label1.Top + 0.59055F
            Me.Label2.Top = Me.Label2.Top + 0.59055F
            Me.Label3.Top = Me.Label3.Top + 0.59055F
            Me.Label4.Top = Me.Label4.Top + 0.59055F
            Me.Label5.Top = Me.Label5.Top + 0.59055F
            Me.Label6.Top = Me.Label6.Top + 0.59055F
            Me.Label7.Top = Me.Label7.Top + 0.59055F
            Me.Label8.Top = Me.Label8.Top + 0.59055F
            Me.Label9.Top = Me.Label9.Top + 0.59055F
            Me.Label10.Top = Me.Label10.Top + 0.59055F
            Me.Label11.Top = Me.Label11.Top + 0.59055F

            Me.Label13.Top = Me.Label13.Top + 0.59055F
            Me.Label14.Top = Me.Label14.Top + 0.59055F
            Me.Label15.Top = Me.Label15.Top + 0.59055F
            Me.Label16.Top = Me.Label16.Top + 0.59055F
            Me.Label17.Top = Me.Label17.Top + 0.59055F
            Me.Label18.Top = Me.Label18.Top + 0.59055F
            Me.Label20.Top = Me.Label20.Top + 0.59055F
            Me.Label21.Top = Me.Label21.Top + 0.59055F
            Me.Label22.Top = Me.Label22.Top + 0.59055F
            Me.Label23.Top = Me.Label23.Top + 0.59055F
            Me.Label25.Top = Me.Label25.Top + 0.59055F
            Me.Label26.Top = Me.Label26.Top + 0.59055F
            Me.Label27.Top = Me.Label27.Top + 0.59055F
            Me.Label28.Top = Me.Label28.Top + 0.59055F
            Me.Label29.Top = Me.Label29.Top + 0.59055F
            Me.Label30.Top = Me.Label30.Top + 0.59055F
            Me.Label31.Top = Me.Label31.Top + 0.59055F
            Me.Label32.Top = Me.Label32.Top + 0.59055F
            Me.Label33.Top = Me.Label33.Top + 0.59055F
            Me.Label34.Top = Me.Label34.Top + 0.59055F
            Me.Label35.Top = Me.Label35.Top + 0.59055F
            Me.Label36.Top = Me.Label36.Top + 0.59055F
            Me.Label38.Top = Me.Label38.Top + 0.59055F
            Me.Label39.Top = Me.Label39.Top + 0.59055F
            Me.Label40.Top = Me.Label40.Top + 0.59055F
            Me.Label41.Top = Me.Label41.Top + 0.59055F
            Me.Label42.Top = Me.Label42.Top + 0.59055F
            Me.Label56.Top = Me.Label56.Top + 0.59055F
            Me.Label37.Top = Me.Label37.Top + 0.59055F
            Me.Label19.Top = Me.Label19.Top + 0.59055F
            Me.Label55.Top = Me.Label55.Top + 0.59055F
            Me.Label57.Top = Me.Label57.Top + 0.59055F
            Me.Label58.Top = Me.Label58.Top + 0.59055F
            Me.Label59.Top = Me.Label59.Top + 0.59055F
            Me.Label60.Top = Me.Label60.Top + 0.59055F
            Me.Label61.Top = Me.Label61.Top + 0.59055F
            Me.Label74.Top = Me.Label74.Top + 0.59055F
            Me.Label83.Top = Me.Label83.Top + 0.59055F
            Me.Label93.Top = Me.Label93.Top + 0.59055F
            Me.TextBox5.Top = Me.TextBox5.Top + 0.59055F

            ' The ruled lines get the same offset as the labels, so their positions relative to
            ' the text stay as designed.
            Me.Line9.Top = Me.Line9.Top + 0.59055F
            Me.Line8.Top = Me.Line8.Top + 0.59055F
            Me.Line7.Top = Me.Line7.Top + 0.59055F
            Me.Line4.Top = Me.Line4.Top + 0.59055F
430:    End If

4300:
4301:   Me.Label12.Visible = False
4302:   Me.Label24.Visible = False

4310:   If VecalForma.DateTimePicker1.Value.Year = 2013 And VecalForma.DateTimePicker1.Value.Month >= 10 And VecalForma.DateTimePicker1.Value.Month <= 12 And VecalForma.ComboBox1.Text = "LVL" Then
4320:       Me.Label12.Visible = True
4330:       Me.Label24.Visible = True
4340:       Me.Label12.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
4350:       Me.Label24.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecalForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D).ToString("0.00")
4360:   End If
4410:   If VecalForma.DateTimePicker1.Value.Year = 2014 And VecalForma.DateTimePicker1.Value.Month >= 1 And VecalForma.DateTimePicker1.Value.Month <= 6 And VecalForma.ComboBox1.Text = "EUR" Then
4420:       Me.Label12.Visible = True
4430:       Me.Label24.Visible = True
4440:       Me.Label12.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
4450:       Me.Label24.Text = Zalktis_Citi.Dažādi.Apalot(CDec(VecalForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D).ToString("0.00")
4460:   End If


9000:   Exit Sub
' Error handler for DataInitialize. Erl gives the numeric line label where the failure happened,
' and after logging, the error is cleared and the method ends. Every step after the failing line
' is therefore skipped; for example, a failure inside the logo block leaves the header unshifted
' and the currency labels untouched.
kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpavad17", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Supplies one record for each call by copying row ic of IGrid1 into the named fields, then
    ''' advancing ic so the next call reads the next row. With an empty grid, Count - 1 is -1, so
    ''' the first call already sets EOF and the detail section prints nothing. The price is
    ''' formatted with two to six decimals: 1.5 becomes "1.50", and 1.2345678 becomes "1.234568".
    ''' The line total is passed through CStr as stored in the grid.
    ''' </summary>
    Private Sub arpavad17_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo kluda
20:
30:     eArgs.EOF = False
50:     If ic > VecalForma.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

101:    Me.Fields.Item("1").Value = VecalForma.IGrid1.Cells(ic, "PreceID").Value
110:    Me.Fields.Item("2").Value = VecalForma.IGrid1.Cells(ic, "Nosaukums").Text
120:    Me.Fields.Item("3").Value = VecalForma.IGrid1.Cells(ic, "Mervieniba").Value
130:    Me.Fields.Item("4").Value = VecalForma.IGrid1.Cells(ic, "Daudzums").Value
140:    Me.Fields.Item("Partija").Value = VecalForma.IGrid1.Cells(ic, "Partija").Value
150:    Me.Fields.Item("AkcizeMarka").Value = VecalForma.IGrid1.Cells(ic, "AkcizeMarka").Value

282:    Me.Fields.Item("5").Value = String.Format("{0:0.00####}", CDec(VecalForma.IGrid1.Cells(ic, "Cena").Value))

283:    Me.Fields.Item("6").Value = CStr(VecalForma.IGrid1.Cells(ic, "Summaaratl").Value)

480:    ic = ic + 1
9000:   Exit Sub
' Any error while copying a row is logged and then ends the data stream through EOF. Because ic
' was not advanced, this stops the report with the rows fetched so far rather than retrying the
' same row.
kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpavad17", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Refreshes the page caption at each page end. On the first page end, id goes from 0 to 1 and
    ''' then to 2, so Label92 shows 2; each later page adds one more. Label91 repeats the current
    ''' text of Label5 after the word Pavadzīme.
    ''' </summary>
    Private Sub arpavad17_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo kluda
20:
30:     If id = 0 Then id = 1


31:     id += 1
40:     If id > 1 Then
50:         Label91.Text = "Pavadzīme " & Me.Label5.Text
60:         Label92.Text = id
70:     Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:    End If
9000:   Exit Sub
' Logs a failure in the caption update and clears it, so rendering goes on with whatever caption
' text was already set.
kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpavad17", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the whole report to arDruka.arSetPortrets when rendering starts; an error there is
    ''' logged and cleared, so it does not stop the report.
    ''' </summary>
    Private Sub arpavad17_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo kluda
100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
kluda:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda("arpavad17", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
