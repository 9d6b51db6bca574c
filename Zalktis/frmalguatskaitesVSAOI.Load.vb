Partial Friend Class frmalguatskaitesVSAOI
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Configures all nine grids with the same pattern. Rows and Cols are cleared first, so running
	''' setup again does not add columns twice. The cells stay editable with single-cell selection,
	''' which is what lets the AfterCommitEdit handlers fire.
	''' </summary>
	Private Sub frmalguatskaitesVSAOI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
' Every statement below carries a numeric line label so that Erl in the error handler can report
' which step failed. Removing or renumbering the labels changes what gets logged, and a statement
' without a label is reported under the label before it.
Dim i As Integer
		
10:		On Error GoTo ErrorHandler

21:		'Grid pirmajam
110:	IGrid1.Rows.Clear()
120:	IGrid1.Cols.Clear()

130:	IGrid1.Header.AllowPress = False
150:	IGrid1.Header.AutoHeight()
160:	IGrid1.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
170:	IGrid1.RowMode = False
180:	IGrid1.ReadOnly = False
190:	IGrid1.ScrollBarSettings.Opacity = 0.8
200:	IGrid1.Cols.Add("PK", "Pers.kods vai r.nr.")
210:	IGrid1.Cols.Add("VU", "Vārds,Uzvārds")
220:	IGrid1.Cols.Add("2", "Darba ienākumi")
230:	IGrid1.Cols.Add("3", "Aprēķ.VSAOI")
240:	IGrid1.Cols.Add("4", "Preciz.d.ienākumi")
250:	IGrid1.Cols.Add("5", "Preciz.aprēķ.VSAOI")
260:	IGrid1.Cols.Add("6", "Ietur.IIN")
270:	IGrid1.Cols.Add("7", "Uzņ.d.riska VN")
280:	IGrid1.Cols.Add("OivDatums", "Obl.iem.v.datums")
281:	IGrid1.Cols.Add("Stundas", "Stundas")
282:	IGrid1.Cols.Add("SkaidraNauda", "Sk.naudā")

290:	For i = 2 To 7
300:		IGrid1.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
310:		IGrid1.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
320:		IGrid1.Cols(CStr(i)).AllowMoving = False
330:		IGrid1.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
340:	Next i
350:	IGrid1.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
360:	IGrid1.Cols("OivDatums").AllowMoving = False
370:	IGrid1.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

380:	IGrid1.DefaultRow.Height = IGrid1.GetPreferredRowHeight(True, False)
390:	IGrid1.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid treshajam
510:	IGrid2.Rows.Clear()
520:	IGrid2.Cols.Clear()

530:	IGrid2.Header.AllowPress = False
550:	IGrid2.Header.AutoHeight()
560:	IGrid2.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
570:	IGrid2.RowMode = False
580:	IGrid2.ReadOnly = False
590:	IGrid2.ScrollBarSettings.Opacity = 0.8
600:	IGrid2.Cols.Add("PK", "Pers.kods vai r.nr.")
610:	IGrid2.Cols.Add("VU", "Vārds,Uzvārds")
620:	IGrid2.Cols.Add("2", "Darba ienākumi")
630:	IGrid2.Cols.Add("3", "Aprēķ.VSAOI")
640:	IGrid2.Cols.Add("4", "Preciz.d.ienākumi")
650:	IGrid2.Cols.Add("5", "Preciz.aprēķ.VSAOI")
660:	IGrid2.Cols.Add("6", "Ietur.IIN")
670:	IGrid2.Cols.Add("7", "Uzņ.d.riska VN")
680:	IGrid2.Cols.Add("OivDatums", "Obl.iem.v.datums")
681:	IGrid2.Cols.Add("Stundas", "Stundas")
682:	IGrid2.Cols.Add("SkaidraNauda", "Sk.naudā")

690:	For i = 2 To 7
700:		IGrid2.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
710:		IGrid2.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
720:		IGrid2.Cols(CStr(i)).AllowMoving = False
730:		IGrid2.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
740:	Next i
750:	IGrid2.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
760:	IGrid2.Cols("OivDatums").AllowMoving = False
770:	IGrid2.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

780:	IGrid2.DefaultRow.Height = IGrid2.GetPreferredRowHeight(True, False)
790:	IGrid2.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid ceturtajam
1010:	IGrid3.Rows.Clear()
1020:	IGrid3.Cols.Clear()

1030:	IGrid3.Header.AllowPress = False
1050:	IGrid3.Header.AutoHeight()
1060:	IGrid3.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
1070:	IGrid3.RowMode = False
1080:	IGrid3.ReadOnly = False
1090:	IGrid3.ScrollBarSettings.Opacity = 0.8
1100:	IGrid3.Cols.Add("PK", "Pers.kods vai r.nr.")
1110:	IGrid3.Cols.Add("VU", "Vārds,Uzvārds")
1120:	IGrid3.Cols.Add("2", "Darba ienākumi")
1130:	IGrid3.Cols.Add("3", "Aprēķ.VSAOI")
1140:	IGrid3.Cols.Add("4", "Preciz.d.ienākumi")
1150:	IGrid3.Cols.Add("5", "Preciz.aprēķ.VSAOI")
1160:	IGrid3.Cols.Add("6", "Ietur.IIN")
1170:	IGrid3.Cols.Add("7", "Uzņ.d.riska VN")
1180:	IGrid3.Cols.Add("OivDatums", "Obl.iem.v.datums")
1181:	IGrid3.Cols.Add("Stundas", "Stundas")
1182:	IGrid3.Cols.Add("SkaidraNauda", "Sk.naudā")

1190:	For i = 2 To 7
1200:		IGrid3.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
1210:		IGrid3.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
1220:		IGrid3.Cols(CStr(i)).AllowMoving = False
1230:		IGrid3.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
1240:	Next i
1250:	IGrid3.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
1260:	IGrid3.Cols("OivDatums").AllowMoving = False
1270:	IGrid3.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

1280:	IGrid3.DefaultRow.Height = IGrid3.GetPreferredRowHeight(True, False)
1290:	IGrid3.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid piektajam
1510:	IGrid4.Rows.Clear()
1520:	IGrid4.Cols.Clear()

1530:	IGrid4.Header.AllowPress = False
1550:	IGrid4.Header.AutoHeight()
1560:	IGrid4.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
1570:	IGrid4.RowMode = False
1580:	IGrid4.ReadOnly = False
1590:	IGrid4.ScrollBarSettings.Opacity = 0.8
1600:	IGrid4.Cols.Add("PK", "Pers.kods vai r.nr.")
1610:	IGrid4.Cols.Add("VU", "Vārds,Uzvārds")
1611:	IGrid4.Cols.Add("DarbaVeids", "Darbaveids")
1620:	IGrid4.Cols.Add("2", "Darba ienākumi")
1630:	IGrid4.Cols.Add("3", "Aprēķ.VSAOI")
1640:	IGrid4.Cols.Add("4", "Preciz.d.ienākumi")
1650:	IGrid4.Cols.Add("5", "Preciz.aprēķ.VSAOI")
1660:	IGrid4.Cols.Add("6", "Ietur.IIN")
1670:	IGrid4.Cols.Add("7", "Uzņ.d.riska VN")
1680:	IGrid4.Cols.Add("OivDatums", "Obl.iem.v.datums")
1681:	IGrid4.Cols.Add("Stundas", "Stundas")
1682:	IGrid4.Cols.Add("SkaidraNauda", "Sk.naudā")

1690:	For i = 2 To 7
1700:		IGrid4.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
1710:		IGrid4.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
1720:		IGrid4.Cols(CStr(i)).AllowMoving = False
1730:		IGrid4.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
1740:	Next i
1750:	IGrid4.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
1760:	IGrid4.Cols("OivDatums").AllowMoving = False
1770:	IGrid4.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

1780:	IGrid4.DefaultRow.Height = IGrid4.GetPreferredRowHeight(True, False)
1790:	IGrid4.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid sestajam
1810:	IGrid5.Rows.Clear()
1820:	IGrid5.Cols.Clear()

1830:	IGrid5.Header.AllowPress = False
1850:	IGrid5.Header.AutoHeight()
1860:	IGrid5.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
1870:	IGrid5.RowMode = False
1880:	IGrid5.ReadOnly = False
1890:	IGrid5.ScrollBarSettings.Opacity = 0.8
1900:	IGrid5.Cols.Add("PK", "Pers.kods vai r.nr.")
1910:	IGrid5.Cols.Add("VU", "Vārds,Uzvārds")
1920:	IGrid5.Cols.Add("2", "Darba ienākumi")
1930:	IGrid5.Cols.Add("3", "Aprēķ.VSAOI")
1940:	IGrid5.Cols.Add("4", "Preciz.d.ienākumi")
1950:	IGrid5.Cols.Add("5", "Preciz.aprēķ.VSAOI")
1960:	IGrid5.Cols.Add("6", "Ietur.IIN")
1970:	IGrid5.Cols.Add("7", "Uzņ.d.riska VN")
1980:	IGrid5.Cols.Add("OivDatums", "Obl.iem.v.datums")
1981:	IGrid5.Cols.Add("Stundas", "Stundas")
1982:	IGrid5.Cols.Add("SkaidraNauda", "Sk.naudā")

1990:	For i = 2 To 7
2000:		IGrid5.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
2010:		IGrid5.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
2020:		IGrid5.Cols(CStr(i)).AllowMoving = False
2030:		IGrid5.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
2040:	Next i
2050:	IGrid5.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
2060:	IGrid5.Cols("OivDatums").AllowMoving = False
2070:	IGrid5.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

2080:	IGrid5.DefaultRow.Height = IGrid4.GetPreferredRowHeight(True, False)
2090:	IGrid5.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid septintajam
2110:	IGrid6.Rows.Clear()
2120:	IGrid6.Cols.Clear()

2130:	IGrid6.Header.AllowPress = False
2150:	IGrid6.Header.AutoHeight()
2160:	IGrid6.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
2170:	IGrid6.RowMode = False
2180:	IGrid6.ReadOnly = False
2190:	IGrid6.ScrollBarSettings.Opacity = 0.8
2200:	IGrid6.Cols.Add("PK", "Pers.kods vai r.nr.")
2210:	IGrid6.Cols.Add("VU", "Vārds,Uzvārds")
2220:	IGrid6.Cols.Add("2", "Darba ienākumi")
2230:	IGrid6.Cols.Add("3", "Aprēķ.VSAOI")
2240:	IGrid6.Cols.Add("4", "Preciz.d.ienākumi")
2250:	IGrid6.Cols.Add("5", "Preciz.aprēķ.VSAOI")
2260:	IGrid6.Cols.Add("6", "Ietur.IIN")
2270:	IGrid6.Cols.Add("7", "Uzņ.d.riska VN")
2280:	IGrid6.Cols.Add("OivDatums", "Obl.iem.v.datums")
2281:	IGrid6.Cols.Add("Stundas", "Stundas")
2282:	IGrid6.Cols.Add("SkaidraNauda", "Sk.naudā")

2290:	For i = 2 To 7
2300:		IGrid6.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
2310:		IGrid6.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
2320:		IGrid6.Cols(CStr(i)).AllowMoving = False
2330:		IGrid6.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
2340:	Next i
2350:	IGrid6.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
2360:	IGrid6.Cols("OivDatums").AllowMoving = False
2370:	IGrid6.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

2380:	IGrid6.DefaultRow.Height = IGrid4.GetPreferredRowHeight(True, False)
2390:	IGrid6.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid astotajam
2400:	IGrid7.Rows.Clear()
2410:	IGrid7.Cols.Clear()

2420:	IGrid7.Header.AllowPress = False
2430:	IGrid7.Header.AutoHeight()
2440:	IGrid7.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
2450:	IGrid7.RowMode = False
2460:	IGrid7.ReadOnly = False
2470:	IGrid7.ScrollBarSettings.Opacity = 0.8
2480:	IGrid7.Cols.Add("PK", "Pers.kods vai r.nr.")
2490:	IGrid7.Cols.Add("VU", "Vārds,Uzvārds")
2500:	IGrid7.Cols.Add("2", "Darba ienākumi")
2510:	IGrid7.Cols.Add("3", "Aprēķ.VSAOI")
2520:	IGrid7.Cols.Add("4", "Preciz.d.ienākumi")
2530:	IGrid7.Cols.Add("5", "Preciz.aprēķ.VSAOI")
2540:	IGrid7.Cols.Add("6", "Ietur.IIN")
2550:	IGrid7.Cols.Add("7", "Uzņ.d.riska VN")
2560:	IGrid7.Cols.Add("OivDatums", "Obl.iem.v.datums")
2571:	IGrid7.Cols.Add("Stundas", "Stundas")
2572:	IGrid7.Cols.Add("SkaidraNauda", "Sk.naudā")

2580:	For i = 2 To 7
2590:		IGrid7.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
2600:		IGrid7.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
2610:		IGrid7.Cols(CStr(i)).AllowMoving = False
2620:		IGrid7.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
2630:	Next i
2640:	IGrid7.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
2650:	IGrid7.Cols("OivDatums").AllowMoving = False
2660:	IGrid7.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

2670:	IGrid7.DefaultRow.Height = IGrid7.GetPreferredRowHeight(True, False)
2680:	IGrid7.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid astotajam Kopējais
2690:	IGrid8.Rows.Clear()
2700:	IGrid8.Cols.Clear()

2710:	IGrid8.Header.AllowPress = False
2720:	IGrid8.Header.AutoHeight()
2730:	IGrid8.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
2740:	IGrid8.RowMode = False
2750:	IGrid8.ReadOnly = False
2760:	IGrid8.ScrollBarSettings.Opacity = 0.8
2770:	IGrid8.Cols.Add("PK", "Pers.kods vai r.nr.")
2780:	IGrid8.Cols.Add("VU", "Vārds,Uzvārds")
2790:	IGrid8.Cols.Add("2", "Darba ienākumi")
2800:	IGrid8.Cols.Add("3", "Aprēķ.VSAOI")
2810:	IGrid8.Cols.Add("4", "Preciz.d.ienākumi")
2820:	IGrid8.Cols.Add("5", "Preciz.aprēķ.VSAOI")
2830:	IGrid8.Cols.Add("6", "Ietur.IIN")
2840:	IGrid8.Cols.Add("7", "Uzņ.d.riska VN")
2850:	IGrid8.Cols.Add("OivDatums", "Obl.iem.v.datums")
2861:	IGrid8.Cols.Add("Stundas", "Stundas")
2862:	IGrid8.Cols.Add("SkaidraNauda", "Sk.naudā")

2870:	For i = 2 To 7
2880:		IGrid8.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
2890:		IGrid8.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
2900:		IGrid8.Cols(CStr(i)).AllowMoving = False
2910:		IGrid8.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
2920:	Next i
2930:	IGrid8.Cols("OivDatums").CellStyle.ValueType = GetType(DateTime)
2940:	IGrid8.Cols("OivDatums").AllowMoving = False
2950:	IGrid8.Cols("OivDatums").CellStyle.FormatString = "{0:dd.MM.yyyy}"

2960:	IGrid8.DefaultRow.Height = IGrid8.GetPreferredRowHeight(True, False)
2970:	IGrid8.Cols("Stundas").CellStyle.FormatString = "{0:0;-0}"

		'Grid astotajam Kopā
2990:	IGrid9.Rows.Clear()
3000:	IGrid9.Cols.Clear()

3010:	IGrid9.Header.AllowPress = False
3020:	IGrid9.Header.AutoHeight()
3030:	IGrid9.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
3040:	IGrid9.RowMode = False
3050:	IGrid9.ReadOnly = False
3060:	IGrid9.ScrollBarSettings.Opacity = 0.8
3070:	IGrid9.Cols.Add("PK", "Pers.kods vai r.nr.")
3080:	IGrid9.Cols.Add("VU", "Vārds,Uzvārds")
3090:	IGrid9.Cols.Add("2", "Darba ienākumi")
4000:	IGrid9.Cols.Add("3", "Aprēķ.VSAOI")
4010:	IGrid9.Cols.Add("4", "Preciz.d.ienākumi")
4020:	IGrid9.Cols.Add("5", "Preciz.aprēķ.VSAOI")
4030:	IGrid9.Cols.Add("6", "Ietur.IIN")
4032:	IGrid9.Cols.Add("SkaidraNauda", "Sk.naudā")

4070:	For i = 2 To 6
4080:		IGrid9.Cols(CStr(i)).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
4090:		IGrid9.Cols(CStr(i)).CellStyle.ValueType = GetType(Decimal)
5000:		IGrid9.Cols(CStr(i)).AllowMoving = False
5010:		IGrid9.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
5020:	Next i
5060:	IGrid9.DefaultRow.Height = IGrid9.GetPreferredRowHeight(True, False)

6000:	DateTimePicker1.Value = DateTime.Now
6100:	ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
6110:	ComboBox1.Items.Add("nerādīt")
6120:	ComboBox1.Items.Add("rādīt no algu saraksta")
6130:	ComboBox1.Items.Add("rādīt no darba laika uzskaites saraksta")
6140:	ComboBox1.SelectedIndex = 0

9000:	Exit Sub
' Any error skips the rest of the setup. Grids later in the sequence, the date picker and the
' combo box then keep their designer state. The cursor is reset so the form is not left showing a
' busy cursor. The error is logged under the form name with "Form_Load" and the Erl label, then
' cleared, so Load does not raise it further.
ErrorHandler: 
9020:	Cursor.Current = Cursors.Default
9030:	Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:	Err.Clear()
	End Sub


	''' <summary>
	''' After an edit is committed, the edited column is resized to fit its content so the new value
	''' is not clipped.
	''' </summary>
	Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
		' The column is looked up by e.ColIndex, the index of the column where the edit was
		' committed. Only that column changes width; the other columns keep theirs.
		IGrid1.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' Each grid is bound to its own handler through Handles. A grid added to the form gets no
	''' refitting after edits until a handler like this one is written for it.
	''' </summary>
	Private Sub IGrid2_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
		' Rows are left alone here. They keep the default height taken from GetPreferredRowHeight
		' when the form loads, however long the committed value is.
		IGrid2.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid3 is set up in Load with the same columns as IGrid1, so the same column-only refit is
	''' enough.
	''' </summary>
	Private Sub IGrid3_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid3.AfterCommitEdit
		' The width is recomputed on every committed edit, even when the value did not change. The
		' column can therefore shrink as well as grow to match what it now holds.
		IGrid3.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid4 carries an extra DarbaVeids column after VU, so every later column sits one index
	''' further right than in the other grids.
	''' </summary>
	Private Sub IGrid4_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid4.AfterCommitEdit
		' e.ColIndex comes from the same grid that raised the event, so the extra column does not
		' misdirect the resize. With the columns in the order Load adds them, an edit in "Darba
		' ienākumi" reports index 3 here, where IGrid1 would report 2.
		IGrid4.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid5 follows the IGrid1 pattern: eleven columns, with the six amount columns "2" to "7"
	''' right-aligned as Decimal.
	''' </summary>
	Private Sub IGrid5_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid5.AfterCommitEdit
		' Editing an amount or a date column refits only that column. PK and VU keep their widths
		' unless they are edited themselves.
		IGrid5.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid6 gets the same single-column refit. Its layout matches IGrid5, so nothing here depends
	''' on which column was edited.
	''' </summary>
	Private Sub IGrid6_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid6.AfterCommitEdit
		' AutoWidth runs after the commit, so the width is measured against the value the cell now
		' holds.
		IGrid6.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid7 uses the same eleven-column layout as IGrid1, so the handler needs nothing specific
	''' to this grid.
	''' </summary>
	Private Sub IGrid7_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid7.AfterCommitEdit
		' Unlike IGrid9, this grid does not recalculate row heights after an edit. Content taller
		' than the default row height stays clipped vertically.
		IGrid7.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' IGrid8 is configured in Load exactly like IGrid7, so the same single-column refit applies.
	''' </summary>
	Private Sub IGrid8_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid8.AfterCommitEdit
		' The call changes only layout; the committed value is not read or validated here.
		IGrid8.Cols(e.ColIndex).AutoWidth()
	End Sub

	''' <summary>
	''' Besides resizing the column, IGrid9 also recalculates row heights after an edit, which the
	''' other grids do not do.
	''' </summary>
	Private Sub IGrid9_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid9.AfterCommitEdit
		' The width is fitted first, so the row heights computed next are measured against the new
		' column width.
		IGrid9.Cols(e.ColIndex).AutoWidth()
		' Rows.AutoHeight works on the whole row collection, not just the edited row. Its cost
		' therefore grows with the number of rows in IGrid9, and rows may end up taller or shorter
		' than the default height set in Load.
		IGrid9.Rows.AutoHeight()
	End Sub

End Class
