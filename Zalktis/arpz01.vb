' Prints the rows of frmpz01's IGrid1 as an unbound ActiveReports section report. DataInitialize
' fills the header labels and registers fields "1" to "15". FetchData then copies one grid row
' into those fields per call, using lp as the row cursor. ReportStart passes the report to
' Zalktis_Citi.arDruka.arSetAinava. Each handler sends errors, with the Erl line label, to
' ErrorSystem.Kluda.
Partial Public Class arpz01

    ''' <summary>
    ''' The header text comes from stored settings and from frmpz01's current filter choices. The
    ''' fields must exist before FetchData assigns them by name. If neither check box is ticked,
    ''' Label32 ends right after the second date.
    ''' </summary>
    Private Sub arpz01_DataInitialize(sender As Object, e As EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo Label9000
20:
130:    Me.Label9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
140:    Me.Label10.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
150:    Me.Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
160:    Me.Label32.Text = "Konts:" & frmpz01.Combo1.Text & ", Klients: " & frmpz01.Combo2.Text & _
                            ", Preču grupa: " & frmpz01.Combo4.Text & ", Prece: " & frmpz01.Combo3.Text & _
                            ", laika periodā no: " & frmpz01.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & _
                            " līdz " & frmpz01.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & _
                            CStr(IIf(frmpz01.Check1.Checked, " Kontēti dokumenti, ", "")) & _
                            CStr(IIf(frmpz01.Check2.Checked, " nekontēti dokumenti.", ""))
190:    Me.Label17.Text = "Summa, " & Sistēmdati.BilancesValuta
191:    Me.Label41.Text = "Summa, " & Sistēmdati.BilancesValuta
192:    Me.Label34.Text = "Summa, " & Sistēmdati.BilancesValuta
193:    Me.Label28.Text = "Summa, " & Sistēmdati.BilancesValuta
230:    Fields.Add("1")
240:    Fields.Add("2")
250:    Fields.Add("3")
260:    Fields.Add("4")
270:    Fields.Add("5")
280:    Fields.Add("6")
290:    Fields.Add("7")
291:    Fields.Add("8")
292:    Fields.Add("9")
293:    Fields.Add("10")
294:    Fields.Add("11")
295:    Fields.Add("12")
296:    Fields.Add("13")
297:    Fields.Add("14")
298:    Fields.Add("15")

9000:   Exit Sub
' Logs the error and returns normally, keeping any labels and fields already set.
Label9000:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz01", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Grid row index for the next FetchData call; as a field it starts at 0.
    ''' </summary>
    Dim lp As Int32

    ''' <summary>
    ''' Grid columns 0 to 14 map to fields "1" to "15". Example: with 3 rows, Count - 1 is 2, so lp
    ''' values 0, 1 and 2 emit rows, and at lp = 3 the test 2 &lt; 3 ends the data. An empty grid
    ''' gives -1 &lt; 0, so the report gets no rows.
    ''' </summary>
    Private Sub arpz01_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo Label9000
20:
30:     eArgs.EOF = False
50:     If frmpz01.IGrid1.Rows.Count - 1 < lp Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
120:    Me.Fields.Item("1").Value = frmpz01.IGrid1.Cells(lp, 0).Value
130:    Me.Fields.Item("2").Value = frmpz01.IGrid1.Cells(lp, 1).Value
140:    Me.Fields.Item("3").Value = frmpz01.IGrid1.Cells(lp, 2).Value
150:    Me.Fields.Item("4").Value = frmpz01.IGrid1.Cells(lp, 3).Value
160:    Me.Fields.Item("5").Value = frmpz01.IGrid1.Cells(lp, 4).Value
170:    Me.Fields.Item("6").Value = frmpz01.IGrid1.Cells(lp, 5).Value
180:    Me.Fields.Item("7").Value = frmpz01.IGrid1.Cells(lp, 6).Value
190:    Me.Fields.Item("8").Value = frmpz01.IGrid1.Cells(lp, 7).Value
200:    Me.Fields.Item("9").Value = frmpz01.IGrid1.Cells(lp, 8).Value
210:    Me.Fields.Item("10").Value = frmpz01.IGrid1.Cells(lp, 9).Value
220:    Me.Fields.Item("11").Value = frmpz01.IGrid1.Cells(lp, 10).Value
230:    Me.Fields.Item("12").Value = frmpz01.IGrid1.Cells(lp, 11).Value
240:    Me.Fields.Item("13").Value = frmpz01.IGrid1.Cells(lp, 12).Value
250:    Me.Fields.Item("14").Value = frmpz01.IGrid1.Cells(lp, 13).Value
260:    Me.Fields.Item("15").Value = frmpz01.IGrid1.Cells(lp, 14).Value
270:    lp = lp + 1

9000:   Exit Sub
' An error before lp is advanced would make the next call read the same row again, so EOF is set
' to stop the report.
Label9000:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz01", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub


    ''' <summary>
    ''' Runs once before any data is fetched.
    ''' </summary>
    Private Sub arpz01_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo Label9000
100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
Label9000:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz01", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
