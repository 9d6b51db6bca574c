' Fills and lays out the invoice-entry form when it opens. It sizes and centers the window, sets
' the dates and the first tab, then builds both grids and the combo boxes from stored settings and
' database queries. Every query runs in turn on one OleDbCommand over DBcnn and reuses one reader
' variable, so each block must close its reader before the next ExecuteReader. One account
' drop-down list serves the debit and credit columns of IGrid1 and the debit and credit cells of
' the first three rows of iGrid2; ComboBox3 stores -1 as item data for "no project" and ProjektsID
' for each other item. Once the controls are filled, Command2 is clicked in code, so its handler
' runs against a fully built form, and any runtime error goes to one handler that reports the
' failing step.
Option Strict Off
Option Explicit On
Imports Zalktis
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmunirekins
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Uses On Error GoTo with numbered line labels so that Erl in the handler can report which
    ''' step failed; an unlabeled statement reports the last label reached before it. The VAT
    ''' drop-down holds one item per settings key "PVNLikmes1" to "PVNLikmesN", where N is the value
    ''' of "PVNLikmjuSkaits", plus a -1 item labelled "neapliek". For example, N = 2 with stored
    ''' values 21 and 12 gives the items 21 "21 %", 12 "12 %" and -1 "neapliek". The three fixed
    ''' rows of iGrid2 are tagged with the same -1 value.
    ''' </summary>
    Private Sub frmunirekins_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler
        ' Declared outside the Using block and set to Nothing so the error handler can test it
        ' even when the failure happens before any query runs; each query block then reassigns it.
        Dim Lasitajs As System.Data.OleDb.OleDbDataReader = Nothing
30:     hronoidentifikācija = -1
31:     JauninatKlientuSarakstu = True

40:     Label5.Text = "Jauns"
50:     Using Kom As New OleDb.OleDbCommand("", DBcnn)
51:
60:         Cursor.Current = Cursors.WaitCursor
70:
71:         If Me.WindowState = FormWindowState.Normal Then
                ' The stored width and height are applied only when the form opens in the Normal
                ' state; a maximized or minimized form keeps the size its state gives it.
                Me.Width = logaPlatums
                ' The centering step that follows halves the primary screen's working area and the
                ' form size, and Option Strict Off lets the Double results pass to Point as
                ' Integers. For a 1920×1040 working area and a 1000×600 form, the location is (960
                ' − 500, 520 − 300) = (460, 220).
                Me.Height = LogaAugstums
72:             Me.Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2)
73:
            End If

80:         DateTimePicker1.Value = Now

81:         DateTimePicker2.Value = Now
82:         DateTimePicker2.Checked = False

91:         SSTab1.SelectedIndex = 0

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            '  I G R I D 1 : A T S K A I Ņ O T : R E Ķ I N A   P O S T E N I
            ''''''''''''''''''''''''''''''''''''''''''''''''''

99:         IGrid1.Rows.Clear()

105:        IGrid1.Cols.Add("Kods", "Kods", 80)
106:        IGrid1.Cols.Add("Nosaukums", "Nosaukums", 150)
107:        IGrid1.Cols.Add("Vieniba", "Vienība")
108:        IGrid1.Cols.Add("PVN%", "PVN")
109:        IGrid1.Cols.Add("Daudzums", "Daudzums")
110:        IGrid1.Cols.Add("Cena", "Cena")

111:        IGrid1.Cols.Add("SummaVAL", "Summa")
113:        IGrid1.Cols.Add("SummaBIL", "Summa," & Sistēmdati.BilancesValuta)
114:        IGrid1.Cols.Add("Debets", "Debets")
115:        IGrid1.Cols.Add("Kredits", "Kredīts")

120:        IGrid1.Footer.Visible = True

121:        IGrid1.Footer.Cells(0, "Vieniba").Value = "Kopā:"
122:        IGrid1.Footer.Cells(0, "Vieniba").TextAlign = iGContentAlignment.MiddleRight
123:        IGrid1.Footer.Cells(0, "Daudzums").AggregateFunction = iGAggregateFunction.Sum
124:        IGrid1.Footer.Cells(0, "Daudzums").TextAlign = iGContentAlignment.MiddleRight

