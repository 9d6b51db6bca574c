''' <summary>
''' Imports accounting documents from a user-chosen XML file into the database. The button handler
''' picks the file and loads it into a DataSet. It checks that the DataSet is named "Root" and has a
''' "FailaPase" table, reads that table's first row for the period and a format marker, and asks the
''' user to confirm. It then passes the DataSet to one of two readers, chosen by the marker. Each
''' reader walks the "Dokuments" rows and collects their "Kontejums" lines into a reusable document
''' object, finds or creates the client and any missing accounts, and then writes one header through
''' AddHrono and one line record per entry through AddHronoKont. Every method sends exceptions to
''' Zalktis_Citi.ErrorSystem.Kluda through On Error, and the numeric line labels let Erl() report
''' the failing line.
''' </summary>
Public Class frmZalktis_Dokumentu_Imports
    ''' <summary>
    ''' Starts at -1 and is overwritten by every AddHrono call in both readers, so after an import
    ''' it holds the header ID of the last document written.
    ''' </summary>
    Dim HronoID As Integer = -1
    ''' <summary>
    ''' Runs the whole import. Each failed check shows an error box and leaves before anything is
    ''' written. Exceptions from the dialog, ReadXml or the header conversions jump to L0.
    ''' Exceptions inside the readers are handled by the readers themselves and come back here only
    ''' as a False result.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
10:     On Error GoTo L0
11:     Dim kluda As String = ""
12:
17:
18:
19:
20:
21:
22:
23:
100:    Using NewFailsDialog = New OpenFileDialog()
110:        NewFailsDialog.CheckFileExists = True
120:        NewFailsDialog.DefaultExt = "xml"
121:        NewFailsDialog.Filter = "Datu fails (*.xml)|*.xml"
130:        NewFailsDialog.ShowDialog()
140:        If Not System.IO.File.Exists(NewFailsDialog.FileName) Then
150:            MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:            Exit Sub
            End If
180:        Button1.Tag = NewFailsDialog.FileName
190:    End Using
191:    Dim DS As New DataSet
        ' Leaving this block, including through the early Exit Sub returns below, disposes the
        ' DataSet, so nothing may keep a reference to it after the handler ends.
        Using DS
