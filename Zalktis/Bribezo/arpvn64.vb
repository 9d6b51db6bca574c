' Prints the rows of frmpvn622.IGrid1 as a section report. ReportStart first passes the report to
' ArDruka.arSetAinava. FetchData then runs once per report record, copying the next grid row into
' fields 1 to 10. An error in either handler is passed to ErrorSystem.Kluda with the Erl line
' label.
Imports Zalktis
Imports Bribezo.Bribezo_Citi

Namespace Global.Bribezo
Partial Public Class arpvn64
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The Static counter ll keeps its value between calls. With 3 grid rows, calls fill rows 0 to
    ''' 2 and set field 1 to 1, 2, 3. A fourth call finds 3 &gt; 2 and sets EOF. Field 6 joins cells
    ''' 5 and 6 as strings.
    ''' </summary>
    Private Sub arPVN64_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:     On Error GoTo ErrorHandler
20:     Static ll As Integer = 0

30:     eArgs.EOF = False

50:     If ll > frmpvn622.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Fields("1").Value = ll + 1
110:    Fields("2").Value = frmpvn622.IGrid1.Cells(ll, "1").Value
120:    Fields("3").Value = frmpvn622.IGrid1.Cells(ll, "2").Value
130:    Fields("4").Value = frmpvn622.IGrid1.Cells(ll, "3").Value
140:    Fields("5").Value = frmpvn622.IGrid1.Cells(ll, "4").Value
150:    Fields("6").Value = CStr(frmpvn622.IGrid1.Cells(ll, "5").Value) + CStr(frmpvn622.IGrid1.Cells(ll, "6").Value)
160:    Fields("7").Value = frmpvn622.IGrid1.Cells(ll, "7").Value
170:    Fields("8").Value = frmpvn622.IGrid1.Cells(ll, "8").Value
180:    Fields("9").Value = frmpvn622.IGrid1.Cells(ll, "9").Value
190:    Fields("10").Value = frmpvn622.IGrid1.Cells(ll, "10").Value

220:    ll = ll + 1

9000:   Exit Sub
' Setting EOF after logging stops the report, so a failing row is not fetched again.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ActiveReport_FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any FetchData call.
    ''' </summary>
    Private Sub arpvn64_ReportStart(sender As Object, e As EventArgs)
10:     On Error GoTo ErrorHandler
100:    ArDruka.arSetAinava(Me)
9000:   Exit Sub
' The error is cleared and not rethrown, so the report still runs.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "arpvn64_ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class

End Namespace
