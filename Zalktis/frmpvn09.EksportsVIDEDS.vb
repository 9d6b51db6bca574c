' Checks the VAT return grids on the form, then writes them as one XML declaration file for upload
' to VID EDS. EksportsUzVIDEDS runs in a fixed order: grid checks that stop at the first bad row
' and move the user to that cell and tab, a Yes/No question, a save dialog, a refusal to overwrite
' an existing file, and then a single XmlTextWriter pass. That pass writes the header, the summary
' rows, the part I, II, III and 2 row lists and some empty sections, then closes the file. The
' year in ComboBox1 and the period index in ComboBox2 decide the root element, the period elements
' and which optional fields are written. The part III partner checks run only when the setting
' frmpvn09_uzst01 reads as 1. Any runtime error jumps to a handler that reports and logs it and
' deletes the partly written file.
Imports Zalktis.Zalktis_Citi

Partial Class frmpvn09
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the whole file has been written and closed. Every early exit returns
    ''' False, including the pre-2020 year check, which leaves without setting a result. The root is
    ''' DokPVNv6 for years before 2022, and for 2022 periods up to September (index 0–8) or quarters
    ''' 1–3 (index 12–14). Any other period, such as 2022 October (index 9) or 2022 quarter 4 (index
    ''' 15), gets DokPVNv7. Before 2021 the overpayment fields are also written, and the amount and
    ''' IBAN (cut to 21 characters) are added only when CheckBox2 is ticked.
    ''' </summary>
    Private Function EksportsUzVIDEDS() As Boolean
10:     On Error GoTo ErrorHandler

