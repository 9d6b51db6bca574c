Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB

''' <summary>
''' This is a settings form. Load builds a fixed 44-row grid of group headers and account rows and
''' fills it from stored keys. FormClosed writes the chosen accounts back under the same keys and
''' some extra keys.
''' </summary>
Friend Class frmkontshema
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling this reads and changes nothing: it touches neither IGrid1 nor any stored key. It
    ''' therefore has no bearing on what Load shows or what FormClosed saves, and it can be called
    ''' before or after either of them. Being Public, it can also be called from outside the form.
    ''' Its handler resets Cursor.Current, as subprint, FormClosed and RequestEdit do, rather than
    ''' the form's own Cursor property that Load sets.
    ''' </summary>
    Public Sub subpreview()
10:     On Error GoTo ErrorHandler
20:
30:
40:
9999:   Exit Sub
' Errors are logged under the name "subpreview" with the line label from Erl().
ErrorHandler:
10010:  Cursor.Current = Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "subpreview", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Like subpreview, this changes no grid cell and no stored key, so the fixed row indices and
    ''' the key mapping that Load and FormClosed share do not depend on it. It is also Public and
    ''' can be called from outside the form. Its handler reports under the name "subprint", apart
    ''' from the "subpreview" name, so log entries from the two methods can be told apart.
    ''' </summary>
    Public Sub subprint()