192:        DS.ReadXml(Button1.Tag.ToString)
193:        If DS.DataSetName <> "Root" Then
2030:           MessageBox.Show("Šis nav Zalktis Dokumentu importa fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
2040:           DS.Dispose()
2050:           Exit Sub
            End If
2100:       Dim TabulasEsamiba As Boolean = False
            ' Every table name is compared, because looking up a missing "FailaPase" table by name
            ' would give Nothing and make the header reads below fail.
            Dim i As Integer
2110:       For i = 0 To DS.Tables.Count - 1
2120:           If DS.Tables(i).TableName = "FailaPase" Then TabulasEsamiba = True
2130:       Next
2150:       If Not TabulasEsamiba Then
2160:           MessageBox.Show("Šis nav Zalktis Dokumentu importa fails! (nav FailaPases).", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
2170:           Exit Sub
            End If
            ' Only the first row of FailaPase is read. ReadXml creates columns only for elements
            ' that appear in the file, so each field is guarded by Columns.Contains and falls back
            ' to a default when the element is absent. If FailaPase has no rows, Rows(0) raises
            ' and control goes to L0.
            Dim Pamats As String
            Dim Avots As String
            Dim Versija As Integer
            ' These three are nullable so that a file without them still builds the confirmation
            ' text. A Date? with no value prints as an empty string there.
            Dim AtlasesGatavosanasLaiks As Date?
            Dim AtlaseDatumsNo As Date?
            Dim AtlaseDatumsLidz As Date?
            ' Read with Convert.ToString, so a present but empty element (DBNull) also ends up
            ' empty and selects the first reader.
            Dim xmlVersion As String

            ' A column that exists but holds a value CInt or CDate cannot convert (as in the three
            ' date fields and Versija below) raises, which stops the import at L0 before any
            ' confirmation is asked.
            If DS.Tables("FailaPase").Columns.Contains("Pamats") Then
2200:           Pamats = DS.Tables("FailaPase").Rows(0).Item("Pamats").ToString()
            Else
                Pamats = ""
            End If
2209:       If DS.Tables("FailaPase").Columns.Contains("Avots") Then
2210:           Avots = DS.Tables("FailaPase").Rows(0).Item("Avots").ToString
2211:       Else
2212:           Avots = ""
2213:       End If
2215:       If DS.Tables("FailaPase").Columns.Contains("Versija") Then
2220:           Versija = CInt(DS.Tables("FailaPase").Rows(0).Item("Versija"))
2221:       Else
2222:           Versija = 0
2223:       End If
2224:       If DS.Tables("FailaPase").Columns.Contains("AtlasesGatavosanasLaiks") Then
2230:           AtlasesGatavosanasLaiks = CDate(DS.Tables("FailaPase").Rows(0).Item("AtlasesGatavosanasLaiks"))
2232:       Else
2233:           AtlasesGatavosanasLaiks = Nothing
2234:       End If
2235:       If DS.Tables("FailaPase").Columns.Contains("AtlaseDatumsNo") Then
2240:           AtlaseDatumsNo = CDate(DS.Tables("FailaPase").Rows(0).Item("AtlaseDatumsNo"))
2241:       Else
2242:           AtlaseDatumsNo = Nothing
2243:       End If
2244:       If DS.Tables("FailaPase").Columns.Contains("AtlaseDatumsLidz") Then
2250:           AtlaseDatumsLidz = CDate(DS.Tables("FailaPase").Rows(0).Item("AtlaseDatumsLidz"))
2251:       Else
2252:           AtlaseDatumsLidz = Nothing
2253:       End If
2254:       If DS.Tables("FailaPase").Columns.Contains("xmlversion") Then
2255:           xmlVersion = Convert.ToString(DS.Tables("FailaPase").Rows(0).Item("xmlversion"))
2256:       Else
2257:           xmlVersion = ""
2258:       End If

2260:
2481:
            ' The question shows the file's preparation time and document period. Answering No
            ' skips every branch, and the handler ends without touching the database.
            If DialogResult.Yes = MessageBox.Show("Vai ieimportēt visus dokumentus no šā faila - izejošos rēķinus un pārējos grāmatojumus kā parastus grāmatojumus?" + vbCrLf +
                                                     "Tā faila sagatavošanas laiks bija " + AtlasesGatavosanasLaiks.ToString + vbCrLf +
                                                     "Tajā failā dokumenti ir laika periodā no " + AtlaseDatumsNo.ToString + " līdz " + AtlaseDatumsLidz.ToString,
                                                  "Zalktis", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                ' An empty marker selects the first file format.
                If xmlVersion = "" Then
                    ' The reader returns False either when a line has a blank debit or credit
                    ' account, or when its own L0 handler caught an exception. Documents saved
                    ' before that point stay in the database either way, and this message follows
                    ' the reader's own dialogs.
                    If NolasītDokumentus(DS) Then
                        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Dati no šī faila ir saglabāti datubāzē!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_INFO, "")
                    Else
                        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Datus no šī faila nolasīšana bija ar grūtībām, lai saglabātu datubāzē!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_ERROR, "")
                    End If
                Else
                    ' The marker is lower-cased, so "V2" and "v2" both match. Any other non-empty
                    ' marker matches neither branch, and the import ends with no message and
                    ' nothing written.
                    If xmlVersion.ToLower = "v2" Then
                        ' The second format carries a project code per document and uses a
                        ' slightly different client and account rule set; see NolasītDokumentusV2.
                        If NolasītDokumentusV2(DS) Then
                            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Dati no šī faila ir saglabāti datubāzē!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_INFO, "")
                        Else
                            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Datus no šī faila nolasīšana bija ar grūtībām, lai saglabātu datubāzē!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_ERROR, "")
                        End If
                    End If
                End If
            Else
2500:
            End If

        End Using