11:     If CInt(ComboBox1.Text) < 2020 Then
12:         MessageBox.Show("Šis eksporta variants ir spēkā sākot ar 2020.gada 1.janvāri! Eksports netiks veikts!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
13:         Exit Function
        End If

40:     Dim file_path As String = ""
41:
45:
46:     If CheckBox2.Checked = True Then
47:         If NumericUpDown2.Value = 0 Then
48:             MessageBox.Show("Jums ir norādīts, ka deklarācijā rādīt 'pārskaitīt PVN pārmaksas summu uz apl.personas kontu',  bet neesat ievadījis pārskaitāmo summu!Mēģiniet vēlreiz ievadīt pārskaitāmo summu un var vēl veidot faila eksportu uz VID EDS", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
49:             Return False
            End If
51:
        End If

53:     For I = 0 To IGridPVN1I.Rows.Count - 1
            ' Rows of type T, I, N or K skip the VAT number check. Every other row needs at least
            ' 3 characters in column "2". The export splits that value into a 2-character country
            ' prefix and the rest as the number, so "LV123" becomes "LV" and "123". Len of an
            ' empty cell gives 0, so an empty cell fails here too.
            If CStr(IGridPVN1I.Cells(I, "DarVeids").Value) = "T" Or CStr(IGridPVN1I.Cells(I, "DarVeids").Value) = "I" Or CStr(IGridPVN1I.Cells(I, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(I, "DarVeids").Value) = "K" Then

            Else
54:             If Len(CStr(IGridPVN1I.Cells(I, "2").Value)) < 3 Then
55:                 MessageBox.Show("PVN1 I.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
56:                 IGridPVN1I.SetCurCell(I, "2")
57:                 IGridPVN1I.Cells(I, "2").EnsureVisible()
58:                 TabControl1.SelectedIndex = 1
59:                 Return False
                End If
            End If
61:
        Next

143:    For I = 0 To IGridPVN1II.Rows.Count - 1
144:        If IsNothing(IGridPVN1II.Cells(I, "2").Value) Then
145:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav ievadīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
146:            IGridPVN1II.SetCurCell(I, "2")
147:            IGridPVN1II.Cells(I, "2").EnsureVisible()
148:            TabControl1.SelectedIndex = 2
149:            Return False
            End If
154:        If CStr(IGridPVN1II.Cells(I, "2").Value).Length < 3 Then
155:            MessageBox.Show("PVN1 II.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
156:            IGridPVN1II.SetCurCell(I, "2")
157:            IGridPVN1II.Cells(I, "2").EnsureVisible()
158:            TabControl1.SelectedIndex = 2
159:            Return False
            End If
161:
        Next

162:    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmpvn09_uzst01"))) = 1 Then
163:        For I = 0 To IGridPVN1III.Rows.Count - 1
164:            If CStr(IGridPVN1III.Cells(I, "6").Value) = "T" Or CStr(IGridPVN1III.Cells(I, "6").Value) = "X" Then
165:
                Else
166:                If IsNothing(IGridPVN1III.Cells(I, "2").Value) Then
167:                    MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
168:                    IGridPVN1III.SetCurCell(I, "2")
169:                    IGridPVN1III.Cells(I, "2").EnsureVisible()
170:                    TabControl1.SelectedIndex = 3
                        ' Stops at the first part III row with an empty partner cell. The Nothing
                        ' test comes first because CStr of an empty cell gives a null string, and
                        ' reading its Length in the next check would raise an error instead of
                        ' showing this message.
                        Return False
                    End If

172:                If CStr(IGridPVN1III.Cells(I, "2").Value).Length < 3 Then
173:                    MessageBox.Show("PVN1 III.daļas sarakstā darījuma partnerim nav norādīts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
174:                    IGridPVN1III.SetCurCell(I, "2")
175:                    IGridPVN1III.Cells(I, "2").EnsureVisible()
176:                    TabControl1.SelectedIndex = 3
177:                    Return False
                    End If
179:
180:
                End If
181:
            Next
        End If

185:    For I = 0 To IGridPVN2.Rows.Count - 1
186:        If Len(CStr(IGridPVN2.Cells(I, "PvnNr").Value)) < 3 Then
187:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts PVN numurs!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
188:            IGridPVN2.SetCurCell(I, "PvnNr")
189:            IGridPVN2.Cells(I, "PvnNr").EnsureVisible()
190:            TabControl1.SelectedIndex = 4
191:            Return False
            End If
194:
        Next

        'ārvalstu darījuma partneriem jābūt norādītam ISO valsts kodam, citādi nevar eksportēt 
285:    For I = 0 To IGridPVN2.Rows.Count - 1
286:        If Len(CStr(IGridPVN2.Cells(I, "ValstsKods").Value)) < 2 Then
287:            MessageBox.Show("Sarakstā darījuma partnerim nav norādīts korekts valsts kods!", "d", MessageBoxButtons.OK, MessageBoxIcon.Warning)
288:            IGridPVN2.SetCurCell(I, "ValstsKods")
289:            IGridPVN2.Cells(I, "ValstsKods").EnsureVisible()
290:            TabControl1.SelectedIndex = 4
291:            Return False
            End If
293:
        Next

311:    If DialogResult.No = MessageBox.Show("Vai izveidot eksportējamo failu xml uz VID EDS ?", My.Application.Info.AssemblyName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
312:
314:        Return False
        End If

        ' The dialog opens with the still empty file_path as its suggested name, and an empty
        ' FileName after it closes stops the export. Using disposes the dialog once the path has
        ' been copied out, and an existing file is refused further down rather than overwritten.
        Using SaveDia As New SaveFileDialog
320:        SaveDia.CheckFileExists = False
330:        SaveDia.FileName = file_path
331:        SaveDia.DefaultExt = "*.xml"
332:        SaveDia.Filter = ("VID EDS datu formāts(*.xml)|*.xml")
340:        SaveDia.Title = "Eksportējamā datu faila veidošana uz VID EDS"
360:        SaveDia.ShowDialog()

370:        If SaveDia.FileName = "" Then
371:            MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
372:            Return False

            End If
374:        file_path = SaveDia.FileName
        End Using

380:
        ' Left as Nothing until the file is opened, so the error handler can tell whether a writer
        ' and a partly written file exist that need cleaning up.
        Dim xn As Xml.XmlTextWriter
        ' Holds the set of column "6" codes used in the part III membership tests. IndexOf looks
        ' for the cell text as a substring, so "3" is found at index 2 in "12345V" and passes,
        ' while "X" gives -1 and fails.
        Dim pazime As String

390:    If My.Computer.FileSystem.FileExists(file_path) Then
400:        MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", My.Application.Info.AssemblyName, MessageBoxButtons.OK, MessageBoxIcon.Error)
410:        Return False
        End If

500:    xn = New Xml.XmlTextWriter(file_path, System.Text.Encoding.UTF8)
2110:   xn.WriteStartDocument()

2120:   If CInt(ComboBox1.Text) < 2022 Or (CInt(ComboBox1.Text) = 2022 And ComboBox2.SelectedIndex < 9) Or (CInt(ComboBox1.Text) = 2022 And ComboBox2.SelectedIndex >= 12 And ComboBox2.SelectedIndex <= 14) Then
2121:       xn.WriteStartElement("DokPVNv6")
2122:
        Else
2123:       xn.WriteStartElement("DokPVNv7")
2124:
        End If

2130:   xn.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140:   xn.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

2150:   xn.WriteElementString("ParskGads", ComboBox1.Text) 'Pārskata gads
2160:   Select Case ComboBox2.SelectedIndex
            ' Indexes 0–11 are months and are written as ParskMen = index + 1, so index 2 gives 3.
            ' The quarter element is still written, but empty and marked nil, so both period
            ' elements appear in the file.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11 'Janvāris-decembris
2170:           xn.WriteElementString("ParskMen", ComboBox2.SelectedIndex + 1)
                xn.WriteStartElement("ParskCeturksnis")
                ' Passing the prefix xsi with the schema-instance namespace gives the empty
                ' element an xsi:nil="true" attribute instead of an empty value.
                xn.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xn.WriteEndElement()
2171:
            ' Indexes 12–15 are quarters 1–4, written as index − 11, so index 13 gives 2. In this
            ' case ParskMen is the element written as nil.
            Case 12, 13, 14, 15 'Četrsksnis
2172:           xn.WriteElementString("ParskCeturksnis", ComboBox2.SelectedIndex - 11)
                xn.WriteStartElement("ParskMen")
                xn.WriteAttributeString("xsi", "nil", "http://www.w3.org/2001/XMLSchema-instance", "true")
                xn.WriteEndElement()
2173:
            ' Indexes 16 and 17 become TaksPusgads 1 and 2 through index − 15. Neither ParskMen
            ' nor ParskCeturksnis is written for them.
            Case 16, 17 'Kalendārais taksācijas gads
2174:           xn.WriteElementString("TaksPusgads", ComboBox2.SelectedIndex - 15)
2175:
            ' An unknown index shows a message, closes and removes the unfinished file and stops
            ' the export.
            Case Else
2176:           MessageBox.Show("Kļūda case izvēlē !!!!")
                ' The writer is closed first so that the open file can be deleted, which keeps a
                ' cut-off declaration from being left at the chosen path.
                xn.Close()
                My.Computer.FileSystem.DeleteFile(file_path)
                Return False
2177:
        End Select

2190:   xn.WriteElementString("NmrKods", Microsoft.VisualBasic.Right(xmlTekstaParbaude(Zalktis_DB.DatuIegūšana.GetAtslega("NMR")), 11))

        'Pielikums nr.9 atjaunojumā no 2020.gada 1.janvāra (04.09.2019)
        '(PVN- likuma 119.panta trešās daļas 10.punktā minētais gadījums) 
        '9.7 Dažādi papildu rādītāji

        If CInt(ComboBox1.Text) < 2021 Then
2210:       xn.WriteElementString("SummaParm", xmlCiparuParbaude(NumericUpDown1.Value))
            'false nerādīt
2220:       xn.WriteElementString("ParmaksUzKontu", IIf(CheckBox2.Checked = True, "true", "false"))

2229:       If CheckBox2.Checked = True Then
2230:           xn.WriteElementString("ParmaksUzKontuSumma", xmlCiparuParbaude(NumericUpDown2.Value))
2240:           xn.WriteElementString("IbanNumurs", Microsoft.VisualBasic.Left(xmlTekstaParbaude(TextBox2.Text.Trim), 21))
2241:
            End If
        End If


        'PVN makstājas reģistrācijas numurs jau tiek automātiski iekļauts
        'papildnodokļu numurs tiek minēts IV.daļā
2400:   xn.WriteStartElement("PVN")
2420:   xn.WriteElementString("R41", xmlCiparuParbaude(IGridPVN.Cells("41", 2).Value))
2421:   xn.WriteElementString("R411", xmlCiparuParbaude(IGridPVN.Cells("4101", 2).Value))
2430:   xn.WriteElementString("R42", xmlCiparuParbaude(IGridPVN.Cells("42", 2).Value))
2431:   xn.WriteElementString("R421", xmlCiparuParbaude(IGridPVN.Cells("4201", 2).Value))
2440:   xn.WriteElementString("R43", xmlCiparuParbaude(IGridPVN.Cells("43", 2).Value))
2450:   xn.WriteElementString("R44", xmlCiparuParbaude(IGridPVN.Cells("44", 2).Value))
2460:   xn.WriteElementString("R45", xmlCiparuParbaude(IGridPVN.Cells("45", 2).Value))
2461:   xn.WriteElementString("R451", xmlCiparuParbaude(IGridPVN.Cells("4501", 2).Value))
2470:   xn.WriteElementString("R46", xmlCiparuParbaude(IGridPVN.Cells("46", 2).Value))
2480:   xn.WriteElementString("R47", xmlCiparuParbaude(IGridPVN.Cells("47", 2).Value))
2490:   xn.WriteElementString("R48", xmlCiparuParbaude(IGridPVN.Cells("48", 2).Value))
2500:   xn.WriteElementString("R481", xmlCiparuParbaude(IGridPVN.Cells("4801", 2).Value))
2501:   xn.WriteElementString("R482", xmlCiparuParbaude(IGridPVN.Cells("4802", 2).Value))
2510:   xn.WriteElementString("R49", xmlCiparuParbaude(IGridPVN.Cells("49", 2).Value))
2520:   xn.WriteElementString("R50", xmlCiparuParbaude(IGridPVN.Cells("50", 2).Value))
2530:   xn.WriteElementString("R51", xmlCiparuParbaude(IGridPVN.Cells("51", 2).Value))
2531:   xn.WriteElementString("R511", xmlCiparuParbaude(IGridPVN.Cells("5101", 2).Value))
2540:   xn.WriteElementString("R52", xmlCiparuParbaude(IGridPVN.Cells("52", 6).Value))
2550:   xn.WriteElementString("R53", xmlCiparuParbaude(IGridPVN.Cells("53", 6).Value))
2551:   xn.WriteElementString("R531", xmlCiparuParbaude(IGridPVN.Cells("5301", 6).Value))
2560:   xn.WriteElementString("R54", xmlCiparuParbaude(IGridPVN.Cells("54", 6).Value))
2570:   xn.WriteElementString("R55", xmlCiparuParbaude(IGridPVN.Cells("55", 6).Value))
2580:   xn.WriteElementString("R56", xmlCiparuParbaude(IGridPVN.Cells("56", 6).Value))
2581:   xn.WriteElementString("R561", xmlCiparuParbaude(IGridPVN.Cells("5601", 6).Value))
2590:   xn.WriteElementString("R57", xmlCiparuParbaude(IGridPVN.Cells("67-57", 6).Value))
2620:   xn.WriteElementString("R61", xmlCiparuParbaude(IGridPVN.Cells("61", 4).Value))
2630:   xn.WriteElementString("R62", xmlCiparuParbaude(IGridPVN.Cells("62", 4).Value))
2640:   xn.WriteElementString("R63", xmlCiparuParbaude(IGridPVN.Cells("63", 4).Value))
2650:   xn.WriteElementString("R64", xmlCiparuParbaude(IGridPVN.Cells("64", 4).Value))
2660:   xn.WriteElementString("R65", xmlCiparuParbaude(IGridPVN.Cells("65", 4).Value))
2670:   xn.WriteElementString("R66", xmlCiparuParbaude(IGridPVN.Cells("66", 4).Value))
2680:   xn.WriteElementString("R67", xmlCiparuParbaude(IGridPVN.Cells("67-57", 4).Value))
2740:   xn.WriteEndElement()

        'PVN 1.daļas ievade 
5100:   xn.WriteStartElement("PVN1I")
5120:   For i = 0 To IGridPVN1I.Rows.Count - 1
5130:       xn.WriteStartElement("R")
5180:       xn.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "DarVeids").Value))
5190:       xn.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1I.Cells(i, "Summa").Value))   'PVN likmes daļa
5200:       xn.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1I.Cells(i, "PVN").Value))   'PVN likmes vērtība