10:     On Error GoTo ErrorHandler
20:
21:
30:
40:
50:
60:
70:
80:
90:
100:
110:
120:
130:
135:
140:
150:
160:
170:
180:
190:
200:
9999:   Exit Sub
' Errors are logged under the name "subprint" with the line label from Erl().
ErrorHandler:
10005:
10010:  Cursor.Current = Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "subprint", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Load and FormClosed address cells by fixed row indices 0 to 43. Group header rows are 0, 7,
    ''' 16, 24, 26, 28, 30 and 38, so adding or removing a row shifts every later index in both
    ''' methods.
    ''' </summary>
    Private Sub frmkontshema_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

11:     Cursor = Cursors.WaitCursor

15:     If WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' The size is applied only when the window opens in the Normal state, so a maximized
            ' or minimized start keeps its state. The form is placed at the top left corner of the
            ' screen.
            SetBounds(0, 0, 775, 484)
        End If

20:     IGrid1.Header.Visible = True
30:     IGrid1.Header.AllowPress = False

60:     IGrid1.Cols.Add("1", "Nosaukums")
70:     IGrid1.Cols.Add("2", "Debeta konts")
80:     IGrid1.Cols.Add("3", "Kredīta konts")

200:
202:    Dim RS2 As DataTable = DAL.GetDataTable(Me.Name & " Load;202", "SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 and Tips = 0 ORDER BY Konts")
204:    Dim ddl1 As New TenTec.Windows.iGridLib.iGDropDownList
205:
206:    For Each dRowRS2 As DataRow In RS2.Rows
207:        ddl1.Items.Add(CStr(dRowRS2("Konts")), CStr(dRowRS2("Konts")) & " - " & CStr(dRowRS2("Nosaukums")))
208:
        Next dRowRS2
209:    RS2.Dispose()

211:    ddl1.AutoWidth = True
212:    ddl1.MaxVisibleRowCount = 15
213:    ddl1.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
214:    ddl1.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith

215:    IGrid1.SelCellsBackColorNoFocus = Color.White

240:    IGrid1.Rows.Count = 44

250:
260:    IGrid1.Rows(0).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow
261:    IGrid1.Rows(0).Level = 0

270:    IGrid1.Cells(0, -1).Value = "Pirkšanas rēķinu kontējumi"
280:    IGrid1.Cells(0, -1).Font = New Font(IGrid1.Font, FontStyle.Bold)
290:    IGrid1.Cells(0, -1).BackColor = Color.Lime

300:    IGrid1.Cells(1, "1").Value = "Preces, pakalpojumi,atlaides"
310:    IGrid1.Cells(1, "2").DropDownControl = ddl1
320:    IGrid1.Cells(1, "2").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
321:    IGrid1.Cells(1, "2").SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
330:    IGrid1.Cells(1, "3").BackColor = Color.Gray

335:    IGrid1.Cells(2, "1").Value = "PVN 0%"
336:    IGrid1.Cells(2, "2").DropDownControl = ddl1
337:    IGrid1.Cells(2, "2").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
338:    IGrid1.Cells(2, "2").SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
339:    IGrid1.Cells(2, "3").BackColor = Color.Gray

340:    IGrid1.Cells(3, "1").Value = "PVN 5, 10 vai 12%"
341:    IGrid1.Cells(3, "2").DropDownControl = ddl1
342:    IGrid1.Cells(3, "2").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
343:    IGrid1.Cells(3, "2").SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
344:    IGrid1.Cells(3, "3").BackColor = Color.Gray

345:    IGrid1.Cells(4, 0).Value = "PVN 9%"
346:    IGrid1.Cells(4, 1).DropDownControl = ddl1
347:    IGrid1.Cells(4, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
348:    IGrid1.Cells(4, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
349:    IGrid1.Cells(4, 2).BackColor = Color.Gray

380:    IGrid1.Cells(5, 0).Value = "PVN 18, 21 vai 22%"
381:    IGrid1.Cells(5, 1).DropDownControl = ddl1
382:    IGrid1.Cells(5, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
383:    IGrid1.Cells(5, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
384:    IGrid1.Cells(5, 2).BackColor = Color.Gray

420:    IGrid1.Cells(6, 0).Value = "Norēķini ar kreditoriem konts"
421:    IGrid1.Cells(6, 1).BackColor = Color.Gray
422:    IGrid1.Cells(6, 2).DropDownControl = ddl1
423:    IGrid1.Cells(6, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
424:    IGrid1.Cells(6, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

460:
470:    IGrid1.Rows(7).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

480:    IGrid1.Cells(7, -1).Value = "Pārdošanas rēķinu un PPR kontējumi"
490:    IGrid1.Cells(7, -1).Font = New Font(IGrid1.Font, FontStyle.Bold)
500:    IGrid1.Cells(7, -1).BackColor = Color.Lime

510:    IGrid1.Cells(8, 0).Value = "Preces,pakalpojumi pārdoš. cenās"
520:    IGrid1.Cells(8, 1).BackColor = Color.Gray
530:    IGrid1.Cells(8, 2).DropDownControl = ddl1
531:    IGrid1.Cells(8, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
540:    IGrid1.Cells(8, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

550:    IGrid1.Cells(9, 0).Value = "Uzcenojums/atlaide (+/-)"
560:    IGrid1.Cells(9, 1).BackColor = Color.Gray
561:    IGrid1.Cells(9, 2).DropDownControl = ddl1
562:    IGrid1.Cells(9, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
563:    IGrid1.Cells(9, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

585:    IGrid1.Cells(10, 0).Value = "PVN 0%"
586:    IGrid1.Cells(10, 1).BackColor = Color.Gray
587:    IGrid1.Cells(10, 2).DropDownControl = ddl1
588:    IGrid1.Cells(10, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
589:    IGrid1.Cells(10, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
590:    IGrid1.Cells(11, 0).Value = "PVN 5, 10 vai 12%"
600:    IGrid1.Cells(11, 1).BackColor = Color.Gray
601:    IGrid1.Cells(11, 2).DropDownControl = ddl1
602:    IGrid1.Cells(11, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
603:    IGrid1.Cells(11, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

621:    IGrid1.Cells(12, 0).Value = "PVN 9%"
622:    IGrid1.Cells(12, 1).BackColor = Color.Gray
623:    IGrid1.Cells(12, 2).DropDownControl = ddl1
624:    IGrid1.Cells(12, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
625:    IGrid1.Cells(12, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

630:    IGrid1.Cells(13, 0).Value = "PVN 18, 21 vai 22%"
640:    IGrid1.Cells(13, 1).BackColor = Color.Gray
650:    IGrid1.Cells(13, 2).DropDownControl = ddl1

652:    IGrid1.Cells(13, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
653:    IGrid1.Cells(13, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

670:    IGrid1.Cells(14, 0).Value = "Norēķini ar debitoriem konts"
680:    IGrid1.Cells(14, 1).DropDownControl = ddl1

682:    IGrid1.Cells(14, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
683:    IGrid1.Cells(14, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

700:    IGrid1.Cells(14, 2).BackColor = Color.Gray

710:    IGrid1.Cells(15, 0).Value = "Tikai PPR, preces un pakalpojumi noliktavas cenās"
720:    IGrid1.Cells(15, 1).DropDownControl = ddl1

722:    IGrid1.Cells(15, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
723:    IGrid1.Cells(15, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

740:    IGrid1.Cells(15, 2).BackColor = Color.Gray
750:    IGrid1.Cells(15, 2).Value = "Noliktava"

760:
770:    IGrid1.Rows(16).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

780:    IGrid1.Cells(16, -1).Value = "Pirkšanas PPR kontējumi"
790:    IGrid1.Cells(16, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
800:    IGrid1.Cells(16, -1).BackColor = Color.Lime

810:    IGrid1.Cells(17, 0).Value = "Preces,pakalpojumi iepirkšanas cenās"
820:    IGrid1.Cells(17, 1).BackColor = Color.Gray
830:    IGrid1.Cells(17, 1).Value = "Noliktava"
840:    IGrid1.Cells(17, 2).BackColor = Color.Gray

850:    IGrid1.Cells(18, 0).Value = "Atlaide"
860:    IGrid1.Cells(18, 1).DropDownControl = ddl1
861:    IGrid1.Cells(18, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
862:    IGrid1.Cells(18, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
870:    IGrid1.Cells(18, 2).BackColor = Color.Gray

871:    IGrid1.Cells(19, 0).Value = "PVN 0%"
872:    IGrid1.Cells(19, 1).DropDownControl = ddl1
873:    IGrid1.Cells(19, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
874:    IGrid1.Cells(19, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
884:    IGrid1.Cells(19, 2).BackColor = Color.Gray

885:    IGrid1.Cells(20, 0).Value = "PVN 5, 10 vai 12%"
886:    IGrid1.Cells(20, 1).DropDownControl = ddl1
887:    IGrid1.Cells(20, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
888:    IGrid1.Cells(20, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
891:    IGrid1.Cells(20, 2).BackColor = Color.Gray

892:    IGrid1.Cells(21, 0).Value = "PVN 9%"
893:    IGrid1.Cells(21, 1).DropDownControl = ddl1
894:    IGrid1.Cells(21, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
895:    IGrid1.Cells(21, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
920:    IGrid1.Cells(21, 2).BackColor = Color.Gray

930:    IGrid1.Cells(22, 0).Value = "PVN 18, 21 vai 22%"
931:    IGrid1.Cells(22, 1).DropDownControl = ddl1
932:    IGrid1.Cells(22, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
933:    IGrid1.Cells(22, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
960:    IGrid1.Cells(22, 2).BackColor = Color.Gray

970:    IGrid1.Cells(23, 0).Value = "Norēķini ar kreditoriem konts"
980:    IGrid1.Cells(23, 1).BackColor = Color.Gray
981:    IGrid1.Cells(23, 2).DropDownControl = ddl1
982:    IGrid1.Cells(23, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
983:    IGrid1.Cells(23, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1010:
1020:   IGrid1.Rows(24).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

1030:   IGrid1.Cells(24, -1).Value = "Pārvietošanas pavadzīmju kontējumi"
1040:   IGrid1.Cells(24, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
1050:   IGrid1.Cells(24, -1).BackColor = Color.Lime

1060:   IGrid1.Cells(25, 0).Value = "Preces,pakalpojumi iepirkšanas cenās"
1070:   IGrid1.Cells(25, 1).BackColor = Color.Gray
1080:   IGrid1.Cells(25, 1).Value = "Noliktava"
1090:   IGrid1.Cells(25, 2).BackColor = Color.Gray
1100:   IGrid1.Cells(25, 2).Value = "Noliktava"

1110:
1120:   IGrid1.Rows(26).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

1130:   IGrid1.Cells(26, -1).Value = "Pieņemšanas aktu kontējumi"
1140:   IGrid1.Cells(26, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
1150:   IGrid1.Cells(26, -1).BackColor = Color.Lime

1160:   IGrid1.Cells(27, 0).Value = "Preces,pakalpojumi iepirkšanas cenās"
1170:   IGrid1.Cells(27, 1).BackColor = Color.Gray
1180:   IGrid1.Cells(27, 1).Value = "Noliktava"
1181:   IGrid1.Cells(27, 2).DropDownControl = ddl1
1182:   IGrid1.Cells(27, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1183:   IGrid1.Cells(27, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1210:
1220:   IGrid1.Rows(28).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

1230:   IGrid1.Cells(28, -1).Value = "Norakstīšanas aktu  kontējumi"
1240:   IGrid1.Cells(28, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
1250:   IGrid1.Cells(28, -1).BackColor = Color.Lime

1260:   IGrid1.Cells(29, 0).Value = "Preces,pakalpojumi iepirkšanas cenās(uzrādīt biežāk lietoto)"
1261:   IGrid1.Cells(29, 1).DropDownControl = ddl1
1263:   IGrid1.Cells(29, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1264:   IGrid1.Cells(29, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1290:   IGrid1.Cells(29, 2).BackColor = Color.Gray
1300:   IGrid1.Cells(29, 2).Value = "Noliktava"

1310:
1311:   IGrid1.Rows(30).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

1312:   IGrid1.Cells(30, -1).Value = "Izraktīto kvīšu kontējumi"
1313:   IGrid1.Cells(30, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
1314:   IGrid1.Cells(30, -1).BackColor = Color.Lime

1315:   IGrid1.Cells(31, 0).Value = "Preces,pakalpojumi cenās(maināms,uzrādīt biežāk lietoto)"
1316:   IGrid1.Cells(31, 1).BackColor = Color.Gray
1317:   IGrid1.Cells(31, 2).DropDownControl = ddl1
1318:   IGrid1.Cells(31, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1319:   IGrid1.Cells(31, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1320:   IGrid1.Cells(32, 0).Value = "Uzcenojums/atlaide (+/-)"
1321:   IGrid1.Cells(32, 1).BackColor = Color.Gray
1322:   IGrid1.Cells(32, 2).DropDownControl = ddl1
1323:   IGrid1.Cells(32, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1324:   IGrid1.Cells(32, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1326:   IGrid1.Cells(33, 0).Value = "PVN 0%"
1327:   IGrid1.Cells(33, 1).BackColor = Color.Gray
1328:   IGrid1.Cells(33, 2).DropDownControl = ddl1
1329:   IGrid1.Cells(33, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1330:   IGrid1.Cells(33, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1331:   IGrid1.Cells(34, 0).Value = "PVN 5, 10 vai 12%"
1332:   IGrid1.Cells(34, 1).BackColor = Color.Gray
1333:   IGrid1.Cells(34, 2).DropDownControl = ddl1
1334:   IGrid1.Cells(34, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1335:   IGrid1.Cells(34, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1336:   IGrid1.Cells(35, 0).Value = "PVN 9%"
1337:   IGrid1.Cells(35, 1).BackColor = Color.Gray
1338:   IGrid1.Cells(35, 2).DropDownControl = ddl1
1339:   IGrid1.Cells(35, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1340:   IGrid1.Cells(35, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1341:   IGrid1.Cells(36, 0).Value = "PVN 18, 21 vai 22%"
1342:   IGrid1.Cells(36, 1).BackColor = Color.Gray
1343:   IGrid1.Cells(36, 2).DropDownControl = ddl1
1344:   IGrid1.Cells(36, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1345:   IGrid1.Cells(36, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1346:   IGrid1.Cells(37, 0).Value = "Norēķini ar debitoriem konts"
1347:   IGrid1.Cells(37, 1).DropDownControl = ddl1
1348:   IGrid1.Cells(37, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1349:   IGrid1.Cells(37, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1350:   IGrid1.Cells(37, 2).BackColor = Color.Gray

        'Block(38-43) Komun.saimn.rēķinu kontējumi
1351:   IGrid1.Rows(38).Type = TenTec.Windows.iGridLib.iGRowType.AutoGroupRow

1352:   IGrid1.Cells(38, -1).Value = "Komun.saimn.rēķinu kontējumi"
1353:   IGrid1.Cells(38, -1).TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
1354:   IGrid1.Cells(38, -1).BackColor = Color.Lime

1355:   IGrid1.Cells(39, 0).Value = "PVN 0%"
1356:   IGrid1.Cells(39, 1).BackColor = Color.Gray
1357:   IGrid1.Cells(39, 2).DropDownControl = ddl1
1358:   IGrid1.Cells(39, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1359:   IGrid1.Cells(39, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1360:   IGrid1.Cells(40, 0).Value = "PVN 5, 10 vai 12%"
1361:   IGrid1.Cells(40, 1).BackColor = Color.Gray
1362:   IGrid1.Cells(40, 2).DropDownControl = ddl1
1363:   IGrid1.Cells(40, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1364:   IGrid1.Cells(40, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1365:   IGrid1.Cells(41, 0).Value = "PVN 12%"
1366:   IGrid1.Cells(41, 1).BackColor = Color.Gray
1367:   IGrid1.Cells(41, 2).DropDownControl = ddl1
1368:   IGrid1.Cells(41, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1369:   IGrid1.Cells(41, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1370:   IGrid1.Cells(42, 0).Value = "PVN 18, 21 vai 22%"
1371:   IGrid1.Cells(42, 1).BackColor = Color.Gray
1372:   IGrid1.Cells(42, 2).DropDownControl = ddl1
1373:   IGrid1.Cells(42, 2).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1374:   IGrid1.Cells(42, 2).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1375:   IGrid1.Cells(43, 0).Value = "Norēķini ar debitoriem konts"
1376:   IGrid1.Cells(43, 1).DropDownControl = ddl1
1377:   IGrid1.Cells(43, 1).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
1378:   IGrid1.Cells(43, 1).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1379:   IGrid1.Cells(43, 2).BackColor = Color.Gray

1380:   IGrid1.Cols.AutoWidth()

1383:
1384:   IGrid1.Cells(1, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debizdev")               'Ienâkoðie Rçíini
1385:   IGrid1.Cells(2, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn0")
1386:   IGrid1.Cells(3, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn5")
1387:   IGrid1.Cells(4, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn9")

1390:   IGrid1.Cells(5, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn18")

1400:   IGrid1.Cells(6, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")

1410:
1420:   IGrid1.Cells(8, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredienem")        'Izejoði kases Pârdoðânas Pavadzîmes

1430:   IGrid1.Cells(9, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredatlaide")
1440:   IGrid1.Cells(10, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn0")
1441:   IGrid1.Cells(11, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn5")
1442:   IGrid1.Cells(12, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn9")
1450:   IGrid1.Cells(13, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn18")

1460:   IGrid1.Cells(14, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
1470:   IGrid1.Cells(15, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debiepirkc")

1480:
1490:   IGrid1.Cells(18, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-debatlaide")      'Ienâkoðie kases Pirkðanas Pavadzîmes
1500:   IGrid1.Cells(19, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-debpvn0")
1501:   IGrid1.Cells(20, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-debpvn5")
1502:   IGrid1.Cells(21, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-debpvn9")
1510:   IGrid1.Cells(22, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-debpvn18")

1520:   IGrid1.Cells(23, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-ienppr-kredkopej")
1530:
1540:
1550:   IGrid1.Cells(27, "3").Value = DatuIegūšana.GetAtslega("frmpzpar-pienakts-kredienem")
1560:
1570:   IGrid1.Cells(29, "2").Value = DatuIegūšana.GetAtslega("frmpzpar-norakts-debizdev")
1580:
1590:   IGrid1.Cells(31, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredienem")         'Izraktas kvîtis

1600:   IGrid1.Cells(32, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredatlaide")
1610:   IGrid1.Cells(33, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn0")
1620:   IGrid1.Cells(34, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn5")
1630:   IGrid1.Cells(35, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn9")
1640:   IGrid1.Cells(36, "3").Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn18")
1650:   IGrid1.Cells(37, "2").Value = DatuIegūšana.GetAtslega("frmkvits-debkopej")

1660:
1670:   IGrid1.Cells(39, "3").Value = DatuIegūšana.GetAtslega("frmkomunrek-kredpvn0")        'Ienâkoði Komunâlo saimniecîbu rçíini
1680:   IGrid1.Cells(40, "3").Value = DatuIegūšana.GetAtslega("frmkomunrek-kredpvn5")
1681:   IGrid1.Cells(41, "3").Value = DatuIegūšana.GetAtslega("frmkomunrek-kredpvn12")
1690:   IGrid1.Cells(42, "3").Value = DatuIegūšana.GetAtslega("frmkomunrek-kredpvn18")
1700:   IGrid1.Cells(43, "2").Value = DatuIegūšana.GetAtslega("frmkomunrek-debkopej")

1710:   IGrid1.Rows.AutoHeight()

2600:   Cursor = Cursors.Default

9999:   Exit Sub
' Load set the form's own Cursor property, so that property is reset here. The other handlers
' reset Cursor.Current instead.
ErrorHandler:
10010:  Cursor = Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' One grid cell can feed several keys, while Load reads back only one of them. For example,
    ''' row 3 is saved under debpvn5, debpvn10 and debpvn12, and row 5 under debpvn18, debpvn21 and
    ''' debpvn22, but Load reads only debpvn5 and debpvn18.
    ''' </summary>
    Private Sub frmkontshema_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
