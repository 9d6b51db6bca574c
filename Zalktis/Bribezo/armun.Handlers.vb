' Fills a printable portrait section report from stored settings, a form's inputs and a grid on
' that form. DataInitialize runs first: it writes the header labels, puts an "X" in one of four
' boxes chosen by the numeric "mun-forma" key, and registers seven fields named "1" to "7".
' FetchData is then called once per record. Each call copies one grid row, picked by the counter
' db, into those fields until the rows run out. Every handler uses numbered lines, so its error
' branch can log the failing label through Erl before clearing the error.
Imports Zalktis
Imports Bribezo.Bribezo_Citi
Imports Bribezo.Bribezo_DB
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Namespace Global.Bribezo
Partial Public Class armun
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The handlers below write Text only to some of these controls (Label35, Label38, Label41 and
    ''' others); the rest are used only by the report layout.
    ''' </summary>
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Private WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line45 As GrapeCity.ActiveReports.SectionReportModel.Line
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
    Private WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ReportInfo1 As GrapeCity.ActiveReports.SectionReportModel.ReportInfo

    ''' <summary>
    ''' An error jumps to the handler below, which logs and clears it, so any labels and fields
    ''' after the failing step stay unset.
    ''' </summary>
    Private Sub armun_DataInitialize(sender As Object, e As EventArgs)
10:
        On Error GoTo errorDataInitialize
100:
        ' The key is read and parsed again for each test. Val reads a leading number and CInt
        ' rounds it. "2.6" becomes 3 and marks TextBox3, while non-numeric text gives 0 and marks
        ' TextBox1. The tests run in the order 0, 1, 3, 2, and a value outside 0 to 3 marks no
        ' box.
        If CInt(Val(DatuIegūšana.GetAtslega("mun-forma"))) = 0 Then
            TextBox1.Text = "X"
        End If
110:
        If CInt(Val(DatuIegūšana.GetAtslega("mun-forma"))) = 1 Then
            TextBox2.Text = "X"
        End If
120:
        If CInt(Val(DatuIegūšana.GetAtslega("mun-forma"))) = 3 Then
            TextBox3.Text = "X"
        End If
130:
        If CInt(Val(DatuIegūšana.GetAtslega("mun-forma"))) = 2 Then
            TextBox4.Text = "X"
        End If
160:
        Label8.Text = DatuIegūšana.GetAtslega("NMR")
170:
        Label5.Text = DatuIegūšana.GetAtslega("Company")
180:
        ' With combo texts A and B the heading reads "Par A.gada B".
        Label19.Text = "Par " & frmmun.ComboBox1.Text & ".gada " & frmmun.ComboBox2.Text
200:
        ' Form TextBox1 to TextBox12 are copied in order to fixed labels; changing a label here
        ' breaks that pairing.
        Label21.Text = frmmun.TextBox1.Text
210:
        Label14.Text = frmmun.TextBox2.Text
220:
        Label35.Text = frmmun.TextBox3.Text
230:
        Label38.Text = frmmun.TextBox4.Text
240:
        Label41.Text = frmmun.TextBox5.Text
250:
        Label44.Text = frmmun.TextBox6.Text
260:
        Label47.Text = frmmun.TextBox7.Text
270:
        Label51.Text = frmmun.TextBox8.Text
280:
        Label54.Text = frmmun.TextBox9.Text
290:
        Label59.Text = frmmun.TextBox10.Text
300:
        Label62.Text = frmmun.TextBox11.Text
310:
        Label65.Text = frmmun.TextBox12.Text
990:
        ' Shows the program version returned by Dažādi.BribezoVersija on the report.
        Label388.Text = Bribezo_Citi.Dažādi.BribezoVersija()
1100:
        ' FetchData looks up these fields by the same string names, so they must be added here
        ' before the first fetch.
        Fields.Add("1")
1110:
        Fields.Add("2")
1120:
        Fields.Add("3")
1130:
        Fields.Add("4")
1140:
        Fields.Add("5")
1150:
        Fields.Add("6")
1170:
        Fields.Add("7")
9000:
        Exit Sub
errorDataInitialize:
9030:
        ' Erl gives the numeric label of the failing line, so the log points to the exact step.
        ErrorSystem.Kluda("armun", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' The engine calls this repeatedly; each call makes one detail record from grid row db and
    ''' moves the counter on.
    ''' </summary>
    Private Sub armun_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:
        On Error GoTo errorFetchData
20:
30:
        ' EOF is reset on every call so the engine asks for another record until the grid is
        ' exhausted.
        eArgs.EOF = False
50:
        ' Rows.Count - 1 is the last row index. With 3 rows, db values 0, 1 and 2 yield records,
        ' and at db = 3 the test 2 < 3 ends the report. An empty grid gives -1, which is below any
        ' db of 0 or more, so no detail rows print. db is never reset in these handlers.
        If (frmmun.IGrid1.Rows.Count - 1) < db Then
60:
            eArgs.EOF = True
70:
            Exit Sub
        End If
100:
        ' The printed row number is 1-based: grid row 0 prints as 1.
        Fields("1").Value = db + 1
101:
        Fields("2").Value = frmmun.IGrid1.Cells.Item(db, "Vards").Value
103:
        ' Surname takes the cell's Text, the displayed string, while the other columns take Value.
        Fields("3").Value = frmmun.IGrid1.Cells.Item(db, "Uzvards").Text
105:
        Fields("4").Value = frmmun.IGrid1.Cells.Item(db, "PK").Value
106:
        Fields("5").Value = frmmun.IGrid1.Cells.Item(db, "Imen").Value
107:
        Fields("6").Value = frmmun.IGrid1.Cells.Item(db, "IImen").Value
109:
        Fields("7").Value = frmmun.IGrid1.Cells.Item(db, "IIImen").Value
230:
        ' The counter moves on only after all seven fields are set; an error skips this step.
        db += 1
9000:
        Exit Sub
errorFetchData:
9030:
        ErrorSystem.Kluda("armun", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
9060:
        ' Ending the report on error keeps the engine from asking again for the same failing row.
        eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before rendering and hands the report to arDruka.arSetPortrets to set portrait page
    ''' layout.
    ''' </summary>
    Private Sub armun_ReportStart(sender As Object, e As EventArgs)
10:
        On Error GoTo errorReportStart
100:
        arDruka.arSetPortrets(Me)
9000:
        Exit Sub
errorReportStart:
9030:
        ErrorSystem.Kluda("armun", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub
End Class
End Namespace
