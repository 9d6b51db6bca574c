' Lists the Hrono postings whose Tips is 100, joined with their Hronokont and Personal rows, in a
' read-only grid, and sums them into debit, credit and difference totals in a second grid. The
' load routine Atlikapr runs from Load, on every Activated and after a reversal, so the grids are
' rebuilt from the database each time. Edit and new buttons open FrmSakumaatlikjauns, and the
' reverse button passes the selected HronoID to Storno. The date picker is shared state: Atlikapr
' writes each row's date into it, and its ValueChanged handler writes that date back to every Tips
' = 100 row.
Option Strict Off
Option Explicit On
Imports Zalktis
Friend Class frmSakumaatlik
    Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The form is made an MDI child of frmMain while it is built, and the parent is shown so
		' the child has a visible container.
		Me.MdiParent = frmMain
		frmMain.Show()
	End Sub

	''' <summary>
	''' Reloads the grid and totals from all Tips = 100 postings. Cells are written by index, so the
	''' columns built in frmSakumaatlik_Load must already exist. Column 0 holds HronoID, which the reverse
	''' and edit buttons read.
	''' </summary>
	Private Sub Atlikapr()
10:		On Error GoTo ErrorHandler

		' Both totals start at zero and are filled only from grid column 7, so they match exactly
		' what the grid shows.
		Dim kSummaD As Decimal
		Dim kSummaK As Decimal
20:
30:		IGrid1.Rows.Clear()
40:
		' SELECT * returns HronoID and PersonalID from more than one table, so the loop reads the
		' Hrono-qualified names. Only Hronokont rows with Kontets = 1 are included, sorted by
		' debit account and then credit account.
		Dim tmp1 As String

270:	tmp1 = "SELECT * FROM Hrono, Hronokont, Personal "
280:	tmp1 = tmp1 & "WHERE Hrono.Tips = 100 "
290:	tmp1 = tmp1 & "AND Hrono.HronoID = Hronokont.HronoID "
300:	tmp1 = tmp1 & "AND Hrono.Kontets = 1 "
310:	tmp1 = tmp1 & "AND Hrono.PersonalID = Personal.PersonalID "
320:	tmp1 = tmp1 & "ORDER BY DKonts, KKonts"

		' A row with only DKonts set is shown as a debit with a positive column 7. A row with only
		' KKonts set is shown as a credit with a negative column 7. A row that matches neither
		' case leaves columns 1, 4, 5 and 7 empty. Setting DateTimePicker1.Value raises
		' ValueChanged when the date differs, which runs the UPDATE below.
		Dim tmpRaksti As DataTable
340:	tmpRaksti = Zalktis_DAL.DAL.GetDataTable(Me.Name & " Atlikapr;340", tmp1)

360:	For Each row As DataRow In tmpRaksti.Rows
370:		DateTimePicker1.Value = CDate(row("Datums"))

380:		IGrid1.Rows.Add()

400:		IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CInt(row("Hrono.HronoID"))
410:		IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = CInt(row("Hrono.PersonalID"))

420:		IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = CStr(row("Name")) & " " & CStr(row("Vards"))

430:		IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CStr(row("Valutaskods"))

440:		If CStr(row("DKonts")) <> "0" And CStr(row("KKonts")) = "0" Then

450:			IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CStr(row("DKonts"))

460:			IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = CDec(row("Summa"))
470:			IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = 0D

480:			IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = CDec(row("SummaLVL"))

490:
		End If

500:		If CStr(row("DKonts")) = "0" And CStr(row("KKonts")) <> "0" Then

510:			IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CStr(row("KKonts"))

520:			IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = 0D
530:			IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = CDec(row("Summa"))

540:			IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = 0 - CDec(row("SummaLVL"))

550:
		End If

551:		IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = CStr(row("DocName"))
552:		IGrid1.Cells(IGrid1.Rows.Count - 1, 9).Value = CStr(row("DocNr"))
553:		IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = CStr(row("Pamatojums"))
554:		IGrid1.Cells(IGrid1.Rows.Count - 1, 11).Value = CStr(row("PreceID"))
555:		IGrid1.Cells(IGrid1.Rows.Count - 1, 12).Value = CDec(row("DDaudzums"))

556:		IGrid1.Cells(IGrid1.Rows.Count - 1, 8).ForeColor = Color.Magenta
557:		IGrid1.Cells(IGrid1.Rows.Count - 1, 9).ForeColor = Color.Magenta
558:		IGrid1.Cells(IGrid1.Rows.Count - 1, 10).ForeColor = Color.Magenta
559:		IGrid1.Cells(IGrid1.Rows.Count - 1, 11).ForeColor = Color.Magenta
560:		IGrid1.Cells(IGrid1.Rows.Count - 1, 12).ForeColor = Color.Magenta

570:
		Next

580:	tmpRaksti.Dispose()

600:	IGrid1.Cols(0).AutoWidth()
610:	IGrid1.Cols(1).AutoWidth()
620:	IGrid1.Cols(4).AutoWidth()
630:	IGrid1.Cols(5).AutoWidth()
640:	IGrid1.Cols(6).AutoWidth()
650:	IGrid1.Cols(7).AutoWidth()

660:	IGrid1.Rows.AutoHeight()

		' An empty cell converts to 0 and counts as credit 0. For column 7 values 150, -40 and 0:
		' debit 150.00, credit 40.00, difference 110.00.
		Dim lngü As Integer
1020:
1021:
1030:	For lngü = 0 To IGrid1.Rows.Count - 1

1040:		If CDec(IGrid1.Cells(lngü, 7).Value) > 0 Then

1050:			kSummaD = kSummaD + CDec(IGrid1.Cells(lngü, 7).Value)

1060:
		Else

1070:			kSummaK = kSummaK + Math.Abs(CDec(IGrid1.Cells(lngü, 7).Value))

1080:
		End If

1090:
		Next lngü

1100:	IGrid2.Cells(0, 1).Value = kSummaD.ToString("0.00")
1110:	IGrid2.Cells(1, 1).Value = kSummaK.ToString("0.00")
1120:	IGrid2.Cells(2, 1).Value = (kSummaD - kSummaK).ToString("0.00")

1130:	IGrid2.Cols(0).AutoWidth()
1140:	IGrid2.Cols(1).AutoWidth()
1150:	IGrid2.Rows.AutoHeight()

9000:	Exit Sub
' The numbered labels let Erl report which statement failed. The grid can be left partly filled
' after an error.
ErrorHandler:
9020:	Cursor.Current = System.Windows.Forms.Cursors.Default
9030:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Atlikapr", Erl(), Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' The current row's column 0 (HronoID) goes to Storno only after a Yes answer. The grid
	''' reloads whichever answer is given.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:		On Error GoTo ErrorHandler

		' The dialog result is stored as an Integer and compared against DialogResult.Yes.
		Dim satur As Integer
		Dim cMsg As String

