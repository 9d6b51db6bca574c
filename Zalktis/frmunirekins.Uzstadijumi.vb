' Loads a saved journal entry into this form, resets the form for a new entry, rebuilds the
' account dropdowns when the currency changes, and adds default item rows. uzstādījumi reads the
' header from the first row of a Hrono/Hronokont join. It then runs the same join twice more: once
' to fill IGrid1 with the item lines and once to read the Kontets flag. A second query fills up to
' three VAT rows of IGrid2, and the loader then adds up the totals row and the PZrekviziti
' details. Both uzstādījumi and Pārbūvēttabulu set hronoidentifikācija to -1, and Pārbūvēttabulu
' adds its blank item row by clicking Command2. Every routine sends errors to ErrorSystem.Kluda
' together with the numeric line label from Erl.
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Friend Class frmunirekins
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Reads the HronoID given in IDE, which is joined into the SQL text as a number. If the ID has
	''' no joined rows, a message is shown and nothing is loaded. An entry whose Hrono.Tips is not
	''' 17 closes the form. The same command is executed three times with unchanged text, and each
	''' new reader starts again at the first joined row.
	''' </summary>
	Public Function uzstādījumi(ByRef IDE As Integer) As Integer
10:		On Error GoTo kluda
		' Declared outside the Using block so the handler at kluda can still close a reader that a
		' failure left open.
		Dim datareader As OleDbDataReader = Nothing
		' Set to -1 before loading, which is the same value Pārbūvēttabulu uses when it prepares a
		' new entry.
		hronoidentifikācija = -1
		' Cleared here, whereas Pārbūvēttabulu writes "Jauns" into the same label.
		Label5.Text = ""
		
		'''''''''''''''''''''''''''''''''''''''''''''''
		
31:		Using DataComm As New OleDbCommand("", DBcnn)
			
40:			DataComm.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
41:			datareader = DataComm.ExecuteReader
			
			
50:			If Not datareader.Read Then
60:				datareader.Close()
70:				DataComm.Dispose()
80:				MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
90:				Exit Function
			End If
			
200:		If CInt(datareader("Hrono.Tips")) <> 17 Then
250:			datareader.Close()
260:			DataComm.Dispose()
270:			MessageBox.Show("Forma 'frmrekins' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
280:			Me.Close()
				' The reader and command were closed just above, so returning here leaves no open
				' reader on the shared connection.
				Exit Function
290:		End If
			
300:		System.Windows.Forms.Application.DoEvents()
310:		DateTimePicker1.Value = datareader.Item("Datums")
			
362:		If IsDBNull(datareader("Dateterm")) Then
363:			DateTimePicker2.Value = Date.Now
364:			DateTimePicker2.Checked = False
365:		Else
				' A null term date and a stored 1900-01-01 both mean "no term". For example,
				' 1900-01-01 formats as "01011900", so the picker gets today's date and stays
				' unchecked instead of showing that placeholder.
				If CDate(datareader.Item("Dateterm")).ToString("ddMMyyyy") = "01011900" Then
366:				DateTimePicker2.Value = Date.Now
367:				DateTimePicker2.Checked = False
				Else
368:				DateTimePicker2.Value = datareader.Item("Dateterm")
369:				DateTimePicker2.Checked = True
370:			End If
			End If
			
371:		txtFields.Text = datareader.Item("DocNr")
			'Grāmatojuma dok nr
			
380:		Combo1.Text = datareader.Item("Hrono.Rezerve1")
			'Saistību veids
			
390:		Combo5.Text = datareader.Item("Hrono.Rezerve2")
			'Saistību novērtējuma valsts
			
410:		Combo3.Text = datareader.Item("Valutaskods")
			'Valūta
			
420:		Combo101.Text = datareader.Item("DocName")
			'Dokuments
			
			
500:		ComboIeraksts.SetComboIerakstsID(ComboBox1, datareader.Item("PersonalID"))
			'Kreditors
			
510:		AutoSetIDCombo(ComboBox3, datareader.Item("ProjektsID"))
			'Projekts
			
555:		System.Windows.Forms.Application.DoEvents()
			
560:		Combo8.Text = datareader.Item("Fadr")
570:		Combo9.Text = datareader.Item("Kadr")
580:		Text1.Text = datareader.Item("Pamatojums")
			
590:		datareader.Close()
			
600:		datareader = DataComm.ExecuteReader
			
			
670:		IGrid1.Rows.Clear()
			
680:		Do While datareader.Read
690:			If CInt(datareader("Hronokont.Tips")) = 1 Then
					
700:				IGrid1.Rows.Add()
					' Only Hronokont rows with Tips 1 become item rows, and Rows.Count - 1 always
					' points at the row just added. The price comes from Cena unless the quantity
					' is nonzero and Cena is 0. In that case it is derived as Summa / DDaudzums to
					' four places: Summa 10 and quantity 3 give 33333.33… for Apalot, and its
					' result times 0.0001 becomes the price.
					With IGrid1
701:					.Cells(.Rows.Count - 1, "Kods").Value = CStr(datareader("Hronokont.Rezerve3"))
710:					.Cells(.Rows.Count - 1, "Nosaukums").Value = CStr(datareader("Text"))
720:					.Cells(.Rows.Count - 1, "Vieniba").Value = CStr(datareader("Hronokont.Rezerve2"))
721:					.Cells(.Rows.Count - 1, "Daudzums").Value = CDec(datareader("DDaudzums"))
722:					If CDec(datareader("DDaudzums")) = 0 Then
723:						.Cells(.Rows.Count - 1, "Cena").Value = CDec(datareader("Cena"))
725:					Else
730:						If CDbl(datareader("Cena")) = 0 Then
731:							.Cells(.Rows.Count - 1, "Cena").Value = Apalot(CDec(datareader("Summa")) / CDec(datareader("DDaudzums")) * 10000) * 0.0001D
732:						Else
733:							.Cells(.Rows.Count - 1, "Cena").Value = CDec(datareader("Cena"))
734:						End If
735:					End If
740:					.Cells(.Rows.Count - 1, "PVN%").Value = CDec(datareader("PVN"))
750:					.Cells(.Rows.Count - 1, "SummaVAL").Value = CDec(datareader("Summa"))
761:					.Cells(.Rows.Count - 1, "SummaBIL").Value = CDec(datareader("SummaLVL"))
						
762:					.Cells(.Rows.Count - 1, "Debets").Value = CStr(datareader("DKonts"))
763:					.Cells(.Rows.Count - 1, "Kredits").Value = CStr(datareader("KKonts"))
					End With
					
770:			End If
				
790:		Loop
			
810:		datareader.Close()
			
811:		datareader = DataComm.ExecuteReader()
812:		datareader.Read()
			
820:		If CInt(datareader("Kontets")) = 1 Then
				' The previous loop used up every row, so the command is run again and only its
				' first row is read for the Kontets flag. This works because the earlier header
				' check proved that at least one row exists.
				Check1.Checked = True
			Else
				Check1.Checked = False
			End If
			
840:		IGrid2.Rows.Item(0).Tag = -1
841:		IGrid2.Rows.Item(1).Tag = -1
842:		IGrid2.Rows.Item(2).Tag = -1
			
			'''''''''''''''''''''''
			
