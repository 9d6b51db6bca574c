' Fills an unbound report from the rows of frmvirsg's grid. DataInitialize sets the header labels
' and registers eight fields named "1" to "8". Each FetchData call then copies one grid row into
' those fields and advances the shared row cursor nj until the rows run out. ReportStart applies
' page setup through arDruka, and every handler logs its own errors and swallows them.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class arvirsgr
    ''' <summary>
    ''' Row cursor shared across FetchData calls; it starts at 0 and rises by one per delivered row.
    ''' </summary>
    Private nj As Integer

    ''' <summary>
    ''' The period text is read from frmvirsg's two date pickers, so that form must still hold its
    ''' values when the report initializes.
    ''' </summary>
    Private Sub arvirsgr_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
100:

130:     Me.Label9.Text = DatuIegūšana.GetAtslega("Company")
140:     Me.Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:     Me.Label3.Text = Dažādi.ZalktisVersija()
160:     Me.Label12.Text = "Virsgrāmata laikā no " & frmvirsg.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmvirsg.DateTimePicker2.Value.ToString("dd.MM.yyyy")
170:     Me.Label27.Text = "Kopā," & Globals.Sistēmdati.BilancesValuta & ":"

230:     Me.Fields.Add("1")
240:     Me.Fields.Add("2")
250:     Me.Fields.Add("3")
260:     Me.Fields.Add("4")
270:     Me.Fields.Add("5")
280:     Me.Fields.Add("6")
290:     Me.Fields.Add("7")
300:     Me.Fields.Add("8")

9000:    Exit Sub
' Erl() returns the numeric label of the failing statement, so the logged position depends on
' those labels; the error is cleared, not rethrown.
ErrorHandler:
9030:    ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:    Err.Clear()
    End Sub


    ''' <summary>
    ''' With 3 grid rows, Rows.Count - 1 is 2, so rows 0, 1 and 2 are copied and the call with nj =
    ''' 3 sets EOF, ending the report. The field names must match both the grid column keys and the
    ''' names added in DataInitialize.
    ''' </summary>
    Private Sub arvirsgr_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False

50:     If (frmvirsg.IGrid1.Rows.Count - 1) < nj Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("1").Value = frmvirsg.IGrid1.Cells(nj, "1").Value
110:    Me.Fields("2").Value = frmvirsg.IGrid1.Cells(nj, "2").Value
120:    Me.Fields("3").Value = frmvirsg.IGrid1.Cells(nj, "3").Value
130:    Me.Fields("4").Value = frmvirsg.IGrid1.Cells(nj, "4").Value
140:    Me.Fields("5").Value = frmvirsg.IGrid1.Cells(nj, "5").Value
150:    Me.Fields("6").Value = frmvirsg.IGrid1.Cells(nj, "6").Value
160:    Me.Fields("7").Value = frmvirsg.IGrid1.Cells(nj, "7").Value
170:    Me.Fields("8").Value = frmvirsg.IGrid1.Cells(nj, "8").Value

180:    nj = nj + 1

9000:    Exit Sub
' Setting EOF after a failure ends fetching instead of retrying the same row.
ErrorHandler:
9030:    ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:    Err.Clear()
9060:    eArgs.EOF = True
    End Sub

    Private Sub arvirsgr_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetPortrets(Me)

9000:    Exit Sub
ErrorHandler:
9030:    ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:    Err.Clear()
    End Sub
End Class