9200:   Exit Sub
' Reached only through On Error. It restores the default cursor and logs the form name, method
' name, last numbered line (Erl), error number, source and text. It then clears Err, so the click
' ends without rethrowing.
L0:     ' kluda
9220:   Me.Cursor = Cursors.Default
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Button1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Reads documents in the first format and writes them one by one. For each Dokuments row it
    ''' copies header and client fields, collects the matching Kontejums lines, normalises the type,
    ''' and resolves the client. It checks and creates accounts, then writes the header and its
    ''' lines. It returns True after the last row. It returns False early on a blank account, or
    ''' through L0, where the function ends without Return and so yields the Boolean default False.
    ''' </summary>
    Private Function NolasītDokumentus(ds As DataSet) As Boolean

10:     On Error GoTo L0
        ' One object is reused for every row: its scalar fields are overwritten each pass. Line
        ' arrays are filled only up to KontejumsCount, and every later loop stops at that count,
        ' so leftovers from a longer earlier document are never read.
        Dim Dokuments As New Zalktis_Document_Export_Import_Class
100:    Dim KlientsID As Integer
110:    Dim kontejumaID As Integer
120:    Dim HronoKID As Integer
130:
        ' Every Dokuments column read below is required. A row lacking one gives DBNull, which
        ' CStr, CInt and CDate reject, sending control to L0 partway through the import.
        Dim i As Integer
        Dim k As Integer
        Dim HronoCount As Integer
        Dim No As Integer
        Dim DokID As Integer
        HronoCount = ds.Tables("Dokuments").Rows.Count
        No = 0
1000:   For i = 0 To ds.Tables("Dokuments").Rows.Count - 1
            ' dokumenta glabasana
1010:       Dokuments.HronoID = -1
1020:       Dokuments.HronoKontets = CInt(ds.Tables("Dokuments").Rows(i).Item("HronoKontets"))
1030:       Dokuments.HronoTips = CInt(ds.Tables("Dokuments").Rows(i).Item("HronoTips"))
1040:       Dokuments.HronoDatums = CDate(ds.Tables("Dokuments").Rows(i).Item("HronoDatums"))
1050:       Dokuments.HronoDocName = CStr(ds.Tables("Dokuments").Rows(i).Item("HronoDocName"))
1060:       Dokuments.HronoDocNr = CStr(ds.Tables("Dokuments").Rows(i).Item("HronoDocNr"))
1070:       Dokuments.ValutasKods = CStr(ds.Tables("Dokuments").Rows(i).Item("ValutasKods"))
1080:       Dokuments.Pamatojums = CStr(ds.Tables("Dokuments").Rows(i).Item("Pamatojums"))
1090:       Dokuments.DateTerm = CDate(ds.Tables("Dokuments").Rows(i).Item("DateTerm"))
1100:       Dokuments.Fadr = CStr(ds.Tables("Dokuments").Rows(i).Item("Fadr"))
1110:       Dokuments.Kadr = CStr(ds.Tables("Dokuments").Rows(i).Item("Kadr"))
1120:       Dokuments.GadaID = CInt(ds.Tables("Dokuments").Rows(i).Item("GadaID"))
1130:       Dokuments.Rezerve1 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve1"))
1140:       Dokuments.Rezerve2 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve2"))
1150:       Dokuments.Rezerve3 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve3"))
1160:       Dokuments.SagDatums = CDate(ds.Tables("Dokuments").Rows(i).Item("SagDatums"))
1170:       Dokuments.ProjektsID = -1
1180:       Dokuments.PersonalName = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalName"))
1190:       Dokuments.PersonalVards = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalVards"))
1200:       Dokuments.PersonalNmrNr = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalNmrNr"))
1210:       Dokuments.PersonalPvnNr = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalPvnNr"))
1220:       Dokuments.PersonalAdressCity = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalAdressCity"))
1230:       Dokuments.PersonalAdressStreet = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalAdressStreet"))
1240:       Dokuments.PersonalPastaIndekss = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalPastaIndekss"))
1250:       Dokuments.PersonalValstsID = CInt(ds.Tables("Dokuments").Rows(i).Item("PersonalValstsID"))
1260:       Dokuments.PersonalTips = CInt(ds.Tables("Dokuments").Rows(i).Item("PersonalTips"))
1270:       Dokuments.PersonalKonts1 = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalKonts1"))
1280:       DokID = CInt(ds.Tables("Dokuments").Rows(i).Item("Dokuments_id"))

1300:       Dim RindasKont() As DataRow = ds.Tables("Kontejums").Select("Dokuments_id = " + DokID.ToString)

1310:       Dokuments.KontejumsCount = RindasKont.Length
1320:       For k = 0 To RindasKont.Length - 1
1330:           Dokuments.DKonts(k) = RindasKont(k).Item("DKonts").ToString.Trim
1340:           Dokuments.DNosaukums(k) = RindasKont(k).Item("DNosaukums").ToString
1350:           Dokuments.DTips(k) = CInt(RindasKont(k).Item("DTips"))
1360:           Dokuments.DDaudzums(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("DDaudzums")))
1370:           Dokuments.DValuta(k) = CStr(RindasKont(k).Item("DValuta"))
1380:           Dokuments.KKonts(k) = RindasKont(k).Item("KKonts").ToString.Trim
1390:           Dokuments.KNosaukums(k) = RindasKont(k).Item("KNosaukums").ToString
1400:           Dokuments.KTips(k) = CInt(RindasKont(k).Item("KTips"))
1410:           Dokuments.KDaudzums(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("KDaudzums")))
1420:           Dokuments.KValuta(k) = CStr(RindasKont(k).Item("KValuta"))
1430:           Dokuments.PreceID(k) = CStr(RindasKont(k).Item("PreceID"))
1440:           Dokuments.SummaBIL(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("SummaBIL")))
1450:           Dokuments.Summa(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("Summa")))
1460:           Dokuments.Text(k) = CStr(RindasKont(k).Item("Text"))
1470:           Dokuments.Tips(k) = CInt(RindasKont(k).Item("Tips"))
1480:           Dokuments.Rezerve1a(k) = CStr(RindasKont(k).Item("Rezerve1"))
1490:           Dokuments.Rezerve2a(k) = CStr(RindasKont(k).Item("Rezerve2"))
1500:           Dokuments.Rezerve3a(k) = CStr(RindasKont(k).Item("Rezerve3"))
1510:           Dokuments.Cena(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("Cena")))
1520:           Dokuments.PVN(k) = CStr(RindasKont(k).Item("PVN"))
1535:           If ds.Tables("Kontejums").Columns.Contains("Partija") Then
1540:               Dokuments.Partija(k) = CStr(RindasKont(k).Item("Partija"))
1541:           Else
1542:               Dokuments.Partija(k) = ""
1543:           End If
                ' Partija and AkcizeMarka are optional columns. When a file lacks them, every line
                ' gets an empty string so AddHronoKont always receives a value.
                If ds.Tables("Kontejums").Columns.Contains("AkcizeMarka") Then
1645:               Dokuments.AkcizeMarka(k) = CStr(RindasKont(k).Item("AkcizeMarka"))
1646:           Else
1647:               Dokuments.AkcizeMarka(k) = ""
1648:           End If
1650:       Next
1651:       Dokuments.PZrekviziti = False
1652:       If ds.Tables.Contains("PZrekvziiti") Then
1653:           If ds.Tables("PZrekviziti").Rows.Count > 0 Then
1654:               Dokuments.PZrekviziti = True
1655:               Dokuments.TransportsPersonalID = CInt(ds.Tables("PZrekviziti").Rows(0).Item("TransportsPersonalID"))
1656:               Dokuments.Automarka = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Automarka"))
1660:               Dokuments.Soferis = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Soferis"))
1670:               Dokuments.Darijumaapraksts = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Darijumaapraksts"))
1680:               Dokuments.DRN = CStr(ds.Tables("PZrekviziti").Rows(0).Item("DRN"))
1690:               Dokuments.Iepakojums = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Iepakojums"))
1700:               Dokuments.ProjektsIDPZR = CInt(ds.Tables("PZrekviziti").Rows(0).Item("ProjektsID"))
1710:               Dokuments.AgentsID = CInt(ds.Tables("PZrekviziti").Rows(0).Item("AgentsID"))
1720:           End If
1730:       End If
            ' Only header types 0, 8 and 9 are kept as read. Any other type is stored as 0; for
            ' example a document of type 3 is saved as type 0.
            Select Case Dokuments.HronoTips
                ' Nothing to change for these types.
                Case 0, 8, 9
                Case Else
                    Dokuments.HronoTips = 0
            End Select
            ' aizpilda hrono vertibas
5030:
5040:       KlientsID = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(Dokuments.PersonalNmrNr)
            ' The client is matched first by PersonalNmrNr, then by PersonalPvnNr, and -1 means
            ' neither matched. In that case a new client is built from the row's data, and the ID
            ' returned by AddPersonal goes into the header.
            If KlientsID = -1 Then KlientsID = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(Dokuments.PersonalPvnNr)
5050:       If KlientsID = -1 Then
5060:           KlientsID = Zalktis_DB.DatuIevade.AddPersonal(KlientsID, Dokuments.PersonalName, Dokuments.PersonalAdressCity, Dokuments.PersonalAdressStreet, "", "", Dokuments.PersonalKonts1, "", "", Dokuments.PersonalNmrNr, Dokuments.PersonalPvnNr, "", Dokuments.PersonalTips, -1, "", "", 0, Dokuments.PersonalVards, Dokuments.PersonalPastaIndekss, Dokuments.PersonalValstsID, "", "", 1, 0, 1)
5070:       End If
            ' All lines are validated and their accounts prepared before AddHrono runs, so a
            ' document with a blank account never gets a header. Accounts already created for its
            ' earlier lines, and all documents saved before it, stay in the database.
            For k = 0 To Dokuments.KontejumsCount - 1
5080:           If Dokuments.DKonts(k).Trim <> "" And Dokuments.DNosaukums(k).Trim = "" Then Dokuments.DNosaukums(k) = Dokuments.DKonts(k).Trim
                ' A blank name is replaced by the account code. For example, KKonts "5210" with an
                ' empty KNosaukums gets the name "5210", so an account created below is never
                ' nameless.
                If Dokuments.KKonts(k).Trim <> "" And Dokuments.KNosaukums(k).Trim = "" Then Dokuments.KNosaukums(k) = Dokuments.KKonts(k).Trim
5090:           If Dokuments.DKonts(k).Trim = "" Then
5100:
5110:               MessageBox.Show("Importa failā kādam kontējumam nav norādīts debeta konts, grāmatojumi netiek iegrāmatoti!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
5120:               Return False
                End If
                ' A missing debit account is created only when NewAccountQualityControl also
                ' accepts the code. If it rejects the code, no account is added, but the line is
                ' still written below with that code.
                If Not Zalktis_DB.DatuPārbaude.KontsEksiste(Dokuments.DKonts(k)) And Zalktis_DB.DatuPārbaude.NewAccountQualityControl(Dokuments.DKonts(k)) Then
5810:               kontejumaID = Zalktis_DB.DatuIevade.AddAccount(Dokuments.DKonts(k), Dokuments.DNosaukums(k), Dokuments.DValuta(k), 1, Dokuments.DTips(k), "", "", 1, 1, 1)
5820:           End If
5830:           If Dokuments.KKonts(k).Trim = "" Then
5840:               MessageBox.Show("Importa faila kādam kontējumam nav norādīts kredīta konts, grāmatojumi netiek iegrāmatoti!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
5850:               Return False
                End If
                ' Credit accounts follow the same rule as debit: created only when missing and
                ' accepted by NewAccountQualityControl.
                If Not Zalktis_DB.DatuPārbaude.KontsEksiste(Dokuments.KKonts(k)) And Zalktis_DB.DatuPārbaude.NewAccountQualityControl(Dokuments.KKonts(k)) Then
5870:               kontejumaID = Zalktis_DB.DatuIevade.AddAccount(Dokuments.KKonts(k), Dokuments.KNosaukums(k), Dokuments.KValuta(k), 1, Dokuments.KTips(k), "", "", 2, 1, 1)
5880:           End If
5890:       Next
            ' ieraksta hronu
6030:       HronoID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, 1, Dokuments.HronoDatums, Dokuments.SagDatums, Dokuments.DateTerm, Dokuments.HronoTips, Dokuments.HronoDocName, Dokuments.HronoDocNr, Dokuments.ValutasKods, KlientsID, Dokuments.Pamatojums, Dokuments.Rezerve1, Dokuments.Rezerve2, Dokuments.Rezerve3, Dokuments.Fadr, Dokuments.Kadr, Dokuments.ProjektsID)
            ' Lines are written under the header ID just returned. PreceID is overwritten with "0"
            ' first, so the value read from the file is not passed to AddHronoKont.
            For k = 0 To Dokuments.KontejumsCount - 1
6041:           Dokuments.PreceID(k) = "0"
6050:           HronoKID = Zalktis_DB.DatuIevade.AddHronoKont(-1, HronoID, Dokuments.DKonts(k), Dokuments.DDaudzums(k), Dokuments.KKonts(k), Dokuments.PreceID(k), Dokuments.SummaBIL(k), Dokuments.Summa(k), Dokuments.Text(k), Dokuments.Tips(k), Dokuments.Rezerve1a(k), Dokuments.Rezerve2a(k), Dokuments.Rezerve3a(k), Dokuments.Cena(k), Dokuments.PVN(k), Dokuments.Partija(k), Dokuments.AkcizeMarka(k))
            Next
        Next
        ' The count is the number of Dokuments rows, shown only when every document was written.
        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Ir veikti " + ds.Tables("Dokuments").Rows.Count.ToString + " grāmatojumu ierakstu saglabāšana!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_INFO, "")
        ds.Dispose()
        ' Returning here keeps normal flow out of the L0 handler below.
        Return True
' After logging, control falls to End Function with no Return, so the caller receives False. Both
' readers log under the same method-name text.
L0:     ' kluda
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function NolasitDokumentus", Erl(), Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Reads documents in the second format; the flow matches NolasītDokumentus with these
    ''' differences. It resolves a project from ProjektsKods. It keeps account codes untrimmed and
    ''' does not fill blank account names. It keeps only header type 8, mapping everything else
    ''' (including 9) to 0. It also matches clients by name, and it creates missing credit accounts
    ''' without the quality check.
    ''' </summary>
    Private Function NolasītDokumentusV2(ds As DataSet) As Boolean

