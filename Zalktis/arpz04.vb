' Prints the rows of the grid IGrid1 on form frmpz04 as a section report. DataInitialize fills the
' header labels from stored settings and from the form's filter choices, then registers thirteen
' unbound fields. FetchData is called once per record and copies one grid row into those fields,
' advancing a row counter until it passes the last row. The univaigada setting, read in
' DataInitialize, decides which grid column feeds field "1". Every handler reports errors through
' ErrorSystem.Kluda.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpz04
    Inherits GrapeCity.ActiveReports.SectionReport
    ''' <summary>
    ''' Read from the "frmgrama-karta-univaigada" setting through Val, so a missing or non-numeric
    ''' value gives 0 and field "1" then takes grid column 0; any other value switches it to column
    ''' 1.
    ''' </summary>
    Private univaigada As Integer

    Public Sub New()
        ' Required for Windows Form Designer support
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' FetchData depends on the fields added here, and their names must match the ones it writes.
    ''' </summary>
    Private Sub arpz04_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
20:
130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:    Label3.Text = Dažādi.ZalktisVersija()
160:    Label32.Text = "Konts:" & frmpz04.Combo1.Text & ", Klients: " & frmpz04.Combo2.Text & ", Preču grupa: " & frmpz04.Combo4.Text & ", Prece: " & frmpz04.Combo3.Text & ", laika periodā no: " & frmpz04.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & frmpz04.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & IIf(frmpz04.Check1.Checked, " Kontēti dokumenti, ", "") & IIf(frmpz04.Check2.Checked, " nekontēti dokumenti.", "")
        Label34.Text = "Summa, " & Globals.Sistēmdati.BilancesValuta
        Label28.Text = "Summa, " & Globals.Sistēmdati.BilancesValuta
230:    Me.Fields.Add("1")
240:    Me.Fields.Add("K2")
250:    Me.Fields.Add("3")
260:    Me.Fields.Add("4")
270:    Me.Fields.Add("5")
280:    Me.Fields.Add("6")
290:    Me.Fields.Add("7")
291:    Me.Fields.Add("8")
292:    Me.Fields.Add("9")
293:    Me.Fields.Add("10")
294:    Me.Fields.Add("11")
295:    Me.Fields.Add("12")
296:    Me.Fields.Add("13")
300:    univaigada = Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
310:    If univaigada <> 0 Then Label27.Text = "Gada kārtas nr."
9000:   Exit Sub
' Logs the failure with its Erl line label, then leaves the sub, so labels and fields after the
' failing line stay unset.
ErrorHandler:
9030:   ErrorSystem.Kluda("arpz04", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' With 3 grid rows, Count - 1 is 2: ls 0, 1 and 2 each fill a record, and at ls 3 the check 2
    ''' &lt; 3 ends the data.
    ''' </summary>
    Private Sub arpz04_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' Static keeps the row index between FetchData calls; it starts at 0 and nothing here
        ' resets it.
        Static ls As Integer
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
50:     If frmpz04.IGrid1.Rows.Count - 1 < ls Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    If univaigada = 0 Then
110:        Me.Fields("1").Value = frmpz04.IGrid1.Cells(ls, 0).Value
120:    Else
121:        Me.Fields("1").Value = frmpz04.IGrid1.Cells(ls, 1).Value
122:    End If
130:    Me.Fields("K2").Value = frmpz04.IGrid1.Cells(ls, 2).Value
140:    Me.Fields("3").Value = frmpz04.IGrid1.Cells(ls, 3).Value
150:    Me.Fields("4").Value = frmpz04.IGrid1.Cells(ls, 4).Value
160:    Me.Fields("5").Value = frmpz04.IGrid1.Cells(ls, 5).Value
170:    Me.Fields("6").Value = frmpz04.IGrid1.Cells(ls, 6).Value
180:    Me.Fields("7").Value = frmpz04.IGrid1.Cells(ls, 7).Value
190:    Me.Fields("8").Value = frmpz04.IGrid1.Cells(ls, 8).Value
200:    Me.Fields("9").Value = frmpz04.IGrid1.Cells(ls, 9).Value
210:    Me.Fields("10").Value = frmpz04.IGrid1.Cells(ls, 10).Value
220:    Me.Fields("11").Value = frmpz04.IGrid1.Cells(ls, 11).Value
230:    Me.Fields("12").Value = frmpz04.IGrid1.Cells(ls, 12).Value
240:    Me.Fields("13").Value = frmpz04.IGrid1.Cells(ls, 13).Value
270:    ls = ls + 1
9000:   Exit Sub
' Setting EOF ends the data after an error, so the report is not asked for more rows.
ErrorHandler:
9030:   ErrorSystem.Kluda("arpz04", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs arDruka.arSetAinava on this report before any data is fetched.
    ''' </summary>
    Private Sub arpz04_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda("arpz04", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