5210:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" Then
5222:           xn.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1I.Cells(i, "1").Value))   'Darījuma partnera nosaukums
5223:
            End If

5224:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "T" And CStr(IGridPVN1I.Cells(i, "DarVeids").Value) <> "V" Then
5225:           xn.WriteElementString("DokVeids", xmlTekstaParbaude(IGridPVN1I.Cells(i, "6").Value))  'Rēķina veids 
5226:           xn.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1I.Cells(i, "7").Value))  'Rēķina numurs 
5227:           xn.WriteElementString("DokDatums", CDate(IGridPVN1I.Cells(i, "8").Value).ToString("yyyy\-MM\-dd"))  'Rēķina datums
5228:
            End If

5229:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5230:           'tekošā mēneša sākuma atlikums
5231:
            Else

                ' This branch covers every row type except T. N and K rows always get country LV.
                ' Other rows take the first two characters of column "2", so "LV40003" gives "LV",
                ' or they get LV when that cell is empty. DpNumurs below then takes the rest of
                ' the cell from its third character on, so "LV40003" gives "40003". T rows get
                ' neither element.
                If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Then
5232:               xn.WriteElementString("DpValsts", "LV")  'darījuma partnera valsts kods 
5233:
                Else
5234:               If CStr(IGridPVN1I.Cells(i, "2").Value).Length = 0 Then
5235:                   xn.WriteElementString("DpValsts", "LV")  'darījuma partnera valsts kods
5236:
                    Else