10:     On Error GoTo L0
        ' Like the first reader, one object is reused across all rows, with line arrays read only
        ' up to the current KontejumsCount.
        Dim Dokuments As New Zalktis_Document_Export_Import_Class_V2
100:    Dim KlientsID As Integer
110:    Dim kontejumaID As Integer
120:    Dim HronoKID As Integer
121:    Dim ProjektsID As Integer
130:
        ' All Dokuments columns read with CStr, CInt or CDate below are required, as in the first
        ' reader. ProjektsKods uses Convert.ToString, so a DBNull value becomes an empty string
        ' and means no project.
        Dim i As Integer
        Dim k As Integer
        Dim HronoCount As Integer
        Dim No As Integer
        Dim DokID As Integer
        HronoCount = ds.Tables("Dokuments").Rows.Count
        No = 0
1000:   For i = 0 To ds.Tables("Dokuments").Rows.Count - 1
            ' dokumenta glabasana
1010:       Dokuments.HronoID = -1
1020:       Dokuments.HronoKontets = CInt(ds.Tables("Dokuments").Rows(i).Item("HronoKontets"))
1030:       Dokuments.HronoTips = CInt(ds.Tables("Dokuments").Rows(i).Item("HronoTips"))
1040:       Dokuments.HronoDatums = CDate(ds.Tables("Dokuments").Rows(i).Item("HronoDatums"))
1050:       Dokuments.HronoDocName = CStr(ds.Tables("Dokuments").Rows(i).Item("HronoDocName"))
1060:       Dokuments.HronoDocNr = CStr(ds.Tables("Dokuments").Rows(i).Item("HronoDocNr"))
1070:       Dokuments.ValutasKods = CStr(ds.Tables("Dokuments").Rows(i).Item("ValutasKods"))
1080:       Dokuments.Pamatojums = CStr(ds.Tables("Dokuments").Rows(i).Item("Pamatojums"))
1090:       Dokuments.DateTerm = CDate(ds.Tables("Dokuments").Rows(i).Item("DateTerm"))
1100:       Dokuments.Fadr = CStr(ds.Tables("Dokuments").Rows(i).Item("Fadr"))
1110:       Dokuments.Kadr = CStr(ds.Tables("Dokuments").Rows(i).Item("Kadr"))
1120:       Dokuments.GadaID = CInt(ds.Tables("Dokuments").Rows(i).Item("GadaID"))
1130:       Dokuments.Rezerve1 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve1"))
1140:       Dokuments.Rezerve2 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve2"))
1150:       Dokuments.Rezerve3 = CStr(ds.Tables("Dokuments").Rows(i).Item("Rezerve3"))
1160:       Dokuments.SagDatums = CDate(ds.Tables("Dokuments").Rows(i).Item("SagDatums"))
1170:       Dokuments.ProjektsKods = Convert.ToString(ds.Tables("Dokuments").Rows(i).Item("ProjektsKods"))
1180:       Dokuments.PersonalName = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalName"))
1190:       Dokuments.PersonalVards = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalVards"))
1200:       Dokuments.PersonalNmrNr = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalNmrNr"))
1210:       Dokuments.PersonalPvnNr = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalPvnNr"))
1220:       Dokuments.PersonalAdressCity = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalAdressCity"))
1230:       Dokuments.PersonalAdressStreet = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalAdressStreet"))
1240:       Dokuments.PersonalPastaIndekss = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalPastaIndekss"))
1250:       Dokuments.PersonalValstsID = CInt(ds.Tables("Dokuments").Rows(i).Item("PersonalValstsID"))
1260:       Dokuments.PersonalTips = CInt(ds.Tables("Dokuments").Rows(i).Item("PersonalTips"))
1270:       Dokuments.PersonalKonts1 = CStr(ds.Tables("Dokuments").Rows(i).Item("PersonalKonts1"))
1280:       DokID = CInt(ds.Tables("Dokuments").Rows(i).Item("Dokuments_id"))

