' Prints a goods list as a section report, one row of VecakForma.IGrid1 per FetchData call.
' DataInitialize registers the field names that FetchData fills, and ln walks the grid rows until
' it passes the last one, which ends the data. PageEnd writes a page caption and number. Each
' handler sends any error to ErrorSystem.Kluda with its Erl label and clears it.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad16
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim DataAvots As String

    ''' <summary>
    ''' Label5's text is copied into the page caption in PageEnd.
    ''' </summary>
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The grid row of VecakForma.IGrid1 the next FetchData prints.
    ''' </summary>
    Dim ln As Integer

    ''' <summary>
    ''' The fields the detail text boxes are bound to.
    ''' </summary>
    Private Sub arpavad16_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
        ' These are the only keys FetchData writes to. Note that "Suma" is filled from the grid
        ' column "Summa".
        For Each lauks As String In New String() {"2", "3", "4", "5", "6", "7", "Suma", "Atlaide"}
            Fields.Add(lauks)
        Next
    End Sub

    ''' <summary>
    ''' One goods line of the waybill per call, as arpavad11 reads them: the name as shown, the
    ''' shelf life, the amount before and after the discount.
    ''' </summary>
    Private Sub arpavad16_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda
30:     eArgs.EOF = False
50:     If ln > VecakForma.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
110:    Fields("2").Value = VecakForma.IGrid1.Cells(ln, "Nosaukums").Text
120:    Fields("7").Value = VecakForma.IGrid1.Cells(ln, "Derigums").Value
130:    Fields("3").Value = VecakForma.IGrid1.Cells(ln, "Mervieniba").Value
140:    Fields("4").Value = VecakForma.IGrid1.Cells(ln, "Daudzums").Value
150:    Fields("5").Value = VecakForma.IGrid1.Cells(ln, "Cena").Value
160:    Fields("Suma").Value = VecakForma.IGrid1.Cells(ln, "Summa").Value
170:    Fields("Atlaide").Value = VecakForma.IGrid1.Cells(ln, "Atlaide").Value
180:    Fields("6").Value = VecakForma.IGrid1.Cells(ln, "Summaaratl").Value
280:    ln = ln + 1
9000:   Exit Sub
' ln is not advanced on failure, so setting EOF here stops the report from fetching the same
' failing row again.
Kluda:
9030:   ErrorSystem.Kluda("arpavad16", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' The Static mh counter keeps its value between pages. On the first call it goes from 0 to 1
    ''' to 2, so the first page shows number 2, and each later page adds one.
    ''' </summary>
    Private Sub arpavad16_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo Error_Renamed

20:     Static mh As Integer

30:     If mh = 0 Then mh = 1

31:     mh = mh + 1
40:     If mh > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = mh
70:     Else
80:         Label91.Text = " "

90:         Label92.Text = " "

100:    End If


9000:   Exit Sub
' A failure here is logged and the page still completes.
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad16", "PageEnd", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arpavad16_ReportEnd(sender As Object, e As EventArgs)
        DataAvots = Nothing

    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets before any row is fetched.
    ''' </summary>
    Private Sub arpavad16_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Error_Renamed

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
Error_Renamed:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("arpavad16", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