5237:                   xn.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value).Substring(0, 2))  'darījuma partnera valsts kods 
5238:
                    End If
5239:
                End If

            End If
5240:
            'kad nav ar darījuma partneri, tad varam neko neuzrādīt
5241:       If CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "N" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "K" Or CStr(IGridPVN1I.Cells(i, "DarVeids").Value) = "T" Then
5250:
            Else
5260:           xn.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1I.Cells(i, "2").Value), 3))  'Darījuma partnera numurs 
5270:
            End If

5271:       xn.WriteEndElement()
5272:
        Next

        'Uzrādītās PVN likmes darījumi
5290:   xn.WriteEndElement()

        'PVN 1.daļas II ievade 
5300:   xn.WriteStartElement("PVN1II")


5320:   For i = 0 To IGridPVN1II.Rows.Count - 1
5330:       xn.WriteStartElement("R")
5350:       xn.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1II.Cells(i, "2").Value).Substring(0, 2))   'darījuma partnera valsts kods 
5360:       xn.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1II.Cells(i, "2").Value), 3))
5370:       xn.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1II.Cells(i, "1").Value))   'Darījuma partnera nosaukums
5380:       xn.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1II.Cells(i, "3").Value))   '6 - Darījuma veids
5390:       xn.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1II.Cells(i, "4").Value))   'Pakalpojuma būtība
5400:       xn.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1II.Cells(i, "5").Value))   '7 - PVN vērtība
5410:       xn.WriteElementString("ValVertiba", xmlCiparuParbaude(IGridPVN1II.Cells(i, "6").Value))
5411:       xn.WriteElementString("ValKods", xmlTekstaParbaude(IGridPVN1II.Cells(i, "7").Value))
5412:       xn.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1II.Cells(i, "8").Value))
5413:       xn.WriteElementString("DokDatums", CDate(IGridPVN1II.Cells(i, "9").Value).ToString("yyyy\-MM\-dd"))
5414:       xn.WriteEndElement()
5415:
        Next