1300:       Dim RindasKont() As DataRow = ds.Tables("Kontejums").Select("Dokuments_id = " + DokID.ToString)

1310:       Dokuments.KontejumsCount = RindasKont.Length
1320:       For k = 0 To RindasKont.Length - 1
1330:           Dokuments.DKonts(k) = RindasKont(k).Item("DKonts").ToString
1340:           Dokuments.DNosaukums(k) = RindasKont(k).Item("DNosaukums").ToString
1350:           Dokuments.DTips(k) = CInt(RindasKont(k).Item("DTips"))
1360:           Dokuments.DDaudzums(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("DDaudzums")))
1370:           Dokuments.DValuta(k) = CStr(RindasKont(k).Item("DValuta"))
1380:           Dokuments.KKonts(k) = RindasKont(k).Item("KKonts").ToString
1390:           Dokuments.KNosaukums(k) = RindasKont(k).Item("KNosaukums").ToString
1400:           Dokuments.KTips(k) = CInt(RindasKont(k).Item("KTips"))
1410:           Dokuments.KDaudzums(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("KDaudzums")))
1420:           Dokuments.KValuta(k) = CStr(RindasKont(k).Item("KValuta"))
1430:           Dokuments.PreceID(k) = CStr(RindasKont(k).Item("PreceID"))
1440:           Dokuments.SummaBIL(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("SummaBIL")))
1450:           Dokuments.Summa(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("Summa")))
1460:           Dokuments.Text(k) = CStr(RindasKont(k).Item("Text"))
1470:           Dokuments.Tips(k) = CInt(RindasKont(k).Item("Tips"))
1480:           Dokuments.Rezerve1a(k) = CStr(RindasKont(k).Item("Rezerve1"))
1490:           Dokuments.Rezerve2a(k) = CStr(RindasKont(k).Item("Rezerve2"))
1500:           Dokuments.Rezerve3a(k) = CStr(RindasKont(k).Item("Rezerve3"))
1510:           Dokuments.Cena(k) = Zalktis_Citi.Dažādi.CipTxtToDec(CStr(RindasKont(k).Item("Cena")))
1520:           Dokuments.PVN(k) = CStr(RindasKont(k).Item("PVN"))
1535:           If ds.Tables("Kontejums").Columns.Contains("Partija") Then
1540:               Dokuments.Partija(k) = CStr(RindasKont(k).Item("Partija"))
1541:           Else
1542:               Dokuments.Partija(k) = ""
1543:           End If
                ' Optional columns default to an empty string when the file lacks them, so every
                ' line passes a value to AddHronoKont.
                If ds.Tables("Kontejums").Columns.Contains("AkcizeMarka") Then