10:     On Error GoTo ErrorHandler
20:
30:     DatuIevade.SetAtslega("frmpzpar-ienrek-debizdev", IGrid1.Cells(1, 1).Value)
35:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn0", IGrid1.Cells(2, 1).Value)
40:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn5", IGrid1.Cells(3, 1).Value)
41:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn10", IGrid1.Cells(3, 1).Value)
42:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn12", IGrid1.Cells(3, 1).Value)
43:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn9", IGrid1.Cells(4, 1).Value)
50:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn18", IGrid1.Cells(5, 1).Value)
51:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn21", IGrid1.Cells(5, 1).Value)
52:     DatuIevade.SetAtslega("frmpzpar-ienrek-debpvn22", IGrid1.Cells(5, 1).Value)
60:     DatuIevade.SetAtslega("frmpzpar-ienrek-kredkopej", IGrid1.Cells(6, 2).Value)

        'Block Izejoði kases Pârdoðânas Pavadzîmes
70:
80:     DatuIevade.SetAtslega("frmpzpar-izejppr-kredienem", IGrid1.Cells(8, 2).Value)
90:     DatuIevade.SetAtslega("frmpzpar-izejppr-kredatlaide", IGrid1.Cells(9, 2).Value)
100:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn0", IGrid1.Cells(10, 2).Value)
105:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn5", IGrid1.Cells(11, 2).Value)
106:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn10", IGrid1.Cells(11, 2).Value)
107:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn12", IGrid1.Cells(11, 2).Value)
108:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn9", IGrid1.Cells(12, 2).Value)
110:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn18", IGrid1.Cells(13, 2).Value)
111:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn21", IGrid1.Cells(13, 2).Value)
112:    DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn22", IGrid1.Cells(13, 2).Value)
120:    DatuIevade.SetAtslega("frmpzpar-izejppr-debkopej", IGrid1.Cells(14, 1).Value)
130:    DatuIevade.SetAtslega("frmpzpar-izejppr-debiepirkc", IGrid1.Cells(15, 1).Value)

        'Block Ienâkoðie kases Pirkðanas Pavadzîmes