5490:   xn.WriteEndElement()

5500:   'PVN 1.daļas III ievade 
5510:   xn.WriteStartElement("PVN1III")

5520:   For i = 0 To IGridPVN1III.Rows.Count - 1

5521:       xn.WriteStartElement("R")
5522:       xn.WriteElementString("DokVeids", xmlTekstaParbaude(IGridPVN1III.Cells(i, "6").Value))
5523:       xn.WriteElementString("VertibaBezPvn", xmlCiparuParbaude(IGridPVN1III.Cells(i, "Summa").Value))   'PVN likmes daļa
5524:       xn.WriteElementString("PvnVertiba", xmlCiparuParbaude(IGridPVN1III.Cells(i, "PVN").Value))   'PVN likmes vērtība

5525:       pazime = "12345V"

5526:       If pazime.IndexOf(CStr(IGridPVN1III.Cells(i, "6").Value)) <> -1 Then

5527:           If CStr(IGridPVN1III.Cells(i, "6").Value) = "V" Then
5528:               xn.WriteElementString("DpValsts", "LV")  'darījuma partnera valsts kods 
5529:
                Else
5530:               If CStr(IGridPVN1III.Cells(i, "2").Value).Length < 2 Then
                    Else
5531:                   xn.WriteElementString("DpValsts", xmlTekstaParbaude(IGridPVN1III.Cells(i, "2").Value).Substring(0, 2))   'darījuma partnera valsts kods
5532:
                    End If