1645:               Dokuments.AkcizeMarka(k) = CStr(RindasKont(k).Item("AkcizeMarka"))
1646:           Else
1647:               Dokuments.AkcizeMarka(k) = ""
1648:           End If
1650:       Next
1651:       Dokuments.PZrekviziti = False
1652:       If ds.Tables.Contains("PZrekvziiti") Then
1653:           If ds.Tables("PZrekviziti").Rows.Count > 0 Then
1654:               Dokuments.PZrekviziti = True
1655:               Dokuments.TransportsPersonalID = CInt(ds.Tables("PZrekviziti").Rows(0).Item("TransportsPersonalID"))
1656:               Dokuments.Automarka = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Automarka"))
1660:               Dokuments.Soferis = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Soferis"))
1670:               Dokuments.Darijumaapraksts = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Darijumaapraksts"))
1680:               Dokuments.DRN = CStr(ds.Tables("PZrekviziti").Rows(0).Item("DRN"))
1690:               Dokuments.Iepakojums = CStr(ds.Tables("PZrekviziti").Rows(0).Item("Iepakojums"))
1700:               Dokuments.ProjektsIDPZR = CInt(ds.Tables("PZrekviziti").Rows(0).Item("ProjektsID"))
1710:               Dokuments.AgentsID = CInt(ds.Tables("PZrekviziti").Rows(0).Item("AgentsID"))
1720:           End If
1730:       End If
            ' tiek nomainīta hrono tipa vērtība, lai nebūtu rēķins tipa dokuments (rēķini tiek ievadīti citā procedūrā)
