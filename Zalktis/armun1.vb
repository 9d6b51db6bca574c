' Fills a printed section report from the frmmun1 form: header labels come from stored keys and
' the form's combo and text boxes, and one detail record is produced per row of frmmun1.IGrid1.
' DataInitialize marks one of four boxes from the "mun-forma" key, copies the header values,
' registers the seven fields "1" to "7" and swaps in euro wording when the balance currency is
' EUR. FetchData then reads the grid row by row into those fields, so the names added first must
' match the names it assigns. ReportStart hands the report to arSetPortrets. Each handler logs
' failures through ErrorSystem.Kluda and clears the error rather than raising it.
Partial Public Class armun1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label34 holds designer text that DataInitialize replaces with the 9% tax wording when the
    ''' currency is EUR.
    ''' </summary>
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label35, Label38, Label41, Label44, Label47, Label51, Label54 and Label59 receive
    ''' frmmun1.TextBox3 to TextBox10 in that order, copied once in DataInitialize rather than per
    ''' record.
    ''' </summary>
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line47 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Receives the program version string from Zalktis_Citi.Dažādi.ZalktisVersija in
    ''' DataInitialize.
    ''' </summary>
    Private WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo

    ''' <summary>
    ''' Reads "mun-forma" four times and marks with X: 0 gives TextBox1, 1 gives TextBox2, 3 gives
    ''' TextBox3 and 2 gives TextBox4, so boxes 3 and 4 are not in numeric order. Any other number
    ''' marks none, and Val turns non-numeric text into 0. Label19 is built as "Par ", the first
    ''' combo text, ".gada ", then the second combo text. Fields "1" to "7" must be added here
    ''' before FetchData assigns them by name.
    ''' </summary>
    Private Sub armun1_DataInitialize(sender As Object, e As EventArgs)
10:     On Error GoTo Err_

100:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("mun-forma"))) = 0 Then TextBox1.Text = "X"
110:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("mun-forma"))) = 1 Then TextBox2.Text = "X"
120:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("mun-forma"))) = 3 Then TextBox3.Text = "X"
130:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("mun-forma"))) = 2 Then TextBox4.Text = "X"

160:    Label8.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
170:    Label5.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
180:    Label19.Text = "Par " & frmmun1.ComboBox1.Text & ".gada " & frmmun1.ComboBox2.Text

200:    Label21.Text = frmmun1.TextBox1.Text
210:    Label14.Text = frmmun1.TextBox2.Text
220:    Label35.Text = frmmun1.TextBox3.Text
230:    Label38.Text = frmmun1.TextBox4.Text
240:    Label41.Text = frmmun1.TextBox5.Text
250:    Label44.Text = frmmun1.TextBox6.Text
260:    Label47.Text = frmmun1.TextBox7.Text
270:    Label51.Text = frmmun1.TextBox8.Text
280:    Label54.Text = frmmun1.TextBox9.Text
290:    Label59.Text = frmmun1.TextBox10.Text

990:    Label388.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

1100:   Fields.Add("1")
1110:   Fields.Add("2")
1120:   Fields.Add("3")
1130:   Fields.Add("4")
1140:   Fields.Add("5")
1150:   Fields.Add("6")

1170:   Fields.Add("7")

2000:   If Sistēmdati.BilancesValuta = "EUR" Then
            ' Only reached when Sistēmdati.BilancesValuta is exactly "EUR"; otherwise these four
            ' labels keep their designer text. The new texts state a 100000 euro yearly turnover
            ' limit, a 9% tax on row 5 and a 720 euro monthly income limit.
            Label20.Text = "Mikrouzņēmuma apgrozījums ceturksnī, kas no gada sākuma nepārsniedz 100000 euro"
            Label7.Text = "Mikrouzņēmuma apgrozījuma daļa, kas no gada sākuma pārsniedz 100 000 euro gadā"
            Label34.Text = "Aprēķinātais mikrouzņēmumu nodoklis 9% apmērā no apgrozījuma, kas no gada sākuma nepārsniedz 100000 euro (5.r. x 9%)"
            Label40.Text = "Mikrouzņēmuma darbinieku ienākumu pārsnieguma daļa, kas pārsniedz 720 euro mēnesī"
        End If

9000:   Exit Sub
' Logs the report and handler names, the failing statement's label from Erl and the error details,
' then clears the error instead of rethrowing it.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("armun1", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Produces one record per call. EOF is reset to False first, then set to True once the row
    ''' counter passes the grid's last row index. With 3 rows the last index is 2, so calls at
    ''' counter 0, 1 and 2 fill records numbered 1, 2 and 3 (field "1" is the counter plus 1), and
    ''' the call at counter 3 ends the data. Field "3" takes the cell's displayed Text while the
    ''' others take Value.
    ''' </summary>
    Private Sub armun1_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:     On Error GoTo Err_
20:
30:     eArgs.EOF = False
50:     If frmmun1.IGrid1.Rows.Count - 1 < dc Then
60:         eArgs.EOF = True
70:         Return
        End If

100:    Fields("1").Value = dc + 1
101:    Fields("2").Value = frmmun1.IGrid1.Cells(dc, "Vards").Value
103:    Fields("3").Value = frmmun1.IGrid1.Cells(dc, "Uzvards").Text
105:    Fields("4").Value = frmmun1.IGrid1.Cells(dc, "PK").Value
106:    Fields("5").Value = frmmun1.IGrid1.Cells(dc, "Imen").Value
107:    Fields("6").Value = frmmun1.IGrid1.Cells(dc, "IImen").Value
109:    Fields("7").Value = frmmun1.IGrid1.Cells(dc, "IIImen").Value
230:    dc = dc + 1
9000:   Exit Sub
' Besides logging, sets EOF to True so a failing row ends the record stream; the counter increment
' is skipped when the error comes before it.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("armun1", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


    ''' <summary>
    ''' Passes the report itself to Zalktis_Citi.arDruka.arSetPortrets when the report starts.
    ''' </summary>
    Private Sub armun1_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo Err_

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
' Same logging as the other handlers; the error is cleared and the handler returns normally.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("armun1", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
