' Builds an unbound section report from the rows of frmpvn34.IGrid1, with a signature label taken
' from stored settings. DataInitialize registers nine fields named "1" to "9" and fills Label41.
' FetchData then fills those fields from one grid row per call until it passes the last row. Each
' handler sends any error to ErrorSystem.Kluda with its numbered line from Erl, then clears it.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel


Public Class arpvn34
    ''' <summary>
    ''' Val returns 0 for non-numeric or empty text, so any such "atbildigapersona" value shows the
    ''' "Direktors" setting in parentheses. The fields must be added here because FetchData sets
    ''' them by name.
    ''' </summary>
    Private Sub arpvn34_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo L0

40:     If Val(Zalktis_DB.DatuIegūšana.GetAtslega("atbildigapersona")) = 0 Then
41:         Label41.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & ")"
42:     Else
43:         Label41.Text = "(" & Zalktis_DB.DatuIegūšana.GetAtslega("Gramatvedis") & ")"
44:     End If

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")

9000:   Exit Sub
' The error is logged and cleared, and the Sub ends without any retry.
L0:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Static fk keeps its value between calls on this report object. For example, a grid with 3
    ''' rows gives report rows numbered 1 to 3 from fk 0, 1 and 2. On the fourth call, fk = 3 is
    ''' greater than 2, so EOF ends the report. Field "1" is the row number, and fields "2" to "9"
    ''' take grid columns "1" to "8".
    ''' </summary>
    Private Sub arpvn34_FetchData(ByVal sender As System.Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo L0
20:     Static fk As Integer = 0

30:     eArgs.EOF = False

50:     If fk > frmpvn34.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Fields("1").Value = fk + 1
110:    Fields("2").Value = frmpvn34.IGrid1.Cells(fk, "1").Value
120:    Fields("3").Value = frmpvn34.IGrid1.Cells(fk, "2").Value
130:    Fields("4").Value = frmpvn34.IGrid1.Cells(fk, "3").Value
140:    Fields("5").Value = frmpvn34.IGrid1.Cells(fk, "4").Value
150:    Fields("6").Value = frmpvn34.IGrid1.Cells(fk, "5").Value
160:    Fields("7").Value = frmpvn34.IGrid1.Cells(fk, "6").Value
170:    Fields("8").Value = frmpvn34.IGrid1.Cells(fk, "7").Value
180:    Fields("9").Value = frmpvn34.IGrid1.Cells(fk, "8").Value

190:    fk = fk + 1
9000:   Exit Sub
' EOF is set here so that a failed row stops the data instead of asking for more rows.
L0:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' The report object is passed to arSetAinava before any output is produced.
    ''' </summary>
    Private Sub arpvn34_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo L0

100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
L0:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
