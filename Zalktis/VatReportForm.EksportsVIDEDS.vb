' Exports the VAT return shown on the form to an XML file with root DokPVNv4 for VID EDS, all
' inside one click handler. The handler first checks the year, the optional overpayment amount and
' the partner codes in four grids. On the first bad row it switches to that grid's tab and stops.
' After a confirmation and a save dialog, it streams the document through an XmlTextWriter in a
' fixed order: period, header, PVN summary, then the PVN1I, PVN1II, PVN1III, PVN2 and PVN5
' sections. A runtime error jumps to a handler that closes and deletes the partial file and
' reports the error with the value of Erl().
Imports System.Xml
Imports System.Text
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every check runs before the file dialog, so a rejected export leaves nothing on disk. The
    ''' year in ComboBox1 must be at least 2013; a non-numeric year makes CInt throw, which lands in
    ''' the error handler instead of showing the message. When CheckBox2 is ticked, TextBox1 must be
    ''' numeric because it becomes ParmaksUzKontuSumma, and TextBox2 is trimmed and cut to 21
    ''' characters for IbanNumurs. SummaParm is read from TextBox3 with Val and is not checked, so
    ''' text such as "12.5abc" gives 12.5 and an empty box gives 0. An existing target file is
    ''' refused rather than overwritten.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        'Saglabā rādijuma rezultātus
10:     On Error GoTo Errorhand7
11:     If CInt(ComboBox1.Text) < 2013 Then
            'Ja gads mazāks par 2013 tad šis eksporta variants neder