5020:       Dokuments.HronoTips = CInt(IIf(Dokuments.HronoTips = 8, 8, 0))
            ' aizpilda hrono vertibas
5030:
5040:       KlientsID = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(Dokuments.PersonalNmrNr)
            ' After the registration number, the VAT number is tried.
            If KlientsID = -1 Then KlientsID = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(Dokuments.PersonalPvnNr)
            ' As a last lookup the client is matched by PersonalName together with PersonalVards.
            ' Only when all three lookups return -1 is a new client added.
            If KlientsID = -1 Then KlientsID = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(Dokuments.PersonalName, Dokuments.PersonalVards)
5050:       If KlientsID = -1 Then
5060:           KlientsID = Zalktis_DB.DatuIevade.AddPersonal(KlientsID, Dokuments.PersonalName, Dokuments.PersonalAdressCity, Dokuments.PersonalAdressStreet, "", "", Dokuments.PersonalKonts1, "", "", Dokuments.PersonalNmrNr, Dokuments.PersonalPvnNr, "", Dokuments.PersonalTips, -1, "", "", 0, Dokuments.PersonalVards, Dokuments.PersonalPastaIndekss, Dokuments.PersonalValstsID, "", "", 1, 0, 1)
5070:       End If
            ' With no project code, -1 goes to AddHrono as the project ID.
            If Dokuments.ProjektsKods = "" Then
                ProjektsID = -1
            Else
                ' An existing project is matched by code. If none matches, one is created with the
                ' code passed as both of its text values and a fixed description, and its new ID
                ' is used.
                ProjektsID = Zalktis_DB.DatuPārbaude.ProjektsKodsEksiste(Dokuments.ProjektsKods)
                If ProjektsID = -1 Then
                    ProjektsID = Zalktis_DB.DatuIevade.AddProjekts(ProjektsID, Dokuments.ProjektsKods, Dokuments.ProjektsKods, "Importēts projekta kods")
                End If
            End If
            ' Validation runs for all lines before the header is written. Codes are checked with
            ' Trim but stored as read, and blank account names go to AddAccount unchanged.
            For k = 0 To Dokuments.KontejumsCount - 1
