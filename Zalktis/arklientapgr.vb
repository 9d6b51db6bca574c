' Fills an unbound ActiveReports section report from a parent form that must first be handed in
' through Uzstadijumi. DataInitialize copies the form's date range, grid selections and balance
' captions into labels and registers the fields. FetchData then walks IGrid1 one row per call,
' using the nd cursor.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arklientapgr
	Private univaigada As Integer
	''' <summary>
	''' Parent form that every event handler reads; it is null until Uzstadijumi runs.
	''' </summary>
	Private Vecākforma As frmklientapgr

	Public Function Uzstadijumi(ByVal F As Form) As Boolean
		Vecākforma = F
	End Function
	''' <summary>
	''' Header text comes from the parent's pickers and the first cells of IGrid2, IGrid3 and
	''' IGrid4, so those grids must already hold rows.
	''' </summary>
	Private Sub arklientapgr_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:		On Error GoTo ErrorHandler
60:		Label20.Text = GetAtslega("Company")
70:		Label21.Text = GetAtslega("NMR")
80:		Label3.Text = ZalktisVersija()
90:		Label24.Text = "Atlases nosacījumi: laika periodā no " & Vecākforma.DateTimePicker1.Value.ToString("dd\/MM\/yyyy") & " līdz " & Vecākforma.DateTimePicker2.Value.ToString("dd\/MM\/yyyy") & "; konts: " & Vecākforma.IGrid4.Cells(0, 0).Text & "; klients: " & Vecākforma.IGrid3.Cells(0, 0).Text
100:	Me.Fields.Add("1")
110:	Me.Fields.Add("2")
120:	Me.Fields.Add("3")
130:	Me.Fields.Add("4")
140:	Me.Fields.Add("5")
150:	Me.Fields.Add("6")
160:	Me.Fields.Add("7")
170:	Me.Fields.Add("8")
180:	Me.Fields.Add("Unik")
200:	Label22.Text = Vecākforma.IGrid2.Cells(0, 1).Text
210:	Label17.Text = Vecākforma.IGrid2.Cells(0, 2).Text
220:	Label28.Text = Vecākforma.IGrid2.Cells(2, 1).Text
230:	Label27.Text = Vecākforma.IGrid2.Cells(2, 2).Text
300:	Label26.Text = "Sākuma saldo, " & Sistēmdati.BilancesValuta
310:	Label16.Text = "Apgrozījumu summa, " & Sistēmdati.BilancesValuta
320:	Label29.Text = "Beigu saldo, " & Sistēmdati.BilancesValuta
9000:	Exit Sub
' Logs the failure and clears it, so the report still runs with whatever labels were set.
ErrorHandler:
9030:	Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub
	''' <summary>
	''' Index of the next IGrid1 row to emit; it starts at 0.
	''' </summary>
	Private nd As Integer
	''' <summary>
	''' Grid columns "3" to "10" map to fields "1" to "8", column "1" maps to Unik, and column "2"
	''' is not used. For example, with 3 rows, nd takes the values 0, 1 and 2, and at nd=3 the test
	''' 2&lt;3 sets EOF.
	''' </summary>
	Private Sub arklientapgr_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:		On Error GoTo ErrorHandler
20:
30:		eArgs.EOF = False
50:		If Vecākforma.IGrid1.Rows.Count - 1 < nd Then
60:			eArgs.EOF = True
70:			Exit Sub
		End If
100:	Me.Fields("Unik").Value = Vecākforma.IGrid1.Cells(nd, "1").Value
110:	Me.Fields("1").Value = Vecākforma.IGrid1.Cells(nd, "3").Value
120:	Me.Fields("2").Value = Vecākforma.IGrid1.Cells(nd, "4").Value
130:	Me.Fields("3").Value = Vecākforma.IGrid1.Cells(nd, "5").Value
140:	Me.Fields("4").Value = Vecākforma.IGrid1.Cells(nd, "6").Value
150:	Me.Fields("5").Value = Vecākforma.IGrid1.Cells(nd, "7").Value
160:	Me.Fields("6").Value = Vecākforma.IGrid1.Cells(nd, "8").Value
170:	Me.Fields("7").Value = Vecākforma.IGrid1.Cells(nd, "9").Value
180:	Me.Fields("8").Value = Vecākforma.IGrid1.Cells(nd, "10").Value
200:	nd = nd + 1
9000:	Exit Sub
' Setting EOF here makes a failing row end the report instead of repeating the same row.
ErrorHandler:
9030:	Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
9060:	eArgs.EOF = True
	End Sub

	''' <summary>
	''' Sets the report's page layout before any data is fetched.
	''' </summary>
	Private Sub arklientapgr_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:		On Error GoTo ErrorHandler
100:	arSetPortrets(Me)
9000:	Exit Sub
ErrorHandler:
9030:	Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub
End Class
