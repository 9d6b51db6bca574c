' Exports the VAT declaration and its PVN1 I, PVN1 II, PVN1 III and PVN2 lists to an XML file in
' the DokPVNv6 layout. The handler first checks the reporting year, the optional refund amount and
' the partner VAT numbers and country codes in the grids. Each failed check shows a message,
' selects the offending cell and its tab, and stops before any file exists. After the user
' confirms and picks a new file name, one XmlTextWriter (UTF-8) writes everything in a fixed
' order: the period, the registration code (last 11 characters), the overpayment data, the PVN
' totals from IGridPVN, each list's rows, and then empty PVN6, PVN7 and attachment sections. Any
' runtime error jumps to ErrorHandler1, which logs it and removes the partly written file.
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB

Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Datņu eksportēšana valsts vien. administrācijai
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

10:     On Error GoTo ErrorHandler1

11:     If CInt(ComboBox1.Text) < 2018 Then
12:         MessageBox.Show("Šis eksporta variants ir spēkā sākot ar 2018.gada 1.janvāri! Eksports netiks veikts!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
13:         Exit Sub
        End If

40:     Dim Paskarta As String = ""
41:     Dim Saraksts As String

45:
46:     If CheckBox2.Checked Then
47:         If Not IsNumeric(TextBox1.Text) Then
48:             MessageBox.Show("Jums ir norādīts, ka deklarācijā rādīt 'pārskaitīt PVN pārmaksas summu uz apl.personas kontu',  bet neesat ievadījis saprotamu pārskaitāmo summu!Mēģiniet vēlreiz ievadīt pārskaitāmo summu un var vēl veidot faila eksportu uz VID EDS", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
49:             Exit Sub
            End If
51:
        End If

53:     For i As Integer = 0 To IGridPVN1I.Rows.Count - 1
            ' Rows of type T, I, N or K skip this check. Every other row needs at least 3
            ' characters in column "2", because the export later takes its first two characters as
            ' the country and the rest as the number. For example, "LV40003000000" passes but "LV"
            ' alone fails. An empty cell has length 0, so it also fails.
            If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "I" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Then

            Else
54:             If Len(CStr(IGridPVN1I.Cells(i, "2").Value)) < 3 Then
55:                 MessageBox.Show("PVN1 I.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
56:                 IGridPVN1I.SetCurCell(i, "2")
57:                 IGridPVN1I.Cells(i, "2").EnsureVisible()
58:                 TabControl1.SelectedIndex = 1
59:                 Exit Sub
                End If
            End If
61:
        Next

143:    For i As Integer = 0 To IGridPVN1II.Rows.Count - 1

144:        If IsNothing(IGridPVN1II.Cells(i, "2").Value) Then
145:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav ievadīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
146:            IGridPVN1II.SetCurCell(i, "2")
147:            IGridPVN1II.Cells(i, "2").EnsureVisible()
148:            TabControl1.SelectedIndex = 2
149:            Exit Sub
            Else

            End If

154:        If CStr(IGridPVN1II.Cells(i, "2").Value).Length < 3 Then
155:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
156:            IGridPVN1II.SetCurCell(i, "2")
157:            IGridPVN1II.Cells(i, "2").EnsureVisible()
158:            TabControl1.SelectedIndex = 2
159:            Exit Sub
            End If

161:
        Next
162:
163:    For i As Integer = 0 To IGridPVN1III.Rows.Count - 1

164:        If CStr(IGridPVN1III.Cells(i, "6").Value) = "T" Or CStr(IGridPVN1III.Cells(i, "6").Value) = "X" Then
165:
            Else

166:            If IsNothing(IGridPVN1III.Cells(i, "2").Value) Then

167:                MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
168:                IGridPVN1III.SetCurCell(i, "2")
169:                IGridPVN1III.Cells(i, "2").EnsureVisible()
170:                TabControl1.SelectedIndex = 3
                    ' The Nothing test has to come before the Length test below. Calling .Length
                    ' on a null string raises an error, and that error would jump to ErrorHandler1
                    ' instead of pointing the user to the cell. Rows whose column "6" is T or X
                    ' are exempt from both tests.
                    Exit Sub
                End If

172:            If CStr(IGridPVN1III.Cells(i, "2").Value).Length < 3 Then
173:                MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
174:                IGridPVN1III.SetCurCell(i, "2")
175:                IGridPVN1III.Cells(i, "2").EnsureVisible()
176:                TabControl1.SelectedIndex = 3
177:                Exit Sub
                End If

179:
180:
            End If
181:
        Next

185:    For i As Integer = 0 To IGridPVN2.Rows.Count - 1

186:        If Len(CStr(IGridPVN2.Cells(i, "PvnNr").Value)) < 3 Then
187:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
188:            IGridPVN2.SetCurCell(i, "PvnNr")
189:            IGridPVN2.Cells(i, "PvnNr").EnsureVisible()
190:            TabControl1.SelectedIndex = 4
191:            Exit Sub
            End If

194:
        Next

285:    For i As Integer = 0 To IGridPVN2.Rows.Count - 1

286:        If Len(CStr(IGridPVN2.Cells(i, "ValstsKods").Value)) < 2 Then
287:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts valsts kods!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
288:            IGridPVN2.SetCurCell(i, "ValstsKods")
289:            IGridPVN2.Cells(i, "ValstsKods").EnsureVisible()
290:            TabControl1.SelectedIndex = 4
291:            Exit Sub
            End If

293:
        Next

311:    If DialogResult.No = MessageBox.Show("Vai izveidot eksportējamo failu xml uz VID EDS ?", My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
312:
314:        Exit Sub
        End If

320:    FileSave.CheckFileExists = False                           ' Pārbauda, vai ir jau tāds failens

330:    FileSave.FileName = Paskarta
331:    FileSave.DefaultExt = "*.xml"
332:    FileSave.Filter = "VID EDS datu formāts(*.xml)|*.xml"
340:    FileSave.Title = "Eksportējamā datu faila veidošana uz VID EDS"

360:    FileSave.ShowDialog()

370:    If FileSave.FileName = "" Then
371:        MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
372:        Exit Sub
        End If

374:    Paskarta = FileSave.FileName

380:
390:    If My.Computer.FileSystem.FileExists(Paskarta) = True Then

400:        MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
410:        Exit Sub
        End If

500:    Dim xmlWriter As New Xml.XmlTextWriter(Paskarta, System.Text.Encoding.UTF8)

        ''''''''' Sākam rakstīt failā
2110:   xmlWriter.WriteStartDocument()
2120:   xmlWriter.WriteStartElement("DokPVNv6")
2130:   xmlWriter.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140:   xmlWriter.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

2150:   xmlWriter.WriteElementString("ParskGads", ComboBox1.Text)

2160:   Select Case ComboBox2.SelectedIndex
            ' The period combo lists 12 months, then 4 quarters, then 2 half-years, so
            ' SelectedIndex picks which period element gets a value. For a month, index 0 gives
            ' ParskMen 1 and index 11 gives 12.
            Case 0 To 11
2170:           xmlWriter.WriteElementString("ParskMen", ComboBox2.SelectedIndex + 1)
                ' The quarter and half-year elements that do not apply are still written, as empty
                ' elements with xsi:nil="true". The xsi prefix and URI match the declaration on
                ' the DokPVNv6 root.
                xmlWriter.WriteStartElement("ParskCeturksnis")
                xmlWriter.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xmlWriter.WriteEndElement()
                xmlWriter.WriteStartElement("TaksPusgads")
                xmlWriter.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xmlWriter.WriteEndElement()
2171:
            ' Quarters sit at indexes 12 to 15, so subtracting 11 gives 1 to 4. For example, index
            ' 14 gives ParskCeturksnis 3, and the month and half-year elements are written as nil.
            Case 12 To 15
2172:           xmlWriter.WriteElementString("ParskCeturksnis", ComboBox2.SelectedIndex - 11)
                xmlWriter.WriteStartElement("ParskMen")
                xmlWriter.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xmlWriter.WriteEndElement()
                xmlWriter.WriteStartElement("TaksPusgads")
                xmlWriter.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xmlWriter.WriteEndElement()
2173:
            ' Half-years sit at indexes 16 and 17, so subtracting 15 gives 1 or 2. This branch
            ' writes only TaksPusgads, with no nil month or quarter elements.
            Case 16 To 17
2174:           xmlWriter.WriteElementString("TaksPusgads", ComboBox2.SelectedIndex - 15)
2175:
            ' This branch shows a message, closes and removes the unfinished file and stops
            ' the export.
            Case Else
2176:           MessageBox.Show("Kļūda case izvēlē !!!!")
                ' The writer still holds the file open, so it must be closed before DeleteFile can
                ' remove it. A SelectedIndex of -1 (nothing chosen) also lands in this branch.
                xmlWriter.Close()
                My.Computer.FileSystem.DeleteFile(Paskarta)
                ' Leaving here skips the success message, and ErrorHandler1 is not reached because
                ' no error was raised.
                Exit Sub
2177:
        End Select


2190:   xmlWriter.WriteElementString("NmrKods", Microsoft.VisualBasic.Right(xmlTekstaParbaude(DatuIegūšana.GetAtslega("NMR")), 11))

2210:   xmlWriter.WriteElementString("SummaParm", xmlCiparuParbaude(Val(TextBox3.Text)))

2220:   xmlWriter.WriteElementString("ParmaksUzKontu", IIf(CheckBox2.Checked, "true", "false"))
2229:   If CheckBox2.Checked Then
2230:       xmlWriter.WriteElementString("ParmaksUzKontuSumma", xmlCiparuParbaude(Val(TextBox1.Text)))
2240:       xmlWriter.WriteElementString("IbanNumurs", Microsoft.VisualBasic.Left(xmlTekstaParbaude(TextBox2.Text.Trim), 21))      ' Pārmaksātās nodokļa summas pārskaitīšanai uz nodokļa maksātāja norēķinu kontu
2241:
        End If


2400:   xmlWriter.WriteStartElement("PVN")
2420:   xmlWriter.WriteElementString("R41", xmlCiparuParbaude(IGridPVN.Cells("41", 2).Value))
2421:   xmlWriter.WriteElementString("R411", xmlCiparuParbaude(IGridPVN.Cells("4101", 2).Value))
2430:   xmlWriter.WriteElementString("R42", xmlCiparuParbaude(IGridPVN.Cells("42", 2).Value))
2431:   xmlWriter.WriteElementString("R421", xmlCiparuParbaude(IGridPVN.Cells("4201", 2).Value))
2440:   xmlWriter.WriteElementString("R43", xmlCiparuParbaude(IGridPVN.Cells("43", 2).Value))
2450:   xmlWriter.WriteElementString("R44", xmlCiparuParbaude(IGridPVN.Cells("44", 2).Value))
2460:   xmlWriter.WriteElementString("R45", xmlCiparuParbaude(IGridPVN.Cells("45", 2).Value))
2461:   xmlWriter.WriteElementString("R451", xmlCiparuParbaude(IGridPVN.Cells("4501", 2).Value))
2470:   xmlWriter.WriteElementString("R46", xmlCiparuParbaude(IGridPVN.Cells("46", 2).Value))
2480:   xmlWriter.WriteElementString("R47", xmlCiparuParbaude(IGridPVN.Cells("47", 2).Value))
2490:   xmlWriter.WriteElementString("R48", xmlCiparuParbaude(IGridPVN.Cells("48", 2).Value))
2500:   xmlWriter.WriteElementString("R481", xmlCiparuParbaude(IGridPVN.Cells("4801", 2).Value))
2501:   xmlWriter.WriteElementString("R482", xmlCiparuParbaude(IGridPVN.Cells("4802", 2).Value))
2510:   xmlWriter.WriteElementString("R49", xmlCiparuParbaude(IGridPVN.Cells("49", 2).Value))
2520:   xmlWriter.WriteElementString("R50", xmlCiparuParbaude(IGridPVN.Cells("50", 2).Value))
2530:   xmlWriter.WriteElementString("R51", xmlCiparuParbaude(IGridPVN.Cells("51", 2).Value))
2531:   xmlWriter.WriteElementString("R511", xmlCiparuParbaude(IGridPVN.Cells("5101", 2).Value))
2540:   xmlWriter.WriteElementString("R52", xmlCiparuParbaude(IGridPVN.Cells("52", 6).Value))
2550:   xmlWriter.WriteElementString("R53", xmlCiparuParbaude(IGridPVN.Cells("53", 6).Value))
2551:   xmlWriter.WriteElementString("R531", xmlCiparuParbaude(IGridPVN.Cells("5301", 6).Value))
2560:   xmlWriter.WriteElementString("R54", xmlCiparuParbaude(IGridPVN.Cells("54", 6).Value))
2570:   xmlWriter.WriteElementString("R55", xmlCiparuParbaude(IGridPVN.Cells("55", 6).Value))
2580:   xmlWriter.WriteElementString("R56", xmlCiparuParbaude(IGridPVN.Cells("56", 6).Value))
2581:   xmlWriter.WriteElementString("R561", xmlCiparuParbaude(IGridPVN.Cells("5601", 6).Value))

2590:   xmlWriter.WriteElementString("R57", xmlCiparuParbaude(IGridPVN.Cells("67-57", 6).Value))

2620:   xmlWriter.WriteElementString("R61", xmlCiparuParbaude(IGridPVN.Cells("61", 4).Value))
2630:   xmlWriter.WriteElementString("R62", xmlCiparuParbaude(IGridPVN.Cells("62", 4).Value))
2640:   xmlWriter.WriteElementString("R63", xmlCiparuParbaude(IGridPVN.Cells("63", 4).Value))
2650:   xmlWriter.WriteElementString("R64", xmlCiparuParbaude(IGridPVN.Cells("64", 4).Value))
2660:   xmlWriter.WriteElementString("R65", xmlCiparuParbaude(IGridPVN.Cells("65", 4).Value))
2670:   xmlWriter.WriteElementString("R66", xmlCiparuParbaude(IGridPVN.Cells("66", 4).Value))
2680:   xmlWriter.WriteElementString("R67", xmlCiparuParbaude(IGridPVN.Cells("67-57", 4).Value))

2740:   xmlWriter.WriteEndElement()

5100:   xmlWriter.WriteStartElement("PVN1I")

        '''''''''''''''' PVN1I
5120:   For i As Integer = 0 To IGridPVN1I.Rows.Count - 1
5130:       xmlWriter.WriteStartElement("R")
5180:       xmlWriter.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "DarVeids").Value))
5190:       xmlWriter.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1I.Cells(i, "Summa").Value))
5200:       xmlWriter.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1I.Cells(i, "PVN").Value))
5210:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" Then
5222:           xmlWriter.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1I.Cells(i, "1").Value))
5223:
            End If

