' Fills an ActiveReports section report with one record per row of the grid on frmpvn624.
' FetchData copies each row's cells into fields "1" to "13" and joins cells "5" and "6" into field
' "6". ReportStart hands the report to arDruka.arSetAinava before data is read. Both handlers send
' errors to ErrorSystem.Kluda.
Partial Public Class arpvn624
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Static N keeps the next grid row between calls on this report instance, and field "1" gets N
    ''' + 1 as the row number. Example: with 3 rows, the calls read N = 0, 1 and 2, and the fourth
    ''' call sees 3 &gt; 2 and sets EOF.
    ''' </summary>
    Private Sub arpvn624_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
        '
        ' Šī procedūra tiek izsaukta ikreiz, kad tiek veikta datu laukos ielasīšana
        '
10:     On Error GoTo ErrorHandler

20:     Static N As Integer = 0
30:     eArgs.EOF = False
        '
50:     If N > frmpvn624.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    Fields("1").Value = N + 1
110:    Fields("2").Value = frmpvn624.IGrid1.Cells(N, "1").Value
120:    Fields("3").Value = frmpvn624.IGrid1.Cells(N, "2").Value
130:    Fields("4").Value = frmpvn624.IGrid1.Cells(N, "3").Value
140:    Fields("5").Value = frmpvn624.IGrid1.Cells(N, "4").Value
150:    Fields("6").Value = frmpvn624.IGrid1.Cells(N, "5").Value & frmpvn624.IGrid1.Cells(N, "6").Value
160:    Fields("7").Value = frmpvn624.IGrid1.Cells(N, "7").Value
170:    Fields("8").Value = frmpvn624.IGrid1.Cells(N, "8").Value
180:    Fields("9").Value = frmpvn624.IGrid1.Cells(N, "9").Value
190:    Fields("10").Value = frmpvn624.IGrid1.Cells(N, "10").Value
200:    Fields("11").Value = frmpvn624.IGrid1.Cells(N, "11").Value
210:    Fields("12").Value = frmpvn624.IGrid1.Cells(N, "12").Value
220:    Fields("13").Value = frmpvn624.IGrid1.Cells(N, "13").Value

520:    N = N + 1

9000:   Exit Sub

' Erl gives the numbered label that failed, and setting EOF stops fetching after a failed read.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ActiveReport_FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Runs once when the report starts, before any FetchData call.
    ''' </summary>
    Private Sub arpvn624_ReportStart(sender As Object, e As EventArgs)
        '
        ' Kad pārskats tiek atvērts pirmo reizi.
        '
10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub

' The error is logged and cleared, and the report goes on.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "arpvn624_ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
