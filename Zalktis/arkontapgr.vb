' Prints the rows of the parent form's grid as an ActiveReports report. Uzstadijumi must be called
' before the report runs, because both DataInitialize and FetchData read controls through
' VecākForma. DataInitialize fills the header labels from the form's date pickers, combo boxes and
' IGrid2, and registers eleven fields named "1" to "11". FetchData then copies one IGrid1 row into
' those fields per call, using nh as the row cursor.
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arkontapgr
  Dim univaigada As Integer
  Dim VecākForma As frmkontapgr
  ''' <summary>
  ''' Index of the next IGrid1 row to copy. It starts at 0, and only FetchData advances it.
  ''' </summary>
  Dim nh As Integer

  ''' <summary>
  ''' Stores the calling form for the report events to read. The argument must be a frmkontapgr, or
  ''' the assignment fails at run time.
  ''' </summary>
  Public Function Uzstadijumi(ByVal f As Form) As Boolean
    VecākForma = f
  End Function

  Private Sub arkontapgr_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10: On Error GoTo Error_

30: Me.PageSettings.Orientation = PageOrientation.Landscape

60: Label20.Text = DatuIegūšana.GetAtslega("Company")
70: Label21.Text = DatuIegūšana.GetAtslega("NMR")
80: Label3.Text = Dažādi.ZalktisVersija()

90: Label24.Text = "Atlase: Laika periodā no " & VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " &
                   VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy") & "; Konts: " &
                   VecākForma.cb_Account.Text & IIf(VecākForma.Check1.Checked = True, " ar apakškontiem.",
                                                    "") & "; projekts: " & VecākForma.ComboBox1.Text

100: Label22.Text = VecākForma.IGrid2.Cells(0, 1).Text
110: Label17.Text = VecākForma.IGrid2.Cells(0, 2).Text
120: Label28.Text = VecākForma.IGrid2.Cells(2, 1).Text
130: Label27.Text = VecākForma.IGrid2.Cells(2, 2).Text

150: Me.Fields.Add("1")
160: Me.Fields.Add("2")
170: Me.Fields.Add("3")
180: Me.Fields.Add("4")
190: Me.Fields.Add("5")
200: Me.Fields.Add("6")
210: Me.Fields.Add("7")
220: Me.Fields.Add("8")
230: Me.Fields.Add("9")
240: Me.Fields.Add("10")
250: Me.Fields.Add("11")

300: Label26.Text = "Sākuma saldo," & Sistēmdati.BilancesValuta
310: Label16.Text = "Apgrozījuma summa," & Sistēmdati.BilancesValuta
320: Label29.Text = "Beigu saldo," & Sistēmdati.BilancesValuta

9000: Exit Sub
' Logs the failing line number from Erl and clears the error. The report then continues with
' whatever labels and fields were set before the failure.
Error_:
9030: ErrorSystem.Kluda("arkontapgr", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

  ''' <summary>
  ''' Ends the data once nh passes the last row. For example, with 3 rows, calls at nh 0, 1 and 2
  ''' copy rows, and at nh 3 the check 2 &lt; 3 sets EOF.
  ''' </summary>
  Private Sub arkontapgr_FetchData(sender As System.Object, eArgs As FetchEventArgs) Handles Me.FetchData
10: On Error GoTo Error_
20:
30: eArgs.EOF = False
50: If VecākForma.IGrid1.Rows.Count - 1 < nh Then
60:   eArgs.EOF = True
70:   Exit Sub
    End If

101: Me.Fields("1").Value = VecākForma.IGrid1.Cells(nh, "1").Value
103: Me.Fields("2").Value = VecākForma.IGrid1.Cells(nh, "2").Value
110: Me.Fields("3").Value = VecākForma.IGrid1.Cells(nh, "3").Value
120: Me.Fields("4").Value = VecākForma.IGrid1.Cells(nh, "4").Value
130: Me.Fields("5").Value = VecākForma.IGrid1.Cells(nh, "5").Value
140: Me.Fields("6").Value = VecākForma.IGrid1.Cells(nh, "6").Value
150: Me.Fields("7").Value = VecākForma.IGrid1.Cells(nh, "7").Value
160: Me.Fields("8").Value = VecākForma.IGrid1.Cells(nh, "8").Value
170: Me.Fields("9").Value = VecākForma.IGrid1.Cells(nh, "9").Value
180: Me.Fields("10").Value = VecākForma.IGrid1.Cells(nh, "10").Value
190: Me.Fields("11").Value = VecākForma.IGrid1.Cells(nh, "11").Value

220: nh += 1
9000: Exit Sub

' Sets EOF on error. Because nh was not advanced, the report would otherwise fetch the same
' failing row again.
Error_:
9030: ErrorSystem.Kluda("arkontapgr", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
9060: eArgs.EOF = True
  End Sub

  Private Sub arkontapgr_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
10: On Error GoTo Error_

100: arDruka.arSetAinava(Me)

9000: Exit Sub
' Logs the error and clears it, and report generation continues.
Error_:
9030: ErrorSystem.Kluda("arkontapgr", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

End Class