20:		If IsNothing(IGrid1.CurRow) Then
			' With no selected row there is nothing to reverse, and the grid is not reloaded.
			Exit Sub
		End If

30:		cMsg = "Vai izdzēst izvēlēto kontējumu !"

40:		satur = System.Windows.Forms.MessageBox.Show(cMsg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

50:		If satur = System.Windows.Forms.DialogResult.Yes Then

60:			Call Zalktis_DB.DatuIevade.Storno(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value)

70:
		End If

80:		Call Atlikapr()

9120:	Exit Sub
' Resets the cursor and reports the failing label through Kluda.
ErrorHandler:
9140:	Cursor.Current = System.Windows.Forms.Cursors.Default
9150:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' The edit form is shown first, then given the selected HronoID through uzstadijumi.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
10:		On Error GoTo ErrorHandler

20:		If IsNothing(IGrid1.CurRow) Then
			Exit Sub
		End If

30:		Call Zalktis_Citi.Dažādi.ParaditF(My.Forms.FrmSakumaatlikjauns)

50:		With My.Forms.FrmSakumaatlikjauns
			' Column 0 is filled by Atlikapr from Hrono.HronoID.
			.uzstadijumi(CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value))
		End With

210:	Exit Sub

' Same reporting as the other handlers, and Err is also cleared.
ErrorHandler:
230:	Cursor.Current = System.Windows.Forms.Cursors.Default
240:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command3_Click", Erl(), Err.Number, Err.Source, Err.Description)
250:	Err.Clear()
	End Sub

	''' <summary>
	''' Opens the same entry form without calling uzstadijumi, so no existing posting is passed to
	''' it.
	''' </summary>
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
10:		On Error GoTo ErrorHandler

20:		Call Zalktis_Citi.Dažādi.ParaditF(My.Forms.FrmSakumaatlikjauns)