5533:
                End If

5534:           If CStr(IGridPVN1III.Cells(i, "2").Value).Length < 3 Then
                Else
5537:               xn.WriteElementString("DpNumurs", Mid(xmlTekstaParbaude(IGridPVN1III.Cells(i, "2").Value), 3))  'Darījuma partnera numurs 
                End If

5538:           xn.WriteElementString("DpNosaukums", xmlTekstaParbaude(IGridPVN1III.Cells(i, "1").Value))   'Darījuma partnera nosaukums
5539:
            End If

5540:       pazime = "12345"

5541:       If pazime.IndexOf(CStr(IGridPVN1III.Cells(i, "6").Value)) <> -1 Then
5542:           xn.WriteElementString("DarVeids", xmlTekstaParbaude(IGridPVN1III.Cells(i, "3").Value))   '6. Darījuma veids

5543:           xn.WriteElementString("DokNumurs", xmlTekstaParbaude(IGridPVN1III.Cells(i, "7").Value))
5544:           xn.WriteElementString("DokDatums", CDate(IGridPVN1III.Cells(i, "8").Value).ToString("yyyy\-MM\-dd"))
5545:
            End If

5546:       xn.WriteEndElement()
5547:
        Next

5590:   xn.WriteEndElement()

        'PVN 2. daļas ievade 
5600:   xn.WriteStartElement("PVN2")

5610:   For i = 0 To IGridPVN2.Rows.Count - 1

