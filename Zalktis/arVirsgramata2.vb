' Builds a section report whose header and detail rows come from the open frmvirsg form rather
' than from a database query. DataInitialize fills header labels and registers ten unbound fields,
' FetchData copies one grid row into them per call, and ReportStart passes the report to
' arSetAinava. Any error is logged through ErrorSystem.Kluda with the failing line number.
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class arVirsgramata2
    ''' <summary>
    ''' Index of the next IGrid1 row to copy; starts at zero and only FetchData advances it.
    ''' </summary>
    Dim nl As Integer

    Public Sub New()
        MyBase.New()

        ' The InitializeComponent() call is required for designer support.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Field names registered here must match the grid column keys FetchData reads, or those fields
    ''' stay unbound.
    ''' </summary>
    Private Sub arVirsgramata2_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo err_

130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")

150:    Label3.Text = ZalktisVersija()

160:    Label12.Text = ("Virsgrāmata laikā no " & frmvirsg.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmvirsg.DateTimePicker2.Value.ToString("dd.MM.yyyy"))

230:    Me.Fields.Add("1")
240:    Me.Fields.Add("2")
250:    Me.Fields.Add("3")
260:    Me.Fields.Add("4")
270:    Me.Fields.Add("5")
280:    Me.Fields.Add("6")
290:    Me.Fields.Add("7")
300:    Me.Fields.Add("8")
310:    Me.Fields.Add("ValutasAileD")
320:    Me.Fields.Add("ValutasAileK")


400:    Label31.Text = "Sākuma Saldo," & Sistēmdati.BilancesValuta
410:    Label32.Text = "Apgrozījums," & Sistēmdati.BilancesValuta
420:    Label33.Text = "Beigu Saldo," & Sistēmdati.BilancesValuta

430:    Label4.Text = "Beigu Saldo," & frmvirsg.ComboBox1.Text

9000:   Exit Sub
' Logs method, event name and Erl, then clears the error; labels set before the failure keep their
' values.
err_:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' With Rows.Count of 3, rows 0 to 2 are copied; at nl = 3 the test 2 &lt; 3 ends the report.
    ''' An empty grid gives -1 &lt; 0, so no rows print.
    ''' </summary>
    Private Sub arVirsgramata2_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo err_
20:
30:     eArgs.EOF = False

50:     If frmvirsg.IGrid1.Rows.Count - 1 < nl Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Me.Fields("1").Value = frmvirsg.IGrid1.Cells(nl, "1").Value
110:    Me.Fields("2").Value = frmvirsg.IGrid1.Cells(nl, "2").Value
120:    Me.Fields("3").Value = frmvirsg.IGrid1.Cells(nl, "3").Value
130:    Me.Fields("4").Value = frmvirsg.IGrid1.Cells(nl, "4").Value
140:    Me.Fields("5").Value = frmvirsg.IGrid1.Cells(nl, "5").Value
150:    Me.Fields("6").Value = frmvirsg.IGrid1.Cells(nl, "6").Value
160:    Me.Fields("7").Value = frmvirsg.IGrid1.Cells(nl, "7").Value
170:    Me.Fields("8").Value = frmvirsg.IGrid1.Cells(nl, "8").Value
180:    Me.Fields("ValutasAileD").Value = frmvirsg.IGrid1.Cells(nl, "ValutasAileD").Value
190:    Me.Fields("ValutasAileK").Value = frmvirsg.IGrid1.Cells(nl, "ValutasAileK").Value

200:    nl = nl + 1

9000:   Exit Sub
' Setting EOF stops the report, so a row that failed before nl advanced is not fetched again and
' again.
err_:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub
    ''' <summary>
    ''' Runs before DataInitialize and FetchData.
    ''' </summary>
    Private Sub arVirsgramata2_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo err_

100:    Call arSetAinava(Me)

9000:   Exit Sub
' Logs the failure and continues.
err_:
9030:   Call ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