5224:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" And CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "V" Then

5225:           xmlWriter.WriteElementString("DokVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "6").Value))
5226:           xmlWriter.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1I.Cells(i, "7").Value))
5227:           xmlWriter.WriteElementString("DokDatums", CDate(IGridPVN1I.Cells(i, "8").Value).ToString("yyyy\-MM\-dd")) ' "2009-09-22"
5228:
            End If

5229:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5230:
5231:
            Else
                ' Type T rows get no DpValsts. N and K rows always get "LV", whatever column "2"
                ' holds. Other rows use "LV" when the VAT number is empty, and otherwise its first
                ' two characters. For example, "EE100000000" gives DpValsts "EE", and the next
                ' block writes DpNumurs "100000000" using Mid from position 3. N, K and T rows get
                ' no DpNumurs.
                If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Then
5232:               xmlWriter.WriteElementString("DpValsts", "LV")
5233:
                Else
5234:               If Len(CStr(IGridPVN1I.Cells(i, "2").Value)) = 0 Then ' ja nav norādīts darījuma partnera PVN numurs, tas ir Latvijas darījuma partneris
5235:                   xmlWriter.WriteElementString("DpValsts", "LV")
5236:
                    Else
5237:                   xmlWriter.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value).Substring(0, 2))
5238:
                    End If
