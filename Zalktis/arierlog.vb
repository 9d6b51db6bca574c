' Builds a printable report from the rows already shown in the grid on frmierlog. DataInitialize
' fills the header labels and registers twelve unbound fields. FetchData then copies one grid row
' per call into those fields, using the row counter mz. ReportStart passes the report to
' arDruka.arSetAinava before printing. Each handler sends failures to Kluda with its method name
' and the Erl step label.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arierlog

    ''' <summary>
    ''' The selection label adds the unique-number filter only when frmierlog.TextBox1 has text,
    ''' followed by the picker's year and month. FetchData fills the fields by these same names.
    ''' </summary>
    Private Sub arierlog_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler


60:     Me.Label6.Text = "Firma, uzņēmums: " & DatuIegūšana.GetAtslega("Company")
70:     Me.Label14.Text = "Reģistrācijas nr." & DatuIegūšana.GetAtslega("NMR")
80:     Me.Label3.Text = Dažādi.ZalktisVersija()
90:     Me.Label20.Text = "Atlase: " & IIf(frmierlog.TextBox1.TextLength = 0, "", "meklēt pēc unik.k.nr." & frmierlog.TextBox1.Text) & "; laika periodā : " & frmierlog.DateTimePicker1.Value.ToString("yyyy'.gada 'MMMM")
100:     Me.Fields.Add("K")
110:      Me.Fields.Add("2")
120:      Me.Fields.Add("3")
130:      Me.Fields.Add("4")
140:      Me.Fields.Add("5")
150:      Me.Fields.Add("6")
160:      Me.Fields.Add("7")
170:      Me.Fields.Add("8")
180:      Me.Fields.Add("9")
190:      Me.Fields.Add("10")
200:      Me.Fields.Add("11")
210:      Me.Fields.Add("12")
9000: Exit Sub
ErrorHandler:
9030: Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    End Sub
    ''' <summary>
    ''' Zero-based index of the next grid row to copy. It starts at 0 and FetchData advances it once
    ''' per row.
    ''' </summary>
    Dim mz As Integer ' līnijas numurs
    ''' <summary>
    ''' Field "K" takes grid column "1", and fields "2" to "12" take the columns of the same name.
    ''' With 3 grid rows, calls at mz = 0, 1 and 2 fill the fields. The call at mz = 3 is past Count
    ''' - 1 = 2, so it sets EOF.
    ''' </summary>
    Private Sub arierlog_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

20:
30:     eArgs.EOF = False
50:     If frmierlog.IGrid1.Rows.Count - 1 < mz Then
60:         eArgs.EOF = True
70:         Exit Sub
80:     End If
103:    Me.Fields("K").Value = frmierlog.IGrid1.Cells(mz, "1").Value
110:    Me.Fields("2").Value = frmierlog.IGrid1.Cells(mz, "2").Value
120:    Me.Fields("3").Value = frmierlog.IGrid1.Cells(mz, "3").Value
130:    Me.Fields("4").Value = frmierlog.IGrid1.Cells(mz, "4").Value
140:    Me.Fields("5").Value = frmierlog.IGrid1.Cells(mz, "5").Value
150:    Me.Fields("6").Value = frmierlog.IGrid1.Cells(mz, "6").Value
160:    Me.Fields("7").Value = frmierlog.IGrid1.Cells(mz, "7").Value
170:    Me.Fields("8").Value = frmierlog.IGrid1.Cells(mz, "8").Value
180:    Me.Fields("9").Value = frmierlog.IGrid1.Cells(mz, "9").Value
190:    Me.Fields("10").Value = frmierlog.IGrid1.Cells(mz, "10").Value
200:    Me.Fields("11").Value = frmierlog.IGrid1.Cells(mz, "11").Value
210:    Me.Fields("12").Value = frmierlog.IGrid1.Cells(mz, "12").Value
220:    mz = mz + 1
9000: Exit Sub
' An error before the increment leaves mz unchanged. Setting EOF stops the report rather than
' fetching the same row again.
ErrorHandler:
9030: Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
9060:     eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched.
    ''' </summary>
    Private Sub arierlog_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:     arDruka.arSetAinava(Me)
9000: Exit Sub
ErrorHandler:
9030: Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    End Sub
End Class
