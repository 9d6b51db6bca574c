' Lists invoice bookkeeping entries for a chosen period and filters, and runs the print, Excel
' export and e-invoice actions on that list. The Load handler builds the filter controls and the
' grid columns. The Command4 button reads those controls through sqlapr, fills the invoice grid,
' and shows the currency columns only when a row's currency differs from the balance currency. The
' print reports receive the form itself through setme, and the Excel exports wrap or rebuild the
' same query, so every report follows the filters on screen. Other actions work on the selected
' row's HronoID (edit, copy, storno, open the attached file, write an e-invoice XML to a
' configured folder), or import a UBL invoice file as a new incoming entry.
Imports Zalktis
Imports System.IO
Imports System.Xml
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DAL

''' <summary>
''' Shared state is the form's controls: the date pickers, the three combos, the single-cell
''' igr_Klients picker and Check1/Check2 are read as filters, and igr_InvoiceTable is read by row
''' index, with column "1" holding HronoID.
''' </summary>
Friend Class frmreksaraksti

    ''' <summary>
    ''' Attaches the form to frmMain as an MDI child and shows the main form, so the later SetBounds
    ''' in Load can size against ParentForm.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

	''' <summary>
	''' Builds the Access-style SQL text for the invoice list from the current filter controls, with
	''' one grouped row per Hrono entry. Command4_Click, the Excel exports and the agent turnover
	''' export all call it, so any change to its columns or grouping reaches every one of them.
	''' </summary>
	Public Function sqlapr() As String
10:
		On Error GoTo L0
20:
21:
		Dim Vaicājums, Nosacijums As String
		' Items(SelectedIndex) throws when an index is -1. The On Error jump then sends control to
		' L0, so the function returns Nothing.
		Dim aģents As Zalktis_Citi.ComboIeraksts = cbx_Agent.Items(cbx_Agent.SelectedIndex)
22:
		Dim projekts As Zalktis_Citi.ComboIeraksts = cbx_Project.Items(cbx_Project.SelectedIndex)
30:
		' Each Hrono row is joined to all of its Hronokont lines and the sums are taken per group.
		' For example, lines with Tips 1 = 100, Tips 2 = 20 and Tips 3 = 25.20 give Neto 120, PVN
		' 25.20 and Bruto 145.20. BrutoVAL adds the same lines using Summa instead of SummaLVL.
		Vaicājums = "SELECT  Hrono.HronoID, GadaID, Datums, Links, DocName, Hrono.Rezerve1, DocNr, " & "Name, Vards, NmrNr, Pamatojums, SUM(IIF((Hronokont.Tips=1) OR (Hronokont.Tips=2), SummaLVL, '0')) As Neto, " & "SUM(IIF(Hronokont.Tips=3, SummaLVL, '0')) As PVN, SUM(IIF((Hronokont.Tips=1) OR (Hronokont.Tips=2), SummaLVL, '0')) + " & "SUM(IIF(Hronokont.Tips=3, SummaLVL, '0')) As Bruto, SUM(IIF((Hronokont.Tips=1) OR (Hronokont.Tips=2), Summa, '0')) + " & "SUM(IIF(Hronokont.Tips=3, Summa, '0')) As BrutoVAL, Valutaskods, DateTerm FROM Hrono, Hronokont, Personal "

31:
		' PZrekviziti is joined only when a real agent is selected. Index 0 is the "all agents"
		' placeholder added in Load, and skipping the join keeps entries without a PZrekviziti row
		' in the list.
		If cbx_Agent.SelectedIndex <> 0 Then
			Vaicājums = Vaicājums & ", PZrekviziti "
		End If

32:
		' Every fragment ends in AND, so the string stays open. It is closed by the invoice-type
		' condition and Nosacijums appended in the Select Case below.
		Vaicājums = Vaicājums & "WHERE Hrono.PersonalID = Personal.PersonalID AND Hrono.HronoID = Hronokont.HronoID AND "

33:
		If cbx_Agent.SelectedIndex <> 0 Then
			Vaicājums = Vaicājums & " Hrono.HronoID = PZrekviziti.HronoID AND "
		End If

34:
		' A client value of -1 (the "all clients" item) adds no client filter, and agent or
		' project index 0 adds none either. Check1/Check2 map to Kontets as follows: both checked
		' gives 0 or 1, only Check1 gives 1, only Check2 gives 0, and neither gives Kontets = -1.
		Vaicājums = Vaicājums & IIf(CInt(igr_Klients.Cells(0, 0).Value) = -1, "", " Personal.PersonalID=" & CStr(igr_Klients.Cells(0, 0).Value) & " AND ") & IIf(cbx_Agent.SelectedIndex <= 0, "", " AgentsID = " & aģents.ItemData & " AND") & IIf(cbx_Project.SelectedIndex <= 0, "", " Hrono.ProjektsID = " & projekts.ItemData & " AND") & IIf(Check1.Checked And Check2.Checked, " (Kontets = 0 OR Kontets = 1) AND ", "") & IIf(Check1.Checked And Not Check2.Checked, " Kontets = 1 AND ", "") & IIf(Not Check1.Checked And Check2.Checked, " Kontets = 0 AND ", "") & IIf(Not Check1.Checked And Not Check2.Checked, " Kontets = -1 AND ", "")
40:
		' The \/ in the format string writes a literal slash whatever the culture's date
		' separator, giving #MM/dd/yyyy# literals. Rows pass only if Datums is after 14:00 on the
		' start date and before 16:00 on the end date. The GROUP BY repeats every non-aggregated
		' selected column, so a column added to the SELECT must also be added here.
		Nosacijums = "Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# AND Datums < #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# " & _
			"GROUP BY Hrono.HronoID, GadaID, Datums, Links, DocName, Hrono.Rezerve1, DocNr, " & _
			"Name, Vards, NmrNr, Pamatojums, Valutaskods, DateTerm ORDER BY Datums, Hrono.HronoID"

49:
		' Guards the Select Case below, so an unselected type combo is treated as "all invoices".
		If cbx_InvoicesTypes.SelectedIndex = -1 Then
			cbx_InvoicesTypes.SelectedIndex = 0
		End If
50:
		' The indexes follow the item order inserted in Load: 0 is all (Hrono.Tips 8, 9 or 17), 1
		' is Tips 9, 2 is Tips 8 and 3 is Tips 17. The same mapping is copied in
		' Menu_IzverstaisRekSarakstsxls_Click.
		Select Case cbx_InvoicesTypes.SelectedIndex
			Case 0
60:
				Vaicājums = Vaicājums & "(Hrono.Tips = 8 OR Hrono.Tips = 9 OR Hrono.Tips = 17) AND " & Nosacijums
70:
			Case 1
80:
				Vaicājums = Vaicājums & "Hrono.Tips=9 AND " & Nosacijums
90:
			Case 2
100:
				Vaicājums = Vaicājums & "Hrono.Tips=8 AND " & Nosacijums
101:
			Case 3
102:
				Vaicājums = Vaicājums & "Hrono.Tips=17 AND " & Nosacijums
110:
			Case Else
120:
				' Any other index yields an empty string, which callers pass on unchanged as the
				' query.
				Vaicājums = ""
130:
		End Select

140:
		' This is the only assignment of the return value. An error before this point leaves the
		' function returning Nothing.
		sqlapr = Vaicājums

9010:
		Exit Function
L0:
9040:
		' Logs the failing Erl line number and error details through Kluda, then leaves the
		' function.
		Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function sqlapr", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
	End Function

    ''' <summary>
    ''' Refreshes igr_InvoiceTable from sqlapr. The column keys used here must match the ones
    ''' created in frmreksaraksti_Load.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Try

            Dim Rezultats2 As Integer
            Dim Rezultats As DataTable
            ' A special path applies when both the client cell text and the project text contain
            ' the same fixed company name. In that case the list is not loaded, and
            ' frmreksarakstiLic may be opened instead.
            If Me.igr_Klients.Cells(0, 0).Text.Contains("Bribezo Programmas") And Me.cbx_Project.Text.Contains("Bribezo Programmas") Then
                Dim mervaiiespējamslicencēties As Boolean
                mervaiiespējamslicencēties = True
                ' The licence form opens only if three conditions all hold: the Company setting
                ' contains that name, and both licence documents exist in the application base
                ' directory. If any check fails, the flag stays False and nothing opens.
                If InStr(Zalktis_DB.DatuIegūšana.GetAtslega("Company"), "Bribezo Programmas") = 0 Then
                    mervaiiespējamslicencēties = False
                End If
                If Not Zalktis_Citi.Dažādi.ExistFile(AppDomain.CurrentDomain.BaseDirectory & "\bribezolicence.doc") Then
                    mervaiiespējamslicencēties = False
                End If
                If Not Zalktis_Citi.Dažādi.ExistFile(AppDomain.CurrentDomain.BaseDirectory & "\welvadexlicence.doc") Then
                    mervaiiespējamslicencēties = False
                End If
                If mervaiiespējamslicencēties Then Zalktis_Citi.Dažādi.ParaditF(frmreksarakstiLic)
                ' The type combo is reset to "all", and the method exits before the grid is
                ' cleared, so the previous list stays on screen.
                cbx_InvoicesTypes.SelectedIndex = 0
                Exit Sub
            End If
            ' BeginUpdate suspends redrawing while rows are added. It is paired with EndUpdate at
            ' the end of the Try block.
            igr_InvoiceTable.Rows.Clear()
            igr_InvoiceTable.BeginUpdate()
            ' Both currency columns start hidden on every refresh. The loop after filling makes
            ' them visible again only when needed.
            igr_InvoiceTable.Cols("Valutaskods").Visible = False
            igr_InvoiceTable.Cols("BrutoVAL").Visible = False

            ' sqlapr is evaluated here. If it returned an empty string or Nothing, the failure
            ' surfaces in GetDataTable and is caught below.
            Rezultats = DAL.GetDataTable(Me.Name, sqlapr)

            For Each dr As DataRow In Rezultats.Rows
                igr_InvoiceTable.Rows.Add()
                ' Rows.Count - 1 is the index of the row just added. Keys "1" to "10" and the
                ' named keys are the columns created in Load.
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "1").Value = CInt(dr("HronoID"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "2").Value = CInt(dr("GadaID"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "3").Value = CDate(dr("Datums"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "Fails").Value = Convert.ToString(dr("Links"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "4").Value = CStr(dr("DocName"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "5").Value = CStr(dr("Rezerve1"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "6").Value = CStr(dr("DocNr"))
                ' The client column shows Name and Vards joined with a space, matching the entries
                ' in the client dropdown.
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "7").Value = CStr(dr("Name")) & " " & CStr(dr("Vards"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "Piezimes").Value = CStr(dr("Pamatojums"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "8").Value = CDec(dr("Neto"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "9").Value = CDec(dr("PVN"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "10").Value = CDec(dr("Bruto"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "Valutaskods").Value = CStr(dr("Valutaskods"))
                igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "BrutoVAL").Value = CDec(dr("BrutoVAL"))
                ' A DateTerm equal to the placeholder date this condition tests for is shown as an
                ' empty payment-term cell. Any other date is shown formatted as dd.MM.yyyy.
                If CDate(dr("DateTerm")).Year = 1900 And CDate(dr("DateTerm")).Month = 1 And CDate(dr("DateTerm")).Day = 1 Then
                    igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "DatumsTermins").Value = ""
                Else
                    igr_InvoiceTable.Cells(igr_InvoiceTable.Rows.Count - 1, "DatumsTermins").Value = CDate(dr("DateTerm"))
                End If
            Next

            ' The grid holds copied values, so the DataTable can be released before the columns
            ' are sized.
            Rezultats.Dispose()
            igr_InvoiceTable.Cols.AutoWidth()
            igr_InvoiceTable.Rows.AutoHeight()
            ' AutoWidth can make the link column wide. It is capped at 80 pixels.
            If igr_InvoiceTable.Cols("Fails").Width > 80 Then igr_InvoiceTable.Cols("Fails").Width = 80

            ' The scan stops at the first row whose currency code differs from
            ' Sistēmdati.BilancesValuta. One foreign-currency row is enough to show both
            ' Valutaskods and BrutoVAL for the whole list.
            For Rezultats2 = 0 To igr_InvoiceTable.Rows.Count - 1
                If CStr(igr_InvoiceTable.Cells(Rezultats2, "Valutaskods").Value) <> Sistēmdati.BilancesValuta Then
                    igr_InvoiceTable.Cols("Valutaskods").Visible = True
                    igr_InvoiceTable.Cols("BrutoVAL").Visible = True
                    Exit For
                End If
            Next
            igr_InvoiceTable.EndUpdate()
        Catch ex As Exception
            ' Any exception in the refresh is written to the file log channel, and no message is
            ' shown.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Command4_Click", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub frmreksaraksti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    End Sub

    ''' <summary>
    ''' Sets up the filters and grid once per form. It must run before Command4_Click, sqlapr or any
    ''' report, because they address columns and combo items by the keys and indexes created here.
    ''' </summary>
    Private Sub frmreksaraksti_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:
        On Error GoTo L0
11:
20:
        ' Fills the MDI parent minus a 150-pixel margin on each axis, and only when the form is
        ' not minimized or maximized.
        If Me.WindowState = Windows.Forms.FormWindowState.Normal Then
            Me.SetBounds(0, 0, Me.ParentForm.Width - 150, Me.ParentForm.Height - 150)
        End If

30:
        ' The default period runs from the first day of the current month to now. With sqlapr's
        ' time window, that covers entries after 14:00 on the 1st up to before 16:00 today.
        DateTimePicker1.Value = New Date(Now.Year, DateTime.Now.Month, 1)
50:
        DateTimePicker2.Value = DateTime.Now

60:
        ' The insertion order fixes the indexes 0 to 3 that sqlapr and the detailed export map to
        ' Hrono.Tips values.
        cbx_InvoicesTypes.Items.Clear()
70:
        cbx_InvoicesTypes.Items.Insert(0, "<Visi rēķini>")
80:
        cbx_InvoicesTypes.Items.Insert(1, "Ienākošie rēķini")
90:
        cbx_InvoicesTypes.Items.Insert(2, "Izejošie rēķini")
91:
        cbx_InvoicesTypes.Items.Insert(3, "Komunālie/universālie rēķini")
100:
        cbx_InvoicesTypes.SelectedIndex = 0

121:
        ' ItemData 0 marks "all agents". sqlapr relies on index 0 rather than on this value to
        ' skip the agent filter.
        cbx_Agent.Items.Add(New Zalktis_Citi.ComboIeraksts(0, "<visi aģenti>"))

500:
        ' igr_Klients is made a one-column, one-row grid whose single cell works as a searchable
        ' client picker.
        igr_Klients.Cols.Add("0", "0")
510:
        igr_Klients.Rows.Add()
520:
        igr_Klients.Rows(0).Key = "0"

530:
        igr_Klients.Header.Visible = False

540:
        Dim Vaicājums As String
        ' This dropdown list supplies the picker's items, each pairing a numeric value with the
        ' shown client name.
        Dim DL As New TenTec.Windows.iGridLib.iGDropDownList

551:
        ' The value -1 stands for "all clients". sqlapr and the detailed export both test for it.
        DL.Items.Add(-1, "<visi klienti>")
560:
        ' Only Personal rows with Tips below 5 are offered, sorted by surname and then first name.
        Vaicājums = "SELECT Name, Vards, PersonalID, Tips" & " FROM Personal WHERE Tips < 5 ORDER BY Name, Vards"
        Dim rezultats As DataTable = DAL.GetDataTable(Me.Name, Vaicājums)
570:

        For Each dr As DataRow In rezultats.Rows
580:
            DL.Items.Add(CInt(dr("PersonalID")), CStr(dr("Name")) & " " & CStr(dr("Vards")))
590:
            ' People of type Darbinieks also go into the agent combo, with their PersonalID as
            ' ItemData. sqlapr compares that ItemData with AgentsID.
            If CInt(dr("Tips")) = KlientsTipi.Darbinieks Then
600:
                cbx_Agent.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(dr("PersonalID")), CStr(dr("Name")) & " " & CStr(dr("Vards"))))
620:
            End If
630:
        Next

631:
        cbx_Agent.SelectedIndex = 0
640:
        ' The table is only cleared before the variable is reassigned to the project query, and
        ' the second table is the one disposed later.
        rezultats.Clear()

641:
        Vaicājums = "SELECT ProjektsID, Kods, Nosaukums FROM Projekts ORDER BY Kods"
        rezultats = DAL.GetDataTable(Me.Name, Vaicājums)
643:
        ' The placeholder takes index 0, so an unselected project means "all projects".
        cbx_Project.Items.Add(New Zalktis_Citi.ComboIeraksts(0, "<visi projekti>"))

644:
        For Each dr As DataRow In rezultats.Rows
645:
            ' Projects are shown as "Kods (Nosaukums)", with ProjektsID kept as ItemData for the
            ' Hrono.ProjektsID filter.
            cbx_Project.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(dr("ProjektsID")), CStr(dr("Kods")) & " (" & CStr(dr("Nosaukums")) & ")"))
647:
        Next

649:
        cbx_Project.SelectedIndex = 0
650:
        rezultats.Dispose()
651:
        DL.AutoWidth = True
652:
        DL.MaxVisibleRowCount = 15
660:
        ' Typing filters the dropdown to items whose text starts with the typed characters.
        DL.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
670:
        DL.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
680:
        igr_Klients.Cols("0").CellStyle.DropDownControl = DL
690:
        igr_Klients.SelCellsBackColorNoFocus = Color.White
700:
        ' The cell stores the chosen item's value, so Cells(0,0).Value gives the PersonalID (or
        ' -1) that sqlapr converts with CInt. Its Text gives the shown name that Command4_Click
        ' inspects.
        igr_Klients.Cols("0").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
701:
        igr_Klients.Cols("0").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
710:
        ' The single column and row are sized one pixel under the control, so the one cell fills
        ' it without scroll bars.
        igr_Klients.Cols("0").Width = igr_Klients.Width - 1
720:
        igr_Klients.Rows("0").Height = igr_Klients.Height - 1
730:
        igr_Klients.VScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
740:
        igr_Klients.HScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
741:
        ' Starts the picker at "all clients". Without this value, CInt of the empty cell in sqlapr
        ' would not yield -1.
        igr_Klients.Cells(0, 0).Value = -1

801:
        cbx_Agent.SelectedIndex = 0
810:
        igr_InvoiceTable.Rows.Clear()
820:
        ' The list is display-only. Row mode selects whole rows, so CurRow identifies the entry
        ' the action buttons work on.
        igr_InvoiceTable.ReadOnly = True
840:
        igr_InvoiceTable.RowMode = True
850:
        ' Key "1" holds HronoID. The edit, copy, storno, file-open and e-invoice actions all read
        ' it, even when the column is hidden by the setting below.
        igr_InvoiceTable.Cols.Add("1", "Unik.k.nr.")
851:
        igr_InvoiceTable.Cols.Add("2", "Gada k.nr.")
251:
        ' The link column starts 35 pixels wide. Command4_Click caps it at 80 after AutoWidth.
        igr_InvoiceTable.Cols.Add("Fails", "Fails", 35)
860:
        igr_InvoiceTable.Cols.Add("3", "Datums")
870:
        igr_InvoiceTable.Cols.Add("4", "Dokuments")
880:
        igr_InvoiceTable.Cols.Add("5", "Sērija")
890:
        igr_InvoiceTable.Cols.Add("6", "Numurs")
900:
        igr_InvoiceTable.Cols.Add("7", "Klients")
901:
        igr_InvoiceTable.Cols.Add("Piezimes", "Piezīmes")
910:
        igr_InvoiceTable.Cols.Add("8", "Neto")
920:
        igr_InvoiceTable.Cols.Add("9", "PVN")
930:
        ' The gross column header carries the balance currency code, the same code the
        ' currency-visibility check compares against.
        igr_InvoiceTable.Cols.Add("10", "Summa," & Sistēmdati.BilancesValuta)
931:
        igr_InvoiceTable.Cols.Add("Valutaskods", "Valūta")
932:
        igr_InvoiceTable.Cols.Add("BrutoVAL", "Summa valūtā")
933:
        igr_InvoiceTable.Cols.Add("DatumsTermins", "Apm.termiņš")

950:
        igr_InvoiceTable.Cols("8").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
960:
        igr_InvoiceTable.Cols("9").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
970:
        igr_InvoiceTable.Cols("10").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
980:
        ' Amount columns show two decimals. The date columns use dd.MM.yyyy.
        igr_InvoiceTable.Cols("8").CellStyle.FormatString = "{0:0.00}"
990:
        igr_InvoiceTable.Cols("9").CellStyle.FormatString = "{0:0.00}"
1000:
        igr_InvoiceTable.Cols("10").CellStyle.FormatString = "{0:0.00}"
1001:
        igr_InvoiceTable.Cols("BrutoVAL").CellStyle.FormatString = "{0:0.00}"
1002:
        igr_InvoiceTable.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
1005:
        igr_InvoiceTable.Cols("DatumsTermins").CellStyle.FormatString = "{0:dd.MM.yyyy}"
1006:
        igr_InvoiceTable.Cols("7").MaxWidth = 300
1007:
        igr_InvoiceTable.Cols("8").MinWidth = 60
1008:
        igr_InvoiceTable.Cols("9").MinWidth = 60
1009:
        igr_InvoiceTable.Cols("10").MinWidth = 60

1010:
        igr_InvoiceTable.Cols("Fails").CellStyle.ForeColor = Color.Blue

1111:
        ' A zero or non-numeric value of this setting shows the unique number and hides the yearly
        ' number "2". Any other value shows "2" and hides "1".
        If Val(DatuIegūšana.GetAtslega("frmgrama-karta-univaigada")) = 0 Then
1120:
            igr_InvoiceTable.Cols("2").Visible = False
1130:
        Else
1140:
            igr_InvoiceTable.Cols("1").Visible = False
1150:
        End If

1200:
        ' The footer row sums Neto, PVN and gross over all listed rows, with the label placed
        ' under the notes column.
        igr_InvoiceTable.Footer.Visible = True
1210:
        igr_InvoiceTable.Footer.Cells(0, "Piezimes").Value = "Kopā:"
1220:
        igr_InvoiceTable.Footer.Cells(0, "8").AggregateFunction = TenTec.Windows.iGridLib.iGAggregateFunction.Sum
1230:
        igr_InvoiceTable.Footer.Cells(0, "9").AggregateFunction = TenTec.Windows.iGridLib.iGAggregateFunction.Sum
1240:
        igr_InvoiceTable.Footer.Cells(0, "10").AggregateFunction = TenTec.Windows.iGridLib.iGAggregateFunction.Sum
1250:
        igr_InvoiceTable.MarginAfterLastRow = 20

9010:
        Exit Sub
L0:
9040:
        ' Unlike the other handlers, the form name is passed here as a literal.
        Zalktis_Citi.ErrorSystem.Kluda("frmreksaraksti_Load", "Form_Load", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)

    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
10:
        On Error GoTo L0
20:
        ' Opens the new-document menu at the mouse position. Its items are handled by
        ' Menu_New_Rekins_Click and Menu_New_UnivRekins_Click.
        Me.CMenuS_New.Show(Cursor.Position)

9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "btn_New_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click
10:
        On Error GoTo L0
20:
        ' Does nothing when no row is current. Otherwise it passes the row's HronoID from column
        ' "1" to AtvertGramatojumu with True, and btn_Copy_Click makes the same call with False.
        If Not IsNothing(igr_InvoiceTable.CurRow) Then
30:
            Zalktis_Citi.Dažādi.AtvertGramatojumu(igr_InvoiceTable.Cells(igr_InvoiceTable.CurRow.Index, "1").Value, True)
40:
        End If
9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "btn_Edit_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click
10:
        On Error GoTo L0
20:
        If Not IsNothing(igr_InvoiceTable.CurRow) Then
30:
            Zalktis_Citi.Dažādi.AtvertGramatojumu(igr_InvoiceTable.Cells(igr_InvoiceTable.CurRow.Index, "1").Value, False)
40:
        End If
9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "btn_Copy_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub btn_Storno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Storno.Click
10:
        On Error GoTo L0
20:
        Dim Atbilde As Integer

30:
        If Not IsNothing(igr_InvoiceTable.CurRow) Then
40:
            ' The user must confirm with Yes before anything changes.
            Atbilde = MessageBox.Show("Vai vēlaties izdzēst izvēlēto grāmatojumu ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
50:
            ' MessageBox.Show returns DialogResult.No, whose numeric value equals vbNo, so the
            ' Integer comparison holds.
            If Atbilde = vbNo Then Exit Sub
60:
            ' The entry is storno-processed in the database by its HronoID first. The grid row is
            ' removed only after that call returns without error.
            DatuIevade.Storno(igr_InvoiceTable.Cells(igr_InvoiceTable.CurRow.Index, "1").Value)
70:
            ' The row is removed locally, so the list is not reloaded and the footer sums
            ' recompute from the remaining rows.
            igr_InvoiceTable.Rows.RemoveAt(igr_InvoiceTable.CurRow.Index)
80:
        End If
9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "btn_Storno_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    ' Ātri drukāt    
    Private Sub btn_FastPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FastPrint.Click
10:
        On Error GoTo L0
20:
        ' Builds the arreksaraksti report from this form's current state and sends it straight to
        ' printing without a preview.
        Cursor = Cursors.WaitCursor

110:
        Dim DocRepeat_Mnemonic As New arreksaraksti
111:
        ' setme hands the form to the report, so the report reads the same filters and grid as the
        ' screen.
        DocRepeat_Mnemonic.setme(Me)
120:
        DocRepeat_Mnemonic.Run()

150:
        Cursor = Cursors.Default

170:
        ' The three flags passed to PrintExtension.Print control the print dialog and progress
        ' behaviour of the library call.
        GrapeCity.ActiveReports.PrintExtension.Print(DocRepeat_Mnemonic.Document, False, True, False)

200:
        ' The rendered document and the report are both disposed after printing, because nothing
        ' else holds them.
        DocRepeat_Mnemonic.Document.Dispose()
210:
        DocRepeat_Mnemonic.Dispose()

250:
        Exit Sub
L0:
230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "btn_FastPrint_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub Menu_RekinuSarakstsxls_Click(sender As Object, e As EventArgs) Handles Menu_RekinuSarakstsxls.Click
10:
        On Error GoTo L0
20:
30:
        ' The grouped invoice query from sqlapr becomes derived table a. It is left-joined through
        ' PZrekviziti to Personal to add the agent's name, so invoices without an agent still
        ' appear with an empty Agents value.
        Dim Vaicājums = "SELECT a.*, (b.vards + ' ' + b.Name) AS Agents, ProjektsID " &
            " FROM ((" & sqlapr() & ") AS a " &
            " left join PZrekviziti as d on a.HronoID = d.HronoID) left join Personal as b " &
            " ON d.AgentsID = b.PersonalID"

50:
        ' EksportsuzxlsX receives the SQL text itself and a base file name.
        Zalktis_Citi.Dažādi.EksportsuzxlsX(Vaicājums, "Rekinusaraksti")
9200:
        Exit Sub
L0:
9220:
        ' The error path restores the cursor, logs, and clears the error state.
        Cursor = Cursors.Default
9230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_RekinuSarakstsxls_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9240:
        Err.Clear()
    End Sub

    Private Sub Menu_IzverstaisRekSarakstsxls_Click(sender As Object, e As EventArgs) Handles Menu_IzverstaisRekSarakstsxls.Click
10:
        On Error GoTo L0
20:
44:
50:
        ' Builds a line-level export, one row per Hronokont line with accounts, quantity, price
        ' and amounts. It applies the client and Kontets filters from sqlapr but not the agent or
        ' project filters.
        Dim vaicajums As String = "SELECT  " &
                    "Hrono.HronoID, GadaID, Datums, Hronokont.Tips AS Tips, DocName AS Dok_Nosaukums, Hrono.Rezerve1 AS Serija, DocNr AS Dok_Numurs, " &
                    "Name + ' ' + Vards AS Klients, Hronokont.Text AS Pakalpojumu_nosaukums, " &
                    "Hronokont.Rezerve2 AS Mērvienība, Cena, DDaudzums, " &
                    "SummaLVL AS SummaLVL, Summa as SummaValuta, Valutaskods, " &
                    "DKonts AS Debets, KKonts AS Kredīts, DateTerm AS DatumsTermiņš" &
                    " FROM Hrono, Hronokont, Personal WHERE" &
                    " Hrono.PersonalID = Personal.PersonalID AND" &
                    " Hrono.HronoID = Hronokont.HronoID AND " &
         "" & IIf(CInt(igr_Klients.Cells(0, 0).Value) = -1, "", " Personal.PersonalID=" & CStr(igr_Klients.Cells(0, 0).Value) & " AND ") &
         "" & IIf(Check1.Checked And Check2.Checked, " (Kontets = 0 OR Kontets = 1) AND ", "") &
         "" & IIf(Check1.Checked And Not Check2.Checked, " Kontets = 1 AND ", "") &
         "" & IIf(Not Check1.Checked And Check2.Checked, " Kontets = 0 AND ", "") &
         "" & IIf(Not Check1.Checked And Not Check2.Checked, " Kontets = -1 AND ", "")

51:
        Dim nosacijums As String
        ' The date window matches sqlapr's, but there is no GROUP BY here because every line is
        ' exported on its own.
        Dim nosacijums2 As String = "Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#" & " AND " &
            "Datums < #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# " &
            "ORDER BY Datums, Hrono.HronoID"

52:
        ' The index-to-Tips mapping mirrors sqlapr, so a change to the combo order must be made in
        ' both places.
        Select Case cbx_InvoicesTypes.SelectedIndex
            Case 0
60:
                nosacijums = vaicajums & "(Hrono.Tips = 8 OR Hrono.Tips = 9 OR Hrono.Tips = 17) AND " & nosacijums2
70:
            Case 1
80:
                nosacijums = vaicajums & "Hrono.Tips=9 AND " & nosacijums2
90:
            Case 2
100:
                nosacijums = vaicajums & "Hrono.Tips=8 AND " & nosacijums2
101:
            Case 3
102:
                nosacijums = vaicajums & "Hrono.Tips=17 AND " & nosacijums2
110:
            Case Else
120:
                ' An unknown index leaves the export query empty.
                nosacijums = ""
130:
        End Select

140:
        Zalktis_Citi.Dažādi.EksportsuzxlsX(nosacijums, "izverstaisRekinusaraksts")
9200:
        Exit Sub
L0:
9220:
        Cursor = Cursors.Default
9230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_IzverstaisRekSarakstsxls_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9240:
        Err.Clear()
    End Sub

    Private Sub Menu_AgentuApgrozijumi_Click(sender As Object, e As EventArgs) Handles Menu_AgentuApgrozijums.Click
10:
        On Error GoTo L0
20:
30:
        Dim vaicajums As String
        ' The same agent join as the invoice export is wrapped once more to total Bruto per agent
        ' name.
        vaicajums = "SELECT a.*, (b.vards + ' ' + b.Name) AS Agents " &
                    " FROM ((" & sqlapr() & ") AS a left join PZrekviziti as d " &
                    "on a.HronoID = d.HronoID) left join Personal as b " &
                    "on d.AgentsID = b.PersonalID"
40:
        ' Invoices without an agent end up in one group whose Agents value is Null, the result of
        ' the left joins and the string concatenation.
        vaicajums = "SELECT Agents, SUM(BRUTO) AS Summa" &
                    " FROM (" & vaicajums & ")" &
                    " GROUP BY Agents"
50:
        Zalktis_Citi.Dažādi.EksportsuzxlsX(vaicajums, "Agentuapgrozijumi")
9200:
        Exit Sub
L0:
9220:
        Cursor = Cursors.Default
9230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_AgentuApgrozijumi_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9240:
        Err.Clear()
    End Sub

    Private Sub Menu_RekinuSaraksts_Click(sender As Object, e As EventArgs) Handles Menu_RekinuSaraksts.Click
10:
        On Error GoTo L0
20:
        Cursor = Cursors.WaitCursor

100:
        ' Prepare
        Dim PrintPreviewWindow As New frmpirmsdruka
110:
        ' Renders arreksaraksti from this form and hands the finished document to the
        ' frmpirmsdruka viewer, which is shown through ParaditF.
        Dim DocRepeat As New arreksaraksti
111:
        DocRepeat.setme(Me)

120:
        ' Palaižam dokumenta sgatavošanu
        DocRepeat.Run()

140:
        ' Atradinām Print Preview logu mums vajadzīgajā dokumentā
        PrintPreviewWindow.Viewer1.Document = DocRepeat.Document

150:
        Cursor = Cursors.Default
170:
        Zalktis_Citi.Dažādi.ParaditF(PrintPreviewWindow)
200:
210:
220:
250:
        Exit Sub
L0:
230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_RekinuSaraksts_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub Menu_RekSarArDaudzumiem_Click(sender As Object, e As EventArgs) Handles Menu_RekSarArDaudzumiem.Click
10:
        On Error GoTo L0
20:
        Cursor = Cursors.WaitCursor

100:
        ' Prepare
        Dim PrintPreviewWindow As New frmpirmsdruka
110:
        ' Same preview flow as the plain list, but with the arreksaraksti_01 report.
        Dim DocRepeat As New arreksaraksti_01
        DocRepeat.setme(Me)

120:
        ' Palaižam dokumenta sgatavošanu
        DocRepeat.Run()

140:
        ' Atradinām Print Preview logu mums vajadzīgajā dokumentā
        PrintPreviewWindow.Viewer1.Document = DocRepeat.Document

150:
        Cursor = Cursors.Default
170:
        Zalktis_Citi.Dažādi.ParaditF(PrintPreviewWindow)
250:
        Exit Sub
L0:
230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "MeMenu_IzverstaisRekSarakstsxls_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)

    End Sub


    ''' <summary>
    ''' AutoComplete is called on each key release in the project combo. The False flag is passed
    ''' through unchanged.
    ''' </summary>
    Private Sub ComboBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles cbx_Project.KeyUp
        Zalktis_Citi.Dažādi.AutoComplete(cbx_Project, e, False)
    End Sub

    Private Sub ComboBox1_LostFocus(sender As Object, e As EventArgs) Handles cbx_Project.LostFocus
        ' Typing into the combo can leave no item selected. Resetting to 0 ("all projects") keeps
        ' sqlapr's Items(SelectedIndex) lookup in range.
        If cbx_Project.SelectedIndex = -1 Then
            cbx_Project.SelectedIndex = 0
        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx_Project.SelectedIndexChanged
        ' Setting SelectedIndex here raises this event again, but the second time the index is 0,
        ' so the reset does not repeat.
        If cbx_Project.SelectedIndex = -1 Then
            cbx_Project.SelectedIndex = 0
        End If
    End Sub

    Private Sub Menu_New_Rekins_Click(sender As Object, e As EventArgs) Handles Menu_New_Rekins.Click
10:
        On Error GoTo L0
20:
        ' Each click opens a fresh invoice form through ParaditF.
        Zalktis_Citi.Dažādi.ParaditF(New Frmrekins())
9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_New_Rekins_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub Menu_New_UnivRekins_Click(sender As Object, e As EventArgs) Handles Menu_New_UnivRekins.Click
10:
        On Error GoTo L0
20:
        Zalktis_Citi.Dažādi.ParaditF(New frmunirekins())
9010:
        Exit Sub
L0:
9040:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Menu_New_UnivRekins_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    Private Sub Manu_RekSaraskstsArApmaksasDatumiem_Click(sender As Object, e As EventArgs) Handles Manu_RekSaraskstsArApmaksasDatumiem.Click
10:
        On Error GoTo L0
20:
        ' Same preview flow, using the report with payment-term dates.
        Cursor = Cursors.WaitCursor
100:
        ' Prepare
        Dim PrintPreviewWindow As New frmpirmsdruka
110:
        Dim DocRepeat As New arreksarakstiarapmterminiem
111:
        DocRepeat.setme(Me)

120:
        ' Palaižam dokumenta sgatavošanu
        DocRepeat.Run()

140:
        ' Atradinām Print Preview logu mums vajadzīgajā dokumentā
        PrintPreviewWindow.Viewer1.Document = DocRepeat.Document

170:
        Zalktis_Citi.Dažādi.ParaditF(PrintPreviewWindow)

200:
        ' The cursor is reset after ParaditF returns, whereas the other preview handlers reset it
        ' before showing the window.
        Cursor = Cursors.Default

250:
        Exit Sub
L0:
5220:
        Cursor = Cursors.Default
5230:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Manu_RekSaraskstsArApmaksasDatumiem_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Only clicks in the Fails column act. Its cell text decides whether a web link or a local PDF
    ''' is opened.
    ''' </summary>
    Private Sub IGrid1_CellClick(sender As Object, e As TenTec.Windows.iGridLib.iGCellClickEventArgs) Handles igr_InvoiceTable.CellClick
        Try
            Cursor = Cursors.WaitCursor
            If e.ColIndex = igr_InvoiceTable.Cols("Fails").Index Then
                If Convert.ToString(igr_InvoiceTable.Cells(e.RowIndex, e.ColIndex).Value).ToLower.StartsWith("https") Then
                    ' For https links, the full address is read again from Hrono.Links by HronoID,
                    ' and the system opens it with its default handler.
                    Dim adr As String = Convert.ToString(DAL.SelectScalar(Me.Name, "SELECT Links FROM Hrono WHERE HronoID = " & CInt(igr_InvoiceTable.Cells(e.RowIndex, "1").Value).ToString))
                    System.Diagnostics.Process.Start(adr)
                ElseIf Convert.ToString(igr_InvoiceTable.Cells(e.RowIndex, e.ColIndex).Value).ToLower = "file:" Then
                    ' For "file:", the path is the database file path minus its last four
                    ' characters, plus "_dokumenti\", the HronoID and "_01.pdf". For example, DB
                    ' path X.abc and HronoID 123 give X_dokumenti\123_01.pdf.
                    If Zalktis_Citi.Dažādi.ExistFile(Sistēmdati.DBFails.Substring(0, Sistēmdati.DBFails.Length - 4) & "_dokumenti\" & igr_InvoiceTable.Cells(e.RowIndex, "1").Value.ToString & "_01.pdf") Then
                        System.Diagnostics.Process.Start(Sistēmdati.DBFails.Substring(0, Sistēmdati.DBFails.Length - 4) & "_dokumenti\" & igr_InvoiceTable.Cells(e.RowIndex, "1").Value.ToString & "_01.pdf")
                    Else
                        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Dokuments nav atrasts!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                    End If
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            ' The Finally block also restores the cursor, so the reset in the Catch block only
            ' matters before logging.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the selected outgoing invoice as an e-invoice XML file and copies it into the source
    ''' folder of a local e-invoice proxy, found through the Windows registry.
    ''' </summary>
    Private Sub Menu_RekinaEksportsUzUnifiedPost_Click(sender As Object, e As EventArgs) Handles menu_AtzimetoRekEksportsUzUnifiedPost.Click
        If IsNothing(igr_InvoiceTable.CurRow) Then
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nav izvēlēts rēķins eksportam uz Unifiedpost sistēmu!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
            Exit Sub
        End If
        Try

            ' FitekEinvoiceProxy konfigurācijas nolasījums no Windows Reģstra.
            Dim _FitekEinvoiceProxyRegFolder As String = "SOFTWARE\FitekEinvoiceProxy"
            ' The company registration number from the NMR setting serves both as the registry
            ' subkey name and as the expected RegNr value.
            Dim _FitekEinvoiceProxyRegNmrName As String = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
            Dim _FitekEinvoiceProxyOutPutFolder As String
            ' 1) Pārbauda, vai eksistē RegNr apakšatslēga
            If Zalktis_C.Citi.Dažādi.GetValuesRegistry(_FitekEinvoiceProxyRegFolder & "\" & _FitekEinvoiceProxyRegNmrName, "RegNr") = _FitekEinvoiceProxyRegNmrName Then
                _FitekEinvoiceProxyOutPutFolder = Zalktis_C.Citi.Dažādi.GetValuesRegistry(_FitekEinvoiceProxyRegFolder & "\" & _FitekEinvoiceProxyRegNmrName, "SourceFolder")
                ' 2) Ja ne, tad meklē RegNr galvenajā atslēgā ("SOFTWARE\Fitekeinvoiceproxy")
            ElseIf Zalktis_C.Citi.Dažādi.GetValuesRegistry(_FitekEinvoiceProxyRegFolder, "RegNr") = _FitekEinvoiceProxyRegNmrName Then
                _FitekEinvoiceProxyOutPutFolder = Zalktis_C.Citi.Dažādi.GetValuesRegistry(_FitekEinvoiceProxyRegFolder, "SourceFolder")
                ' 3) Nav atrasts ne galvenajā atslēgā, ne RegNr apakšatslēgā.
            Else
                _FitekEinvoiceProxyOutPutFolder = ""
            End If

            If _FitekEinvoiceProxyOutPutFolder = "" Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nevar atrast iestatījumus Einvoice rēķinu nosūtīšanai!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            ' The configured folder must already exist, because the file is copied into it at the
            ' end and no folder is created here.
            If Not Zalktis_Citi.Dažādi.ExistDir(_FitekEinvoiceProxyOutPutFolder) Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "FitekEinvoiceProxy uzstādījumos ir norādīta nosūtīšanas mape, kas nepastāv!" & Environment.NewLine & "Nevar nolasīt Einvoice rēķinus no neeksistējošās mapes!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub

            End If


            Dim OutPutFile As String

            If IsNothing(igr_InvoiceTable.CurRow) Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nav izvēlēts konkrēts rēķins eksportam ?", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If

            If Windows.Forms.DialogResult.No = Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Vai izveidot eksportējamo failu xml un nodot UnifiedPost Gateway?", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Question, "") Then Exit Sub

            ' The XML is first written to a fixed file under the database folder's Log directory,
            ' and any earlier copy is deleted beforehand.
            OutPutFile = Zalktis_Citi.FailuSistēma.DatubazeMape & "\Log\UnifiedPost_rekins.xml"
            If Zalktis_Citi.Dažādi.ExistFile(OutPutFile) Then File.Delete(OutPutFile)

            ' One row is returned per invoice line in HronokontID order. Because tables are joined
            ' with SELECT *, duplicated columns are read by qualified names such as Hrono.Tips and
            ' Hrono.HronoID.
            Dim Dt As DataTable = DAL.GetDataTable(Name, "SELECT * FROM Hrono, Hronokont, Personal " &
                    " WHERE Hrono.HronoID=Hronokont.HronoID and " &
                    " Hrono.PersonalID = Personal.PersonalID AND " &
                    " Hrono.HronoID = " & CInt(igr_InvoiceTable.Cells(igr_InvoiceTable.CurRow.Index, "1").Value) & " ORDER BY Hronokont.HronokontID")

            ' A HronoID with no lines yields no rows, and the export stops with a message.
            If Dt.Rows.Count > 0 Then
            Else
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Neksistē tāds rēķins!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.None, "")
                Exit Sub
            End If

            ' Hrono.Tips 9 is the incoming type, the same value the import assigns, and it is
            ' refused here.
            If Convert.ToDecimal(Dt.Rows(0)("Hrono.Tips")) = 9 Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Tas ir ienākošais rēķins, to nevar eksportēt!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.None, "")
                Exit Sub
            End If

            Dim _neto As Decimal = 0.0
            Dim _pvn As Decimal = 0.0
            Dim sNoteOrText As String = ""
            ' Net is summed from line Tips 1 and 2, and VAT from Tips 3, using Summa in the
            ' document currency. For example, 100 + 20 net and 25.20 VAT give InvoiceSum 120.00,
            ' TotalVATSum 25.20 and TotalSum 145.20.
            For kreklis As Integer = 0 To Dt.Rows.Count - 1
                If Convert.ToInt32(Dt.Rows(kreklis)("Hronokont.Tips")) = 1 Then
                    _neto += Convert.ToDecimal(Dt.Rows(kreklis)("Summa"))
                End If
                If Convert.ToInt32(Dt.Rows(kreklis)("Hronokont.Tips")) = 2 Then
                    _neto += Convert.ToDecimal(Dt.Rows(kreklis)("Summa"))
                End If
                If Convert.ToInt32(Dt.Rows(kreklis)("Hronokont.Tips")) = 3 Then
                    _pvn += Convert.ToDecimal(Dt.Rows(kreklis)("Summa"))
                End If
                If Convert.ToInt32(Dt.Rows(kreklis)("Hronokont.Tips")) = 3 Then sNoteOrText = IIf(IsNumeric(Dt.Rows(kreklis)("Text")), Convert.ToDecimal(Dt.Rows(kreklis)("Text")), "")
            Next
            ' XmlTextWriter writes UTF-8, and every WriteStartElement below is closed in matching
            ' order before the file is flushed and closed.
            Dim writer As XmlTextWriter = New XmlTextWriter(OutPutFile, System.Text.Encoding.UTF8)
2110:
            writer.WriteStartDocument() 'StartWrite
2120:
            writer.WriteStartElement("E_Invoice") 'ROOT element E_Invoice
2121:
            writer.WriteAttributeString("xsi:noNamespaceSchemaLocation", "https://fitekin.fitek.com/webapi/xsd/upptp_e-invoice_export_v1.2.xsd")
2130:
            writer.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140:
            writer.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")
            writer.WriteStartElement("Header") 'Tag Header
2150:
            ' The header is always marked with Test set to YES.
            writer.WriteElementString("Test", "YES")
2170:
            writer.WriteElementString("Date", Now.ToString("yyyy\-MM\-dd"))
            ' FileId and the global unique id are built from the HronoID, the latter prefixed with
            ' the seller's registration number.
            writer.WriteElementString("FileId", "Z_" & Convert.ToInt32(Dt.Rows(0)("Hrono.HronoID")))
            writer.WriteElementString("Version", "1.2")
            writer.WriteElementString("ReceiverId", Convert.ToString(Dt.Rows(0)("NmrNr")))
            writer.WriteEndElement() 'end tag Header
            writer.WriteStartElement("Invoice") 'Tag Invoice
            writer.WriteAttributeString("regNumber", Convert.ToString(Dt.Rows(0)("NmrNr")))
            writer.WriteAttributeString("invoiceId", "1")
            writer.WriteAttributeString("sellerRegnumber", Zalktis_DB.DatuIegūšana.GetAtslega("NMR"))
            writer.WriteAttributeString("invoiceGlobUniqId", Zalktis_DB.DatuIegūšana.GetAtslega("NMR") & Convert.ToString(Dt.Rows(0)("Hrono.HronoID")))
            writer.WriteStartElement("InvoiceParties")
            writer.WriteStartElement("SellerParty")
            writer.WriteElementString("UniqueCode", Zalktis_DB.DatuIegūšana.GetAtslega("NMR"))
            writer.WriteElementString("Name", Zalktis_DB.DatuIegūšana.GetAtslega("Company"))
            writer.WriteElementString("RegNumber", Zalktis_DB.DatuIegūšana.GetAtslega("NMR"))
            writer.WriteElementString("VATRegNumber", Zalktis_DB.DatuIegūšana.GetAtslega("PVN"))
            writer.WriteEndElement() 'end Seller
            writer.WriteStartElement("BuyerParty")
            writer.WriteElementString("Name", Convert.ToString(Dt.Rows(0)("Name")) & " " & Convert.ToString(Dt.Rows(0)("Vards")))
            writer.WriteElementString("RegNumber", Convert.ToString(Dt.Rows(0)("NmrNr")))
            writer.WriteElementString("VATRegNumber", Convert.ToString(Dt.Rows(0)("PvnNr")))
            writer.WriteEndElement() 'end Buyer
            writer.WriteEndElement() 'end InvoiceParties
            writer.WriteStartElement("InvoiceInformation")
            writer.WriteStartElement("Type")
            writer.WriteAttributeString("type", "DEB")
            writer.WriteEndElement() '<Type
            writer.WriteElementString("DocumentName", Convert.ToString(Dt.Rows(0)("DocName")))
            ' The invoice number is the series (Hrono.Rezerve1) and DocNr joined with a space.
            writer.WriteElementString("InvoiceNumber", Convert.ToString(Dt.Rows(0)("Hrono.Rezerve1")) & " " & Convert.ToString(Dt.Rows(0)("Docnr")))
            writer.WriteElementString("InvoiceContentCode", "SalesInvoice")
            writer.WriteElementString("InvoiceDate", Convert.ToDateTime(Dt.Rows(0)("Datums")).ToString("yyyy\-MM\-dd"))
            ' The due date is left empty when DateTerm is DBNull, and is otherwise formatted as
            ' yyyy-MM-dd.
            writer.WriteElementString("DueDate", Convert.ToString(IIf(IsDBNull(Dt.Rows(0)("Dateterm")), "", Convert.ToDateTime(Dt.Rows(0)("Dateterm")).ToString("yyyy\-MM\-dd"))))
            writer.WriteEndElement() 'end InvoiceInformation
            writer.WriteStartElement("InvoiceSumGroup")
            ' Amounts are formatted with two decimals, and any comma is replaced with a dot, so
            ' cultures using a decimal comma still write 145.20.
            writer.WriteElementString("InvoiceSum", _neto.ToString("0.00").Replace(",", "."))
            writer.WriteElementString("TotalVATSum", _pvn.ToString("0.00").Replace(",", "."))
            writer.WriteElementString("TotalSum", Convert.ToDecimal(_neto + _pvn).ToString("0.00").Replace(",", "."))
            writer.WriteElementString("Currency", Convert.ToString(Dt.Rows(0)("Valutaskods")))
            writer.WriteEndElement() 'end InvoiceSumGroup
            ' All lines are collapsed into one item entry, described by the first line's Text and
            ' carrying the whole net and total.
            writer.WriteStartElement("InvoiceItem")
            writer.WriteStartElement("InvoiceItemGroup")
            writer.WriteStartElement("ItemEntry")
            writer.WriteElementString("Description", Convert.ToString(Dt.Rows(0)("Text")))
            writer.WriteElementString("ItemSum", _neto.ToString("0.00").Replace(",", "."))
            writer.WriteElementString("ItemTotal", Convert.ToDecimal(_neto + _pvn).ToString("0.00").Replace(",", "."))
            writer.WriteEndElement() '<ItemEntry
            writer.WriteEndElement() '<InvoiceItemGroup
            writer.WriteEndElement() '<InvoiceItem
            writer.WriteStartElement("PaymentInfo")
            writer.WriteElementString("Currency", Convert.ToString(Dt.Rows(0)("Valutaskods")))
            writer.WriteElementString("PaymentDescription", "")
            writer.WriteElementString("Payable", "YES")
            writer.WriteElementString("PayDueDate", Convert.ToString(IIf(IsDBNull(Dt.Rows(0)("Dateterm")), "", Convert.ToDateTime(Dt.Rows(0)("Dateterm")).ToString("yyyy\-MM\-dd"))))
            writer.WriteElementString("PaymentTotalSum", Convert.ToDecimal(_neto + _pvn).ToString("0.00").Replace(",", "."))
            writer.WriteElementString("PayerName", Convert.ToString(Dt.Rows(0)("Name")) & " " & Convert.ToString(Dt.Rows(0)("Vards")))
            writer.WriteElementString("PaymentId", "")
            writer.WriteElementString("PayToAccount", "")
            writer.WriteElementString("PayToName", Zalktis_DB.DatuIegūšana.GetAtslega("Company"))
            writer.WriteEndElement() 'end PaymentInfo
            writer.WriteEndElement() 'end tag Invoice
            ' The footer declares a single invoice whose total equals TotalSum.
            writer.WriteStartElement("Footer")
            writer.WriteElementString("TotalNumberInvoices", "1")
            writer.WriteElementString("TotalAmount", Convert.ToDecimal(_neto + _pvn).ToString("0.00").Replace(",", "."))
            writer.WriteEndElement() 'end Footer
2910:
            writer.WriteEndElement() 'end tag E_Invoice
2920:
            writer.WriteEndDocument() 'End Write
2925:
            writer.Flush()
2930:
            writer.Close()

            ' The target name combines a fixed prefix, the HronoID and today's date as yyyyMMdd. A
            ' second export of the same invoice on the same day therefore replaces the earlier
            ' file.
            Dim _OutPutFilename As String = "Bribezo_" & Convert.ToInt32(Dt.Rows(0)("Hrono.HronoID")) & "_" & Now.ToString("yyyyMMdd") & ".xml"

            Dim _FitekEinvoiceProxyOutPutFile As String = Path.Combine(_FitekEinvoiceProxyOutPutFolder, _OutPutFilename)

            ' File.Copy would throw if the target existed, so any existing file is deleted first.
            If File.Exists(_FitekEinvoiceProxyOutPutFile) Then File.Delete(_FitekEinvoiceProxyOutPutFile)
            File.Copy(OutPutFile, _FitekEinvoiceProxyOutPutFile)
            Dt.Clear()
            Dt.Dispose()
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Fails sagatavots un ievietots UnifiedPost Gateway izejošā mapē!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.None, "")
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Menu_RekinaEksportsUzUnifiedPost_Click", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the form first appears and offers to email any signed licence .edoc files waiting
    ''' in the per-user licence folder. Each file is matched to a client through its file name.
    ''' </summary>
    Private Sub frmreksaraksti_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim licencesdokumentumape As String
        Try
            ' Nothing happens unless the current user has a licence-document folder set.
            If Zalktis_DB.DatuIegūšana.GetAtslegaByUserID("Lic-Dokumenti-Mape") = "" Then
                Exit Sub
            End If
            ' The same three gates as in Command4_Click apply: the company name in the Company
            ' setting and both licence documents in the base directory.
            If InStr(Zalktis_DB.DatuIegūšana.GetAtslega("Company"), "Bribezo Programmas") = 0 Then Exit Sub
            If Not Zalktis_Citi.Dažādi.ExistFile(AppDomain.CurrentDomain.BaseDirectory & "\bribezolicence.doc") Then Exit Sub
            If Not Zalktis_Citi.Dažādi.ExistFile(AppDomain.CurrentDomain.BaseDirectory & "\welvadexlicence.doc") Then Exit Sub
            licencesdokumentumape = Zalktis_DB.DatuIegūšana.GetAtslegaByUserID("Lic-Dokumenti-Mape")
            Dim licencesreqnumber As Integer
            licencesreqnumber = 0
            Dim licencesextdokumentumape As String
            ' Signed files wait in this subfolder. Sent files are moved out of it into a per-month
            ' folder.
            licencesextdokumentumape = licencesdokumentumape & "\Jau_Parakstitas_Licences"

            Dim rez As System.Windows.Forms.DialogResult = DialogResult.None

200:
            ' The waiting folder is created on first use, so GetFiles below does not fail on a
            ' fresh setup.
            If Not Zalktis_Citi.Dažādi.ExistDir(licencesextdokumentumape) Then
210:
220:
                MkDir(licencesextdokumentumape)
230:
            End If
240:
            ' Only files with the .edoc extension count. With none, the method ends silently.
            Dim licenceextfails() As String = Directory.GetFiles(licencesextdokumentumape, "*.edoc")
            If licenceextfails.Length > 0 Then
                rez = Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Ir sagatavoti " & licenceextfails.Length & " edoc faili ar parakstītām licencēm, kurus vajag izsūtīt." & Environment.NewLine & "Tagad izsūtīt? Var arī vēlāk izsūtīt.", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Question, "")
            Else
                Exit Sub
            End If
            If licenceextfails.Length > 0 Then
                If rez = DialogResult.Yes Then
                    For Each Edoc As String In licenceextfails
                        Dim licencesnumber As String
                        licencesnumber = Path.GetFileNameWithoutExtension(Edoc)
                        ' '20190421-2019-126'
                        Dim x As Integer
                        x = InStr(licencesnumber, "-")
                        Dim rekinagads As Integer
                        Dim rekinanr As Integer
                        Dim rekinadat As Date

                        ' The name is parsed by fixed positions. Characters 0 to 7 give the date
                        ' as yyyyMMdd, 9 to 12 the invoice year, and from 14 onward the number.
                        ' For example, a number part of 5 gives DocNr "<year>-005" in the lookup.
                        rekinagads = CInt(licencesnumber.Substring(9, 4))
                        rekinanr = CInt(licencesnumber.Substring(14))
                        rekinadat = New Date(CInt(licencesnumber.Substring(0, 4)), CInt(licencesnumber.Substring(4, 2)), CInt(licencesnumber.Substring(6, 2)))
                        ' The client is found through the Hrono entry in that date's year and
                        ' month whose DocNr matches, with the number padded to three digits. The
                        ' first match's PersonalID is used.
                        licencesreqnumber = CInt(DAL.SelectScalar(Me.Name & ":frmreksaraksti_Shown", "Select PersonalID FROM Hrono WHERE year(Datums) = " & rekinadat.Year & " AND Month(Datums) = " & rekinadat.Month & " AND Docnr = '" & rekinagads & "-" & rekinanr.ToString("000") & "'"))
                        Dim klientavards As String = CStr(DAL.SelectScalar(Me.Name & ":frmreksaraksti_Shown", "Select Name + ' ' + Vards FROM Personal WHERE PersonalID = " & licencesreqnumber))
                        ' The client's AccessID is used as the recipient email address.
                        Dim Correspondent As String = CStr(DAL.SelectScalar(Me.Name & ":frmreksaraksti_Shown", "Select AccessID FROM Personal WHERE PersonalID = " & licencesreqnumber))
                        ' Each file needs its own confirmation. Answering No ends the whole loop,
                        ' not just this file.
                        If Windows.Forms.DialogResult.Yes = Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Vai sūtīt parakstītu licences failu " & Environment.NewLine & "klientam: " & klientavards & Environment.NewLine & "Licences numurs: " & rekinagads & "-" & rekinanr & Environment.NewLine & "Epasts: " & Correspondent & " ?", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Question, "") Then
                            ' Sends with mail template 9997, copies to the address in the
                            ' Kopijas-uz-Epasts-Adresi setting, and attaches the .edoc file.
                            If Zalktis_Citi.EMailSystem.SendEmailWithAttachments(9997, Correspondent, "", Zalktis_DB.DatuIegūšana.GetAtslega("Kopijas-uz-Epasts-Adresi"), "", "Licences un pz.Nr." & rekinagads & "-" & rekinanr, "Labdien! " & Environment.NewLine & ": Nosūtam pielikumā ar drošo elektronisko parakstu parakstītu failu ar licenci un  pavadzīmi." & Environment.NewLine & " SIA Bribezo Programmas", Edoc, "") Then

                                Dim menesaMape As String

                                ' After a successful send, the file moves into a yyyyMM folder
                                ' named from the date in its file name, inside the licence folder.
                                menesaMape = Path.Combine(licencesdokumentumape, rekinadat.ToString("yyyyMM"))

                                If Not Directory.Exists(menesaMape) Then Directory.CreateDirectory(menesaMape)
                                File.Move(Edoc, Path.Combine(menesaMape, Path.GetFileName(Edoc)))
                                ' Each successful send is recorded in the email journal for the
                                ' client, with the licence number as the subject.
                                DatuIevade.AddEPastsZurnals(licencesreqnumber, Correspondent, "Licence,pz.Nr." & rekinagads & "-" & rekinanr, -1)

                                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Šī vēstule jau ir izsūtīta!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Information, "")
                            Else
                                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-vēstule ar rēķinu nav izsūtīta! Pārtraukta izsūtīšana!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                                ' A failed send stops the loop, and the file stays in the waiting
                                ' folder for a later run.
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "frmreksaraksti_Shown", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Me.CMenuS_Print.Show(Cursor.Position)
    End Sub

    Private Sub btn_FileExport_Click(sender As Object, e As EventArgs) Handles btn_FileExport.Click
        Me.CMenuS_FileExport.Show(Cursor.Position)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.CMenuS_ERekini.Show(Cursor.Position)

    End Sub

    ''' <summary>
    ''' Finds a PersonalID by VAT number first and then by registration number. It returns -1 when
    ''' both inputs are empty, when nothing numeric is found, or on any error.
    ''' </summary>
    Private Function GetPersonalIDByCustomerID_OR_VATID(ByVal ID As String, ByVal VATID As String) As Integer
        Try
            Dim sSQL As String = "SELECT PersonalID FROM Personal WHERE (NmrNr = @CustomerID OR PvnNr = @VATID)"
            If String.IsNullOrEmpty(ID) AndAlso String.IsNullOrEmpty(VATID) Then Return -1
            Dim _personalID As Object = Nothing

            ' The VAT number takes precedence. The registration number is tried only if the VAT
            ' lookup finds nothing or VATID is empty.
            If Not String.IsNullOrEmpty(VATID) Then
                sSQL = "SELECT PersonalID FROM Personal WHERE PvnNr = @VATID"
                _personalID = DAL.SelectScalar(Me.Name, sSQL, New String() {"@VATID"}, New Object() {VATID})
                If _personalID IsNot Nothing AndAlso IsNumeric(_personalID) Then Return Convert.ToInt32(_personalID)
            End If

            If Not String.IsNullOrEmpty(ID) Then
                sSQL = "SELECT PersonalID FROM Personal WHERE NmrNr = @CustomerID"
                _personalID = DAL.SelectScalar(Me.Name, sSQL, New String() {"@CustomerID"}, New Object() {ID})
                If _personalID IsNot Nothing AndAlso IsNumeric(_personalID) Then Return Convert.ToInt32(_personalID)
            End If

            Return -1
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "GetPersonalIDByCustomerID_OR_VATID", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Imports one UBL invoice file as an incoming bookkeeping entry (Hrono.Tips 9). The buyer must
    ''' be this database's company, and the supplier is created as a client if unknown. The new
    ''' entry then opens for editing.
    ''' </summary>
    Private Sub Cms_EInvoice_ImportFile_Click(sender As Object, e As EventArgs) Handles cms_EInvoice_ImportFile.Click
        Try
            ' Nothing means reading or parsing failed, or no invoice was returned, and the import
            ' ends without a message.
            Dim UBLData As Zalktis_C.Models.UBL.UBLMessageData = DataFromImportUBLInvoiceFile()
            If UBLData Is Nothing Then Exit Sub
            Dim pircējaRegNumurs As String = ""
            Dim pircējaPvnNumurs As String = ""
            ' The buyer registration number comes from CompanyID, or else from EndpointID when its
            ' scheme is 0218. The VAT number comes from CompanyVATID, or else from EndpointID when
            ' its scheme is 9939.
            If UBLData.Customer_CompanyID IsNot Nothing Then pircējaRegNumurs = UBLData.Customer_CompanyID.Trim
            If pircējaRegNumurs = String.Empty Then
                If UBLData.Customer_EndpointID_schemeID = "0218" Then pircējaRegNumurs = UBLData.Customer_EndpointID.Trim
            End If
            If UBLData.Customer_CompanyVATID IsNot Nothing Then pircējaPvnNumurs = UBLData.Customer_CompanyVATID.Trim
            If pircējaPvnNumurs = String.Empty Then
                If UBLData.Customer_EndpointID_schemeID = "9939" Then pircējaPvnNumurs = UBLData.Customer_EndpointID.Trim
            End If
            If pircējaRegNumurs = String.Empty AndAlso pircējaPvnNumurs = String.Empty Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Trūkst pircēja reģ.nr. un PVN reģ.numurs!" & Environment.NewLine & "Importēšana tiek pārtraukta.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                Exit Sub
            End If

            ' The registration number must equal the NMR setting. A file carrying only the buyer's
            ' VAT number therefore still fails here, because the empty registration number never
            ' matches.
            If pircējaRegNumurs <> Zalktis_DB.DatuIegūšana.GetAtslega("NMR") Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-rēķinu nevar importēt!" & Environment.NewLine & "E-rēķina failā norādītais pircējs nav šīs Bribezo datubāzes lietotājs!" & Environment.NewLine & "Importa e-rēķinā kā pircējs ir " & UBLData.Customer_CompanyName & ", " & Environment.NewLine & "Reģ. numurs: " & pircējaRegNumurs, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If

            Dim piegādātājaRegNumurs As String = ""
            ' The supplier key is taken from EndpointID, then CompanyID, then VAT ID. The first
            ' one that is not Nothing wins, even if it is blank after trimming.
            If UBLData.Supplier_EndpointID IsNot Nothing Then
                piegādātājaRegNumurs = UBLData.Supplier_EndpointID.Trim
            ElseIf UBLData.Supplier_CompanyID IsNot Nothing Then
                piegādātājaRegNumurs = UBLData.Supplier_CompanyID.Trim
            ElseIf UBLData.Supplier_CompanyVATID IsNot Nothing Then
                piegādātājaRegNumurs = UBLData.Supplier_CompanyVATID.Trim
            End If
            If piegādātājaRegNumurs = String.Empty Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-rēķins nav importēts!" & Environment.NewLine & "E-rēķina failā nav norādīts klienta EndPointID!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            ' A leading country prefix "lv" is dropped in any case, so LV12345 is stored and
            ' looked up as 12345.
            If piegādātājaRegNumurs.ToLower.StartsWith("lv") Then piegādātājaRegNumurs = piegādātājaRegNumurs.Substring(2)

            Dim PersonalID As Integer = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(piegādātājaRegNumurs)
            If PersonalID = -1 Then
                ' An unknown supplier is added as a new client with its name, registration number
                ' and VAT ID. AddPersonal's returned id links the entry.
                PersonalID = DatuIevade.AddPersonal(-1, UBLData.Supplier_CompanyName, "", "", "", "", "", "", "", piegādātājaRegNumurs, UBLData.Supplier_CompanyVATID, "", 0, -1, "", "ieimportēts klients ar e-rēķinu", 0, "", "", 428, "", "", 1, 0, 0)
            End If

            Dim gramatojums As New GramatojumsData
            gramatojums.Avots = Me.Name & "Cms_EInvoice_ImportFile_Click"
            gramatojums.HronoID = -1
            gramatojums.Kontets = 1
            gramatojums.Datums = UBLData.IssueDate
            gramatojums.SagDatums = UBLData.IssueDate
            gramatojums.DatumsTerm = UBLData.DueDate
            ' Tips 9 marks the entry as an incoming invoice, and Kontets 1 sets it as posted,
            ' which the list filter matches when Check1 is set.
            gramatojums.Tips = 9
            ' UBL type code 386 prefixes the document name with "Avansa ". Every other code gives
            ' the plain name.
            gramatojums.DocName = If(UBLData.InvoiceTypeCode_Value = "386", "Avansa ", "") & "E-rēķins"
            gramatojums.DocNr = UBLData.ID
            gramatojums.ValutasKods = UBLData.DocumentCurrencyCode
            gramatojums.PersonalID = PersonalID
            ' The supplier's bank account is appended to the note. It is empty when the file has
            ' no payee account.
            gramatojums.Pamatojums = UBLData.Note & ". Bankas konts: " & Convert.ToString(UBLData.PaymentMeans_Account)
            gramatojums.Rezerve1 = ""
            ' Payment-term text and the prepaid amount are kept together in Rezerve2.
            gramatojums.Rezerve2 = Convert.ToString(UBLData.PaymentTerms_Note) & "; avanss: " & UBLData.LegalMonetaryTotal_PrepaidAmount
            gramatojums.Rezerve3 = ""
            gramatojums.Fadr = ""
            gramatojums.Kadr = ""
            gramatojums.Links = ""
            ' The line list is built by HronoKontsDataList. PZRekvizitiDataList returns an empty
            ' list, so no PZrekviziti data is added.
            gramatojums.Hronokonts = HronoKontsDataList(UBLData)
            gramatojums.PZRevizīti = PZRekvizitiDataList(UBLData)


            ' A result of -1 means the entry was not saved. Any other value is the new HronoID,
            ' which is opened for editing after the success message.
            Dim HronoNr As Integer = DatuIevade.AddGramatojumsData(gramatojums)
            If HronoNr = -1 Then

                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-rēķins nav importēts!" & Environment.NewLine & "", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-rēķins importēts veiksmīgi!" & Environment.NewLine &
                                 "Ieimportētais e-rēķins tiek atvērts uz labošanu!" & Environment.NewLine &
                                "Var arī bez labošanas apskatīt un aizvērt.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Information, "")

            Zalktis_Citi.Dažādi.AtvertGramatojumu(HronoNr, True)

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Returns a new empty list, or Nothing if an exception is logged.
    ''' </summary>
    Private Function PZRekvizitiDataList(ByVal UBLData As Zalktis_C.Models.UBL.UBLMessageData) As List(Of PZrekvizitiData)
        Try

            Dim pzrekviz As New List(Of PZrekvizitiData)
            Return pzrekviz

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Turns the UBL lines into one Hronokont line per invoice line, plus one closing VAT line. It
    ''' returns Nothing on any error.
    ''' </summary>
    Private Function HronoKontsDataList(ByVal UBLData As Zalktis_C.Models.UBL.UBLMessageData) As List(Of HronokontData)
        Try
            Dim hronokontdata As New List(Of HronokontData)
            Dim _PM As Decimal = 0.0
            Dim _Tax As String = ""
            ' These tax category codes switch the VAT line's rate text to -1 instead of a
            ' percentage.
            Dim _ReverseTaxCategoryCode As String() = {"O", "E"}
            Dim unitsTable As DataTable = Nothing
            Dim _MervienibaLV As String = ""
            Dim pvnLine As HronokontData
            For Each item As Zalktis_C.Models.UBL.UBLMessageDataLine In UBLData.Lines

                Dim hronokontLine As New HronokontData
                ' The UNECE unit code is looked up in Units, with apostrophes doubled in the SQL
                ' literal. An unknown code falls back to C62.
                unitsTable = DBVistaDB.GetDTFromDBCode(Me.Name, "Select MervienibaLV from Units WHERE UneceCode = '" & Replace(item.InvoicedQuantityUnitCode, "'", "''") & "'")

                If unitsTable.Rows.Count > 0 Then
                    _MervienibaLV = unitsTable.Rows(0)("MervienibaLV").ToString
                Else
                    _MervienibaLV = "C62"
                End If
                hronokontLine.HronoKontID = -1

                ' Debit and credit accounts come from the incoming-invoice settings. Every goods
                ' line gets the same pair.
                hronokontLine.DKonts = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debizdev")
                hronokontLine.DDaudzums = item.InvoicedQuantity

                hronokontLine.KKonts = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")
                hronokontLine.PreceID = "0"
                ' The same rounded LineExtensionAmount goes into both the balance-currency and
                ' document-currency amounts, with no currency conversion.
                hronokontLine.SummaLVL = Zalktis_Citi.Dažādi.Apalot(item.LineExtensionAmount)
                hronokontLine.Summa = Zalktis_Citi.Dažādi.Apalot(item.LineExtensionAmount)
                hronokontLine.Text = item.Name
                hronokontLine.Tips = 1
                ' Only allowances (CargeIndicator 2 from LinesData) store their amount in
                ' Rezerve1, rounded to a whole number. Charges and lines without one store 0.
                hronokontLine.Rezerve1 = If(item.CargeIndicator = 2, Convert.ToInt32(item.Charge_Amount), 0).ToString
                hronokontLine.Rezerve2 = _MervienibaLV ' Adapteris no Standarta uz vardnīcas vērtību
                hronokontLine.Rezerve3 = item.SellersItemIdentification
                hronokontLine.Cena = item.PriceAmount
                ' The tax percent is stored as text with a dot decimal separator, for example 21.5
                ' rather than 21,5.
                hronokontLine.PVN = item.TaxPercent.ToString.Replace(",", ".")
                hronokontLine.Partija = "."
                hronokontLine.AkcizeMarka = ""
                hronokontdata.Add(hronokontLine)
                ' _PM keeps the last positive rate seen and _Tax the last line's category. With
                ' mixed rates, the single VAT line reflects only those last values.
                If item.TaxPercent > 0 Then _PM = item.TaxPercent
                _Tax = item.TaxCategoryID
            Next

            pvnLine = New HronokontData
            pvnLine.HronoKontID = -1

            pvnLine.DKonts = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn18")
            pvnLine.DDaudzums = 0
            pvnLine.KKonts = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")
            pvnLine.PreceID = "0"
            ' The VAT amount is TaxInclusiveAmount minus TaxExclusiveAmount, for example 121.00 -
            ' 100.00 = 21.00, so it matches the file totals rather than a sum of per-line tax.
            pvnLine.SummaLVL = Zalktis_Citi.Dažādi.Apalot(UBLData.LegalMonetaryTotal_TaxInclusiveAmount - UBLData.LegalMonetaryTotal_TaxExclusiveAmount)

            pvnLine.Summa = Zalktis_Citi.Dažādi.Apalot(UBLData.LegalMonetaryTotal_TaxInclusiveAmount - UBLData.LegalMonetaryTotal_TaxExclusiveAmount)

            ' Tips 3 marks this as the VAT line, the same type the e-invoice export sums as VAT.
            ' Its Text and PVN hold the rate, or -1 for the listed categories.
            pvnLine.Text = If(_ReverseTaxCategoryCode.Contains(_Tax), "-1", _PM.ToString.Trim.Replace(",", "."))
            pvnLine.Tips = 3
            pvnLine.Rezerve1 = ""
            pvnLine.Rezerve2 = ""
            pvnLine.Rezerve3 = ""
            pvnLine.Cena = 0
            pvnLine.PVN = If(_ReverseTaxCategoryCode.Contains(_Tax), "-1", _PM.ToString.Trim.Replace(",", "."))
            pvnLine.Partija = "."
            pvnLine.AkcizeMarka = ""
            hronokontdata.Add(pvnLine)


            Return hronokontdata

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads an invoice through Zalktis_UBL and copies the fields the import uses into a
    ''' UBLMessageData object. Any missing mandatory element throws, and the exception is logged
    ''' with Nothing returned.
    ''' </summary>
    Private Function DataFromImportUBLInvoiceFile() As Zalktis_C.Models.UBL.UBLMessageData
        Try
            Dim Invoice As UblSharp.InvoiceType = Zalktis_UBL.UBL.GetUBLInvoiceTypeFromXmlFile()


            ' When no invoice is returned, the import ends quietly.
            If Invoice Is Nothing Then Return Nothing
            Dim res As New Zalktis_C.Models.UBL.UBLMessageData

            res.ID = Invoice.ID.Value
            res.IssueDate = Invoice.IssueDate.Value.Date
            res.InvoiceTypeCode_Value = Invoice.InvoiceTypeCode.Value 'should be 380 or 381
            res.DueDate = Invoice.DueDate.Value.Date
            res.BuyerReference = Invoice.BuyerReference.Value
            res.DocumentCurrencyCode = Invoice.DocumentCurrencyCode.Value
            ' Only the first note is used. Without one, the note becomes "-".
            If (Invoice.Note.Count > 0) Then
                res.Note = Invoice.Note.Item(0).Value
            Else
                res.Note = "-"
            End If

            res.Supplier_EndpointID = Invoice.AccountingSupplierParty.Party.EndpointID.Value
            res.Supplier_EndpointID_schemeID = Invoice.AccountingSupplierParty.Party.EndpointID.schemeID
            res.Supplier_CountyCode = Invoice.AccountingSupplierParty.Party.PostalAddress.Country.IdentificationCode.Value
            If Invoice.AccountingSupplierParty.Party.PostalAddress.AddressLine.Count > 0 Then
                res.Supplier_AddressLine = Invoice.AccountingSupplierParty.Party.PostalAddress.AddressLine(0).Line.Value
            Else
                res.Supplier_AddressLine = ""
            End If
            If Invoice.AccountingSupplierParty.Party.PartyName.Count > 0 Then
                res.Supplier_CompanyName = Invoice.AccountingSupplierParty.Party.PartyName(0).Name.Value
            Else
                res.Supplier_CompanyName = ""
            End If

            ' PartyLegalEntity(0) is read without a count check, so a supplier without a legal
            ' entity ends the import through the exception path.
            res.Supplier_CompanyID = Invoice.AccountingSupplierParty.Party.PartyLegalEntity(0).CompanyID.Value

            If Invoice.AccountingSupplierParty.Party.PartyTaxScheme.Count > 0 Then
                res.Supplier_CompanyVATID = Invoice.AccountingSupplierParty.Party.PartyTaxScheme(0).CompanyID.Value
            Else
                res.Supplier_CompanyVATID = ""
            End If

            res.Customer_EndpointID = Invoice.AccountingCustomerParty.Party.EndpointID.Value
            ' The endpoint scheme is what Cms_EInvoice_ImportFile_Click uses to decide whether the
            ' EndpointID is a registration or a VAT number.
            res.Customer_EndpointID_schemeID = Invoice.AccountingCustomerParty.Party.EndpointID.schemeID 'EndpointID.Schema 0218 vai 9939
            res.Customer_CountyCode = Invoice.AccountingCustomerParty.Party.PostalAddress.Country.IdentificationCode.Value

            If Invoice.AccountingCustomerParty.Party.PostalAddress.AddressLine.Count > 0 Then
                res.Customer_AddressLine = Invoice.AccountingCustomerParty.Party.PostalAddress.AddressLine(0).Line.Value
            Else
                res.Customer_AddressLine = ""
            End If
            If Invoice.AccountingCustomerParty.Party.PartyName.Count > 0 Then
                res.Customer_CompanyName = Invoice.AccountingCustomerParty.Party.PartyName(0).Name
            Else
                res.Customer_CompanyName = ""
            End If

            res.Customer_CompanyID = Invoice.AccountingCustomerParty.Party.PartyLegalEntity(0).CompanyID.Value

            If Invoice.AccountingCustomerParty.Party.PartyTaxScheme.Count > 0 Then
                res.Customer_CompanyVATID = Invoice.AccountingCustomerParty.Party.PartyTaxScheme(0).CompanyID.Value
            Else
                res.Customer_CompanyVATID = ""
            End If
            If Invoice.PaymentMeans.Count > 0 Then
                res.PaymentMeans_Code = Invoice.PaymentMeans(0).PaymentMeansCode.Value
                If Invoice.PaymentMeans(0).PaymentID.Count > 0 Then
                    res.Payment_PaymentID = Invoice.PaymentMeans(0).PaymentID.Item(0).Value
                Else
                    res.Payment_PaymentID = ""
                End If
                ' The null-conditional ?. makes the account Nothing when the payee account is
                ' missing, instead of throwing.
                res.PaymentMeans_Account = Invoice.PaymentMeans(0).PayeeFinancialAccount?.ID.Value
            End If

            If Invoice.PaymentTerms.Count > 0 Then
                ' Only the first note of the first payment terms is read. Payment terms with no
                ' note throw and end the import.
                res.PaymentTerms_Note = Invoice.PaymentTerms(0).Note(0).Value
            End If

            res.LegalMonetaryTotal_TaxInclusiveAmount = Invoice.LegalMonetaryTotal.TaxInclusiveAmount.Value
            ' A missing prepaid amount becomes zero, so the text built into Rezerve2 always
            ' carries a number.
            res.LegalMonetaryTotal_PrepaidAmount = If(Invoice.LegalMonetaryTotal.PrepaidAmount?.Value, Decimal.Zero)
            res.LegalMonetaryTotal_LineExtensionAmount = Invoice.LegalMonetaryTotal.LineExtensionAmount.Value
            res.LegalMonetaryTotal_TaxExclusiveAmount = Invoice.LegalMonetaryTotal.TaxExclusiveAmount.Value

            ' Only the first TaxTotal is read. The subtotal count is stored but not used in the
            ' shown code.
            res.TaxTotal_TaxAmount = Invoice.TaxTotal(0).TaxAmount.Value
            res.TaxTotal_TaxSubTotalType_Count = Invoice.TaxTotal(0).TaxSubtotal.Count

            res.Lines = LinesData(Invoice)

            Return res
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies each InvoiceLine into a UBLMessageDataLine in file order. Only the first tax category
    ''' and the first allowance or charge of each line are kept.
    ''' </summary>
    Private Function LinesData(ByVal Invoice As UblSharp.InvoiceType) As List(Of Zalktis_C.Models.UBL.UBLMessageDataLine)
        Try
            Dim _lines As New List(Of Zalktis_C.Models.UBL.UBLMessageDataLine)
            Dim _l As Zalktis_C.Models.UBL.UBLMessageDataLine

            For Each item As UblSharp.CommonAggregateComponents.InvoiceLineType In Invoice.InvoiceLine

                _l = New Zalktis_C.Models.UBL.UBLMessageDataLine
                _l.LineID = item.ID.Value

                ' SellersItemIdentification, ClassifiedTaxCategory and Price are read without
                ' checks. A line missing any of them throws, and the import ends through the
                ' logged exception.
                _l.SellersItemIdentification = item.Item.SellersItemIdentification.ID.Value
                _l.Name = item.Item.Name.Value
                _l.TaxCategoryID = item.Item.ClassifiedTaxCategory(0).ID.Value
                _l.TaxPercent = item.Item.ClassifiedTaxCategory(0).Percent.Value

                _l.InvoicedQuantity = item.InvoicedQuantity.Value
                _l.InvoicedQuantityUnitCode = item.InvoicedQuantity.unitCode

                _l.PriceAmount = item.Price.PriceAmount.Value


                ' CargeIndicator becomes 1 for a charge, 2 for an allowance and 0 when the line
                ' has neither. HronoKontsDataList relies on the value 2.
                If item.AllowanceCharge.Count > 0 Then
                    If item.AllowanceCharge(0).ChargeIndicator.Value Then
                        _l.CargeIndicator = 1
                    Else
                        _l.CargeIndicator = 2
                    End If
                    _l.MultiplierFactorNumeric = item.AllowanceCharge(0).MultiplierFactorNumeric.Value
                    _l.Charge_Amount = item.AllowanceCharge(0).Amount.Value
                Else
                    _l.CargeIndicator = 0
                    _l.MultiplierFactorNumeric = Decimal.Zero
                    _l.Charge_Amount = Decimal.Zero
                End If

                _l.LineExtensionAmount = item.LineExtensionAmount.Value
                _lines.Add(_l)
            Next
            Return _lines

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return Nothing
        End Try

    End Function

    Private Sub Cms_EInvoice_ExportFile_Click(sender As Object, e As EventArgs) Handles cms_EInvoice_ExportFile.Click

    End Sub

    Private Sub Cms_EInvoice_SendEmail_Click(sender As Object, e As EventArgs) Handles cms_EInvoice_SendEmail.Click

    End Sub

    Private Sub Cms_EInvoice_SendEmailWithpdf_Click(sender As Object, e As EventArgs) Handles cms_EInvoice_SendEmailWithpdf.Click

    End Sub


    ''' <summary>
    ''' Builds a registry-data request from the application version, the machine GUID, the three
    ''' licence-info parts and a fixed registration number, then shows the returned Name in a
    ''' message box.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim vvrr As New Zalktis_C.Models.Virsgramata.URRequest_DataModel
        Dim vvrr1 As New Zalktis_C.Models.Virsgramata.UR_DataModel
        Dim lic = Zalktis_Citi.FailuSistēma.LicInfoInRegister(Zalktis_Citi.FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        vvrr.AppVersion = My.Application.Info.Version.ToString
        vvrr.MachineID = Zalktis_Citi.FailuSistēma.GetMachineGuid()
        vvrr.LicInfo1 = lic(0)
        vvrr.LicInfo2 = lic(1)
        vvrr.licInfo3 = lic(2)
        vvrr.URNR = "40003000000"
        vvrr1 = Zalktis_C.Virsgramata.VirsgramataApi.GetURData(vvrr)
        MessageBox.Show(vvrr1.Name)
    End Sub


End Class