5239:
                End If
            End If
5240:
5241:      If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5250:
            Else

5260:           xmlWriter.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value), 3))
5270:
            End If
5271:       xmlWriter.WriteEndElement()

5272:
        Next

5290:   xmlWriter.WriteEndElement()
5300:   xmlWriter.WriteStartElement("PVN1II")

        '''''''''''''''''''''''' PVN1II
5320:   For i As Integer = 0 To IGridPVN1II.Rows.Count - 1
5330:       xmlWriter.WriteStartElement("R")
5350:       xmlWriter.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1II.Cells(i, "2").Value).Substring(0, 2))
5360:       xmlWriter.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1II.Cells(i, "2").Value), 3))
5370:       xmlWriter.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1II.Cells(i, "1").Value))
5380:       xmlWriter.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1II.Cells(i, "3").Value))
5390:       xmlWriter.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1II.Cells(i, "4").Value))
5400:       xmlWriter.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1II.Cells(i, "5").Value))
5410:       xmlWriter.WriteElementString("ValVertiba", xmlCiparuParbaude(IGridPVN1II.Cells(i, "6").Value))
5411:       xmlWriter.WriteElementString("ValKods", xmlTekstaParbaude(IGridPVN1II.Cells(i, "7").Value))
5412:       xmlWriter.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1II.Cells(i, "8").Value))
5413:       xmlWriter.WriteElementString("DokDatums", CDate(IGridPVN1II.Cells(i, "9").Value).ToString("yyyy\-MM\-dd")) ' "2009-09-22"
5414:       xmlWriter.WriteEndElement()