12:         MessageBox.Show("Šis eksporta variants ir spēkā sākot ar 2013.gada 1.janvāri! Eksports netiks veikts!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
13:         Exit Sub
        End If
40:     Dim AsFilename As String = ""
41:
45:
46:     If CheckBox2.Checked Then
47:         If Not IsNumeric(TextBox1.Text) Then
48:             MessageBox.Show("Jums ir norādīts, ka deklarācijā rādīt 'pārskaitīt PVN pārmaksas summu uz apl.personas kontu',  bet neesat ievadījis saprotamu pārskaitāmo summu!Mēģiniet vēlreiz ievadīt pārskaitāmo summu un var vēl veidot faila eksportu uz VID EDS", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
49:             Exit Sub
51:         End If
53:     End If
        ' One counter serves every validation loop and every section writer below; each For resets
        ' it.
        Dim i As Integer
        ' Holds a string of one-character codes for the PVN1III writer, which tests membership
        ' with IndexOf. For example, a column "6" value of "3" is found in "12345V" at position 2,
        ' so the partner country, number and name are written. "V" is in the first list but not in
        ' "12345", so that row gets no DarVeids, DokNumurs or DokDatums. "T" and "X" are in
        ' neither list and get only DokVeids and the two amounts.
        Dim s As String
        ' PVN1I rows are checked so that the writer can split column "2" into country and number.
        ' Rows of type T, N and K are skipped because the writer gives them no DpNumurs: T gets no
        ' DpValsts either, and N and K get the fixed "LV". For other rows, a value of at least
        ' three characters lets the writer take two characters for DpValsts and the rest for
        ' DpNumurs, e.g. "LV12345678901" gives "LV" and "12345678901".
        For i = 0 To IGridPVN1I.Rows.Count - 1
            ' The empty Then branch is the skip, so only rows whose DarVeids is not T, N or K
            ' reach the Else and are tested. CStr of an empty cell gives an empty string, which
            ' matches none of the codes, so such a row is tested too.
            If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Then
            Else
54:             If IsNothing(IGridPVN1I.Cells(i, "2").Value) OrElse CStr(IGridPVN1I.Cells(i, "2").Value).Length < 3 Then
55:                 MessageBox.Show("PVN1 I.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
56:                 IGridPVN1I.SetCurCell(i, "2")
57:                 IGridPVN1I.Cells(i, "2").EnsureVisible()
58:                 TabControl1.SelectedIndex = 1
59:                 Exit Sub
                End If
            End If
61:     Next i
143:    For i = 0 To PaymentsGrid.Rows.Count - 1
144:        If IsNothing(PaymentsGrid.Cells(i, "2").Value) Then
145:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav ievadīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
146:            PaymentsGrid.SetCurCell(i, "2")
147:            PaymentsGrid.Cells(i, "2").EnsureVisible()
148:            Me.TabControl1.SelectedIndex = 2
149:            Exit Sub
            End If
154:        If CStr(PaymentsGrid.Cells(i, "2").Value).Length < 3 Then
155:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
156:            PaymentsGrid.SetCurCell(i, "2")
157:            PaymentsGrid.Cells(i, "2").EnsureVisible()
158:            Me.TabControl1.SelectedIndex = 2
159:            Exit Sub
161:        End If
        Next i
162:
163:    For i = 0 To PersonalIncomeGrid.Rows.Count - 1
164:        If CStr(PersonalIncomeGrid.Cells(i, "6").Value) = "T" Or CStr(PersonalIncomeGrid.Cells(i, "6").Value) = "X" Then
165:
            Else
166:            If IsNothing(PersonalIncomeGrid.Cells(i, "2").Value) Then
167:                MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
168:                PersonalIncomeGrid.SetCurCell(i, "2")
169:                PersonalIncomeGrid.Cells(i, "2").EnsureVisible()
170:                TabControl1.SelectedIndex = 3
                    ' Exits before the length test on the same row. Tab index 3 shows the PVN1III
                    ' list, matching indexes 1, 2 and 4 used for the PVN1I, PVN1II and PVN2 lists.
                    ' Rows whose column "6" is T or X skip both tests, and the writer also gives
                    ' those codes no partner fields.
                    Exit Sub
                End If
172:            If CStr(PersonalIncomeGrid.Cells(i, "2").Value).Length < 3 Then
173:                MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
174:                PersonalIncomeGrid.SetCurCell(i, "2")
175:                PersonalIncomeGrid.Cells(i, "2").EnsureVisible()
176:                TabControl1.SelectedIndex = 3
177:                Exit Sub
179:            End If
180:        End If
181:    Next i
185:    For i = 0 To IGridPVN2.Rows.Count - 1
186:        If Len(CStr(IGridPVN2.Cells(i, "PvnNr").Value)) < 3 Then
187:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
188:            IGridPVN2.SetCurCell(i, "PvnNr")
189:            IGridPVN2.Cells(i, "PvnNr").EnsureVisible()
190:            TabControl1.SelectedIndex = 4
191:            Exit Sub
194:        End If
        Next i
285:    For i = 0 To IGridPVN2.Rows.Count - 1
286:        If Len(CStr(IGridPVN2.Cells(i, "ValstsKods").Value)) < 2 Then
287:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts valsts kods!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
288:            IGridPVN2.SetCurCell(i, "ValstsKods")
289:            IGridPVN2.Cells(i, "ValstsKods").EnsureVisible()
290:            TabControl1.SelectedIndex = 4
291:            Exit Sub
293:        End If
        Next i
311:    If MessageBox.Show("Vai izveidot eksportējamo failu xml uz VID EDS ?", My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
312:
314:        Exit Sub
        End If
320:    FileSave.CheckFileExists = False
330:    FileSave.FileName = AsFilename
331:    FileSave.DefaultExt = "*.xml"
332:    FileSave.Filter = "VID EDS datu formāts(*.xml)|*.xml"
340:    FileSave.Title = "Eksportējamā datu faila veidošana uz VID EDS"
360:    FileSave.ShowDialog()
370:    If FileSave.FileName = "" Then
371:        System.Windows.Forms.MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
372:        Exit Sub
        End If
374:    AsFilename = FileSave.FileName
380:
390:    If My.Computer.FileSystem.FileExists(AsFilename) Then
400:        System.Windows.Forms.MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
410:        Exit Sub
        End If
500:    Dim writer_1 As New XmlTextWriter(AsFilename, Encoding.UTF8)
2110:   writer_1.WriteStartDocument()
2120:   writer_1.WriteStartElement("DokPVNv4")
2130:   writer_1.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140:   writer_1.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")
2150:   writer_1.WriteElementString("ParskGads", ComboBox1.Text)
2160:   Select Case ComboBox2.SelectedIndex
            ' Indexes 0 to 11 are months, and SelectedIndex + 1 gives the month number, e.g. index
            ' 4 writes ParskMen 5. The unused quarter and half-year elements are still emitted,
            ' empty and marked xsi:nil="true".
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
2170:           writer_1.WriteElementString("ParskMen", ComboBox2.SelectedIndex + 1)
                ' The "xsi" prefix and namespace URI match the declaration written on the root
                ' element, so the nil attribute reuses that prefix. In this branch the period
                ' elements come in the order ParskMen, ParskCeturksnis, TaksPusgads.
                writer_1.WriteStartElement("ParskCeturksnis")
                writer_1.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                writer_1.WriteEndElement()
                ' Built with WriteStartElement and WriteEndElement rather than WriteElementString
                ' because the element carries an attribute and no text.
                writer_1.WriteStartElement("TaksPusgads")
                writer_1.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                writer_1.WriteEndElement()
2171:
            ' Indexes 12 to 15 are quarters, and SelectedIndex - 11 gives 1 to 4, e.g. index 13
            ' writes ParskCeturksnis 2. Here ParskCeturksnis is written before the nil ParskMen,
            ' so the period order differs from the month branch.
            Case 12, 13, 14, 15
2172:           writer_1.WriteElementString("ParskCeturksnis", ComboBox2.SelectedIndex - 11)
                ' ParskMen and TaksPusgads are written as nil elements, in the same way as in the
                ' month branch.
                writer_1.WriteStartElement("ParskMen")
                writer_1.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                writer_1.WriteEndElement()
                writer_1.WriteStartElement("TaksPusgads")
                writer_1.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                writer_1.WriteEndElement()
2173:
            ' Indexes 16 and 17 are half-years, and SelectedIndex - 15 gives 1 or 2, e.g. index 17
            ' writes TaksPusgads 2. Unlike the other two branches, no nil month or quarter
            ' elements are written here.
            Case 16, 17
2174:           writer_1.WriteElementString("TaksPusgads", ComboBox2.SelectedIndex - 15)
2175:
            ' Reached when no period is selected, for example SelectedIndex -1. A message is
            ' shown and the partly written file is closed and removed.
            Case Else
2176:           MessageBox.Show("Kļūda case izvēlē !!!!")
                ' Closing first releases the file held by the writer, so the delete that follows
                ' can remove it.
                writer_1.Close()
                ' The partial file must go, because a later export under the same name would
                ' otherwise be refused by the existing-file check.
                My.Computer.FileSystem.DeleteFile(AsFilename)
                ' Leaving here skips the success message, so only the selection error is shown.
                Exit Sub
2177:
        End Select
2190:   writer_1.WriteElementString("NmrKods", Strings.Right(xmlTekstaParbaude(GetAtslega("NMR")), 11))
2210:   writer_1.WriteElementString("SummaParm", xmlCiparuParbaude(Val(TextBox3.Text)))
2220:   writer_1.WriteElementString("ParmaksUzKontu", IIf(CheckBox2.Checked, "1", "0"))
2229:   If CheckBox2.Checked Then
2230:       writer_1.WriteElementString("ParmaksUzKontuSumma", xmlCiparuParbaude(Val(TextBox1.Text)))
2240:       writer_1.WriteElementString("IbanNumurs", Strings.Left(xmlTekstaParbaude(TextBox2.Text.Trim), 21))
2241:   End If
2400:   writer_1.WriteStartElement("PVN")
2420:   writer_1.WriteElementString("R41", xmlCiparuParbaude(IGridPVN.Cells("41", 2).Value))
2421:   writer_1.WriteElementString("R411", xmlCiparuParbaude(IGridPVN.Cells("4101", 2).Value))
2430:   writer_1.WriteElementString("R42", xmlCiparuParbaude(IGridPVN.Cells("42", 2).Value))
2440:   writer_1.WriteElementString("R43", xmlCiparuParbaude(IGridPVN.Cells("43", 2).Value))
2460:   writer_1.WriteElementString("R45", xmlCiparuParbaude(IGridPVN.Cells("45", 2).Value))
2470:   writer_1.WriteElementString("R46", xmlCiparuParbaude(IGridPVN.Cells("46", 2).Value))
2480:   writer_1.WriteElementString("R47", xmlCiparuParbaude(IGridPVN.Cells("47", 2).Value))
2490:   writer_1.WriteElementString("R48", xmlCiparuParbaude(IGridPVN.Cells("48", 2).Value))
2500:   writer_1.WriteElementString("R481", xmlCiparuParbaude(IGridPVN.Cells("4801", 2).Value))
2501:   writer_1.WriteElementString("R482", xmlCiparuParbaude(IGridPVN.Cells("4802", 2).Value))
2510:   writer_1.WriteElementString("R49", xmlCiparuParbaude(IGridPVN.Cells("49", 2).Value))
2520:   writer_1.WriteElementString("R50", xmlCiparuParbaude(IGridPVN.Cells("50", 2).Value))
2530:   writer_1.WriteElementString("R51", xmlCiparuParbaude(IGridPVN.Cells("51", 2).Value))
2540:   writer_1.WriteElementString("R52", xmlCiparuParbaude(IGridPVN.Cells("52", 6).Value))
2550:   writer_1.WriteElementString("R53", xmlCiparuParbaude(IGridPVN.Cells("53", 6).Value))
2560:   writer_1.WriteElementString("R54", xmlCiparuParbaude(IGridPVN.Cells("54", 6).Value))
2570:   writer_1.WriteElementString("R55", xmlCiparuParbaude(IGridPVN.Cells("55", 6).Value))
2580:   writer_1.WriteElementString("R56", xmlCiparuParbaude(IGridPVN.Cells("56", 6).Value))
2590:   writer_1.WriteElementString("R57", xmlCiparuParbaude(IGridPVN.Cells("67-57", 6).Value))
2620:   writer_1.WriteElementString("R61", xmlCiparuParbaude(IGridPVN.Cells("61", 4).Value))
2630:   writer_1.WriteElementString("R62", xmlCiparuParbaude(IGridPVN.Cells("62", 4).Value))
2640:   writer_1.WriteElementString("R63", xmlCiparuParbaude(IGridPVN.Cells("63", 4).Value))
2650:   writer_1.WriteElementString("R64", xmlCiparuParbaude(IGridPVN.Cells("64", 4).Value))
2660:   writer_1.WriteElementString("R65", xmlCiparuParbaude(IGridPVN.Cells("65", 4).Value))
2670:   writer_1.WriteElementString("R66", xmlCiparuParbaude(IGridPVN.Cells("66", 4).Value))
2680:   writer_1.WriteElementString("R67", xmlCiparuParbaude(IGridPVN.Cells("67-57", 4).Value))
2740:   writer_1.WriteEndElement()
5100:   writer_1.WriteStartElement("PVN1I")
5120:   For i = 0 To IGridPVN1I.Rows.Count - 1
5130:       writer_1.WriteStartElement("R")
5180:       writer_1.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "DarVeids").Value))
5190:       writer_1.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1I.Cells(i, "Summa").Value))
5200:       writer_1.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1I.Cells(i, "PVN").Value))
5210:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" Then
5222:           writer_1.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1I.Cells(i, "1").Value))
5223:       End If
5224:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" And CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "V" Then
5225:           writer_1.WriteElementString("DokVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "6").Value))
5226:           writer_1.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1I.Cells(i, "7").Value))
5227:           writer_1.WriteElementString("DokDatums", CDate(IGridPVN1I.Cells(i, "8").Value).ToString("yyyy\-MM\-dd"))
5228:       End If
5229:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5230:
5231:
            ElseIf CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Then
