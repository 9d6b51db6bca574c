' The handlers no piece of this report holds: its DataInitialize adds the line fields "1" to "6" and the
' layout binds them and the page labels, but nothing filled them. Written after its sibling arrekins11
' (the same invoice with a discount column).
Partial Public Class arrekins1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Hands one IGrid1 row per call to fields "1" to "6", reading VecākForma, which Uzstadijumi
    ''' sets. mt is Static, so it lives as long as this report object and is never reset. With 3
    ''' rows, calls at mt 0, 1 and 2 fill rows, and the fourth sets EOF.
    ''' </summary>
    Private Sub arrekins1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo FetchData_Err
20:     Static mt As Integer = 0
30:     eArgs.EOF = False
170:    If mt > VecākForma.IGrid1.Rows.Count - 1 Then
180:        eArgs.EOF = True
190:        Return
        End If
210:    Fields("1").Value = VecākForma.IGrid1.Cells(mt, "Kods").Value
220:    Fields("2").Value = VecākForma.IGrid1.Cells(mt, "Nosaukums").Value
230:    Fields("3").Value = VecākForma.IGrid1.Cells(mt, "Vieniba").Value
240:    Fields("4").Value = VecākForma.IGrid1.Cells(mt, "Daudzums").Value
250:    Fields("5").Value = VecākForma.IGrid1.Cells(mt, "Cena").Value
260:    Fields("6").Value = VecākForma.IGrid1.Cells(mt, "SummaVAL").Value
280:    mt += 1
9000:   Exit Sub
' mt += 1 was skipped, so setting EOF here ends the detail rows at the failing row instead of
' fetching it again.
FetchData_Err:
9030:   ErrorSystem.Kluda("arrekins1", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9180:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' mv goes from 0 to 1 to 2 on the first call. The end of page 1 therefore writes "2", and the
    ''' end of page 3 writes "4".
    ''' </summary>
    Private Sub arrekins1_PageEnd(sender As Object, e As EventArgs) Handles Me.PageEnd
10:     On Error GoTo PageEnd_Err
20:     Static mv As Integer
30:     If mv = 0 Then mv = 1
31:     mv += 1
40:     If mv > 1 Then
50:         Me.Label91.Text = "Pavadzīme " & Label5.Text
60:         Me.Label92.Text = mv.ToString()
70:     Else
80:         Me.Label91.Text = " "
90:         Me.Label92.Text = " "
100:    End If
9000:   Exit Sub
PageEnd_Err:
9030:   ErrorSystem.Kluda("arrekins1", "PageEnd", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arrekins1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ReportStart_Err
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' An error from arSetPortrets is only logged and cleared, and the report still runs.
ReportStart_Err:
9030:   ErrorSystem.Kluda("arrekins1", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
