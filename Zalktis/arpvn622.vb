' Prints the rows of grid IGrid1 on form frmpvn622 as an ActiveReports section report.
' DataInitialize registers ten unbound fields named "1" to "10", and FetchData fills them from one
' grid row per call, using a static row counter. FetchData signals the end of data after the last
' row or on any error. Each handler sends its errors to ErrorSystem.Kluda with the failing line
' label from Erl.
Partial Public Class arpvn622

    ''' <summary>
    ''' FetchData looks these fields up by the same names, so a renamed or missing name here makes
    ''' FetchData fail.
    ''' </summary>
    Private Sub arpvn622_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_
20:
40:     Me.Label47.Text = Zalktis_Citi.Dažādi.ZalktisVersija

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")

9000:   Exit Sub
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' With 3 grid rows, calls at counter 0, 1 and 2 fill rows numbered 1 to 3, and the fourth call
    ''' sees 3 &gt; 2 and sets EOF. An empty grid gives 0 &gt; -1, so nothing prints. Field "6"
    ''' joins grid columns "5" and "6" as text.
    ''' </summary>
    Private Sub arpvn622_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_
20:     Static Ieraksts As Int32 = 0

30:     eArgs.EOF = False

50:     If Ieraksts > frmpvn622.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields.Item("1").Value = Ieraksts + 1
110:    Me.Fields.Item("2").Value = frmpvn622.IGrid1.Cells(Ieraksts, "1").Value
120:    Me.Fields.Item("3").Value = frmpvn622.IGrid1.Cells(Ieraksts, "2").Value
130:    Me.Fields.Item("4").Value = frmpvn622.IGrid1.Cells(Ieraksts, "3").Value
140:    Me.Fields.Item("5").Value = frmpvn622.IGrid1.Cells(Ieraksts, "4").Value
150:    Me.Fields.Item("6").Value = CStr(frmpvn622.IGrid1.Cells(Ieraksts, "5").Value) & CStr(frmpvn622.IGrid1.Cells(Ieraksts, "6").Value)
160:    Me.Fields.Item("7").Value = frmpvn622.IGrid1.Cells(Ieraksts, "7").Value
170:    Me.Fields.Item("8").Value = frmpvn622.IGrid1.Cells(Ieraksts, "8").Value
180:    Me.Fields.Item("9").Value = frmpvn622.IGrid1.Cells(Ieraksts, "9").Value
190:    Me.Fields.Item("10").Value = frmpvn622.IGrid1.Cells(Ieraksts, "10").Value

220:    Ieraksts += 1
9000:   Exit Sub
' The counter was not advanced, so without EOF the same failing row would be fetched again and
' again.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes the whole report to arDruka.arSetAinava.
    ''' </summary>
    Private Sub arpvn622_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_
100:    Call Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
