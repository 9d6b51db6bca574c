' Prints the chart of accounts as an ActiveReports report, fed row by row from the grid on
' frmkontuplans. DataInitialize fills the header labels and declares four unbound fields,
' ReportStart applies the shared portrait page setup, and FetchData copies one grid row into those
' fields per call until the grid runs out. Errors in each handler are logged through
' Zalktis_Citi.ErrorSystem.Kluda with the numbered line that failed.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports
Public Class arkontuplans
    ''' <summary>
    ''' The field names "1" to "4" must match the grid column keys that FetchData reads.
    ''' </summary>
    Private Sub arkontuplans_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize

10:     On Error GoTo ErrorHandler

11:     Me.Name = "Kontu plāns"
30:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
60:     Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
70:     Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")

9000:   Exit Sub
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' kv is a Static row index that keeps its value between calls; with three grid rows, kv 0 to 2
    ''' fill the fields, and at kv 3 the check 2 &lt; 3 ends the data.
    ''' </summary>
    Private Sub arkontuplans_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static kv As Integer

30:     eArgs.EOF = False

50:     If frmkontuplans.IGrid1.Rows.Count - 1 < kv Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Me.Fields("1").Value = frmkontuplans.IGrid1.Cells(kv, "1").Value
120:    Me.Fields("2").Value = frmkontuplans.IGrid1.Cells(kv, "2").Value
130:    Me.Fields("3").Value = frmkontuplans.IGrid1.Cells(kv, "3").Value
140:    Me.Fields("4").Value = frmkontuplans.IGrid1.Cells(kv, "4").Value

200:    kv = kv + 1
9000:   Exit Sub
' Setting EOF here stops the report from asking for more rows after a failure.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arkontuplans_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "arkontuplans_ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
