' Report that turns the rows of a grid into report records and numbers its pages. Which grid it
' reads depends on DataAvots. ReportStart must run first, because it resets the row counter lm and
' the page counter ln. FetchData then reads the grid row at lm and advances lm by one. PageEnd
' raises ln and writes it into the labels. Each handler sends errors to ErrorSystem.Kluda along
' with Erl, the numbered line that failed.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpavad15
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "DatuIevade"
    ''' <summary>
    ''' Called once per record, so setting EOF to False tells the report a row follows. Field names
    ''' and grid columns differ by source.
    ''' </summary>
    Private Sub arpavad15_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorYYY
20:
30:     eArgs.EOF = False
41:     Select Case DataAvots
            ' Example: the grid has 3 rows, so calls with lm at 0, 1 and 2 fill fields, and the
            ' call with lm at 3 sets EOF and ends the data.
            Case "frmpz15"
50:             If lm > VecakForma.IGrid1.Rows.Count - 1 Then
60:                 eArgs.EOF = True
70:                 Exit Sub
                End If

100:            Me.Fields("1").Value = VecakForma.IGrid1.Cells.Item(lm, "PreceID").Value
110:            Me.Fields("2").Value = VecakForma.IGrid1.Cells.Item(lm, "Nosaukums").Text
120:            Me.Fields("3").Value = VecakForma.IGrid1.Cells.Item(lm, "Mervieniba").Value
130:            Me.Fields("4").Value = VecakForma.IGrid1.Cells.Item(lm, "Daudzums").Value
140:            Me.Fields("5").Value = VecakForma.IGrid1.Cells.Item(lm, "Cena").Value
141:            Me.Fields("Suma").Value = VecakForma.IGrid1.Cells.Item(lm, "Summa").Value
142:            Me.Fields("Atlaide").Value = VecakForma.IGrid1.Cells.Item(lm, "Atlaide").Value
150:            Me.Fields("6").Value = VecakForma.IGrid1.Cells.Item(lm, "Summaaratl").Value
156:            Me.Fields("7").Value = VecakForma.IGrid1.Cells.Item(lm, "Derigums").Value
157:            Me.Fields("8").Value = VecakForma.IGrid1.Cells.Item(lm, "Temperatura").Value
160:        Case "frmrekins"
170:            If lm > frmrekins.IGrid1.Rows.Count - 1 Then
180:                eArgs.EOF = True
190:                Exit Sub
                End If

210:            Me.Fields("1").Value = ""
220:            Me.Fields("2").Value = frmrekins.IGrid1.Cells.Item(lm, 0).Value
230:            Me.Fields("3").Value = frmrekins.IGrid1.Cells.Item(lm, 1).Value
240:            Me.Fields("4").Value = frmrekins.IGrid1.Cells.Item(lm, 2).Value
250:            Me.Fields("5").Value = frmrekins.IGrid1.Cells.Item(lm, 3).Value
260:            Me.Fields("6").Value = frmrekins.IGrid1.Cells.Item(lm, 6).Value
270:    End Select
280:    lm = lm + 1


9000:   Exit Sub
' EOF is forced to True so that a failing row stops fetching instead of asking for the same row
' again.
ErrorYYY:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad15", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   eArgs.EOF = True
    End Sub
#End Region

#Region "PageEnd"
    ''' <summary>
    ''' On the first call ln goes from 0 to 1 and then to 2, so the labels show 2, then 3 on the
    ''' next call.
    ''' </summary>
    Private Sub arpavad15_PageEnd(sender As Object, e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Error_Renamed
20:

30:     If ln = 0 Then ln = 1
31:     ln = ln + 1
40:     If ln > 1 Then

50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = ln
70:     Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:    End If


9000:   Exit Sub
' The error is logged and cleared, and the labels keep their earlier text.
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad15", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
#End Region

#Region "ReportEnd"
    ''' <summary>
    ''' Clearing DataAvots means the caller must set the source again before the next run.
    ''' </summary>
    Private Sub arpavad15_ReportEnd(sender As Object, e As System.EventArgs)
        DataAvots = Nothing
    End Sub
#End Region

#Region "ReportStart"
    ''' <summary>
    ''' lm is the index of the next grid row to read, and ln is the page counter used by PageEnd.
    ''' </summary>
    Dim lm, ln As Integer
    ''' <summary>
    ''' Resetting both counters makes each run start at grid row 0. After that the report is passed
    ''' to arSetPortrets.
    ''' </summary>
    Private Sub arpavad15_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo Error_Renamed
20:     lm = 0
30:     ln = 0
100:    Zalktis.Zalktis_Citi.arDruka.arSetPortrets(Me)


9000:   Exit Sub
' The error is logged and cleared, and the report still proceeds to fetch data.
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad15", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
#End Region


End Class
