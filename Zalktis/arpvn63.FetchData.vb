' Builds a report from the rows of IGrid1 on frmpvn621, one row per FetchData call, after
' ReportStart has passed the report to arDruka.arSetAinava. Errors in either handler go to
' ErrorSystem.Kluda with the numbered line from Erl.
Imports System.IO, Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Data.SqlClient, System.Data.OleDb, System.Data.SqlTypes

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn63
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Runs once before any rows are fetched.
    ''' </summary>
    Private Sub arpvn63_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs)
10:     On Error GoTo Kļūda
100:    Call arDruka.arSetAinava(Me)

9000:   Exit Sub
Kļūda:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "arpvn63_ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The static n keeps its value between calls and is the index of the next grid row. With an
    ''' empty grid, n = 0 &gt; -1, so EOF is set at once. With three rows, calls read rows 0, 1 and
    ''' 2, and the fourth call ends the report. Field 6 joins grid columns 5 and 6 as text.
    ''' </summary>
    Private Sub arpvn63_FetchData(sender As Object, eArgs As FetchEventArgs)
10:     On Error GoTo Kļūda
20:     Static n As Integer = 0
30:     eArgs.EOF = False
50:     If n > frmpvn621.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields.Item("1").Value = n + 1
110:    Me.Fields.Item("2").Value = frmpvn621.IGrid1.Cells(n, "1").Value
120:    Me.Fields.Item("3").Value = frmpvn621.IGrid1.Cells(n, "2").Value
130:    Me.Fields.Item("4").Value = frmpvn621.IGrid1.Cells(n, "3").Value
140:    Me.Fields.Item("5").Value = frmpvn621.IGrid1.Cells(n, "4").Value
150:    Me.Fields.Item("6").Value = CStr(frmpvn621.IGrid1.Cells(n, "5").Value) & CStr(frmpvn621.IGrid1.Cells(n, "6").Value)
160:    Me.Fields.Item("7").Value = frmpvn621.IGrid1.Cells(n, "7").Value
170:    Me.Fields.Item("8").Value = frmpvn621.IGrid1.Cells(n, "8").Value
180:    Me.Fields.Item("9").Value = frmpvn621.IGrid1.Cells(n, "9").Value
190:    Me.Fields.Item("10").Value = frmpvn621.IGrid1.Cells(n, "10").Value
200:    Me.Fields.Item("11").Value = frmpvn621.IGrid1.Cells(n, "11").Value
210:    Me.Fields.Item("12").Value = frmpvn621.IGrid1.Cells(n, "12").Value
220:    n += 1
9000:   Exit Sub
' Setting EOF stops the report after a failed row, since n was not advanced.
Kļūda:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ActiveReport_FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

End Class