5232:           writer_1.WriteElementString("DpValsts", "LV")
5233:
            Else
5234:           If CStr(IGridPVN1I.Cells(i, "2").Value).Length = 0 Then
5235:               writer_1.WriteElementString("DpValsts", "LV")
5236:
                Else
5237:               writer_1.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value).Substring(0, 2))
5238:           End If
5239:       End If
5240:
5241:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5250:
            Else
5260:           writer_1.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value), 3))
5270:       End If
5271:       writer_1.WriteEndElement()
5272:   Next i
5290:   writer_1.WriteEndElement()
5300:   writer_1.WriteStartElement("PVN1II")
5320:   For i = 0 To PaymentsGrid.Rows.Count - 1
5330:       writer_1.WriteStartElement("R")
5350:       writer_1.WriteElementString("DpValsts", xmlTekstaParbaude(PaymentsGrid.Cells(i, 1).Value).Substring(0, 2))
5360:       writer_1.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(PaymentsGrid.Cells(i, 1).Value), 3))
5370:       writer_1.WriteElementString("DpNosaukums", xmlTekstaParbaude(PaymentsGrid.Cells(i, 0).Value))
5380:       writer_1.WriteElementString("DarVeids", xmlTekstaParbaude(PaymentsGrid.Cells(i, 2).Value))
5390:       writer_1.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(PaymentsGrid.Cells(i, 3).Value))
5400:       writer_1.WriteElementString("PvnVertiba", xmlCiparuParbaude(PaymentsGrid.Cells(i, 4).Value))
5410:       writer_1.WriteElementString("ValVertiba", xmlCiparuParbaude(PaymentsGrid.Cells(i, 5).Value))
5411:       writer_1.WriteElementString("ValKods", xmlTekstaParbaude(PaymentsGrid.Cells(i, 6).Value))
5412:       writer_1.WriteElementString("DokNumurs", xmlTekstaParbaude(PaymentsGrid.Cells(i, 7).Value))
5413:       writer_1.WriteElementString("DokDatums", CDate(PaymentsGrid.Cells(i, 8).Value).ToString("yyyy\-MM\-dd"))
5414:       writer_1.WriteEndElement()
5415:   Next i
5490:   writer_1.WriteEndElement()
5500:
5510:   writer_1.WriteStartElement("PVN1III")
5520:   For i = 0 To PersonalIncomeGrid.Rows.Count - 1
5530:       writer_1.WriteStartElement("R")
5531:       writer_1.WriteElementString("DokVeids", xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, 5).Value))
5532:       writer_1.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(PersonalIncomeGrid.Cells(i, 3).Value))
5533:       writer_1.WriteElementString("PvnVertiba", xmlCiparuParbaude(PersonalIncomeGrid.Cells(i, 4).Value))
5534:       s = "12345V"
5535:       If s.IndexOf(CStr(PersonalIncomeGrid.Cells(i, "6").Value)) <> -1 Then
5536:           writer_1.WriteElementString("DpValsts", xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, "2").Value).Substring(0, 2))
5537:           writer_1.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, "2").Value), 3))
5538:           writer_1.WriteElementString("DpNosaukums", xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, "1").Value))
5539:       End If
5540:       s = "12345"
5541:       If s.IndexOf(CStr(PersonalIncomeGrid.Cells(i, "6").Value)) <> -1 Then
5542:           writer_1.WriteElementString("DarVeids", xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, "3").Value))
5543:           writer_1.WriteElementString("DokNumurs", xmlTekstaParbaude(PersonalIncomeGrid.Cells(i, "7").Value))
5544:           writer_1.WriteElementString("DokDatums", CDate(PersonalIncomeGrid.Cells(i, "8").Value).ToString("yyyy\-MM\-dd"))
5545:       End If
5546:       writer_1.WriteEndElement()
5547:   Next i
5590:   writer_1.WriteEndElement()
5600:   writer_1.WriteStartElement("PVN2")
5610:   For i = 0 To IGridPVN2.Rows.Count - 1
5620:       writer_1.WriteStartElement("R")
5640:       writer_1.WriteElementString("Valsts", xmlTekstaParbaude(IGridPVN2.Cells(i, "ValstsKods").Value))
5650:       writer_1.WriteElementString("PVNNumurs", xmlTekstaParbaude(IGridPVN2.Cells(i, "PvnNr").Value))
5660:       writer_1.WriteElementString("Summa", xmlCiparuParbaude(IGridPVN2.Cells(i, "Summa").Value))
5670:       writer_1.WriteElementString("Pazime", xmlTekstaParbaude(IGridPVN2.Cells(i, "K").Value))
5680:       writer_1.WriteEndElement()
5690:   Next i
5691:   writer_1.WriteEndElement()
5700:   writer_1.WriteStartElement("PVN5")
5710:   writer_1.WriteElementString("R1", xmlCiparuParbaude(IGridPVN5.Cells(0, "Summa").Value))
5720:   writer_1.WriteElementString("R2", xmlCiparuParbaude(IGridPVN5.Cells(1, "Summa").Value))
5730:   writer_1.WriteElementString("R3", xmlCiparuParbaude(IGridPVN5.Cells(2, "Summa").Value))
5740:   writer_1.WriteElementString("R4", xmlCiparuParbaude(IGridPVN5.Cells(3, "Summa").Value))
5750:   writer_1.WriteEndElement()
2910:   writer_1.WriteEndElement()
2920:   writer_1.WriteEndDocument()
2925:   writer_1.Flush()
2930:   writer_1.Close()
4060:   MessageBox.Show("Eksports ir pabeigts!" & vbNewLine & "Faila adrese:" & AsFilename, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)
9200:   Exit Sub
' Reached from a runtime error anywhere after On Error GoTo. Examples are CInt on a non-numeric
' year, or CDate on a DokDatums cell that does not hold a date.
Errorhand7:
9201:
        ' writer_1 is still Nothing if the error happened before the writer was created, such as
        ' during validation or the dialogs, and then there is no file to remove.
        If writer_1 IsNot Nothing Then
            ' Closed before the delete for the same reason as in the period selection branch.
            writer_1.Close()
            ' Deleting the partial document means a failed export leaves no half-written XML, and
            ' a retry can reuse the same name. The message and the ErrorSystem.Kluda call then
            ' follow, with the procedure name, the Erl() value and the error number, source and
            ' description.
            My.Computer.FileSystem.DeleteFile(AsFilename)
        End If
9210:   System.Windows.Forms.MessageBox.Show("Eksports nav izdevies!", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
9230:   Call ErrorSystem.Kluda("frmpvn07", "ToolStripButton3_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