5620:       xn.WriteStartElement("R")
5640:       xn.WriteElementString("Valsts", xmlTekstaParbaude(IGridPVN2.Cells(i, "ValstsKods").Value))  'valsts kods
5650:       xn.WriteElementString("PVNNumurs", xmlTekstaParbaude(IGridPVN2.Cells(i, "PvnNr").Value))  'Darījuma partnera numurs 
5660:       xn.WriteElementString("Summa", xmlCiparuParbaude(IGridPVN2.Cells(i, "Summa").Value))   'Summa 
5670:       xn.WriteElementString("Pazime", xmlTekstaParbaude(IGridPVN2.Cells(i, "K").Value))   'Pazīme  
5671:       If IsNothing(IGridPVN2.Cells(i, "PVNRegistracijasNumurs").Value) Then IGridPVN2.Cells(i, "PVNRegistracijasNumurs").Value = ""
5672:       xn.WriteElementString("PVNRegistracijasNumurs", xmlTekstaParbaude(CStr(IGridPVN2.Cells(i, "PVNRegistracijasNumurs").Value).Trim))
5680:       xn.WriteEndElement()
5690:
        Next

5691:   xn.WriteEndElement()

        'PVN 6.daļas ievade 'vienmēr ir tukša
        xn.WriteStartElement("PVN6I")
        ' The part 6 and part 7 sections are always written empty: each start element is closed
        ' right away, with nothing written in between.
        xn.WriteEndElement()

        ' PVN6II follows PVN6I and comes before PVN6III, so the three part 6 sections keep this
        ' order in the file.
        xn.WriteStartElement("PVN6II")
        xn.WriteEndElement()

        xn.WriteStartElement("PVN6III")
        xn.WriteEndElement()

        'PVN 7.daļas ievade 'vienmēr ir tukša
        xn.WriteStartElement("PVN7I")
        ' PVN7I is the only part 7 section written, and it is closed at once, like the part 6
        ' sections.
        xn.WriteEndElement()


        ' Pielikumi holds a single empty CitiPielikumi child. Both are closed before the root
        ' element is ended below.
        xn.WriteStartElement("Pielikumi")
        xn.WriteStartElement("CitiPielikumi")
        xn.WriteEndElement()
        xn.WriteEndElement()

        'sižeta beigas
2910:   xn.WriteEndElement()

2920:   xn.WriteEndDocument()

2925:   xn.Flush()
2930:   xn.Close()
4060:   MessageBox.Show("Eksports ir pabeigts!" & vbNewLine & "Faila adrese:" & file_path, My.Application.Info.AssemblyName, MessageBoxButtons.OK,
                        MessageBoxIcon.Information)

        ' The result is set only here, after WriteEndDocument, Flush and Close have run and the
        ' message has been shown. Exit Function then keeps control from falling into the handler.
        EksportsUzVIDEDS = True
9200:   Exit Function

' Any runtime error in the function lands here through On Error GoTo, for example CInt on a year
' text that is not a number, or CDate on text that is not a date. The result stays False because
' it is set only on success. Erl passes the numeric label of the failing line to the error log
' call.
ErrorHandler:
9201:
9210:   MessageBox.Show("Eksports nav izdevies!", "Neizdevusī operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
9230:   ErrorSystem.Kluda("frmpvn09", "Function EksportsUzVIDEDS()", Erl, Err.Number, Err.Source, Err.Description)
        ' xn is still Nothing when the error happened before the writer was created, for example
        ' during the checks or the dialog. In that case this run made no file, so nothing is
        ' removed.
        If xn IsNot Nothing Then
            ' Closing the writer releases its hold on the file so that the delete on the next line
            ' can remove it.
            xn.Close()
            ' The existence test guards the delete in case the file was never created at the
            ' chosen path.
            If My.Computer.FileSystem.FileExists(file_path) Then My.Computer.FileSystem.DeleteFile(file_path)
        End If
    End Function

End Class
