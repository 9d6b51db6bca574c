' Fills a section report row by row from one of two grids, chosen by the DataAvots value, and
' writes a page label and counter at the end of each page. FetchData reads the grid row at index
' ia, copies its cells into the report fields and then moves ia on. Ends data once ia passes the
' grid's last row. Any error goes to ErrorSystem.Kluda with the Erl line number.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad101
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index of the next grid row to send to the report. It starts at 0 and is raised only after a
    ''' row has been filled.
    ''' </summary>
    Private ia As Integer
    ''' <summary>
    ''' Page counter kept across PageEnd calls.
    ''' </summary>
    Private ib As Integer

    ''' <summary>
    ''' Example with a grid of 3 rows: ia values 0, 1 and 2 each produce a row, then at ia = 3 the
    ''' test 3 &gt; 2 sets EOF. The report stops asking for data.
    ''' </summary>
    Private Sub arpavad101_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kļūda
20:
30:     eArgs.EOF = False
41:     Select Case DataAvots
            ' Reads columns by name. When svitrkods is set, the Svitrkods value goes on a second
            ' line under PreceID. When Derīgums is set, the Derigums date goes on a second line
            ' under Nosaukums.
            Case "frmpz15"
50:             If ia > VecākForma.IGrid1.Rows.Count - 1 Then
60:                 eArgs.EOF = True
70:                 Exit Sub
90:             End If
100:            If svitrkods = False Then
101:                Fields("1").Value = VecākForma.IGrid1.Cells(ia, "PreceID").Value
102:            Else
103:                Fields("1").Value = VecākForma.IGrid1.Cells(ia, "PreceID").Value & vbNewLine & VecākForma.IGrid1.Cells(ia, "Svitrkods").Value
104:            End If
105:            If Derīgums = False Then
110:                Fields("2").Value = VecākForma.IGrid1.Cells(ia, "Nosaukums").Text
111:            Else
112:                Fields("2").Value = VecākForma.IGrid1.Cells(ia, "Nosaukums").Text & vbNewLine & "(Derīguma termiņš:" & VecākForma.IGrid1.Cells(ia, "Derigums").Value & ")"
113:            End If
120:            Fields("3").Value = VecākForma.IGrid1.Cells(ia, "Mervieniba").Value
130:            Fields("4").Value = VecākForma.IGrid1.Cells(ia, "Daudzums").Value
140:            Fields("5").Value = VecākForma.IGrid1.Cells(ia, "Cena").Value
141:            Fields("Summa").Value = VecākForma.IGrid1.Cells(ia, "Summa").Value
142:            Fields("Atlaide").Value = VecākForma.IGrid1.Cells(ia, "Atlaide").Value
150:            Fields("6").Value = VecākForma.IGrid1.Cells(ia, "Summaaratl").Value '(ārējais, kurš arī pie cenas)
160:        Case "frmrekins"
170:            If ia > frmRekins.IGrid1.Rows.Count - 1 Then
180:                eArgs.EOF = True
190:                Exit Sub
200:            End If
210:            Fields("1").Value = frmRekins.IGrid1.Cells(ia, 0).Value
220:            Fields("2").Value = frmRekins.IGrid1.Cells(ia, 1).Value
230:            Fields("3").Value = frmRekins.IGrid1.Cells(ia, 2).Value
240:            Fields("4").Value = frmRekins.IGrid1.Cells(ia, 3).Value
250:            Fields("5").Value = frmRekins.IGrid1.Cells(ia, 4).Value
260:            Fields("6").Value = frmRekins.IGrid1.Cells(ia, 7).Value
270:    End Select
280:    ia = ia + 1
9000:   Exit Sub
' Sets EOF on an error so that the report stops asking for rows.
Kļūda:
9030:   Call ErrorSystem.Kluda("arpavad10", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' The first page end moves ib from 0 to 1 and then to 2. Later page ends give 3, 4 and so on.
    ''' Label92 shows that number, and Label91 repeats Label5's text.
    ''' </summary>
    Private Sub arpavad101_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Kļūda
20:
30:     If ib = 0 Then ib = 1
31:     ib = ib + 1
40:     If ib > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = ib
70:     Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:    End If
9000:   Exit Sub
' The error is logged and cleared, so the report goes on.
Kļūda:
9030:   Call ErrorSystem.Kluda("arpavad10", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Calls arDruka.arSetPortrets on this report before any FetchData call.
    ''' </summary>
    Private Sub arpavad101_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kļūda
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Logs a start-up error and clears it.
Kļūda:
9030:   Call ErrorSystem.Kluda("arpavad10", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