845:		datareader.Close()
846:		DataComm.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hronokont.Tips=3 AND Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
			
850:		datareader = DataComm.ExecuteReader
			
860:		If datareader.Read Then
865:			IGrid2.Rows.Item(0).Tag = CInt(Val(datareader("PVN")))
				' Tips 3 rows fill IGrid2 rows 0, 1 and 2 in HronokontID order, and any further
				' VAT rows are ignored. Tag holds the VAT percent as an integer, and -1 marks a
				' row with no VAT line. A row is made visible only when it is filled.
				With IGrid2
866:				.Cells(0, "Postenis").Value = "PVN " & CStr(datareader("PVN")) & "%"
870:				.Cells(0, "SummaVAL").Value = CDec(datareader("Summa"))
871:				.Cells(0, "SummaBIL").Value = CDec(datareader("SummaLVL"))
					
872:				.Cells(0, "Debets").Value = CStr(datareader("DKonts"))
873:				.Cells(0, "Kredits").Value = CStr(datareader("KKonts"))
874:				.Rows(0).Visible = True
				End With
880:		End If
			
890:		If datareader.Read Then
905:			IGrid2.Rows.Item(1).Tag = CInt(Val(datareader("PVN")))
				' The second Tips 3 row, if there is one, goes to IGrid2 row 1 in the same way.
				With IGrid2