100:	Exit Sub
ErrorHandler:
120:	Cursor.Current = System.Windows.Forms.Cursors.Default
130:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command5_Click", Erl(), Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' Reloading on every activation picks up changes made in FrmSakumaatlikjauns. On first show,
	''' both Load and this handler call Atlikapr.
	''' </summary>
	Private Sub frmSakumaatlik_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
10:		On Error GoTo ErrorHandler

20:		Call Atlikapr()

220:	Exit Sub
ErrorHandler:
240:	Cursor.Current = System.Windows.Forms.Cursors.Default
250:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Activate", Erl(), Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' Columns are added in the index order Atlikapr writes to, so keys "1" to "13" map to indexes
	''' 0 to 12. The format "{0:0.00;-0.00; }" shows a zero debit or credit as blank. Column 7 still
	''' shows 0.00, and quantities show up to four decimals. Atlikapr is called last because it
	''' needs the columns and IGrid2's three rows.
	''' </summary>
	Private Sub frmSakumaatlik_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:		On Error GoTo ErrorHandler

60:
100:	IGrid1.ReadOnly = True
110:	IGrid1.RowMode = True
120:	IGrid1.Rows.Clear()
130:	IGrid1.Cols.Add("1", "Kārta")
140:	IGrid1.Cols.Add("2", "Konts")
150:	IGrid1.Cols.Add("3", "PersonalID")
		' PersonalID is kept in the row but hidden from view.
		IGrid1.Cols("3").Visible = False
160:	IGrid1.Cols.Add("4", "Klients")
170:	IGrid1.Cols.Add("5", "Deb.summa")
180:	IGrid1.Cols.Add("6", "Kred.summa")
190:	IGrid1.Cols.Add("7", "Valūta")
200:	IGrid1.Cols.Add("8", "Summa," & Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta"))
201:	IGrid1.Cols.Add("9", "Dok.nosaukums")
202:	IGrid1.Cols.Add("10", "Dok.numurs")
203:	IGrid1.Cols.Add("11", "Pamatojums")
204:	IGrid1.Cols.Add("12", "Preču kods")
205:	IGrid1.Cols.Add("13", "Daudzums")
210:	IGrid1.Cols(4).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
220:	IGrid1.Cols(5).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
230:	IGrid1.Cols(7).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
231:	IGrid1.Cols(12).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight

240:	IGrid1.Cols(4).CellStyle.FormatString = "{0:0.00;-0.00; }"
250:	IGrid1.Cols(5).CellStyle.FormatString = "{0:0.00;-0.00; }"
260:	IGrid1.Cols(7).CellStyle.FormatString = "{0:0.00;-0.00}"
270:	IGrid1.Cols(12).CellStyle.FormatString = "{0:0.####}"

300:	IGrid2.ReadOnly = True
310:	IGrid2.Cols.Add("1", "Posteņi")
320:	IGrid2.Cols.Add("2", "Bilances vērtība")
330:	IGrid2.Cols("2").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
340:	IGrid2.Header.Visible = False
350:	IGrid2.Rows.Count = 3
360:	IGrid2.Cells(0, 0).Value = "Kopā debetā"
370:	IGrid2.Cells(1, 0).Value = "Kopā kredītā"
380:	IGrid2.Cells(2, 0).Value = "Starpība (D-K)"
390:	IGrid2.RowMode = True

1270:	Call Atlikapr()

9000:	Exit Sub
' Resets the cursor and reports the failing label through Kluda.
ErrorHandler:
9020:	Cursor.Current = System.Windows.Forms.Cursors.Default
9030:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
	End Sub

	''' <summary>
	''' Writes the chosen date to every Tips = 100 row as a #MM/dd/yyyy 03:00:00 PM# literal. The
	''' escaped slash keeps "/" regardless of culture. This handler also runs when Atlikapr loads a
	''' row whose date differs from the picker.
	''' </summary>
	Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
10:		On Error GoTo ErrorHandler

20:		Call Zalktis_DB.Apkope.SQLizpilde("UPDATE Hrono SET Datums = #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 03:00:00 PM# WHERE Tips = 100", Me.Name)

100:	Exit Sub

' The error is reported and then cleared, so the picker keeps its new value.
ErrorHandler:
120:	Cursor.Current = System.Windows.Forms.Cursors.Default
130:	Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "DateTimePicker1_ValueChanged", Erl(), Err.Number, Err.Source, Err.Description)
140:	Err.Clear()
	End Sub

End Class
