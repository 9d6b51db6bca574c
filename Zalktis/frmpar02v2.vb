' Displays a balance sheet in IGrid1 with two amount columns and keeps its totals consistent.
' frmpar02v2_Load lays out 119 fixed rows: assets in rows 0 to 64 and liabilities in rows 65 to
' 118, each part made of headings, line items and total rows. Command1_Click fills every line item
' for two date ranges, and Parekinat rebuilds every total and writes the assets-minus-liabilities
' gap to Label3. Column "B" takes its range from DateTimePicker1 and DateTimePicker2, and column
' "S" from DateTimePicker3 and DateTimePicker4. Row indexes are hard-coded and shared by the
' layout, the fetch and the totals, so moving or adding a row means editing all three together;
' Parekinat runs after a fetch, after every committed cell edit and whenever Check2 changes.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The shown code keeps its working state in controls rather than variables: the grid cells hold
''' every amount, the four date pickers hold the two ranges, and Check2 selects whole-number mode.
''' Handlers that use On Error GoTo jump to a local Kļūda label, which resets the cursor where
''' needed and passes the form name, the method name, Erl and the Err details to ErrorSystem.Kluda
''' before clearing the error.
''' </summary>
Friend Class frmpar02v2
  ''' <summary>
  ''' Chooses the display format of both amount columns, then recalculates. Both format strings use
  ''' the .NET three-section form positive;negative;zero, so a zero amount shows as "-" in either
  ''' mode, while 1234.56 shows as "1234.56" unticked and "1235" ticked. Ticking also makes
  ''' Parekinat round the stored values themselves. Unticking afterwards only brings back the
  ''' two-decimal format, not the dropped fractions, which return only after Command1 fetches again.
  ''' </summary>
  Private Sub Check2_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
10:     On Error GoTo Kļūda

310:    If Check2.Checked = False Then
320:      IGrid1.Cols("B").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:      IGrid1.Cols("S").CellStyle.FormatString = "{0:0.00;-0.00;-}"
340:    Else
350:      IGrid1.Cols("B").CellStyle.FormatString = "{0:0;-0;-}"
360:      IGrid1.Cols("S").CellStyle.FormatString = "{0:0;-0;-}"
370:    End If
380:    Parekinat()

9000:   Exit Sub
' Reached only if setting a format string fails, because Parekinat traps its own errors and does
' not raise them into this handler.
Kļūda:
9020:   Me.Cursor = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Check2_CheckStateChanged", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
  End Sub
  ''' <summary>
  ''' Fetches every line-item cell for both columns, then recalculates. Each row below receives the
  ''' value returned by DatuIegūšana.Atskrindsumma, called with the fixed first argument 250, a
  ''' per-row code and the column's date range; the code-to-row map is fixed, e.g. code 250 goes to
  ''' row 36 and code 460 to row 62. Rows that Parekinat computes (9, 12, 40, 70 and all totals) are
  ''' not fetched, while row 62, laid out as a total, is fetched and never recomputed. The wait
  ''' cursor stays on until the end or the error path.
  ''' </summary>
  Private Sub Command1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo Kļūda
30:     Dim Datums1 As Date, Datums2 As Date
31:
32:     Dim Kolonna As String = ""
40:     Dim BS As Integer
50:     Datums1 = Me.DateTimePicker1.Value
70:     Datums2 = Me.DateTimePicker2.Value

80:     Me.Cursor = Cursors.WaitCursor

90:     For BS = 4 To 5                                  '2 = bilances kolonnu skaits
      ' Pass 4 fills column "B" from DateTimePicker1 to DateTimePicker2, which with the defaults
      ' from Load runs from 1 January of the current year to the moment the form loaded. The
      ' numbers 4 and 5 only select the branch; they are not grid column indexes, since Load gives
      ' "B" index 3 and "S" index 4.
      If BS = 4 Then
        Datums1 = Me.DateTimePicker1.Value
        Datums2 = Me.DateTimePicker2.Value
        ' Must equal the key passed to IGrid1.Cols.Add in Load, because every write in this pass
        ' addresses the column by this string.
        Kolonna = "B"
      End If
      ' Pass 5 fills column "S" from DateTimePicker3 to DateTimePicker4. Load sets these one year
      ' and one day before DateTimePicker1, so with the default start the range covers 1 January
      ' to 31 December of the previous year. Afterwards DateTimePicker1_ValueChanged moves only
      ' DateTimePicker4.
      If BS = 5 Then
        Datums1 = Me.DateTimePicker3.Value
        Datums2 = Me.DateTimePicker4.Value
        ' Both passes write exactly the same rows with the same codes, so each line item lines up
        ' across the two columns and only the dates differ.
        Kolonna = "S"
      End If
      '1.daļa
      'Nemateriālie ieguldījumi
100:      IGrid1.Cells(2, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 10, Datums1, Datums2)       'Attīstības izmaksas
110:      IGrid1.Cells(3, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 20, Datums1, Datums2)       'Koncesijas,patenti,licences, preču zīmes un tamlīdzīgas tiesības
120:      IGrid1.Cells(4, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 30, Datums1, Datums2)       'Citi nemateriālie ieguldījumi
130:      IGrid1.Cells(5, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 40, Datums1, Datums2)         'Nemateriālā vērtība
140:      IGrid1.Cells(6, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 50, Datums1, Datums2)       'Avansa maksājumi par nemateriālajiem ieguldījumiem
      'Pamatlīdzekļi (pamatlīdzekļi, ieguldījuma īpašumi un bioloģiskie aktīvi)
      'Nekustamie īpašumi
160:      IGrid1.Cells(10, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 80, Datums1, Datums2)      'Zemesgabali, ēkas un inženierbūves
170:      IGrid1.Cells(11, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 90, Datums1, Datums2)      'ieguldījuma īpašumi
      'Dzīvnieki un augi
180:      IGrid1.Cells(13, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 100, Datums1, Datums2)    'darba vai produktīvie dzīvnieki un ilggadīgie stādījumi
190:      IGrid1.Cells(14, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 110, Datums1, Datums2)      'bioloģiskie aktīvi
200:      IGrid1.Cells(15, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 120, Datums1, Datums2)      'Ilgtermiņa ieguldījumi nomātajos pamatlīdzekļos
201:      IGrid1.Cells(16, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 130, Datums1, Datums2)      'Ilgtermiņa ieguldījumi publiskā partnera pamatlīdzekļos
202:      IGrid1.Cells(17, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 140, Datums1, Datums2)      'Tehnoloģiskās iekārtas un ierīces
203:      IGrid1.Cells(18, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 145, Datums1, Datums2)      'Pārējie pamatlīdzekļi un inventārs
204:      IGrid1.Cells(19, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 147, Datums1, Datums2)      'Pamatlīdzekļu izveidošana un nepabeigto celtn. objektu izmaksas
205:      IGrid1.Cells(20, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 148, Datums1, Datums2)      'Avansa maksājumi par pamatlīdzekļiem
      'Ilgtermiņa finanšu ieguldījumi
220:      IGrid1.Cells(23, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 150, Datums1, Datums2)      'Līdzdalība radniecīgo sabiedrību kapitālā
230:      IGrid1.Cells(24, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 160, Datums1, Datums2)      'Aizdevumi radniecīgajām sabiedrībām
240:      IGrid1.Cells(25, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 170, Datums1, Datums2)      'Līdzdalība asociēto sabiedrību kapitālā
250:      IGrid1.Cells(26, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 180, Datums1, Datums2)      'Aizdevumi asociētajām sabiedrībām
260:      IGrid1.Cells(27, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 190, Datums1, Datums2)      'Pārējie vērtspapīri un ieguldījumi
270:      IGrid1.Cells(28, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 200, Datums1, Datums2)      'Pārējie aizdevumi un citi ilgtermiņa debitori
280:      IGrid1.Cells(29, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 210, Datums1, Datums2)      'pašu akcijas un daļas
290:      IGrid1.Cells(30, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 220, Datums1, Datums2)      'Aizdevumi akcionāriem vai dalībniekiem un vadībai
291:      IGrid1.Cells(31, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 230, Datums1, Datums2)      'Atliktā nodokļa aktīvi

      '2.daļa
      'Krājumi
300:      IGrid1.Cells(36, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 250, Datums1, Datums2)      'Izejvielas, pamatmateriāli un palīgmateriāli
310:      IGrid1.Cells(37, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 260, Datums1, Datums2)      'Nepabeigto ražojumu un pasūtījumu krājumi
320:      IGrid1.Cells(38, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 270, Datums1, Datums2)      'Gatavie ražojumu un preces pārdošanai
330:      IGrid1.Cells(39, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 290, Datums1, Datums2)      'Avansa maksājumi par krājumiem
      'Dzīvnieki un augi:
350:      IGrid1.Cells(41, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 300, Datums1, Datums2)      'Dzīvnieki un augi: dzīvnieki un viengadīgie stādījumi
351:      IGrid1.Cells(42, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 305, Datums1, Datums2)      'Dzīvnieki un augi: bioloģiskie aktīvi
355:      IGrid1.Cells(43, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 310, Datums1, Datums2)      'Pārdošanai turēti ilgtermiņa ieguldījumi
      'Debitori
360:      IGrid1.Cells(46, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 320, Datums1, Datums2)      'Pircēju un pasūtītāju parādi
370:      IGrid1.Cells(47, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 330, Datums1, Datums2)      'Radniecīgo sabiedrību parādi
380:      IGrid1.Cells(48, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 340, Datums1, Datums2)      'Asociēto sabiedrību parādi
390:      IGrid1.Cells(49, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 350, Datums1, Datums2)      'Citi debitori
400:      IGrid1.Cells(50, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 360, Datums1, Datums2)      'Neiemaksātās daļas sabiedrības kapitālā
410:      IGrid1.Cells(51, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 370, Datums1, Datums2)      'Īstermiņa aizdevumi akcionāriem vai dalībniekiem un vadībai
420:      IGrid1.Cells(52, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 380, Datums1, Datums2)      'Nākamo periodu izmaksas
430:      IGrid1.Cells(53, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 390, Datums1, Datums2)      'Uzkrātie ieņēmumi
      'Īstermiņa finanšu ieguldījumi
