' Prints the rows of the grid IGrid1 on form frmvirsg as a section report with eight columns. The
' header shows the stored Company and NMR values, the program version and the date range taken
' from that form's two date pickers. DataInitialize sets the header and declares fields "1" to
' "8". FetchData then copies one grid row into those fields per call. The form must already be
' open with its grid filled before the report runs.
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi
Public Class arVirsgramata
    ''' <summary>
    ''' nk is the index of the next grid row to copy. It starts at 0 and only counts up, because
    ''' nothing here resets it.
    ''' </summary>
    Dim nk As Int32
    Private Sub arVirsgramata_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo ErrorHandler
130:    Label9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
150:    Label3.Text = ZalktisVersija()
160:    Label12.Text = "Virsgrāmata laikā no " & frmvirsg.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmvirsg.DateTimePicker2.Value.ToString("dd.MM.yyyy")
230:    Fields.Add("1")
240:    Fields.Add("2")
250:    Fields.Add("3")
260:    Fields.Add("4")
270:    Fields.Add("5")
280:    Fields.Add("6")
290:    Fields.Add("7")
300:    Fields.Add("8")
9000:   Exit Sub
' Erl reports the numbered line that failed. Err.Clear lets the report go on.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Example: with 3 grid rows, Count - 1 is 2. Calls with nk = 0, 1 and 2 fill the fields. The
    ''' fourth call sees 2 &lt; 3 and ends the data.
    ''' </summary>
    Private Sub arVirsgramata_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
50:     If frmvirsg.IGrid1.Rows.Count - 1 < nk Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    Fields.Item("1").Value = frmvirsg.IGrid1.Cells(nk, "1").Value
110:    Fields.Item("2").Value = frmvirsg.IGrid1.Cells(nk, "2").Value
120:    Fields.Item("3").Value = frmvirsg.IGrid1.Cells(nk, "3").Value
130:    Fields.Item("4").Value = frmvirsg.IGrid1.Cells(nk, "4").Value
140:    Fields.Item("5").Value = frmvirsg.IGrid1.Cells(nk, "5").Value
150:    Fields.Item("6").Value = frmvirsg.IGrid1.Cells(nk, "6").Value
160:    Fields.Item("7").Value = frmvirsg.IGrid1.Cells(nk, "7").Value
170:    Fields.Item("8").Value = frmvirsg.IGrid1.Cells(nk, "8").Value
180:    nk = nk + 1
9000:   Exit Sub
' Setting EOF ends the data after a failing row instead of fetching it again with nk unchanged.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arVirsgramata_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorHandler
        ' Runs before any data is fetched, passing this report to arDruka.arSetPortrets.
        arDruka.arSetPortrets(Me)
9000:   Exit Sub
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
