' The handlers no piece of this report holds: its DataInitialize adds the line fields "1" to "9" and the
' layout binds them, but nothing filled them. Written after its siblings arrekins_en1 and arrekins2.
Partial Public Class arrekins
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The IGrid1 row FetchData hands over next.
    ''' </summary>
    Dim il As Integer

    ''' <summary>
    ''' One detail row per IGrid1 row. Field "1" is the 1-based line number (the "Nr. P.K." column).
    ''' </summary>
    Private Sub arrekins_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_Fetching
30:     eArgs.EOF = False
50:     If VecākForma.IGrid1.Rows.Count - 1 < il Then eArgs.EOF = True : Exit Sub
110:    Fields("1").Value = il + 1
120:    Fields("2").Value = VecākForma.IGrid1.Cells(il, "Nosaukums").Value
130:    Fields("3").Value = VecākForma.IGrid1.Cells(il, "Vieniba").Value
131:    Fields("4").Value = VecākForma.IGrid1.Cells(il, "Daudzums").Value
140:    Fields("5").Value = VecākForma.IGrid1.Cells(il, "Cena").Value
150:    Fields("6").Value = VecākForma.IGrid1.Cells(il, "Summa").Value
160:    Fields("7").Value = VecākForma.IGrid1.Cells(il, "Atlaide").Value
170:    Fields("8").Value = VecākForma.IGrid1.Cells(il, "SummaVAL").Value
180:    Fields("9").Value = VecākForma.IGrid1.Cells(il, "SummaBIL").Value
220:    il = il + 1
9000:   Exit Sub
Err_Fetching:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arrekins", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arrekins_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arrekins", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
