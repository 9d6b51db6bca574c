Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports DataTable = System.Data.DataTable


''' <summary>
''' The whole VAT journal frmPVNzurn_v2 prints on one sheet: every column of its grid, row by row.
''' Written after arpvnzurn_v2_2, which prints the second half of the columns.
''' </summary>
Public Class ArPVNzurn_v2
    ''' <summary>
    ''' Index of the next grid row to hand out. It starts at 0 and only grows, so one instance walks
    ''' the grid once.
    ''' </summary>
    Dim fc As Integer


    ''' <summary>
    ''' The unbound fields "1" to "34" must exist before the first FetchData. The Detail boxes bind
    ''' to these names by DataField, so the strings must match exactly. The period title comes from
    ''' the picker: year 2024, month 3 gives "par 2024.gada  " followed by Menesi(3).
    ''' </summary>
    Private Sub ArPVNzurn_v2_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
50:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
52:     LabelMaksatajs.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
60:     Label80.Text = "par " & frmPVNzurn_v2.DateTimePicker1.Value.ToString("yyyy") & ".gada  " & Zalktis_Citi.Dažādi.Menesi(frmPVNzurn_v2.DateTimePicker1.Value.Month)
70:     Label17.Text = "6.PIELIKUMS" & vbCrLf & "Ministru Kabineta" & vbCrLf & "2013.gada 03.janvāra" & vbCrLf & "Noteikumiem Nr.17"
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
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
220:    Me.Fields.Add("13")
230:    Me.Fields.Add("14")
240:    Me.Fields.Add("15")
250:    Me.Fields.Add("16")
260:    Me.Fields.Add("17")
270:    Me.Fields.Add("18")
280:    Me.Fields.Add("19")
290:    Me.Fields.Add("20")
300:    Me.Fields.Add("21")
310:    Me.Fields.Add("22")
320:    Me.Fields.Add("23")
330:    Me.Fields.Add("24")
340:    Me.Fields.Add("25")
350:    Me.Fields.Add("26")
360:    Me.Fields.Add("27")
370:    Me.Fields.Add("28")
380:    Me.Fields.Add("29")
390:    Me.Fields.Add("30")
400:    Me.Fields.Add("31")
410:    Me.Fields.Add("32")
420:    Me.Fields.Add("33")
430:    Me.Fields.Add("34")

8080:   Exit Sub
' Erl reports the numbered line that failed. The error is cleared and the sub ends, so any fields
' not yet added stay missing.
ErrorHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Supplies one grid row per call. The grid columns must carry the keys "1" to "34". On an
    ''' empty grid, Rows.Count - 1 is -1, so 0 &gt; -1 ends the data at once and no detail rows
    ''' print.
    ''' </summary>
    Private Sub ArPVNzurn_v2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
40:     If fc > frmPVNzurn_v2.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If

100:    Me.Fields("1").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "1").Value
110:    Me.Fields("2").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "2").Value
120:    Me.Fields("3").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "3").Value
130:    Me.Fields("4").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "4").Value
140:    Me.Fields("5").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "5").Value
150:    Me.Fields("6").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "6").Value
160:    Me.Fields("7").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "7").Value
170:    Me.Fields("8").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "8").Value
180:    Me.Fields("9").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "9").Value
190:    Me.Fields("10").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "10").Value
200:    Me.Fields("11").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "11").Value
210:    Me.Fields("12").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "12").Value
220:    Me.Fields("13").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "13").Value
230:    Me.Fields("14").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "14").Value
240:    Me.Fields("15").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "15").Value
250:    Me.Fields("16").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "16").Value
260:    Me.Fields("17").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "17").Value
270:    Me.Fields("18").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "18").Value
280:    Me.Fields("19").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "19").Value
290:    Me.Fields("20").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "20").Value
300:    Me.Fields("21").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "21").Value
310:    Me.Fields("22").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "22").Value
320:    Me.Fields("23").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "23").Value
330:    Me.Fields("24").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "24").Value
340:    Me.Fields("25").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "25").Value
350:    Me.Fields("26").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "26").Value
360:    Me.Fields("27").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "27").Value
370:    Me.Fields("28").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "28").Value
380:    Me.Fields("29").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "29").Value
390:    Me.Fields("30").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "30").Value
400:    Me.Fields("31").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "31").Value
410:    Me.Fields("32").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "32").Value
420:    Me.Fields("33").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "33").Value
430:    Me.Fields("34").Value = frmPVNzurn_v2.IGrid1.Cells(fc, "34").Value

440:    fc += 1
8080:   Exit Sub
' EOF is forced here because fc is not advanced after an error. Without it the same failing row
' would be fetched again and again.
ErrorHandler:
10000:  Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
9050:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' If this call fails, the error is logged and swallowed. The report then keeps the designer
    ''' page settings, which are already landscape.
    ''' </summary>
    Private Sub ArPVNzurn_v2_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
' Logs the failure with the numbered line and lets the report continue.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