140:
150:    DatuIevade.SetAtslega("frmpzpar-ienppr-debatlaide", IGrid1.Cells(18, 1).Value)
160:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn0", IGrid1.Cells(19, 1).Value)
161:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn5", IGrid1.Cells(20, 1).Value)
162:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn10", IGrid1.Cells(20, 1).Value)
163:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn12", IGrid1.Cells(20, 1).Value)
164:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn9", IGrid1.Cells(21, 1).Value)
170:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn18", IGrid1.Cells(22, 1).Value)
171:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn21", IGrid1.Cells(22, 1).Value)
172:    DatuIevade.SetAtslega("frmpzpar-ienppr-debpvn22", IGrid1.Cells(22, 1).Value)
180:    DatuIevade.SetAtslega("frmpzpar-ienppr-kredkopej", IGrid1.Cells(23, 2).Value)

190:
200:
210:    DatuIevade.SetAtslega("frmpzpar-pienakts-kredienem", IGrid1.Cells(27, 2).Value)

220:
230:    DatuIevade.SetAtslega("frmpzpar-norakts-debizdev", IGrid1.Cells(29, 1).Value)

        'Block Izsniegtas kases kvîtis
240:
250:    DatuIevade.SetAtslega("frmkvits-kredienem", IGrid1.Cells(31, 2).Value)
260:    DatuIevade.SetAtslega("frmkvits-kredatlaide", IGrid1.Cells(32, 2).Value)
270:    DatuIevade.SetAtslega("frmkvits-kredpvn0", IGrid1.Cells(33, 2).Value)
280:    DatuIevade.SetAtslega("frmkvits-kredpvn5", IGrid1.Cells(34, 2).Value)
281:    DatuIevade.SetAtslega("frmkvits-kredpvn10", IGrid1.Cells(34, 2).Value)
282:    DatuIevade.SetAtslega("frmkvits-kredpvn12", IGrid1.Cells(34, 2).Value)
290:    DatuIevade.SetAtslega("frmkvits-kredpvn9", IGrid1.Cells(35, 2).Value)
300:    DatuIevade.SetAtslega("frmkvits-kredpvn18", IGrid1.Cells(36, 2).Value)
301:    DatuIevade.SetAtslega("frmkvits-kredpvn21", IGrid1.Cells(36, 2).Value)
302:    DatuIevade.SetAtslega("frmkvits-kredpvn22", IGrid1.Cells(36, 2).Value)
310:    DatuIevade.SetAtslega("frmkvits-debkopej", IGrid1.Cells(37, 1).Value)

        ' Block Komun.saimn.rçínu kontçjumi