125:        IGrid1.Footer.Cells(0, "SummaVAL").AggregateFunction = iGAggregateFunction.Sum
126:        IGrid1.Footer.Cells(0, "SummaVAL").TextAlign = iGContentAlignment.MiddleRight

127:        IGrid1.Footer.Cells(0, "SummaBIL").AggregateFunction = iGAggregateFunction.Sum
128:        IGrid1.Footer.Cells(0, "SummaBIL").TextAlign = iGContentAlignment.MiddleRight

129:        IGrid1.MarginAfterLastRow = 20

130:        IGrid1.Cols("SummaBIL").CellStyle.ReadOnly = iGBool.True

134:        IGrid1.Cols("Debets").CellStyle.BackColor = Color.Lime
135:        IGrid1.Cols("Kredits").CellStyle.BackColor = Color.Lime

146:        IGrid1.Cols("Daudzums").CellStyle.FormatString = "{0:0.####}"
147:        IGrid1.Cols("Cena").CellStyle.FormatString = "{0:0.######}"

150:        IGrid1.Cols("SummaVAL").CellStyle.FormatString = "{0:0.00}"

151:        IGrid1.Cols("SummaBIL").CellStyle.FormatString = "{0:0.00}"

200:        IGrid1.Cols("Daudzums").CellStyle.TextAlign = iGContentAlignment.MiddleRight
210:        IGrid1.Cols("Cena").CellStyle.TextAlign = iGContentAlignment.MiddleRight
220:        IGrid1.Cols("SummaBIL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
230:        IGrid1.Cols("SummaVAL").CellStyle.TextAlign = iGContentAlignment.MiddleRight

600:        Kom.CommandText = "SELECT Rezerve1 FROM Hrono GROUP BY Rezerve1 ORDER BY Rezerve1"
601:        Lasitajs = Kom.ExecuteReader
610:        While Lasitajs.Read
620:            Combo1.Items.Add(Convert.ToString(Lasitajs("Rezerve1")))
640:
            End While
650:        Lasitajs.Close()

            'PVN likme
651:        Dim PVNdD As New TenTec.Windows.iGridLib.iGDropDownList
652:        Dim i As Integer
653:        For i = 1 To CInt(Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits")))
654:
655:            PVNdD.Items.Add(CInt(Val(DatuIegūšana.GetAtslega("PVNLikmes" & i))), DatuIegūšana.GetAtslega("PVNLikmes" & i) & " %")
656:
            Next i
657:        PVNdD.Items.Add(-1, "neapliek")
            'Automātiski pielāgojas kolonnu platumam
658:        PVNdD.AutoWidth = True
            'Visi rindu skaits kombinēta kastītē palielināms
659:        PVNdD.MaxVisibleRowCount = 15
            'Vajag
660:        PVNdD.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
661:        PVNdD.SearchAsType.MatchRule = iGMatchRule.StartsWith
662:        IGrid1.Cols("PVN%").CellStyle.DropDownControl = PVNdD

663:        IGrid1.Cols("PVN%").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit
665:        IGrid1.Cols("PVN%").CellStyle.SingleClickEdit = iGBool.True

            ' DROPDOWN IZVĒLES KONTAM
            ' === 25.08.2005 ===============================================
670:        Dim dropDownKonts As New TenTec.Windows.iGridLib.iGDropDownList

700:        Kom.CommandText = "SELECT Konts, Nosaukums FROM Account WHERE Sinan =1 AND Tips = 0 AND Valuta = ? ORDER BY Konts"
            ' OleDb binds parameters by position to the single ? placeholder and ignores the
            ' "@Valuta" name. Appending "" turns a Nothing result from GetAtslega into an empty
            ' string, so the parameter always has a value. Each list item stores the account code
            ' as its value and shows "code - name".
            Kom.Parameters.AddWithValue("@Valuta", DatuIegūšana.GetAtslega("Bilancesvaluta") & "")

701:        Lasitajs = Kom.ExecuteReader
710:        While Lasitajs.Read
711:            dropDownKonts.Items.Add(CStr(Lasitajs("Konts")), CStr(Lasitajs("Konts")) & " - " & CStr(Lasitajs("Nosaukums")))
750:
            End While
760:        Lasitajs.Close()
            ' The command object is reused for every later query, so the parameter is removed
            ' here; otherwise queries that have no placeholder would still carry it.
            Kom.Parameters.Clear()

            'Automātiski pielāgojas kolonnu platumam
770:        dropDownKonts.AutoWidth = True
            'Visi rindu skaits kombinēta kastītē palielināms
771:        dropDownKonts.MaxVisibleRowCount = 15
            'Vajag
772:        dropDownKonts.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
773:        dropDownKonts.SearchAsType.MatchRule = iGMatchRule.StartsWith

774:        IGrid1.Cols("Debets").CellStyle.DropDownControl = dropDownKonts
775:        IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
776:        IGrid1.Cols("Debets").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
777:        IGrid1.Cols("Debets").CellStyle.SingleClickEdit = iGBool.True
778:        IGrid1.Cols("Kredits").CellStyle.DropDownControl = dropDownKonts
779:        IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
780:        IGrid1.Cols("Kredits").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
781:        IGrid1.Cols("Kredits").CellStyle.SingleClickEdit = iGBool.True
            ' ====================================================

            'Prece(Pakalpojums)!

782:        Dim dropDownPreces As New TenTec.Windows.iGridLib.iGDropDownList

810:        Kom.CommandText = "SELECT Nosaukums, ID FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY Nosaukums"
811:        Lasitajs = Kom.ExecuteReader
820:        While Lasitajs.Read
                'pievieno vēl vienu izvēlni
830:            dropDownPreces.Items.Add(CStr(Lasitajs("Nosaukums")))
850:
            End While
860:        Lasitajs.Close()

            'Automātiski pielāgojas kolonnu platumam
870:        dropDownPreces.AutoWidth = True
            'Visi rindu skaits kombinēta kastītē palielināms
881:        dropDownPreces.MaxVisibleRowCount = 15
            'Vajag
892:        dropDownPreces.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
903:        dropDownPreces.SearchAsType.MatchRule = iGMatchRule.StartsWith

914:        IGrid1.Cols("Nosaukums").CellStyle.DropDownControl = dropDownPreces
925:        IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
936:
947:        IGrid1.Cols("Nosaukums").CellStyle.SingleClickEdit = iGBool.True

            ' ======================================
            ''''''''''''''''''''''''''''''''''''''''''
            '  I G R I D 2 : A T S K A I Ņ O T : R E Ķ I N A   CENAS
            ''''''''''''''''''''''''''''''''''''''''''
            ' ======================================
1000:
1010:       iGrid2.Rows.Clear()

1020:       iGrid2.Cols.Add("Postenis", "Posteņi")
1030:       iGrid2.Cols.Add("SummaVAL", "Vērtība,???")
1040:       iGrid2.Cols.Add("SummaBIL", "Vērtība,???")
1041:       iGrid2.Cols.Add("Debets", "Debets")
1042:       iGrid2.Cols.Add("Kredits", "Kredīts")

1045:       iGrid2.Cols("SummaVAL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
1046:       iGrid2.Cols("SummaVAL").CellStyle.FormatString = "{0:0.00}"

1047:       iGrid2.Cols("SummaBIL").CellStyle.TextAlign = iGContentAlignment.MiddleRight
1048:       iGrid2.Cols("SummaBIL").CellStyle.FormatString = "{0:0.00}"

1049:       iGrid2.ShowControlsInAllCells = True
            ' IGrid2 cenām ir 4 parastās kopsavilkuma rindas
1050:       iGrid2.Rows.Count = 4

            'Kolonnām (pozīcijām) nedrīkst būt iespējams mainīt šķirošanas secību
1060:       iGrid2.Header.AllowPress = False

            'Preces (Pakalpojumi) nosaukumi
1100:       iGrid2.Cells(0, "Postenis").Value = "neapliek ar PVN"
1105:       iGrid2.Rows(0).Tag = -1

1110:       iGrid2.Cells(1, "Postenis").Value = "neapliek ar PVN"
1115:       iGrid2.Rows(1).Tag = -1

1120:       iGrid2.Cells(2, "Postenis").Value = "neapliek ar PVN"
1125:       iGrid2.Rows(2).Tag = -1

1250:       iGrid2.Cells(3, "Postenis").Value = "Kopsumma"

            'Toč mūsu kolonnām:
            '25.08.2005
1330:       iGrid2.Cells(0, "SummaVAL").Value = CDec(0)
1340:       iGrid2.Cells(1, "SummaVAL").Value = CDec(0)
1350:       iGrid2.Cells(2, "SummaVAL").Value = CDec(0)
1351:       iGrid2.Cells(3, "SummaVAL").Value = CDec(0)

1361:       iGrid2.Cells(0, "SummaBIL").Value = CDec(0)
1362:       iGrid2.Cells(1, "SummaBIL").Value = CDec(0)
1363:       iGrid2.Cells(2, "SummaBIL").Value = CDec(0)
1364:       iGrid2.Cells(3, "SummaBIL").Value = CDec(0)

1367:       dropDownKonts.AutoWidth = True
1368:       dropDownKonts.MaxVisibleRowCount = 15
1369:       dropDownKonts.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
1370:       dropDownKonts.SearchAsType.MatchRule = iGMatchRule.StartsWith

1371:       IGrid2.Cells(0, "Debets").DropDownControl = dropDownKonts
1372:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1373:       IGrid2.Cells(0, "Debets").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1374:       IGrid2.Cells(0, "Debets").SingleClickEdit = iGBool.True

1375:       IGrid2.Cells(1, "Debets").DropDownControl = dropDownKonts
1376:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1377:       IGrid2.Cells(1, "Debets").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1378:       IGrid2.Cells(1, "Debets").SingleClickEdit = iGBool.True

1379:       IGrid2.Cells(2, "Debets").DropDownControl = dropDownKonts
1380:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1381:       IGrid2.Cells(2, "Debets").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1382:       IGrid2.Cells(2, "Debets").SingleClickEdit = iGBool.True

1387:       IGrid2.Cells(0, "Kredits").DropDownControl = dropDownKonts
1388:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1389:       IGrid2.Cells(0, "Kredits").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1390:       IGrid2.Cells(0, "Kredits").SingleClickEdit = iGBool.True

1391:       IGrid2.Cells(1, "Kredits").DropDownControl = dropDownKonts
1392:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1393:       IGrid2.Cells(1, "Kredits").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1394:       IGrid2.Cells(1, "Kredits").SingleClickEdit = iGBool.True

1395:       IGrid2.Cells(2, "Kredits").DropDownControl = dropDownKonts
1396:       IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1397:       IGrid2.Cells(2, "Kredits").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit Or TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1398:       IGrid2.Cells(2, "Kredits").SingleClickEdit = iGBool.True

1403:       IGrid2.Cells(0, "Debets").BackColor = Color.Lime
1404:       IGrid2.Cells(0, "Kredits").BackColor = Color.Lime

1405:       IGrid2.Cells(1, "Debets").BackColor = Color.Lime
1406:       IGrid2.Cells(1, "Kredits").BackColor = Color.Lime

1407:       IGrid2.Cells(2, "Debets").BackColor = Color.Lime
1408:       IGrid2.Cells(2, "Kredits").BackColor = Color.Lime

            ' ======================================
            ''''''''''''''''''''''''''''''''''''''''''
            '  C O M B O 5 :  R E Ķ I N A   M A K S Ā T Ā J S
            ''''''''''''''''''''''''''''''''''''''''''

1611:       Combo5.Items.Clear()
1612:       Combo5.Items.Insert(0, "ar pārskaitījumu")
1613:       Combo5.Items.Insert(1, "skaidrā naudā")
1614:       Combo5.SelectedIndex = 0
            ' ======================================
            ''''''''''''''''''''''''''''''''''''''''''
            '  C O M B O 1 0 1 :  R E Ķ I N A   N O S A U K U M S
            ''''''''''''''''''''''''''''''''''''''''''
2000:
2010:       Combo101.Items.Clear()
            ' Holds one trimmed settings value at a time while the invoice-title list is built.
            Dim Teksts As String
            ' Counts from 1 to 10 and is formatted with two digits to form the key, so i1 = 3
            ' reads "frmrekins-nosaukums-03".
            Dim i1 As Integer
2020:       For i1 = 1 To 10
2030:           Teksts = Trim(DatuIegūšana.GetAtslega("frmrekins-nosaukums-" & i1.ToString("00")))
2040:           If Teksts <> "" Then
                    ' Settings that are missing or blank after trimming are skipped, so the list
                    ' holds only configured titles, in key order.
                    Combo101.Items.Add(Teksts)
                End If
2050:       Next
2060:
2070:       If Combo101.Items.Count = 0 Then
                ' The fallback title ensures at least one item exists, so setting SelectedIndex to
                ' 0 on the next step cannot go out of range.
                Combo101.Items.Add("Rēķins")
            End If

2080:       Combo101.SelectedIndex = 0

2090:       Cursor.Current = Cursors.Default

            ' ======================================
            ''''''''''''''''''''''''''''''''''''''''''
            '  C O M B O 3
            ''''''''''''''''''''''''''''''''''''''''''
2300:       Combo3.Items.Add(DatuIegūšana.GetAtslega("Bilancesvaluta"))
2305:       If Combo3.Sorted = True Then
                ' Combo3 expects the balance currency added just before this check to stay as its
                ' first item, with the currencies from Nauda following in query order. A sorted
                ' combo would reorder them, so this warning appears at run time whenever Sorted is
                ' True.
                MsgBox("JĀBŪT COMBO5.SORTED=FALSE ! LABOT !")
            End If

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' ====================================
            '   V A L Ū T A S
2310:       Kom.CommandText = "SELECT * FROM Nauda ORDER BY Kods"
2311:       Lasitajs = Kom.ExecuteReader
2320:       While Lasitajs.Read
2330:           Combo3.Items.Add(CStr(Lasitajs("Kods")))
2350:
            End While
2360:       Lasitajs.Close()
2370:       Combo3.Text = Sistēmdati.BilancesValuta
            ' ======================================
            ' ======================================
            ''''''''''''''''''''''''''''''''''''''''''
            '  C O M B O 2
            ''''''''''''''''''''''''''''''''''''''''''
2590:       ComboBox2.Items.Add("Preču piegāde")
2599:       ComboBox2.Items.Add("Pakalpojumu sniegšana, transporta līdzeklis netiek izmantots")
2600:       ComboBox2.Items.Add("Preču piegāde un pārvietošana")
2610:       ComboBox2.Items.Add("Preču piegāde un pārvietošana, transporta līdzeklis netiek izmantots")
2620:       ComboBox2.Items.Add("Izsniegšana citam nodokļu maksātājam")
2630:       ComboBox2.Items.Add("Pārvietošana")
2640:       ComboBox2.SelectedIndex = 0

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' ====================================
            '   P R O J E K T I
2641:       Kom.CommandText = "SELECT ProjektsID, Kods, Nosaukums FROM Projekts ORDER BY Kods"
2642:       Lasitajs = Kom.ExecuteReader
2643:       ComboBox3.Items.Add("Neizvēlēts projekts")
2644:       VB6.SetItemData(ComboBox3, ComboBox3.Items.Count - 1, -1)
2645:       While Lasitajs.Read
2646:           ComboBox3.Items.Add(CStr(Lasitajs("Kods")) & " (" & CStr(Lasitajs("Nosaukums")) & ")")
2647:           VB6.SetItemData(ComboBox3, ComboBox3.Items.Count - 1, Lasitajs("ProjektsID"))
2648:
            End While
2649:       Lasitajs.Close()
2650:       ComboBox3.SelectedIndex = 0
            ' ======================================

            ''''''''''''''''''''''''''''''''''''''''''
            '  C O M B O 4
            ''''''''''''''''''''''''''''''''''''''''''
2700:       ComboBox4.Items.Add("1.variants")
2710:       ComboBox4.Items.Add("2.variants")
2720:       ComboBox4.Items.Add("3.variants")
2730:       ComboBox4.SelectedIndex = 0

3000:
        End Using

3010:   Command2.PerformClick()

9010:   Exit Sub

' This point is reached from any error raised after On Error GoTo. The cursor is reset first
' because WaitCursor was set near the start and would otherwise stay on.
ErrorHandler:
9030:   Cursor.Current = Cursors.Default
        ' Closes the reader only if it was opened and the failing block left it open. An open
        ' DataReader keeps its connection busy for other commands, so leaving it open would block
        ' the next query. The error is then passed to ErrorSystem.Kluda with the form name, the
        ' "Form_Load" label, the Erl step number and the error details.
        If Lasitajs IsNot Nothing AndAlso Not Lasitajs.IsClosed Then Lasitajs.Close()
9040:   ErrorSystem.Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

End Class