440:      IGrid1.Cells(56, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 410, Datums1, Datums2) 'Līdzdalība radniecīgo sabiedrību kapitālā
450:      IGrid1.Cells(57, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 420, Datums1, Datums2) 'Pašu akcijas un daļas
460:      IGrid1.Cells(58, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 430, Datums1, Datums2) 'Pārējie vērtspapīri un līdzdalība kapitālos
470:      IGrid1.Cells(59, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 440, Datums1, Datums2) 'Atvasinātie finanšu instrumenti
      'Nauda
480:      IGrid1.Cells(62, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 460, Datums1, Datums2) 'Nauda

      '1.daļa
      'Pašu kapitāls
500:      IGrid1.Cells(66, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 510, Datums1, Datums2)      'Akciju vai daļu kapitāls (pamatkapitāls)
510:      IGrid1.Cells(67, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 520, Datums1, Datums2)      'Akciju (daļu) emisijas uzcenojums
520:      IGrid1.Cells(68, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 530, Datums1, Datums2)      'Ilgtermiņa ieguldījumu pārvērtēšanas rezerve
530:      IGrid1.Cells(69, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 540, Datums1, Datums2)      'Finanšu instrumentu patiesās vērtības rezerve
      'Rezerves
      'Pārējās rezerves
540:      IGrid1.Cells(71, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 560, Datums1, Datums2)      'Likumā noteiktās rezerves;
550:      IGrid1.Cells(72, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 570, Datums1, Datums2)      'Rezerves pašu akcijām vai daļām;
560:      IGrid1.Cells(73, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 580, Datums1, Datums2)     'Sabiedrības statūtos noteiktās rezerves;
570:      IGrid1.Cells(74, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 590, Datums1, Datums2)     'Rezerves, kas novirzītas attīstībai;
575:      IGrid1.Cells(75, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 595, Datums1, Datums2)      'ārvalstu valūtu pārrēķināšanas rezerve;
576:      IGrid1.Cells(76, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 596, Datums1, Datums2)      'pārējās rezerves.
580:      IGrid1.Cells(77, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 610, Datums1, Datums2)      'Iepriekšējo gadu nesadalītā peļņa vai nesegtie zaudējumi
590:      IGrid1.Cells(78, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 620, Datums1, Datums2)      'Pārskata gada peļņa vai zaudējumi

      '2.daļa

      'Uzkrājumi
600:      IGrid1.Cells(81, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 640, Datums1, Datums2)      'Uzkrājumi pensijām un tamlīdzīgām saistībām
610:      IGrid1.Cells(82, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 650, Datums1, Datums2)      'Uzkrājumi paredzamajiem nodokļiem
620:      IGrid1.Cells(83, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 660, Datums1, Datums2)      'Citi uzkrājumi
      'Ilgtermiņa kreditori
630:      IGrid1.Cells(86, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 680, Datums1, Datums2)      'Aizņēmumi pret obligācijām
640:      IGrid1.Cells(87, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 690, Datums1, Datums2)      'Akcijās pārvēršamie aizņēmumi
650:      IGrid1.Cells(88, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 700, Datums1, Datums2)      'Aizņēmumi no kredītiestādēm
660:      IGrid1.Cells(89, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 710, Datums1, Datums2)      'Citi aizņēmumi
670:      IGrid1.Cells(90, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 720, Datums1, Datums2)      'No pircējiem saņemtie avansi
680:      IGrid1.Cells(91, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 730, Datums1, Datums2)      'Parādi piegādātājiem un darbuzņēmējiem
690:      IGrid1.Cells(92, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 740, Datums1, Datums2)      'Maksājamie vekseļi
700:      IGrid1.Cells(93, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 750, Datums1, Datums2)      'Parādi radniecīgajām sabiedrībām
710:      IGrid1.Cells(94, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 760, Datums1, Datums2)      'Parādi asociētajām sabiedrībām
720:      IGrid1.Cells(95, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 770, Datums1, Datums2)      'Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas
730:      IGrid1.Cells(96, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 780, Datums1, Datums2)      'Atliktā nodokļa saistības
740:      IGrid1.Cells(97, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 785, Datums1, Datums2)      'Pārējie kreditori
755:      IGrid1.Cells(98, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 790, Datums1, Datums2)      'Nākamo periodu ieņēmumi
760:      IGrid1.Cells(99, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 800, Datums1, Datums2)      'Neizmaksātās dividendes
      'Īstermiņa kreditori
770:      IGrid1.Cells(102, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 830, Datums1, Datums2)     'Aizņēmumi pret obligācijām
780:      IGrid1.Cells(103, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 840, Datums1, Datums2)     'Akcijās pārvēršamie aizņēmumi
790:      IGrid1.Cells(104, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 850, Datums1, Datums2)     'Aizņēmumi no kredītiestādēm
800:      IGrid1.Cells(105, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 860, Datums1, Datums2)       'Citi aizņēmumi
810:      IGrid1.Cells(106, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 870, Datums1, Datums2)     'No pircējiem saņemtie avansi
820:      IGrid1.Cells(107, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 880, Datums1, Datums2)     'Parādi piegādātājiem un darbuzņēmējiem
      ' Short-term creditor rows 102 to 114 follow code = 830 + 10 × (row − 102), e.g. row 108
      ' gives 830 + 60 = 890, and rows 115 and 116 then take 970 and 980. The long-term block is
      ' less regular, with 785 between 780 and 790, so a new row's code has to be checked on its
      ' own rather than derived.
      IGrid1.Cells(108, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 890, Datums1, Datums2)     'Maksājamie vekseļi
840:      IGrid1.Cells(109, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 900, Datums1, Datums2)     'Parādi radniecīgajām sabiedrībām
850:      IGrid1.Cells(110, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 910, Datums1, Datums2)     'Parādi asociētajām sabiedrībām
860:      IGrid1.Cells(111, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 920, Datums1, Datums2)     'Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas
870:      IGrid1.Cells(112, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 930, Datums1, Datums2)     'Pārējie kreditori
880:      IGrid1.Cells(113, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 940, Datums1, Datums2)     'Nākamo periodu ieņēmumi
890:      IGrid1.Cells(114, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 950, Datums1, Datums2)     'Neizmaksātās dividendes
900:      IGrid1.Cells(115, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 970, Datums1, Datums2)     'Uzkrātās saistības
910:      IGrid1.Cells(116, Kolonna).Value = DatuIegūšana.Atskrindsumma(250, 980, Datums1, Datums2)   'Atvasinātie finanšu instrumenti
930:    Next

940:    Parekinat()

950:    Me.Cursor = Cursors.Default
9000:   Exit Sub
' A failed fetch stops the remaining rows and any remaining pass, and Parekinat is skipped. The
' totals then keep their previous values while some items already hold new ones, until the next
' successful recalculation. The cursor is reset here because the normal reset at the end was
' skipped.
Kļūda:
9020:   Me.Cursor = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
  End Sub
  ''' <summary>
  ''' Builds the fixed layout: five columns keyed "1", "2", "3", "B", "S" (indexes 0 to 4) and 119
  ''' rows with indexes 0 to 118, the same bound Parekinat loops over. Heading rows become
  ''' ManualGroupRow and get their text through column index -1. Every item and total row gets 0D in
  ''' both amount columns, so the CDec calls in Parekinat always find a decimal. Lime marks section
  ''' subtotals; yellow marks part totals and the grand totals in rows 64 and 118. The date defaults
  ''' set at the end can also fire the pickers' ValueChanged handlers.
  ''' </summary>
  Private Sub frmpar02v2_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo Kļūda

100:    If Me.WindowState = FormWindowState.Normal Then
      ' Only a normal window is moved to the top-left corner and sized to 841 × 480; a form opened
      ' maximized or minimized keeps its state.
      Call Me.SetBounds(0, 0, 841, 480)
    End If

110:    IGrid1.Rows.Clear()
120:    IGrid1.Cols.Clear()
130:    IGrid1.Cols.Add("1", "N")
140:    IGrid1.Cols.Add("2", "Aktīvi/Pasīvi")
150:    IGrid1.Cols.Add("3", "Piez. Nr.")
170:    IGrid1.Cols.Add("B", "Pārskata gada beigās")
180:    IGrid1.Cols.Add("S", "Pārskata gada sākumā")
200:    IGrid1.Header.AllowPress = False                 'Neļauj pārkārtot kolonnas
220:    IGrid1.Header.AutoHeight()

230:    IGrid1.Cols("1").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
240:    IGrid1.Cols("3").CellStyle.TextAlign = iGContentAlignment.MiddleCenter

260:    IGrid1.Cols("B").CellStyle.TextAlign = iGContentAlignment.MiddleRight
270:    IGrid1.Cols("S").CellStyle.TextAlign = iGContentAlignment.MiddleRight

280:    IGrid1.Cols("B").CellStyle.FormatString = "{0:0.00;-0.00;-}"
290:    IGrid1.Cols("S").CellStyle.FormatString = "{0:0.00;-0.00;-}"

300:    IGrid1.Rows.Count = 119

    '################################################################################################################
    '# 1
