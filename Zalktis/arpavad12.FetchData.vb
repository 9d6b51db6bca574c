' Section report handlers that feed rows from an on-screen grid and label pages. FetchData returns
' one grid row per call, from VecakForma.IGrid1 by column name or frmRekins.IGrid1 by column
' position, depending on DataAvots. The shared cursor lg moves forward after each row, and EOF is
' set once it passes the last row. PageEnd keeps a page count in lh for the footer labels. Every
' handler passes errors to Kluda with its own name and the Erl label.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad12
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' lg is the zero-based index of the next grid row to read, starting at the Integer default 0.
    ''' lh counts pages for PageEnd.
    ''' </summary>
    Dim lg, lh As Integer

    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Sub arpavad12_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

30:     eArgs.EOF = False
41:     Select Case DataAvots
            ' When Svitrkods is True, field 1 holds PreceID and the barcode on two lines.
            Case "frmpz15"
50:             If lg > VecakForma.IGrid1.Rows.Count - 1 Then
60:                 eArgs.EOF = True
70:                 Exit Sub
                End If

100:            If Svitrkods = False Then
101:                Fields("1").Value = VecakForma.IGrid1.Cells(lg, "PreceID").Value
                Else
103:                Fields("1").Value = VecakForma.IGrid1.Cells(lg, "PreceID").Value & vbCrLf & VecakForma.IGrid1.Cells(lg, "Svitrkods").Value
                End If

110:            Fields("2").Value = VecakForma.IGrid1.Cells(lg, "Nosaukums").Text
120:            Fields("3").Value = VecakForma.IGrid1.Cells(lg, "Mervieniba").Value
130:            Fields("4").Value = VecakForma.IGrid1.Cells(lg, "Daudzums").Value
140:            Fields("5").Value = VecakForma.IGrid1.Cells(lg, "Cena").Value
150:            Fields("6").Value = VecakForma.IGrid1.Cells(lg, "Summaaratl").Value
151:            Fields("Svitrkods").Value = VecakForma.IGrid1.Cells(lg, "Svitrkods").Value

            ' Columns are read by index, and column 7 feeds field 6, so reordering grid columns
            ' changes the output.
            Case "frmrekins"
170:            If lg > frmRekins.IGrid1.Rows.Count - 1 Then
180:                eArgs.EOF = True
190:                Exit Sub
                End If
210:            Fields("1").Value = frmRekins.IGrid1.Cells(lg, 0).Value
220:            Fields("2").Value = frmRekins.IGrid1.Cells(lg, 1).Value
230:            Fields("3").Value = frmRekins.IGrid1.Cells(lg, 2).Value
240:            Fields("4").Value = frmRekins.IGrid1.Cells(lg, 3).Value
250:            Fields("5").Value = frmRekins.IGrid1.Cells(lg, 4).Value
260:            Fields("6").Value = frmRekins.IGrid1.Cells(lg, 7).Value
        End Select

280:    lg = lg + 1

9000:   Exit Sub

' On any error the data source is reported as ended, so no further rows are fetched.
ErrorHandler:
9030:   Kluda("arpavad12", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True


    End Sub

    Private Sub arpavad12_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo ErrorHandler

30:     If lh = 0 Then
            ' Starting from 0, the first PageEnd sets lh to 1 here and then to 2 below, so Label92
            ' shows 2, then 3 on the next page.
            lh = 1
        End If

31:     lh = lh + 1

40:     If lh > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = lh
        Else
80:         Label91.Text = " "
90:         Label92.Text = " "
        End If


9000:   Exit Sub
ErrorHandler:
9030:   Kluda("arpavad12", "PageEnd", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub


    Private Sub arpavad12_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler


100:    Call arDruka.arSetPortrets(Me)

9000:   Exit Sub
' The error is cleared after logging, so report processing continues.
ErrorHandler:
9030:   Kluda("arpavad12", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