5080:           ' defined account quality control
5090:           If Dokuments.DKonts(k).Trim = "" Then
5100:
5110:               MessageBox.Show("Importa failā kādam kontējumam nav norādīts debeta konts, šis grāmatojums netiek iegrāmatots!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
5120:               Return False
                End If
                ' A missing debit account is created only when NewAccountQualityControl accepts
                ' the code. Otherwise the line is still written with that code.
                If Not Zalktis_DB.DatuPārbaude.KontsEksiste(Dokuments.DKonts(k)) And Zalktis_DB.DatuPārbaude.NewAccountQualityControl(Dokuments.DKonts(k)) Then
5810:               kontejumaID = Zalktis_DB.DatuIevade.AddAccount(Dokuments.DKonts(k), Dokuments.DNosaukums(k), Dokuments.DValuta(k), 1, Dokuments.DTips(k), "", "", 1, 1, 1)
5820:           End If

5830:           If Dokuments.KKonts(k).Trim = "" Then
5840:               MessageBox.Show("Importa faila kādam kontējumam nav norādīts kredīta konts, šis grāmatojums netiek iegrāmatots!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
5850:               Return False
                End If
                ' For credit accounts only existence is checked, so any missing credit code is
                ' created, whatever NewAccountQualityControl would say.
                If Not Zalktis_DB.DatuPārbaude.KontsEksiste(Dokuments.KKonts(k)) Then
5870:               kontejumaID = Zalktis_DB.DatuIevade.AddAccount(Dokuments.KKonts(k), Dokuments.KNosaukums(k), Dokuments.KValuta(k), 1, Dokuments.KTips(k), "", "", 2, 1, 1)
5880:           End If
5890:       Next
            ' ieraksta hronu
6030:       HronoID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, 1, Dokuments.HronoDatums, Dokuments.SagDatums, Dokuments.DateTerm, Dokuments.HronoTips, Dokuments.HronoDocName, Dokuments.HronoDocNr, Dokuments.ValutasKods, KlientsID, Dokuments.Pamatojums, Dokuments.Rezerve1, Dokuments.Rezerve2, Dokuments.Rezerve3, Dokuments.Fadr, Dokuments.Kadr, ProjektsID)
            ' Each line is stored under the new header with PreceID forced to "0", discarding the
            ' file's value.
            For k = 0 To Dokuments.KontejumsCount - 1
6041:           Dokuments.PreceID(k) = "0"
6050:           HronoKID = Zalktis_DB.DatuIevade.AddHronoKont(-1, HronoID, Dokuments.DKonts(k), Dokuments.DDaudzums(k), Dokuments.KKonts(k), Dokuments.PreceID(k), Dokuments.SummaBIL(k), Dokuments.Summa(k), Dokuments.Text(k), Dokuments.Tips(k), Dokuments.Rezerve1a(k), Dokuments.Rezerve2a(k), Dokuments.Rezerve3a(k), Dokuments.Cena(k), Dokuments.PVN(k), Dokuments.Partija(k), Dokuments.AkcizeMarka(k))
            Next
        Next
        ' Reports the total Dokuments row count once every document has been written.
        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Ir veikti " + ds.Tables("Dokuments").Rows.Count.ToString + " grāmatojumu ierakstu saglabāšana!", Msg.DMsg.MsgButtons.MB_OK, Msg.DMsg.MsgIcons.MI_INFO, "")
        ds.Dispose()
        ' Keeps normal completion from running into the handler.
        Return True
' The handler logs and falls off the end of the function, so the caller gets False and treats the
' import as failed. Documents written before the error are not undone.
L0:     ' kluda
9030:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function NolasitDokumentus", Erl(), Err.Number, Err.Source, Err.Description)
    End Function
End Class