906:				.Cells(1, "Postenis").Value = "PVN " & CStr(datareader("PVN")) & "%"
907:				.Cells(1, "SummaVAL").Value = CDec(datareader("Summa"))
908:				.Cells(1, "SummaBIL").Value = CDec(datareader("SummaLVL"))
					
909:				.Cells(1, "Debets").Value = CStr(datareader("DKonts"))
910:				.Cells(1, "Kredits").Value = CStr(datareader("KKonts"))
911:				.Rows(1).Visible = True
				End With
912:		End If
			
915:		If datareader.Read Then
916:			IGrid2.Rows.Item(2).Tag = CInt(Val(datareader("PVN")))
				' The third Tips 3 row goes to IGrid2 row 2. This is the last VAT slot.
				With IGrid2
917:				.Cells(2, "Postenis").Value = "PVN " & CStr(datareader("PVN")) & "%"
918:				.Cells(2, "SummaVAL").Value = CDec(datareader("Summa"))
919:				.Cells(2, "SummaBIL").Value = CDec(datareader("SummaLVL"))
					
920:				.Cells(2, "Debets").Value = CStr(datareader("DKonts"))
921:				.Cells(2, "Kredits").Value = CStr(datareader("KKonts"))
922:				.Rows(2).Visible = True
				End With
923:		End If
			
925:		datareader.Close()
			
3490:		Dim summavaleta = CDec(0)
			' The totals row, IGrid2 row 3, is the sum of every item row plus whatever IGrid2 rows
			' 0 to 2 hold. For example, items of 100 and 50 with one 21% VAT row of 31.50 give
			' 181.50 in SummaVAL.
			Dim summabilance = CDec(0)
			
3500:		If IGrid1.Rows.Count > 0 Then
				' With an empty item grid the loop is skipped and the totals are only the VAT
				' rows.
				With IGrid1
3510:				For i = 0 To .Rows.Count - 1
3520:					summavaleta = summavaleta + CDec(.Cells(i, "SummaVAL").Value)
						' The balance-currency sum runs alongside the currency sum, so both total
						' cells come from the same rows.
						summabilance = summabilance + CDec(.Cells(i, "SummaBIL").Value)
3530:				Next
				End With
3540:		End If
			
930:		IGrid2.Cells(3, "SummaVAL").Value = summavaleta + CDec(IGrid2.Cells(0, "SummaVAL").Value) + CDec(IGrid2.Cells(1, "SummaVAL").Value) + CDec(IGrid2.Cells(2, "SummaVAL").Value)
4090:		IGrid2.Cells(3, "SummaBIL").Value = summabilance + CDec(IGrid2.Cells(0, "SummaBIL").Value) + CDec(IGrid2.Cells(1, "SummaBIL").Value) + CDec(IGrid2.Cells(2, "SummaBIL").Value)
			
1100:		DataComm.CommandText = "SELECT * FROM PZrekviziti WHERE HronoID = " & IDE
1101:		datareader = DataComm.ExecuteReader
1110:		If datareader.Read Then
1120:			ComboIeraksts.SetComboIerakstsID(Combo6, datareader("TransportspersonalID"))
1130:			Combo12.Text = datareader("Automarka")
1140:			Combo13.Text = datareader("Soferis")
1150:			ComboBox2.SelectedIndex = -1
				' The stored description is written as text after the selection has been cleared.
				' BankaRekvizitiVariants is stored counting from 1 while the combo index counts
				' from 0, so a stored 1 selects item 0. PZrekviziti is optional: if no row exists,
				' these controls keep their current values.
				ComboBox2.Text = datareader("Darijumaapraksts")
1160:			Text3.Text = datareader("Iepakojums")
1170:			Text5.Text = datareader("DRN")
				
				
1190:			ComboIeraksts.SetComboIerakstsID(Combo14, datareader("AgentsID"))
				