320:
330:    DatuIevade.SetAtslega("frmkomunrek-kredpvn0", IGrid1.Cells(39, 2).Value)
340:    DatuIevade.SetAtslega("frmkomunrek-kredpvn5", IGrid1.Cells(40, 2).Value)
341:    DatuIevade.SetAtslega("frmkomunrek-kredpvn10", IGrid1.Cells(40, 2).Value)
342:    DatuIevade.SetAtslega("frmkomunrek-kredpvn12", IGrid1.Cells(40, 2).Value)
350:    DatuIevade.SetAtslega("frmkomunrek-kredpvn12", IGrid1.Cells(41, 2).Value)
360:    DatuIevade.SetAtslega("frmkomunrek-kredpvn18", IGrid1.Cells(42, 2).Value)
361:    DatuIevade.SetAtslega("frmkomunrek-kredpvn21", IGrid1.Cells(42, 2).Value)
362:    DatuIevade.SetAtslega("frmkomunrek-kredpvn22", IGrid1.Cells(42, 2).Value)
370:    DatuIevade.SetAtslega("frmkomunrek-debkopej", IGrid1.Cells(43, 1).Value)

9999:   Exit Sub
' After this handler runs, the remaining keys stay unsaved for this close, and the form still
' closes.
ErrorHandler:
10010:  Cursor.Current = Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "Form_Unload", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Editing is refused for column 0 and for any cell whose SingleClickEdit is not True. Not
    ''' applies only to the bracketed test, so the column 0 check stands on its own.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As System.Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
10:     On Error GoTo ErrorHandler
20:
30:
40:
90:     If Not (IGrid1.Cells(e.RowIndex, e.ColIndex).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True) Or e.ColIndex = 0 Then
100:        e.DoDefault = False
110:
        End If

9999:   Exit Sub
' An error before the check leaves e.DoDefault as the grid passed it in.
ErrorHandler:
10010:  Cursor.Current = Cursors.Default
10020:  ErrorSystem.Kluda(Me.Name, "iGrid1_RequestEdit", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub
End Class
