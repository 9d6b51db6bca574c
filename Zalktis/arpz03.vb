''' <summary>
''' Builds a section report whose header shows company settings and the filters chosen on form
''' frmpz03, and whose detail rows are read from that form's IGrid1. DataInitialize runs first: it
''' fills the labels, registers thirteen fields named "1" to "13" and loads the univaigada setting.
''' FetchData then copies grid row lr into those fields on each call until lr passes the last row.
''' Each handler logs errors through ErrorSystem.Kluda with its own name and the failing line
''' number.
''' </summary>
Public Class arpz03
    ''' <summary>
    ''' Read with Val, so non-numeric setting text gives 0; any nonzero value takes field "1" from
    ''' grid column 1 instead of column 0 and renames Label27.
    ''' </summary>
    Private univaigada As Integer
    Private Sub arpz03_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo ErrorHandler
20:
        'Nosaukums
130:    Label9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")

        'Reģistrācijas numurs
140:    Label10.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

150:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija


        'Visi parametri
160:    Label32.Text = "Konts:" & frmpz03.Combo1.Text & ", Klients: " & frmpz03.Combo2.Text & ", Preču grupa: " & frmpz03.Combo4.Text & ", Prece: " & frmpz03.Combo3.Text & ", laika periodā no: " _
        & frmpz03.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & frmpz03.DateTimePicker2.Value.ToString("dd.MM.yyyy.") _
        & IIf(frmpz03.Check1.Checked = True, " Kontēti dokumenti, ", "") & IIf(frmpz03.Check2.Checked = True, " nekontēti dokumenti.", "")

        ' Both amount column captions carry the balance currency from Sistēmdati.
        Label34.Text = "Summa, " & Sistēmdati.BilancesValuta
        Label28.Text = "Summa, " & Sistēmdati.BilancesValuta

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

300:    univaigada = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))

310:    If univaigada <> 0 Then
            Label27.Text = "Gada k.nr."
        End If

9000:   Exit Sub

ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz03", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Zero-based index of the next grid row to fetch; it starts at 0 and grows by one per fetched
    ''' row.
    ''' </summary>
    Dim lr As Integer
    ''' <summary>
    ''' Example: with 3 grid rows, calls with lr 0, 1 and 2 fill the fields, and the fourth call
    ''' sees 2 &lt; 3 and sets EOF. A cell that CInt, CDate or CDec cannot convert jumps to the
    ''' handler.
    ''' </summary>
    Private Sub arpz03_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
50:     If frmpz03.IGrid1.Rows.Count - 1 < lr Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If


        'IF GADA UNIVAIGADA
110:    If univaigada = 0 Then
120:        Fields("1").Value = CInt(frmpz03.IGrid1.Cells(lr, 0).Value)
121:    Else
122:        Fields("1").Value = CInt(frmpz03.IGrid1.Cells(lr, 1).Value)
123:    End If
130:    Fields("2").Value = CDate(frmpz03.IGrid1.Cells(lr, 2).Value)
140:    Fields("3").Value = CStr(frmpz03.IGrid1.Cells(lr, 3).Value)
150:    Fields("4").Value = CStr(frmpz03.IGrid1.Cells(lr, 4).Value)
160:    Fields("5").Value = CStr(frmpz03.IGrid1.Cells(lr, 5).Value)
170:    Fields("6").Value = CStr(frmpz03.IGrid1.Cells(lr, 6).Value)
180:    Fields("7").Value = CStr(frmpz03.IGrid1.Cells(lr, 7).Value)
190:    Fields("8").Value = CDec(frmpz03.IGrid1.Cells(lr, 8).Value)
200:    Fields("9").Value = CDec(frmpz03.IGrid1.Cells(lr, 9).Value)
210:    Fields("10").Value = CDec(frmpz03.IGrid1.Cells(lr, 10).Value)
220:    Fields("11").Value = CDec(frmpz03.IGrid1.Cells(lr, 11).Value)
230:    Fields("12").Value = CDec(frmpz03.IGrid1.Cells(lr, 12).Value)
240:    Fields("13").Value = CDec(frmpz03.IGrid1.Cells(lr, 13).Value)

270:    lr = lr + 1

9000:   Exit Sub


' Setting EOF here ends the report at the failing row instead of fetching again.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz03", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arpz03_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorHandler


100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub

' The error is only logged and cleared, so the report still runs.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz03", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