1195:			ComboBox4.SelectedIndex = CInt(datareader("BankaRekvizitiVariants")) - 1
1200:		End If
			
1210:		datareader.Close()
			
1211:	End Using
		''''''''''''''''''''''''''''''''''''''''''''
		
1220:	IGrid1.Rows.AutoHeight()
1230:	IGrid2.Rows.AutoHeight()
1240:	IGrid2.Cols.AutoWidth()
9040:	Exit Function
' A failure anywhere in the function lands here. The cursor is reset and the failing line label is
' reported through Erl.
kluda: 
9060:	Me.Cursor = Cursors.Default
		
9070:	ErrorSystem.Kluda(Me.Name, "Function uzstādījumi", Erl(), Err.Number, Err.Source, Err.Description)
		' Most paths close the reader themselves, so it is closed here only when it is still open.
		If datareader IsNot Nothing AndAlso Not datareader.IsClosed Then datareader.Close()
		
	End Function
	
	''' <summary>
	''' Clears the document number, the reason text, the creditor and the liability type, marks the
	''' form "Jauns" and empties the item grid. It then clicks Command2 so the form starts with one
	''' default item row. IGrid2 and the date pickers are left as they were.
	''' </summary>
	Private Sub Pārbūvēttabulu()
10:		On Error GoTo kluda
		
100:	txtFields.Text = ""
140:	Text1.Text = ""
145:	ComboBox1.SelectedIndex = -1
146:	Combo1.Text = ""
180:	Label5.Text = "Jauns"
190:	hronoidentifikācija = -1
200:	IGrid1.Rows.Clear()
		
210:	Command2.PerformClick()
		
9010:	Exit Sub
' Reports the failure with its line label. Unlike the other handlers, this one does not reset the
' cursor.
kluda: 
9040:	ErrorSystem.Kluda(Me.Name, "Sub Pārbūvēttabulu", Erl(), Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	
	''' <summary>
	''' When the currency changes, the exchange rate for the document date is shown in Label1. If
	''' that rate is 0, frmValuta is opened, preset to this currency and date, so the rate can be
	''' entered. The handler then retitles and hides or shows the sum columns, calls Aprekinat(9),
	''' and rebuilds the account list used by both grids.
	''' </summary>
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
10:		On Error GoTo kluda
		' Kept outside the Using block so the error handler can close it.
		Dim datareader As OleDbDataReader = Nothing
		
20:		Dim i As Integer
		
26:		Dim konts As New iGDropDownList
30:		Using DataComm As New OleDbCommand("", DBcnn)
			
			
40:			Label1.Text = Valkurss(Combo3.Text, DateTimePicker1.Value)
			
100:		If Valkurss(Combo3.Text, DateTimePicker1.Value) = 0 Then
110:			MessageBox.Show("Nav noteikts valūtas kurss uz " & Format(DateTimePicker1.Value, "dd.MM.yyyy") & vbNewLine & "Lūdzu ievadiet !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
				
120:			ParaditF(frmValuta)
				
130:			System.Windows.Forms.Application.DoEvents()
140:			frmValuta.Option2.Checked = True
150:			frmValuta.uzstadijumi(Combo3.Text)
160:			frmValuta.DateTimePicker1.Value = DateTimePicker1.Value
170:			System.Windows.Forms.Application.DoEvents()
180:			frmValuta.txtkurss.Focus()
200:		End If
			
			'^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
			
300:		IGrid1.Cols("SummaVAL").Text = "Summa," & Combo3.Text
320:		IGrid2.Cols("SummaVAL").Text = "Summa," & Combo3.Text
330:		IGrid2.Cols("SummaBIL").Text = "Summa," & GetAtslega("Bilancesvaluta")
			
340:		If Combo3.Text = GetAtslega("Bilancesvaluta") Then
350:			IGrid1.Cols("SummaBIL").Visible = False
360:			IGrid2.Cols("SummaBIL").Visible = False
370:		Else
380:			IGrid1.Cols("SummaBIL").Visible = True
390:			IGrid2.Cols("SummaBIL").Visible = True
400:		End If
500:		Aprekinat(9)
			
			'^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
			
			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
1500:		Dim SQLcomm As String
1520:		If Combo3.Text = GetAtslega("BilancesValuta") Then
				'Ja valūtai jāņem vērā bilances valūta
1530:			SQLcomm = "SELECT * FROM Account WHERE Sinan = 1 AND Tips <> 4 AND Valuta = ? ORDER BY Konts"
				' OleDb binds parameters by position, so each AddWithValue must follow the order
				' of the ? marks. The names given here are not used for matching.
				DataComm.Parameters.AddWithValue("Valuta", Trim(Combo3.Text))
1540:		Else
1550:			SQLcomm = "SELECT * FROM Account WHERE Sinan = 1 AND ((Tips = 0 AND Valuta = ?) OR (Tips <> 4 AND Valuta = ?)) ORDER BY Konts"
				' The first ? belongs to the Tips = 0 branch and gets the balance currency, or an
				' empty string when the key returns Nothing. The second ? gets the chosen
				' currency. The list therefore holds Tips 0 accounts in the balance currency plus
				' every non-Tips-4 account in the chosen currency.
				DataComm.Parameters.AddWithValue("BilancesValuta", If(GetAtslega("Bilancesvaluta"), ""))
				DataComm.Parameters.AddWithValue("Valuta", Trim(Combo3.Text))
1560:		End If
			
1570:		DataComm.CommandText = SQLcomm
1571:		datareader = DataComm.ExecuteReader
			
			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
1590:		While datareader.Read
1600:			konts.Items.Add(CStr(datareader("Konts")), CStr(datareader("Konts")) & " - " & CStr(datareader("Nosaukums")))
1610:		End While
			
1620:		datareader.Close()
1630:	End Using
1640:	konts.AutoWidth = True
1650:	konts.MaxVisibleRowCount = 15
1660:	konts.SearchAsType.DropDownMode = CType(2, iGSearchAsTypeMode)
1670:	konts.SearchAsType.MatchRule = CType(0, iGMatchRule)
		' One dropdown list object is shared by all Debets and Kredits cells in both grids. Each
		' item stores the account code as its value and shows "code - name".
		With IGrid1
			
1680:		IGrid1.Cols("Debets").CellStyle.DropDownControl = konts
1690:		IGrid1.SelCellsBackColorNoFocus = Color.White
1700:		IGrid1.Cols("Debets").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
1701:		IGrid1.Cols("Debets").CellStyle.SingleClickEdit = iGBool.True
			
1720:		IGrid1.Cols("Kredits").CellStyle.DropDownControl = konts
1730:		IGrid1.SelCellsBackColorNoFocus = Color.White
1740:		IGrid1.Cols("Kredits").CellStyle.TypeFlags = CType(12, iGCellTypeFlags)
1750:		IGrid1.Cols("Kredits").CellStyle.SingleClickEdit = iGBool.True
		End With
		
		' VAT rows 0 to 2 get the account dropdown. The totals row keeps the cell
		' style it already has.
		With IGrid2
1760:		.Cells(0, "Debets").DropDownControl = konts
1770:		IGrid2.SelCellsBackColorNoFocus = Color.White
1780:		.Cells(0, "Debets").TypeFlags = CType(12, iGCellTypeFlags)
1790:		.Cells(0, "Debets").SingleClickEdit = iGBool.True
			
1800:		.Cells(0, "Kredits").DropDownControl = konts
1810:		IGrid2.SelCellsBackColorNoFocus = Color.White
1820:		.Cells(0, "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
1830:		.Cells(0, "Kredits").SingleClickEdit = iGBool.True
			
			' SelCellsBackColorNoFocus applies to the whole grid, so row 1 only needs the per-cell
			' dropdown settings.
			.Cells(1, "Debets").DropDownControl = konts
			.Cells(1, "Debets").TypeFlags = CType(12, iGCellTypeFlags)
			.Cells(1, "Debets").SingleClickEdit = iGBool.True
			
			.Cells(1, "Kredits").DropDownControl = konts
			.Cells(1, "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
			.Cells(1, "Kredits").SingleClickEdit = iGBool.True
			
1840:		.Cells(2, "Debets").DropDownControl = konts
1850:		IGrid2.SelCellsBackColorNoFocus = Color.White
1860:		.Cells(2, "Debets").TypeFlags = CType(12, iGCellTypeFlags)
1870:		.Cells(2, "Debets").SingleClickEdit = iGBool.True
			
1880:		.Cells(2, "Kredits").DropDownControl = konts
1890:		IGrid2.SelCellsBackColorNoFocus = Color.White
1900:		.Cells(2, "Kredits").TypeFlags = CType(12, iGCellTypeFlags)
1910:		.Cells(2, "Kredits").SingleClickEdit = iGBool.True
			
		End With
		
		
1930:	If IGrid1.Rows.Count > 0 Then
			' Every item row loses its accounts, so that no row keeps an account picked from the
			' previous currency's list.
			With IGrid1
1940:			For i = 0 To IGrid1.Rows.Count - 1
1951:				.Cells(i, "Debets").Value = ""
1960:			Next i
				
1970:			For i = 0 To IGrid1.Rows.Count - 1
1981:				.Cells(i, "Kredits").Value = ""
1990:			Next i
			End With
2000:	End If
		
2010:	IGrid2.Cells(0, "Debets").Value = IGrid2.Cells(0, "Debets").Value
2020:	IGrid2.Cells(0, "Kredits").Value = IGrid2.Cells(0, "Kredits").Value
		
		' The VAT rows keep their accounts: each cell is written back with its own value instead
		' of being cleared like the item rows.
		IGrid2.Cells(1, "Debets").Value = IGrid2.Cells(1, "Debets").Value
		IGrid2.Cells(1, "Kredits").Value = IGrid2.Cells(1, "Kredits").Value
		
2030:	IGrid2.Cells(2, "Debets").Value = IGrid2.Cells(2, "Debets").Value
2040:	IGrid2.Cells(2, "Kredits").Value = IGrid2.Cells(2, "Kredits").Value
9000:	Exit Sub
' The failure is reported under the name "Combo3_Click", and Err is cleared afterwards.
kluda: 
9020:	Me.Cursor = Cursors.Default
		
9030:	ErrorSystem.Kluda(Me.Name, "Combo3_Click", Erl(), Err.Number, Err.Source, Err.Description)
		' The reader is closed only if the failure left it open.
		If datareader IsNot Nothing AndAlso Not datareader.IsClosed Then datareader.Close()
9040:	Err.Clear()
		
	End Sub
	
	
	''' <summary>
	''' Adds one item row with default values: quantity 1, price 0, zero sums, and the debit and
	''' credit accounts taken from the two settings keys. Pārbūvēttabulu also runs this handler
	''' through PerformClick.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:		On Error GoTo kluda
		
100:	IGrid1.Rows.Add()
		' The new row is always the last one, so Rows.Count - 1 addresses it. PVN% gets the string
		' "21" here, while rows loaded by uzstādījumi get a Decimal.
		With IGrid1
110:		.Cells(.Rows.Count - 1, "Vieniba").Value = "gab."
120:		.Cells(.Rows.Count - 1, "Daudzums").Value = CDec(1)
130:		.Cells(.Rows.Count - 1, "Cena").Value = CDbl(0)
140:		.Cells(.Rows.Count - 1, "PVN%").Value = "21"
			
160:		.Cells(.Rows.Count - 1, "SummaVAL").Value = CDec(0)
170:		.Cells(.Rows.Count - 1, "SummaBIL").Value = CDec(0)
			
220:		.Cells(.Rows.Count - 1, "Debets").Value = GetAtslega("frmpzpar-izejppr-debkopej")
230:		.Cells(.Rows.Count - 1, "Kredits").Value = GetAtslega("frmpzpar-izejppr-kredienem")
		End With
		
300:	IGrid1.Rows.AutoHeight()
9010:	Exit Sub
' Resets the cursor and reports the failure with its line label.
kluda: 
9030:	Me.Cursor = Cursors.Default
		
9040:	ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
		
	End Sub
	
	
End Class
