' Builds a printed report from the rows already loaded in frmpz02's IGrid1 grid. DataInitialize
' fills the header labels from stored settings and from frmpz02's filter controls, registers
' fields "1" to "14" and reads the univaigada setting. FetchData then copies one grid row into
' those fields per call, with lq as the shared row cursor. DataInitialize must run first, because
' FetchData depends on univaigada. Errors in every handler are passed to Kluda along with the
' numbered label (Erl) where they happened.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arpz02
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' The "frmgrama-karta-univaigada" setting as read by Val. A value of 0 sends grid column "0"
    ''' to field "1". Any other value sends column "1" to field "1", but only 1 also renames
    ''' Label27.
    ''' </summary>
    Dim univaigada As Integer
    ''' <summary>
    ''' Zero-based index of the next grid row to print. It starts at 0, only ever increases and is
    ''' never reset, so each report instance reads the grid once.
    ''' </summary>
    Dim lq As Integer
#Enable Warning IDE1006 ' Naming Styles

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub arpz02_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
20:
130:    Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:    Label3.Text = ZalktisVersija()
160:    Label32.Text = "Konts:" & frmpz02.Combo1.Text _
        & ", Klients: " & frmpz02.Combo2.Text _
        & ", Preču grupa: " & frmpz02.Combo4.Text _
        & ", Prece: " & frmpz02.Combo3.Text _
        & ", laika periodā no: " & frmpz02.DateTimePicker1.Value.ToString("dd.MM.yyyy.") _
        & " līdz " & frmpz02.DateTimePicker2.Value.ToString("dd.MM.yyyy.") _
        & IIf(frmpz02.Check1.Checked = True, " Kontēti dokumenti, ", "") _
        & IIf(frmpz02.Check2.Checked = True, " nekontēti dokumenti.", "")
        ' Both labels are set again near the end of this handler with the currency code.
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
297:    Fields.Add("14")

300:    univaigada = Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
310:    If univaigada = 1 Then Label27.Text = "Gada k.nr."
350:    Label34.Text = "Summa," & Sistēmdati.BilancesValutaKods
360:    Label28.Text = "Summa," & Sistēmdati.BilancesValutaKods
9000:   Exit Sub
' Any step after the failing one is skipped, so fields or labels may be left unset.
ErrorHandler:
9030:   Kluda("arpz02", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The fields are not all in column order. Fields "8" to "12" take columns "9" to "13", and
    ''' field "13" takes column "8". With 3 grid rows, calls with lq = 0, 1 and 2 fill rows. On the
    ''' next call lq = 3 &gt; 2, so EOF is set.
    ''' </summary>
    Private Sub arpz02_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False

50:     If frmpz02.IGrid1.Rows.Count - 1 < lq Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    If univaigada = 0 Then
120:        Me.Fields("1").Value = frmpz02.IGrid1.Cells(lq, "0").Value
121:    Else
122:        Me.Fields("1").Value = frmpz02.IGrid1.Cells(lq, "1").Value
123:    End If

130:    Me.Fields("2").Value = frmpz02.IGrid1.Cells(lq, "2").Value
140:    Me.Fields("3").Value = frmpz02.IGrid1.Cells(lq, "3").Value
150:    Me.Fields("4").Value = frmpz02.IGrid1.Cells(lq, "4").Value
160:    Me.Fields("5").Value = frmpz02.IGrid1.Cells(lq, "5").Value
170:    Me.Fields("6").Value = frmpz02.IGrid1.Cells(lq, "6").Value
180:    Me.Fields("7").Value = frmpz02.IGrid1.Cells(lq, "7").Value
190:    Me.Fields("8").Value = frmpz02.IGrid1.Cells(lq, "9").Value
200:    Me.Fields("9").Value = frmpz02.IGrid1.Cells(lq, "10").Value
210:    Me.Fields("10").Value = frmpz02.IGrid1.Cells(lq, "11").Value
220:    Me.Fields("11").Value = frmpz02.IGrid1.Cells(lq, "12").Value
230:    Me.Fields("12").Value = frmpz02.IGrid1.Cells(lq, "13").Value
240:    Me.Fields("13").Value = frmpz02.IGrid1.Cells(lq, "8").Value
250:    Me.Fields("14").Value = frmpz02.IGrid1.Cells(lq, "14").Value
270:    lq = lq + 1

9000:   Exit Sub
' Setting EOF ends the feed. lq only advances after every field is set, so without this a failing
' row would be fetched again.
ErrorHandler:
9030:   Kluda("arpz02", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes the whole report to arDruka.arSetAinava before any data is fetched.
    ''' </summary>
    Private Sub arpz02_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Kluda("arpz02", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