5415:
        Next

5490:   xmlWriter.WriteEndElement()

5500:
5510:   xmlWriter.WriteStartElement("PVN1III")


        '''''''''''''''' PVN1III 
5520:   For i As Integer = 0 To IGridPVN1III.Rows.Count - 1
5530:       xmlWriter.WriteStartElement("R")
5531:       xmlWriter.WriteElementString("DokVeids", xmlTekstaParbaude(IGridPVN1III.Cells(i, "6").Value))
5532:       xmlWriter.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1III.Cells(i, "Summa").Value))
5533:       xmlWriter.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1III.Cells(i, "PVN").Value))
5534:       Saraksts = "12345V"
5535:       If (Saraksts.IndexOf(CStr(IGridPVN1III.Cells(i, "6").Value)) <> -1) Then

                ' Saraksts.IndexOf tests whether the document type in column "6" appears among
                ' "12345V". Only matching rows get the partner country, number and name. IndexOf
                ' returns 0 for an empty string, so a blank type also takes this branch. A second
                ' test against "12345" then decides whether DarVeids and the document number and
                ' date are written, so V rows get partner data but no document fields.
                If (CStr(IGridPVN1III.Cells(i, "6").Value) = "V") Then
                    ' For type V the country is fixed to "LV". DpNumurs is still taken from column
                    ' "2" starting at its third character, the same way as for the numbered types.
                    xmlWriter.WriteElementString("DpValsts", "LV")
                Else
5536:               xmlWriter.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1III.Cells(i, "2").Value).Substring(0, 2))
                End If
5537:           xmlWriter.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1III.Cells(i, "2").Value), 3))
5538:           xmlWriter.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1III.Cells(i, "1").Value))
5539:
            End If

5540:       Saraksts = "12345"
5541:       If (Saraksts.IndexOf(CStr(IGridPVN1III.Cells(i, "6").Value)) <> -1) Then
5542:           xmlWriter.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1III.Cells(i, "3").Value))
5543:           xmlWriter.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1III.Cells(i, "7").Value))
5544:           xmlWriter.WriteElementString("DokDatums", CDate(IGridPVN1III.Cells(i, "8").Value).ToString("yyyy\-MM\-dd")) ' "2009-09-22"
5545:
            End If
5546:       xmlWriter.WriteEndElement()

5547:
        Next

5590:   xmlWriter.WriteEndElement()
5600:   xmlWriter.WriteStartElement("PVN2")

        '''''''''''''''''' PVN2
5610:   For i As Integer = 0 To IGridPVN2.Rows.Count - 1
5620:       xmlWriter.WriteStartElement("R")
5640:       xmlWriter.WriteElementString("Valsts", xmlTekstaParbaude(IGridPVN2.Cells(i, "ValstsKods").Value))
5650:       xmlWriter.WriteElementString("PVNNumurs", xmlTekstaParbaude(IGridPVN2.Cells(i, "PvnNr").Value))
5660:       xmlWriter.WriteElementString("Summa", xmlCiparuParbaude(IGridPVN2.Cells(i, "Summa").Value))
5670:       xmlWriter.WriteElementString("Pazime", xmlTekstaParbaude(IGridPVN2.Cells(i, "K").Value))
5680:       xmlWriter.WriteEndElement()

5690:
        Next
5691:   xmlWriter.WriteEndElement()

        ' The PVN6I, PVN6II, PVN6III and PVN7I sections are always written with no rows. Each
        ' start is closed straight away, so each becomes an empty element.
        xmlWriter.WriteStartElement("PVN6I")
        xmlWriter.WriteEndElement()

        xmlWriter.WriteStartElement("PVN6II")
        xmlWriter.WriteEndElement()

        xmlWriter.WriteStartElement("PVN6III")
        xmlWriter.WriteEndElement()

        xmlWriter.WriteStartElement("PVN7I")
        xmlWriter.WriteEndElement()

        ' Pielikumi holds only an empty CitiPielikumi element. The two closes that follow must
        ' stay in this order: CitiPielikumi first, then Pielikumi, before the DokPVNv6 root is
        ' closed.
        xmlWriter.WriteStartElement("Pielikumi")

        '''''''''''''''''' CitiPielikumi
        xmlWriter.WriteStartElement("CitiPielikumi")
        ' Closes CitiPielikumi. It is the innermost open element at this point.
        xmlWriter.WriteEndElement()

        ' Closes Pielikumi, which leaves only the DokPVNv6 root open for the final
        ' WriteEndElement.
        xmlWriter.WriteEndElement()

2910:   xmlWriter.WriteEndElement()                 ' Beigām aizver pirmo iezīmi
2920:   xmlWriter.WriteEndDocument()                ' Beidzam darbu

2925:   xmlWriter.Flush()
2930:   xmlWriter.Close()


4060:   MessageBox.Show("Eksports ir pabeigts!" & vbCrLf & "Faila adrese:" & Paskarta, My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Information)


9200:   Exit Sub

' Any runtime error after On Error GoTo lands here. Examples include CInt on a non-numeric year,
' CDate on an unreadable date cell, Substring on a value shorter than two characters, or a failure
' while creating the file. Erl returns the last numeric line label reached, such as 5413, so the
' log shows which step failed.
ErrorHandler1:
9201:
9210:   MessageBox.Show("Eksports nav izdevies!", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
9230:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn08", "ToolStripButton3_Click", Erl, Err.Number, Err.Source, Err.Description)
        ' xmlWriter is still Nothing when the error happened before the writer was created, for
        ' example during validation or in the file dialog. In that case no file exists and nothing
        ' is deleted. Otherwise the writer is closed before the file is deleted, because the open
        ' writer locks the file and a half-written XML must not remain.
        If xmlWriter IsNot Nothing Then
            ' Closing here releases the file handle so the next line can delete the file.
            xmlWriter.Close()
            ' Paskarta holds the name chosen in the save dialog. The earlier existence check
            ' refused names that were already taken, so the file deleted here is the one this
            ' export created.
            My.Computer.FileSystem.DeleteFile(Paskarta)
        End If

    End Sub

End Class