400:    IGrid1.Rows(0).Type = iGRowType.ManualGroupRow
410:    IGrid1.Cells(0, -1).Value = "1. ILGTERMIŅA IEGULDĪJUMI"
420:    IGrid1.Cells(0, -1).BackColor = Color.Yellow
430:    IGrid1.Cells(0, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
440:    IGrid1.Rows(1).Type = iGRowType.ManualGroupRow
450:    IGrid1.Cells(1, -1).Value = "I Nemateriālie ieguldījumi:"
460:    IGrid1.Cells(1, -1).BackColor = Color.Lime
470:    IGrid1.Cells(1, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
500:    IGrid1.Cells(2, 0).Value = "1"
510:    IGrid1.Cells(2, 1).Value = "Attīstības izmaksas"
520:    IGrid1.Cells(2, "B").Value = 0D
530:    IGrid1.Cells(2, "S").Value = 0D
540:    IGrid1.Cells(3, 0).Value = "2"
550:    IGrid1.Cells(3, 1).Value = "Koncesijas, patenti, licences, preču zīmes un tamlīdzīgas tiesības"
560:    IGrid1.Cells(3, "B").Value = 0D
570:    IGrid1.Cells(3, "S").Value = 0D
600:    IGrid1.Cells(4, 0).Value = "3"
610:    IGrid1.Cells(4, 1).Value = "Citi nemateriālie ieguldījumi"
620:    IGrid1.Cells(4, "B").Value = 0D
630:    IGrid1.Cells(4, "S").Value = 0D
650:    IGrid1.Cells(5, 0).Value = "4"
660:    IGrid1.Cells(5, 1).Value = "Nemateriālā vērtība"
670:    IGrid1.Cells(5, "B").Value = 0D
680:    IGrid1.Cells(5, "S").Value = 0D
700:    IGrid1.Cells(6, 0).Value = "5"
710:    IGrid1.Cells(6, 1).Value = "Avansa maksājumi par nemateriālajiem ieguldījumiem"
720:    IGrid1.Cells(6, "B").Value = 0D
730:    IGrid1.Cells(6, "S").Value = 0D
750:    IGrid1.Cells(7, 0).Value = ""
760:    IGrid1.Cells(7, 1).Value = "I Nemateriālie ieguldījumi - kopā"
770:    IGrid1.Cells(7, "B").Value = 0D
780:    IGrid1.Cells(7, "S").Value = 0D
790:    IGrid1.Cells(7, 1).TextAlign = iGContentAlignment.MiddleLeft
800:
810:    IGrid1.Cells(7, 1).BackColor = Color.Lime
820:    IGrid1.Cells(7, 2).BackColor = Color.Lime
830:    IGrid1.Cells(7, "B").BackColor = Color.Lime
840:    IGrid1.Cells(7, "S").BackColor = Color.Lime
    '################################################################################################################
    '# 2
850:    IGrid1.Rows(8).Type = iGRowType.ManualGroupRow
860:    IGrid1.Cells(8, -1).Value = "II Pamatlīdzekļi (pamatlīdzekļi, ieguldījuma īpašumi un bioloģiskie aktīvi):"
870:    IGrid1.Cells(8, -1).BackColor = Color.Lime
880:    IGrid1.Cells(8, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
881:    IGrid1.Cells(9, 0).Value = "1"
882:    IGrid1.Cells(9, 1).Value = "Nekustamie īpašumi:"
883:    IGrid1.Cells(9, "B").Value = 0D
884:    IGrid1.Cells(9, "S").Value = 0D
900:    IGrid1.Cells(10, 0).Value = "a)"
910:    IGrid1.Cells(10, 1).Value = "Zemesgabali, ēkas un inženierbūves"
920:    IGrid1.Cells(10, "B").Value = 0D
930:    IGrid1.Cells(10, "S").Value = 0D
931:    IGrid1.Cells(11, 0).Value = "b)"
932:    IGrid1.Cells(11, 1).Value = "ieguldījuma īpašumi"
933:    IGrid1.Cells(11, "B").Value = 0D
934:    IGrid1.Cells(11, "S").Value = 0D
950:    IGrid1.Cells(12, 0).Value = "2"
960:    IGrid1.Cells(12, 1).Value = "Dzīvnieki un augi:"
970:    IGrid1.Cells(12, "B").Value = 0D
980:    IGrid1.Cells(12, "S").Value = 0D
1000:   IGrid1.Cells(13, 0).Value = "a)"
1010:   IGrid1.Cells(13, 1).Value = "darba vai produktīvie dzīvnieki un ilggadīgie stādījumi"
1020:   IGrid1.Cells(13, "B").Value = 0D
1030:   IGrid1.Cells(13, "S").Value = 0D
1050:   IGrid1.Cells(14, 0).Value = "b)"
1060:   IGrid1.Cells(14, 1).Value = "bioloģiskie aktīvi"
1070:   IGrid1.Cells(14, "B").Value = 0D
1080:   IGrid1.Cells(14, "S").Value = 0D
1100:   IGrid1.Cells(15, 0).Value = "3"
1110:   IGrid1.Cells(15, 1).Value = "Ilgtermiņa ieguldījumi nomātajos pamatlīdzekļos"
1120:   IGrid1.Cells(15, "B").Value = 0D
1130:   IGrid1.Cells(15, "S").Value = 0D
1140:   IGrid1.Cells(16, 0).Value = "4"
1150:   IGrid1.Cells(16, 1).Value = "Ilgtermiņa ieguldījumi publiskā partnera pamatlīdzekļos"
1160:   IGrid1.Cells(16, "B").Value = 0D
1170:   IGrid1.Cells(16, "S").Value = 0D
1171:   IGrid1.Cells(17, 0).Value = "5"
1172:   IGrid1.Cells(17, 1).Value = "Tehnoloģiskās iekārtas un ierīces"
1173:   IGrid1.Cells(17, "B").Value = 0D
1174:   IGrid1.Cells(17, "S").Value = 0D
1175:   IGrid1.Cells(18, 0).Value = "6"
1176:   IGrid1.Cells(18, 1).Value = "Pārējie pamatlīdzekļi un inventārs"
1177:   IGrid1.Cells(18, "B").Value = 0D
1178:   IGrid1.Cells(18, "S").Value = 0D
1180:   IGrid1.Cells(19, 0).Value = "7"
1181:   IGrid1.Cells(19, 1).Value = "Pamatlīdzekļu izveidošana un nepabeigto celtn. objektu izmaksas"
1182:   IGrid1.Cells(19, "B").Value = 0D
1183:   IGrid1.Cells(19, "S").Value = 0D
1185:   IGrid1.Cells(20, 0).Value = "8"
1186:   IGrid1.Cells(20, 1).Value = "Avansa maksājumi par pamatlīdzekļiem"
1187:   IGrid1.Cells(20, "B").Value = 0D
1188:   IGrid1.Cells(20, "S").Value = 0D
1190:   IGrid1.Cells(21, 0).Value = ""
1191:   IGrid1.Cells(21, 1).Value = "II Pamatlīdzekļi - kopā"
1192:   IGrid1.Cells(21, "B").Value = 0D
1200:   IGrid1.Cells(21, "S").Value = 0D
1210:   IGrid1.Cells(21, 1).TextAlign = iGContentAlignment.MiddleLeft
1220:   IGrid1.Cells(21, 1).BackColor = Color.Lime
1230:   IGrid1.Cells(21, 2).BackColor = Color.Lime
1240:   IGrid1.Cells(21, "B").BackColor = Color.Lime
1250:   IGrid1.Cells(21, "S").BackColor = Color.Lime
    '################################################################################################################
    '# 3
1300:   IGrid1.Rows(22).Type = iGRowType.ManualGroupRow
1310:   IGrid1.Cells(22, -1).Value = "III Ilgtermiņa finanšu ieguldījumi:"
1320:   IGrid1.Cells(22, -1).BackColor = Color.Lime
1330:   IGrid1.Cells(22, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
1340:   IGrid1.Cells(23, 0).Value = "1"
1350:   IGrid1.Cells(23, 1).Value = "Līdzdalība radniecīgo sabiedrību kapitālā"
1360:   IGrid1.Cells(23, "B").Value = 0D
1370:   IGrid1.Cells(23, "S").Value = 0D
1540:   IGrid1.Cells(24, 0).Value = "2"
1550:   IGrid1.Cells(24, 1).Value = "Aizdevumi radniecīgajām sabiedrībām"
1560:   IGrid1.Cells(24, "B").Value = 0D
1570:   IGrid1.Cells(24, "S").Value = 0D
1820:   IGrid1.Cells(25, 0).Value = "3"
1830:   IGrid1.Cells(25, 1).Value = "Līdzdalība asociēto sabiedrību kapitālā"
1840:   IGrid1.Cells(25, "B").Value = 0D
1850:   IGrid1.Cells(25, "S").Value = 0D
1860:   IGrid1.Cells(26, 0).Value = "4"
1870:   IGrid1.Cells(26, 1).Value = "Aizdevumi asociētajām sabiedrībām"
1880:   IGrid1.Cells(26, "B").Value = 0D
1890:   IGrid1.Cells(26, "S").Value = 0D
1900:   IGrid1.Cells(27, 0).Value = "5"
1910:   IGrid1.Cells(27, 1).Value = "Pārējie vērtspapīri un ieguldījumi"
1920:   IGrid1.Cells(27, "B").Value = 0D
1930:   IGrid1.Cells(27, "S").Value = 0D
1950:   IGrid1.Cells(28, 0).Value = "6"
1960:   IGrid1.Cells(28, 1).Value = "Pārējie aizdevumi un citi ilgtermiņa debitori"
1970:   IGrid1.Cells(28, "B").Value = 0D
1980:   IGrid1.Cells(28, "S").Value = 0D
2000:   IGrid1.Cells(29, 0).Value = "7"
2010:   IGrid1.Cells(29, 1).Value = "Pašu akcijas un daļas"
2020:   IGrid1.Cells(29, "B").Value = 0D
2030:   IGrid1.Cells(29, "S").Value = 0D
2040:   IGrid1.Cells(30, 0).Value = "8"
2050:   IGrid1.Cells(30, 1).Value = "Aizdevumi akcionāriem vai dalībniekiem un vadībai"
2060:   IGrid1.Cells(30, "B").Value = 0D
2070:   IGrid1.Cells(30, "S").Value = 0D
2080:   IGrid1.Cells(31, 0).Value = "9"
2081:   IGrid1.Cells(31, 1).Value = "Atliktā nodokļa aktīvi"
2082:   IGrid1.Cells(31, "B").Value = 0D
2083:   IGrid1.Cells(31, "S").Value = 0D

2100:   IGrid1.Cells(32, 0).Value = ""
2110:   IGrid1.Cells(32, 1).Value = "III Ilgtermiņa finanšu ieguldījumi - kopā"
2120:   IGrid1.Cells(32, "B").Value = 0D
2130:   IGrid1.Cells(32, "S").Value = 0D
2140:   IGrid1.Cells(32, 1).TextAlign = iGContentAlignment.MiddleLeft
2150:   IGrid1.Cells(32, 1).BackColor = Color.Lime
2160:   IGrid1.Cells(32, 2).BackColor = Color.Lime
2170:   IGrid1.Cells(32, "B").BackColor = Color.Lime
2180:   IGrid1.Cells(32, "S").BackColor = Color.Lime
    '################################################################################################################
2200:   IGrid1.Cells(33, 0).Value = ""
2210:   IGrid1.Cells(33, 1).Value = "1. ILGERMIŅA IEGULDĪJUMI - kopā"
2220:   IGrid1.Cells(33, "B").Value = 0D
2230:   IGrid1.Cells(33, "S").Value = 0D
2240:   IGrid1.Cells(33, 1).TextAlign = iGContentAlignment.MiddleLeft
2250:   IGrid1.Cells(33, 1).BackColor = Color.Yellow
2260:   IGrid1.Cells(33, 2).BackColor = Color.Yellow
2270:   IGrid1.Cells(33, "B").BackColor = Color.Yellow
2280:   IGrid1.Cells(33, "S").BackColor = Color.Yellow
    '################################################################################################################
    '# 4
2300:   IGrid1.Rows(34).Type = iGRowType.ManualGroupRow
2310:   IGrid1.Cells(34, -1).Value = "2. APGROZĀMIE LĪDZEKĻI"
2320:   IGrid1.Cells(34, -1).BackColor = Color.Yellow
2330:   IGrid1.Cells(34, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
    '################################################################################################################
2350:   IGrid1.Rows(35).Type = iGRowType.ManualGroupRow
2360:   IGrid1.Cells(35, -1).Value = "I Krājumi:"
2370:   IGrid1.Cells(35, -1).BackColor = Color.Lime
2380:   IGrid1.Cells(35, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
2400:   IGrid1.Cells(36, 0).Value = "1"
2410:   IGrid1.Cells(36, 1).Value = "Izejvielas, pamatmateriāli un palīgmateriāli"
2420:   IGrid1.Cells(36, "B").Value = 0D
2430:   IGrid1.Cells(36, "S").Value = 0D
2440:   IGrid1.Cells(37, 0).Value = "2"
2450:   IGrid1.Cells(37, 1).Value = "Nepabeigtie ražojumi un pasūtījumi"
2460:   IGrid1.Cells(37, "B").Value = 0D
2470:   IGrid1.Cells(37, "S").Value = 0D
2500:   IGrid1.Cells(38, 0).Value = "3"
2510:   IGrid1.Cells(38, 1).Value = "Gatavie ražojumi un preces pārdošanai"
2520:   IGrid1.Cells(38, "B").Value = 0D
2530:   IGrid1.Cells(38, "S").Value = 0D
2550:   IGrid1.Cells(39, 0).Value = "4"
2560:   IGrid1.Cells(39, 1).Value = "Avansa maksājumi par krājumiem"
2570:   IGrid1.Cells(39, "B").Value = 0D
2580:   IGrid1.Cells(39, "S").Value = 0D
2600:   IGrid1.Cells(40, 0).Value = "5"
2610:   IGrid1.Cells(40, 1).Value = "Dzīvnieki un augi:"
2620:   IGrid1.Cells(40, "B").Value = 0D
2630:   IGrid1.Cells(40, "S").Value = 0D
2650:   IGrid1.Cells(41, 0).Value = "a)"
2660:   IGrid1.Cells(41, 1).Value = "dzīvnieki un viengadīgie stādījumi"
2670:   IGrid1.Cells(41, "B").Value = 0D
2680:   IGrid1.Cells(41, "S").Value = 0D
2681:   IGrid1.Cells(42, 0).Value = "b)"
2682:   IGrid1.Cells(42, 1).Value = "bioloģiskie aktīvi"
2683:   IGrid1.Cells(42, "B").Value = 0D
2684:   IGrid1.Cells(42, "S").Value = 0D
2685:   IGrid1.Cells(43, 0).Value = "6"
2686:   IGrid1.Cells(43, 1).Value = "Pārdošanai turēti ilgtermiņa ieguldījumi"
2687:   IGrid1.Cells(43, "B").Value = 0D
2688:   IGrid1.Cells(43, "S").Value = 0D
2700:   IGrid1.Cells(44, 0).Value = ""
2710:   IGrid1.Cells(44, 1).Value = "I Krājumi - kopā"
2720:   IGrid1.Cells(44, "B").Value = 0D
2730:   IGrid1.Cells(44, "S").Value = 0D

2740:   IGrid1.Cells(44, 1).TextAlign = iGContentAlignment.MiddleLeft
2750:   IGrid1.Cells(44, 1).BackColor = Color.Lime
2760:   IGrid1.Cells(44, 2).BackColor = Color.Lime
2770:   IGrid1.Cells(44, "B").BackColor = Color.Lime
2780:   IGrid1.Cells(44, "S").BackColor = Color.Lime
    '################################################################################################################
    '# 5
3000:   IGrid1.Rows(45).Type = iGRowType.ManualGroupRow
3010:   IGrid1.Cells(45, -1).Value = "II Debitori:"
3020:   IGrid1.Cells(45, -1).BackColor = Color.Lime
3030:   IGrid1.Cells(45, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
3040:   IGrid1.Cells(46, 0).Value = "1"
3050:   IGrid1.Cells(46, 1).Value = "Pircēju un pasūtītāju parādi"
3060:   IGrid1.Cells(46, "B").Value = 0D
3070:   IGrid1.Cells(46, "S").Value = 0D
3100:   IGrid1.Cells(47, 0).Value = "2"
3110:   IGrid1.Cells(47, 1).Value = "Radniecīgo sabiedrību parādi"
3120:   IGrid1.Cells(47, "B").Value = 0D
3130:   IGrid1.Cells(47, "S").Value = 0D

3150:   IGrid1.Cells(48, 0).Value = "3"
3160:   IGrid1.Cells(48, 1).Value = "Asociēto sabiedrību parādi"
3170:   IGrid1.Cells(48, "B").Value = 0D
3180:   IGrid1.Cells(48, "S").Value = 0D
3190:   IGrid1.Cells(49, 0).Value = "4"
3200:   IGrid1.Cells(49, 1).Value = "Citi debitori"
3210:   IGrid1.Cells(49, "B").Value = 0D
3220:   IGrid1.Cells(49, "S").Value = 0D
3250:   IGrid1.Cells(50, 0).Value = "5"
3260:   IGrid1.Cells(50, 1).Value = "Neiemaksātās daļas sabiedrības kapitālā"
3270:   IGrid1.Cells(50, "B").Value = 0D
3280:   IGrid1.Cells(50, "S").Value = 0D
3300:   IGrid1.Cells(51, 0).Value = "6"
3310:   IGrid1.Cells(51, 1).Value = "Īstermiņa aizdevumi akcionāriem vai dalībniekiem un vadībai"
3320:   IGrid1.Cells(51, "B").Value = 0D
3330:   IGrid1.Cells(51, "S").Value = 0D

3350:   IGrid1.Cells(52, 0).Value = "7"
3360:   IGrid1.Cells(52, 1).Value = "Nākamo periodu izmaksas"
3370:   IGrid1.Cells(52, "B").Value = 0D
3380:   IGrid1.Cells(52, "S").Value = 0D

3400:   IGrid1.Cells(53, 0).Value = "8"
3410:   IGrid1.Cells(53, 1).Value = "Uzkrātie ieņēmumi"
3420:   IGrid1.Cells(53, "B").Value = 0D
3430:   IGrid1.Cells(53, "S").Value = 0D

3500:   IGrid1.Cells(54, 0).Value = ""
3510:   IGrid1.Cells(54, 1).Value = "II Debitori - kopā"
3520:   IGrid1.Cells(54, "B").Value = 0D
3530:   IGrid1.Cells(54, "S").Value = 0D

3540:   IGrid1.Cells(54, 1).TextAlign = iGContentAlignment.MiddleLeft
3550:   IGrid1.Cells(54, 1).BackColor = Color.Lime
3560:   IGrid1.Cells(54, 2).BackColor = Color.Lime
3570:   IGrid1.Cells(54, "B").BackColor = Color.Lime
3580:   IGrid1.Cells(54, "S").BackColor = Color.Lime
    '################################################################################################################
    '# 6
3600:   IGrid1.Rows(55).Type = iGRowType.ManualGroupRow
3610:   IGrid1.Cells(55, -1).Value = "III Īstermiņa finanšu ieguldījumi:"
3620:   IGrid1.Cells(55, -1).BackColor = Color.Lime
3630:   IGrid1.Cells(55, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)
3650:   IGrid1.Cells(56, 0).Value = "1"
3660:   IGrid1.Cells(56, 1).Value = "Līdzdalība radniecīgo sabiedrību kapitālā"
3670:   IGrid1.Cells(56, "B").Value = 0D
3680:   IGrid1.Cells(56, "S").Value = 0D

3700:   IGrid1.Cells(57, 0).Value = "2"
3710:   IGrid1.Cells(57, 1).Value = "Pašu akcijas un daļas"
3720:   IGrid1.Cells(57, "B").Value = 0D
3730:   IGrid1.Cells(57, "S").Value = 0D

3750:   IGrid1.Cells(58, 0).Value = "3"
3760:   IGrid1.Cells(58, 1).Value = "Pārējie vērtspapīri un līdzdalība kapitālos"
3770:   IGrid1.Cells(58, "B").Value = 0D
3780:   IGrid1.Cells(58, "S").Value = 0D

3800:   IGrid1.Cells(59, 0).Value = "4"
3810:   IGrid1.Cells(59, 1).Value = "Atvasinātie finanšu instrumenti"
3820:   IGrid1.Cells(59, "B").Value = 0D
3830:   IGrid1.Cells(59, "S").Value = 0D

3900:   IGrid1.Cells(60, 0).Value = ""
3910:   IGrid1.Cells(60, 1).Value = "III Īstermiņa finanšu ieguldījumi - kopā"
3920:   IGrid1.Cells(60, "B").Value = 0D
3930:   IGrid1.Cells(60, "S").Value = 0D

3940:   IGrid1.Cells(60, 1).TextAlign = iGContentAlignment.MiddleLeft
3950:   IGrid1.Cells(60, 1).BackColor = Color.Lime
3960:   IGrid1.Cells(60, 2).BackColor = Color.Lime
3970:   IGrid1.Cells(60, "B").BackColor = Color.Lime
3980:   IGrid1.Cells(60, "S").BackColor = Color.Lime
    '################################################################################################################
    '# 7
4000:   IGrid1.Rows(61).Type = iGRowType.ManualGroupRow
4010:   IGrid1.Cells(61, -1).Value = "IV Nauda:"
4020:   IGrid1.Cells(61, -1).BackColor = Color.Lime
4030:   IGrid1.Cells(61, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Italic)

4200:   IGrid1.Cells(62, 0).Value = ""
4210:   IGrid1.Cells(62, 1).Value = "IV Nauda - kopā"
4220:   IGrid1.Cells(62, "B").Value = 0D
4230:   IGrid1.Cells(62, "S").Value = 0D

4240:   IGrid1.Cells(62, 1).TextAlign = iGContentAlignment.MiddleLeft
4250:   IGrid1.Cells(62, 1).BackColor = Color.Lime
4260:   IGrid1.Cells(62, 2).BackColor = Color.Lime
4270:   IGrid1.Cells(62, "B").BackColor = Color.Lime
4280:   IGrid1.Cells(62, "S").BackColor = Color.Lime
    '################################################################################################################
    '################################################################################################################
4300:   IGrid1.Cells(63, 0).Value = ""
4310:   IGrid1.Cells(63, 1).Value = "2. Apgrozāmie līdzekļi - kopā"
4320:   IGrid1.Cells(63, "B").Value = 0D
4330:   IGrid1.Cells(63, "S").Value = 0D
4340:   IGrid1.Cells(63, 1).TextAlign = iGContentAlignment.MiddleLeft
4350:   IGrid1.Cells(63, 1).BackColor = Color.Yellow
4360:   IGrid1.Cells(63, 2).BackColor = Color.Yellow
4370:   IGrid1.Cells(63, "B").BackColor = Color.Yellow
4380:   IGrid1.Cells(63, "S").BackColor = Color.Yellow
    '################################################################################################################
4400:   IGrid1.Cells(64, 0).Value = ""
4410:   IGrid1.Cells(64, 1).Value = "BILANCES AKTĪVU SUMMA"
4420:   IGrid1.Cells(64, "B").Value = 0D
4430:   IGrid1.Cells(64, "S").Value = 0D
4440:   IGrid1.Cells(64, 1).TextAlign = iGContentAlignment.MiddleLeft
4450:   IGrid1.Cells(64, 1).BackColor = Color.Yellow
4460:   IGrid1.Cells(64, 2).BackColor = Color.Yellow
4470:   IGrid1.Cells(64, "B").BackColor = Color.Yellow
4480:   IGrid1.Cells(64, "S").BackColor = Color.Yellow
4490:   IGrid1.Cells(64, 1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
    '################################################################################################################
    '################################################################################################################
    '# 8
5000:   IGrid1.Rows(65).Type = iGRowType.ManualGroupRow
5010:   IGrid1.Cells(65, -1).Value = "1. PAŠU KAPITĀLS:"
5020:   IGrid1.Cells(65, -1).BackColor = Color.Yellow
5030:   IGrid1.Cells(65, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
5050:   IGrid1.Cells(66, 0).Value = "1"
5060:   IGrid1.Cells(66, 1).Value = "Akciju vai daļu kapitāls (pamatkapitāls)"
5080:   IGrid1.Cells(66, "B").Value = 0D
5090:   IGrid1.Cells(66, "S").Value = 0D
5100:   IGrid1.Cells(67, 0).Value = "2"
5110:   IGrid1.Cells(67, 1).Value = "Akciju (daļu) emisijas uzcenojums"
5130:   IGrid1.Cells(67, "B").Value = 0D
5140:   IGrid1.Cells(67, "S").Value = 0D
5150:   IGrid1.Cells(68, 0).Value = "3"
5160:   IGrid1.Cells(68, 1).Value = "Ilgtermiņa ieguldījumu pārvērtēšanas rezerve"
5170:   IGrid1.Cells(68, "B").Value = 0D
5180:   IGrid1.Cells(68, "S").Value = 0D
5200:   IGrid1.Cells(69, 0).Value = "4"
5210:   IGrid1.Cells(69, 1).Value = "Finanšu instrumentu patiesās vērtības rezerve"
5220:   IGrid1.Cells(69, "B").Value = 0D
5230:   IGrid1.Cells(69, "S").Value = 0D
5250:   IGrid1.Cells(70, 0).Value = "5"
5260:   IGrid1.Cells(70, 1).Value = "Rezerves:"
5270:   IGrid1.Cells(70, "B").Value = 0D
5280:   IGrid1.Cells(70, "S").Value = 0D
5300:   IGrid1.Cells(71, 0).Value = "a)"
5310:   IGrid1.Cells(71, 1).Value = "likumā noteiktās rezerves;"
5320:   IGrid1.Cells(71, "B").Value = 0D
5330:   IGrid1.Cells(71, "S").Value = 0D
5350:   IGrid1.Cells(72, 0).Value = "b)"
5360:   IGrid1.Cells(72, 1).Value = "rezerves pašu akcijām vai daļām;"
5370:   IGrid1.Cells(72, "B").Value = 0D
5380:   IGrid1.Cells(72, "S").Value = 0D
5400:   IGrid1.Cells(73, 0).Value = "c)"
5410:   IGrid1.Cells(73, 1).Value = "sabiedrības statūtos noteiktās rezerves;"
5420:   IGrid1.Cells(73, "B").Value = 0D
5430:   IGrid1.Cells(73, "S").Value = 0D
5431:   IGrid1.Cells(74, 0).Value = "d)"
5432:   IGrid1.Cells(74, 1).Value = "rezerves, kas novirzītas attīstībai;"
5433:   IGrid1.Cells(74, "B").Value = 0D
5434:   IGrid1.Cells(74, "S").Value = 0D
5435:   IGrid1.Cells(75, 0).Value = "e)"
5436:   IGrid1.Cells(75, 1).Value = "ārvalstu valūtu pārrēķināšanas rezerve;"
5437:   IGrid1.Cells(75, "B").Value = 0D
5438:   IGrid1.Cells(75, "S").Value = 0D
5450:   IGrid1.Cells(76, 0).Value = "f)"
5460:   IGrid1.Cells(76, 1).Value = "pārējās rezerves."
5470:   IGrid1.Cells(76, "B").Value = 0D
5480:   IGrid1.Cells(76, "S").Value = 0D
5500:   IGrid1.Cells(77, 0).Value = "6"
5510:   IGrid1.Cells(77, 1).Value = "Iepriekšējo gadu nesadalītā peļņa vai nesegtie zaudējumi"
5520:   IGrid1.Cells(77, "B").Value = 0D
5530:   IGrid1.Cells(77, "S").Value = 0D
5550:   IGrid1.Cells(78, 0).Value = "7"
5560:   IGrid1.Cells(78, 1).Value = "Pārskata gada peļņa vai zaudējumi"
5570:   IGrid1.Cells(78, "B").Value = 0D
5580:   IGrid1.Cells(78, "S").Value = 0D
5700:   IGrid1.Cells(79, 0).Value = ""
5710:   IGrid1.Cells(79, 1).Value = "1. Pašu kapitāls - kopā"
5720:   IGrid1.Cells(79, "B").Value = 0D
5730:   IGrid1.Cells(79, "S").Value = 0D
5740:   IGrid1.Cells(79, 1).TextAlign = iGContentAlignment.MiddleLeft
5750:   IGrid1.Cells(79, 1).BackColor = Color.Yellow
5760:   IGrid1.Cells(79, 2).BackColor = Color.Yellow
5780:   IGrid1.Cells(79, "B").BackColor = Color.Yellow
5790:   IGrid1.Cells(79, "S").BackColor = Color.Yellow
    '# 9
5800:   IGrid1.Rows(80).Type = iGRowType.ManualGroupRow
5810:   IGrid1.Cells(80, -1).Value = "2. UZKRĀJUMI:"
5820:   IGrid1.Cells(80, -1).BackColor = Color.Yellow
5830:   IGrid1.Cells(80, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)

5850:   IGrid1.Cells(81, 0).Value = "1"
5860:   IGrid1.Cells(81, 1).Value = "Uzkrājumi pensijām un tamlīdzīgām saistībām"
5870:   IGrid1.Cells(81, "B").Value = 0D
5880:   IGrid1.Cells(81, "S").Value = 0D
5900:   IGrid1.Cells(82, 0).Value = "2"
5910:   IGrid1.Cells(82, 1).Value = "Uzkrājumi paredzamajiem nodokļiem"
5920:   IGrid1.Cells(82, "B").Value = 0D
5930:   IGrid1.Cells(82, "S").Value = 0D
5950:   IGrid1.Cells(83, 0).Value = "3"
5960:   IGrid1.Cells(83, 1).Value = "Citi uzkrājumi"
5970:   IGrid1.Cells(83, "B").Value = 0D
5980:   IGrid1.Cells(83, "S").Value = 0D
6000:   IGrid1.Cells(84, 0).Value = ""
6010:   IGrid1.Cells(84, 1).Value = "2. Uzkrājumi - kopā"
6020:   IGrid1.Cells(84, "B").Value = 0D
6030:   IGrid1.Cells(84, "S").Value = 0D
6040:   IGrid1.Cells(84, 1).TextAlign = iGContentAlignment.MiddleLeft
6050:   IGrid1.Cells(84, 1).BackColor = Color.Yellow
6060:   IGrid1.Cells(84, 2).BackColor = Color.Yellow
6070:   IGrid1.Cells(84, "B").BackColor = Color.Yellow
6080:   IGrid1.Cells(84, "S").BackColor = Color.Yellow
    '# 10
6100:   IGrid1.Rows(85).Type = iGRowType.ManualGroupRow
6110:   IGrid1.Cells(85, -1).Value = "3. ILGTERMIŅA KREDITORI:"
6120:   IGrid1.Cells(85, -1).BackColor = Color.Yellow
6130:   IGrid1.Cells(85, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
6150:   IGrid1.Cells(86, 0).Value = "1"
6160:   IGrid1.Cells(86, 1).Value = "Aizņēmumi pret obligācijām"
6170:   IGrid1.Cells(86, "B").Value = 0D
6180:   IGrid1.Cells(86, "S").Value = 0D
6200:   IGrid1.Cells(87, 0).Value = "2"
6210:   IGrid1.Cells(87, 1).Value = "Akcijās pārvēršamie aizņēmumi"
6220:   IGrid1.Cells(87, "B").Value = 0D
6230:   IGrid1.Cells(87, "S").Value = 0D
6250:   IGrid1.Cells(88, 0).Value = "3"
6260:   IGrid1.Cells(88, 1).Value = "Aizņēmumi no kredītiestādēm"
6270:   IGrid1.Cells(88, "B").Value = 0D
6280:   IGrid1.Cells(88, "S").Value = 0D
6300:   IGrid1.Cells(89, 0).Value = "4"
6310:   IGrid1.Cells(89, 1).Value = "Citi aizņēmumi"
6320:   IGrid1.Cells(89, "B").Value = 0D
6330:   IGrid1.Cells(89, "S").Value = 0D
6350:   IGrid1.Cells(90, 0).Value = "5"
6360:   IGrid1.Cells(90, 1).Value = "No pircējiem saņemtie avansi"
6370:   IGrid1.Cells(90, "B").Value = 0D
6380:   IGrid1.Cells(90, "S").Value = 0D
6400:   IGrid1.Cells(91, 0).Value = "6"
6410:   IGrid1.Cells(91, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
6420:   IGrid1.Cells(91, "B").Value = 0D
6430:   IGrid1.Cells(91, "S").Value = 0D
6450:   IGrid1.Cells(92, 0).Value = "7"
6460:   IGrid1.Cells(92, 1).Value = "Maksājamie vekseļi"
6470:   IGrid1.Cells(92, "B").Value = 0D
6480:   IGrid1.Cells(92, "S").Value = 0D
6500:   IGrid1.Cells(93, 0).Value = "8"
6510:   IGrid1.Cells(93, 1).Value = "Parādi radniecīgajām sabiedrībām"
6520:   IGrid1.Cells(93, "B").Value = 0D
6530:   IGrid1.Cells(93, "S").Value = 0D
6550:   IGrid1.Cells(94, 0).Value = "9"
6560:   IGrid1.Cells(94, 1).Value = "Parādi asociētajām sabiedrībām"
6570:   IGrid1.Cells(94, "B").Value = 0D
6580:   IGrid1.Cells(94, "S").Value = 0D
6600:   IGrid1.Cells(95, 0).Value = "10"
6610:   IGrid1.Cells(95, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
6620:   IGrid1.Cells(95, "B").Value = 0D
6630:   IGrid1.Cells(95, "S").Value = 0D
6650:   IGrid1.Cells(96, 0).Value = "11"
6660:   IGrid1.Cells(96, 1).Value = "Atliktā nodokļa saistības"
6670:   IGrid1.Cells(96, "B").Value = 0D
6680:   IGrid1.Cells(96, "S").Value = 0D
6681:   IGrid1.Cells(97, 0).Value = "12"
6682:   IGrid1.Cells(97, 1).Value = "Pārējie kreditori"
6683:   IGrid1.Cells(97, "B").Value = 0D
6684:   IGrid1.Cells(97, "S").Value = 0D
6700:   IGrid1.Cells(98, 0).Value = "13"
6710:   IGrid1.Cells(98, 1).Value = "Nākamo periodu ieņēmumi"
6720:   IGrid1.Cells(98, "B").Value = 0D
6730:   IGrid1.Cells(98, "S").Value = 0D
6750:   IGrid1.Cells(99, 0).Value = "14"
6760:   IGrid1.Cells(99, 1).Value = "Neizmaksātās dividendes"
6770:   IGrid1.Cells(99, "B").Value = 0D
6780:   IGrid1.Cells(99, "S").Value = 0D
6800:   IGrid1.Cells(100, 0).Value = ""
6810:   IGrid1.Cells(100, 1).Value = "3. Ilgtermiņa kreditori - kopā"
6820:   IGrid1.Cells(100, "B").Value = 0D
6830:   IGrid1.Cells(100, "S").Value = 0D
6840:   IGrid1.Cells(100, 1).TextAlign = iGContentAlignment.MiddleLeft
6850:   IGrid1.Cells(100, 1).BackColor = Color.Yellow
6860:   IGrid1.Cells(100, 2).BackColor = Color.Yellow
6870:   IGrid1.Cells(100, "B").BackColor = Color.Yellow
6880:   IGrid1.Cells(100, "S").BackColor = Color.Yellow
    '# 11
6900:   IGrid1.Rows(101).Type = iGRowType.ManualGroupRow
6910:   IGrid1.Cells(101, -1).Value = "4. ĪSTERMIŅA KREDITORI:"
6920:   IGrid1.Cells(101, -1).BackColor = Color.Yellow
6930:   IGrid1.Cells(101, -1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)
6950:   IGrid1.Cells(102, 0).Value = "1"
6960:   IGrid1.Cells(102, 1).Value = "Aizņēmumi pret obligācijām"
6970:   IGrid1.Cells(102, "B").Value = 0D
6980:   IGrid1.Cells(102, "S").Value = 0D
7000:   IGrid1.Cells(103, 0).Value = "2"
7010:   IGrid1.Cells(103, 1).Value = "Akcijās pārvēršamie aizņēmumi"
7020:   IGrid1.Cells(103, "B").Value = 0D
7030:   IGrid1.Cells(103, "S").Value = 0D
7050:   IGrid1.Cells(104, 0).Value = "3"
7060:   IGrid1.Cells(104, 1).Value = "Aizņēmumi no kredītiestādēm"
7070:   IGrid1.Cells(104, "B").Value = 0D
7080:   IGrid1.Cells(104, "S").Value = 0D
7100:   IGrid1.Cells(105, 0).Value = "4"
7110:   IGrid1.Cells(105, 1).Value = "Citi aizņēmumi"
7120:   IGrid1.Cells(105, "B").Value = 0D
7130:   IGrid1.Cells(105, "S").Value = 0D
7150:   IGrid1.Cells(106, 0).Value = "5"
7160:   IGrid1.Cells(106, 1).Value = "No pircējiem saņemtie avansi"
7170:   IGrid1.Cells(106, "B").Value = 0D
7180:   IGrid1.Cells(106, "S").Value = 0D
7200:   IGrid1.Cells(107, 0).Value = "6"
7210:   IGrid1.Cells(107, 1).Value = "Parādi piegādātājiem un darbuzņēmējiem"
7220:   IGrid1.Cells(107, "B").Value = 0D
7230:   IGrid1.Cells(107, "S").Value = 0D
7250:   IGrid1.Cells(108, 0).Value = "7"
7260:   IGrid1.Cells(108, 1).Value = "Maksājamie vekseļi"
7270:   IGrid1.Cells(108, "B").Value = 0D
7280:   IGrid1.Cells(108, "S").Value = 0D
7300:   IGrid1.Cells(109, 0).Value = "8"
7310:   IGrid1.Cells(109, 1).Value = "Parādi radniecīgajām sabiedrībām"
7320:   IGrid1.Cells(109, "B").Value = 0D
7330:   IGrid1.Cells(109, "S").Value = 0D
7350:   IGrid1.Cells(110, 0).Value = "9"
7360:   IGrid1.Cells(110, 1).Value = "Parādi asociētajām sabiedrībām"
7370:   IGrid1.Cells(110, "B").Value = 0D
7380:   IGrid1.Cells(110, "S").Value = 0D
7400:   IGrid1.Cells(111, 0).Value = "10"
7410:   IGrid1.Cells(111, 1).Value = "Nodokļi un valsts sociālās apdrošināšanas obligātās iemaksas"
7420:   IGrid1.Cells(111, "B").Value = 0D
7430:   IGrid1.Cells(111, "S").Value = 0D
7450:   IGrid1.Cells(112, 0).Value = "11"
7460:   IGrid1.Cells(112, 1).Value = "Pārējie kreditori"
7470:   IGrid1.Cells(112, "B").Value = 0D
7480:   IGrid1.Cells(112, "S").Value = 0D
7500:   IGrid1.Cells(113, 0).Value = "12"
7510:   IGrid1.Cells(113, 1).Value = "Nākamo periodu ieņēmumi"
7520:   IGrid1.Cells(113, "B").Value = 0D
7530:   IGrid1.Cells(113, "S").Value = 0D
7550:   IGrid1.Cells(114, 0).Value = "13"
7560:   IGrid1.Cells(114, 1).Value = "Neizmaksātās dividendes"
7570:   IGrid1.Cells(114, "B").Value = 0D
7580:   IGrid1.Cells(114, "S").Value = 0D
7600:   IGrid1.Cells(115, 0).Value = "14"
7610:   IGrid1.Cells(115, 1).Value = "Uzkrātās saistības"
7620:   IGrid1.Cells(115, "B").Value = 0D
7630:   IGrid1.Cells(115, "S").Value = 0D
7650:   IGrid1.Cells(116, 0).Value = "15"
7660:   IGrid1.Cells(116, 1).Value = "Atvasinātie finanšu instrumenti"
7670:   IGrid1.Cells(116, "B").Value = 0D
7680:   IGrid1.Cells(116, "S").Value = 0D
7700:   IGrid1.Cells(117, 0).Value = ""
7710:   IGrid1.Cells(117, 1).Value = "4. Īstermiņa kreditori - kopā"
7720:   IGrid1.Cells(117, "B").Value = 0D
7730:   IGrid1.Cells(117, "S").Value = 0D
7740:   IGrid1.Cells(117, 1).TextAlign = iGContentAlignment.MiddleLeft
7750:   IGrid1.Cells(117, 1).BackColor = Color.Yellow
7760:   IGrid1.Cells(117, 2).BackColor = Color.Yellow
7770:   IGrid1.Cells(117, "B").BackColor = Color.Yellow
7780:   IGrid1.Cells(117, "S").BackColor = Color.Yellow
    '################################################################################################################
7800:   IGrid1.Cells(118, 0).Value = ""
7810:   IGrid1.Cells(118, 1).Value = "BILANCES PASĪVU SUMMA"
7820:   IGrid1.Cells(118, "B").Value = 0D
7830:   IGrid1.Cells(118, "S").Value = 0D
7840:   IGrid1.Cells(118, 1).TextAlign = iGContentAlignment.MiddleLeft
7850:   IGrid1.Cells(118, 1).BackColor = Color.Yellow
7860:   IGrid1.Cells(118, 2).BackColor = Color.Yellow
7870:   IGrid1.Cells(118, "B").BackColor = Color.Yellow
7880:   IGrid1.Cells(118, "S").BackColor = Color.Yellow
7890:   IGrid1.Cells(118, 1).Font = New System.Drawing.Font(IGrid1.Font, FontStyle.Bold)

    '################################################################################################################

7900:   DateTimePicker1.Value = New Date(Now.Year, 1, 1)
7910:   DateTimePicker2.Value = Now
7920:   DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
7930:   DateTimePicker3.Value = DateAdd(DateInterval.Year, -1, DateTimePicker1.Value)

8000:   IGrid1.Cols(0).AutoWidth()
8010:   IGrid1.Cols(1).AutoWidth()
8020:   IGrid1.Cols(2).AutoWidth()
8030:   IGrid1.Cols("B").AutoWidth()
8040:   IGrid1.Cols("S").AutoWidth()
8050:   IGrid1.Rows.AutoHeight()


9000:   Exit Sub
' A failure anywhere in the layout skips the rest of Load, including the date defaults and
' auto-sizing. The error is passed to ErrorSystem.Kluda and cleared, and the form carries on with
' whatever rows were already prepared.
Kļūda:
9020:   Me.Cursor = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Sub frmpar02v2_Load", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
  End Sub
  ''' <summary>
  ''' Recomputes every subtotal and total in both columns from the line items, after optionally
  ''' rounding all amounts, then writes each column's assets-minus-liabilities difference to Label3.
  ''' Totals are built bottom-up: rows 9 and 12 before 21, rows 7, 21 and 32 before 33, row 40
  ''' before 44, rows 44, 54, 60 and 62 before 63, row 70 before 79, and the part totals before 64
  ''' and 118. Reordering these assignments would let a higher total read a stale lower one. Row 62
  ''' is only read, so its value comes from the fetch or from the user.
  ''' </summary>
  Private Sub Parekinat()
    '//--------parēķina summu katrai pozīcijai un visu lapu
10:     On Error GoTo Kļūda
20:     Dim NoRindas As Integer
21:     Dim K As Integer, BS As Integer, Kolonna As String

30:     Me.Cursor = Cursors.WaitCursor

40:     If Check2.CheckState = CheckState.Checked Then                       ' noapaļotās summas
50:       For K = 4 To 5
51:         If K = 4 Then
          ' Rounding pass for "B": every numeric cell in rows 0 to 118 is multiplied by 0.01D,
          ' passed to Dažādi.Apalot and multiplied back by 100. Whatever step Apalot rounds to
          ' therefore becomes a step 100 times larger in the stored amount. Total rows are rounded
          ' too, but the formulas below overwrite them from the rounded items.
          Kolonna = "B"
        Else
          ' Same rounding for "S". Because it replaces the stored values and runs on every call
          ' while Check2 is ticked, each edit or refetch is rounded again at once. Cells whose
          ' content is not numeric are left as they are.
          Kolonna = "S"
        End If

60:         For NoRindas = 0 To 118 'Rindas
70:           If IsNumeric(IGrid1.Cells(NoRindas, Kolonna).Value) Then
80:             IGrid1.Cells(NoRindas, Kolonna).Value = Dažādi.Apalot(CDec(IGrid1.Cells(NoRindas, Kolonna).Value) * 0.01D) * 100
90:           End If
100:        Next

110:      Next
120:    End If

    '1.daļa
130:    For BS = 4 To 5                                  '2 = bilances kolonnu skaits
131:      If BS = 4 Then
        ' Totals pass for "B"; the loop repeats the identical formulas for "S". Every CDec reads a
        ' cell that Load set to 0D and that only fetches, numeric edits or the rounding above
        ' change, so an untouched item counts as zero. Worked example for row 7: items in rows 2
        ' to 6 holding 100, 0, 50.5, 0 and 0 give 150.5.
        Kolonna = "B"
      Else
        ' The loop body is written once with Kolonna, so any change to a formula applies the same
        ' row indexes to both columns.
        Kolonna = "S"
      End If

140:      IGrid1.Cells(7, Kolonna).Value = CDec(IGrid1.Cells(2, Kolonna).Value) + CDec(IGrid1.Cells(3, Kolonna).Value) + CDec(IGrid1.Cells(4, Kolonna).Value) + CDec(IGrid1.Cells(5, Kolonna).Value) + CDec(IGrid1.Cells(6, Kolonna).Value)

145:      IGrid1.Cells(9, Kolonna).Value = CDec(IGrid1.Cells(10, Kolonna).Value) + CDec(IGrid1.Cells(11, Kolonna).Value)
146:      IGrid1.Cells(12, Kolonna).Value = CDec(IGrid1.Cells(13, Kolonna).Value) + CDec(IGrid1.Cells(14, Kolonna).Value)

150:      IGrid1.Cells(21, Kolonna).Value = CDec(IGrid1.Cells(9, Kolonna).Value) + CDec(IGrid1.Cells(12, Kolonna).Value) + CDec(IGrid1.Cells(15, Kolonna).Value) + CDec(IGrid1.Cells(16, Kolonna).Value) + CDec(IGrid1.Cells(17, Kolonna).Value) + CDec(IGrid1.Cells(18, Kolonna).Value) + CDec(IGrid1.Cells(19, Kolonna).Value) + CDec(IGrid1.Cells(20, Kolonna).Value)
170:      IGrid1.Cells(32, Kolonna).Value = CDec(IGrid1.Cells(23, Kolonna).Value) + CDec(IGrid1.Cells(24, Kolonna).Value) + CDec(IGrid1.Cells(25, Kolonna).Value) + CDec(IGrid1.Cells(26, Kolonna).Value) + CDec(IGrid1.Cells(27, Kolonna).Value) + CDec(IGrid1.Cells(28, Kolonna).Value) + CDec(IGrid1.Cells(29, Kolonna).Value) + CDec(IGrid1.Cells(30, Kolonna).Value) + CDec(IGrid1.Cells(31, Kolonna).Value)

180:      IGrid1.Cells(33, Kolonna).Value = CDec(IGrid1.Cells(7, Kolonna).Value) + CDec(IGrid1.Cells(21, Kolonna).Value) + CDec(IGrid1.Cells(32, Kolonna).Value)
      '2.daļa
      'Krājumi
190:      IGrid1.Cells(40, Kolonna).Value = CDec(IGrid1.Cells(41, Kolonna).Value) + CDec(IGrid1.Cells(42, Kolonna).Value)
191:      IGrid1.Cells(44, Kolonna).Value = CDec(IGrid1.Cells(36, Kolonna).Value) + CDec(IGrid1.Cells(37, Kolonna).Value) + CDec(IGrid1.Cells(38, Kolonna).Value) + CDec(IGrid1.Cells(39, Kolonna).Value) + CDec(IGrid1.Cells(40, Kolonna).Value) + CDec(IGrid1.Cells(43, Kolonna).Value)

      'Debitori
200:      IGrid1.Cells(54, Kolonna).Value = CDec(IGrid1.Cells(46, Kolonna).Value) + CDec(IGrid1.Cells(47, Kolonna).Value) + CDec(IGrid1.Cells(48, Kolonna).Value) + CDec(IGrid1.Cells(49, Kolonna).Value) + CDec(IGrid1.Cells(50, Kolonna).Value) + CDec(IGrid1.Cells(51, Kolonna).Value) + CDec(IGrid1.Cells(52, Kolonna).Value) + CDec(IGrid1.Cells(53, Kolonna).Value)
      'Īstermiņa finanšu ieguldījumi
210:      IGrid1.Cells(60, Kolonna).Value = CDec(IGrid1.Cells(56, Kolonna).Value) + CDec(IGrid1.Cells(57, Kolonna).Value) + CDec(IGrid1.Cells(58, Kolonna).Value) + CDec(IGrid1.Cells(59, Kolonna).Value)
      'Nauda
215:
      'Apgrozāmie līdzekļi - kopā
220:      IGrid1.Cells(63, Kolonna).Value = CDec(IGrid1.Cells(44, Kolonna).Value) + CDec(IGrid1.Cells(54, Kolonna).Value) + CDec(IGrid1.Cells(60, Kolonna).Value) + CDec(IGrid1.Cells(62, Kolonna).Value)
230:      IGrid1.Cells(64, Kolonna).Value = CDec(IGrid1.Cells(33, Kolonna).Value) + CDec(IGrid1.Cells(63, Kolonna).Value)

      'Rezerves
240:      IGrid1.Cells(70, Kolonna).Value = CDec(IGrid1.Cells(71, Kolonna).Value) + CDec(IGrid1.Cells(72, Kolonna).Value) + CDec(IGrid1.Cells(73, Kolonna).Value) + CDec(IGrid1.Cells(74, Kolonna).Value) + CDec(IGrid1.Cells(75, Kolonna).Value) + CDec(IGrid1.Cells(76, Kolonna).Value)
      '1. Pašu kapitāls - kopā
260:      IGrid1.Cells(79, Kolonna).Value = CDec(IGrid1.Cells(66, Kolonna).Value) + CDec(IGrid1.Cells(67, Kolonna).Value) + CDec(IGrid1.Cells(68, Kolonna).Value) + CDec(IGrid1.Cells(69, Kolonna).Value) + CDec(IGrid1.Cells(70, Kolonna).Value) + CDec(IGrid1.Cells(77, Kolonna).Value) + CDec(IGrid1.Cells(78, Kolonna).Value)
      '2. Uzkrājumi - kopā
270:      IGrid1.Cells(84, Kolonna).Value = CDec(IGrid1.Cells(81, Kolonna).Value) + CDec(IGrid1.Cells(82, Kolonna).Value) + CDec(IGrid1.Cells(83, Kolonna).Value)
      'Ilgtermiņa kreditori - kopā
280:      IGrid1.Cells(100, Kolonna).Value = CDec(IGrid1.Cells(86, Kolonna).Value) + CDec(IGrid1.Cells(87, Kolonna).Value) + CDec(IGrid1.Cells(88, Kolonna).Value) + CDec(IGrid1.Cells(89, Kolonna).Value) + CDec(IGrid1.Cells(90, Kolonna).Value) + CDec(IGrid1.Cells(91, Kolonna).Value) + CDec(IGrid1.Cells(92, Kolonna).Value) + CDec(IGrid1.Cells(93, Kolonna).Value) + CDec(IGrid1.Cells(94, Kolonna).Value) + CDec(IGrid1.Cells(95, Kolonna).Value) + CDec(IGrid1.Cells(96, Kolonna).Value) + CDec(IGrid1.Cells(97, Kolonna).Value) + CDec(IGrid1.Cells(98, Kolonna).Value) + CDec(IGrid1.Cells(99, Kolonna).Value)
      'Īstermiņa kreditori - kopā
290:      IGrid1.Cells(117, Kolonna).Value = CDec(IGrid1.Cells(102, Kolonna).Value) + CDec(IGrid1.Cells(103, Kolonna).Value) + CDec(IGrid1.Cells(104, Kolonna).Value) + CDec(IGrid1.Cells(105, Kolonna).Value) + CDec(IGrid1.Cells(106, Kolonna).Value) + CDec(IGrid1.Cells(107, Kolonna).Value) + CDec(IGrid1.Cells(108, Kolonna).Value) + CDec(IGrid1.Cells(109, Kolonna).Value) + CDec(IGrid1.Cells(110, Kolonna).Value) + CDec(IGrid1.Cells(111, Kolonna).Value) + CDec(IGrid1.Cells(112, Kolonna).Value) + CDec(IGrid1.Cells(113, Kolonna).Value) + CDec(IGrid1.Cells(114, Kolonna).Value) + CDec(IGrid1.Cells(115, Kolonna).Value) + CDec(IGrid1.Cells(116, Kolonna).Value)
      'BILANCES PASĪVU SUMMA
300:      IGrid1.Cells(118, Kolonna).Value = CDec(IGrid1.Cells(79, Kolonna).Value) + CDec(IGrid1.Cells(84, Kolonna).Value) + CDec(IGrid1.Cells(100, Kolonna).Value) + CDec(IGrid1.Cells(117, Kolonna).Value)
310:    Next

320:    Label3.Text = "Periodā beigās   aktīvu-pasīvu starpība: " & (CDec(IGrid1.Cells(64, "B").Value) - CDec(IGrid1.Cells(118, "B").Value)).ToString("0.00") & vbCrLf
330:    Label3.Text = Label3.Text & "Periodā sākumā aktīvu-pasīvu starpība: " & (CDec(IGrid1.Cells(64, "S").Value) - CDec(IGrid1.Cells(118, "S").Value)).ToString("0.00")

350:    Me.Cursor = Cursors.Default
9000:   Exit Sub
' If a CDec conversion or a cell write fails, the remaining totals and the Label3 text are not
' updated by this call. The wait cursor set at the start is reset here.
Kļūda:
9020:   Me.Cursor = Cursors.Default
9030:   ErrorSystem.Kluda(Me.Name, "Sub Parekinat", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
  End Sub
  ''' <summary>
  ''' Keeps the column "B" range ordered: when the end date is moved before the start date, the
  ''' start date follows it down.
  ''' </summary>
  Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
    ' Setting DateTimePicker1 here raises DateTimePicker1_ValueChanged, which moves
    ' DateTimePicker4 to the day before the new start. The two pickers are then equal, so that
    ' handler's own check does not push DateTimePicker2 again and the pair does not bounce.
    If DateTimePicker2.Value < DateTimePicker1.Value Then DateTimePicker1.Value = DateTimePicker2.Value
  End Sub
  ''' <summary>
  ''' Mirror of the DateTimePicker2 handler: a start date past the end date drags the end date up
  ''' with it. It also runs during Load when DateTimePicker1 receives its 1 January default, before
  ''' DateTimePicker2 is set to the current time.
  ''' </summary>
  Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
    ' Equal dates are allowed; only a strictly later start moves the end.
    If DateTimePicker1.Value > DateTimePicker2.Value Then DateTimePicker2.Value = DateTimePicker1.Value
    ' Column "S" always ends the day before column "B" starts, e.g. a start on the first of a
    ' month gives the last day of the previous month. DateTimePicker3 is not adjusted, so the
    ' start of the "S" range stays as Load or the user set it.
    DateTimePicker4.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
  End Sub
  ''' <summary>
  ''' Runs after the grid has stored the edited value, so Parekinat sees the amount already coerced
  ''' in BeforeCommitEdit.
  ''' </summary>
  Private Sub IGrid1_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
    ' Everything is recalculated rather than only the affected section, so a value typed into a
    ' computed total row such as row 7 is overwritten at once. Row 62 is the exception, because
    ' Parekinat never writes it.
    Parekinat()
  End Sub
  ''' <summary>
  ''' Checks amounts before the grid stores them. Only column indexes 3 and 4, the "B" and "S"
  ''' columns from Load, are coerced; edits in column 2 pass through unchanged.
  ''' </summary>
  Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
    ' Columns 0 and 1 are left untouched here; RequestEdit already refuses to open an editor in
    ' them.
    If e.ColIndex = 0 Or e.ColIndex = 1 Then Exit Sub                    'Kolonnā "Nr" neļauj neko ierakstīt
    ' Amount columns must hold numbers, because Parekinat converts every item with CDec.
    If e.ColIndex = 3 Or e.ColIndex = 4 Then
      If IsNumeric(e.NewText) = False Then
        ' Text that is not numeric, such as "abc", is committed as 0, so the item drops out of the
        ' totals instead of making a CDec call in Parekinat fail.
        e.NewValue = 0
      End If
      If IsNumeric(e.NewText) Then
        ' Numeric text goes through CDec and Dažādi.Apalot before it is stored. IsNumeric and CDec
        ' both parse with the current culture, so the accepted decimal separator follows the
        ' system settings. When Check2 is ticked, Parekinat then applies its own hundred-scaled
        ' rounding as well.
        e.NewValue = Dažādi.Apalot(CDec(e.NewText))
      End If
    End If
  End Sub
  ''' <summary>
  ''' Decides whether a cell may enter edit mode. Columns 0 and 1 hold the item number and item text
  ''' written in Load and are kept read-only. Column 2 and the amount columns stay editable, total
  ''' rows included, and Parekinat replaces whatever is typed into a total row.
  ''' </summary>
  Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
    If e.ColIndex = 0 Or e.ColIndex = 1 Or e.ColIndex = 6 Then
      ' Clearing DoDefault stops the grid from opening its built-in editor for this cell.
      e.DoDefault = False
    End If
  End Sub
  ''' <summary>
  ''' Previews the arpar02v2 report. Each click creates a new frmpirmsdruka and a new report, runs
  ''' the report before handing its Document to Viewer1, and then passes the form to
  ''' Dažādi.ParaditF. Nothing from this grid or its date pickers is passed to the report here.
  ''' </summary>
  Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo Kļūda

100:    Dim F As New frmpirmsdruka
110:    Dim R As New arpar02v2
120:    R.Run()
130:    F.Viewer1.Document = R.Document
150:    Dažādi.ParaditF(F)

9000:   Exit Sub
' Errors from creating, running or showing the report are passed to ErrorSystem.Kluda. No cursor
' change was made in this handler, so none is undone.
Kļūda:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
  End Sub
  ''' <summary>
  ''' Same flow as ToolStripButton1_Click, but with a fresh arpar02v2_atsifr report on each click.
  ''' </summary>
  Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo Kļūda

100:    Dim F As New frmpirmsdruka
110:    Dim R As New arpar02v2_atsifr
120:    R.Run()
130:    F.Viewer1.Document = R.Document
150:    Dažādi.ParaditF(F)
9000:   Exit Sub
' Erl and Err.Number are passed as strings through ToString here, whereas the other handlers pass
' them directly; they still reach ErrorSystem.Kluda in the same argument positions.
Kļūda:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9020:   Err.Clear()
  End Sub
End Class
