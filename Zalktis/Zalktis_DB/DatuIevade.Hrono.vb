Imports Microsoft.VisualBasic.Compatibility
Imports VistaDB.DDA
Imports System.Data.OleDb
Imports Zalktis_C.Sistēma


Imports System


Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Pievieno jnu hrono ar norādīto hronoID
    ''' </summary>
    ''' <param name="Avots">Sistma, kuru pievienos, vai arī lietot 'Ievada programma'</param>
    ''' <param name="HronoID">Esoš, labojamā hrono ID</param>
    ''' <param name="Kontets">Saites ar Kontiem. 1=_Grāmatojums.DKonts un _Grāmatojums.KKonts saiets ar Konts.KontsID; 2 = savādāk (piemēram rēķinam, kuram nav grāmatojumu, vai arī grāmatojuma ievadīšanas logā d ir vēl nekas nav ierakstīts, ir norādīts tikai Pamatojums un summa)</param>
    ''' <param name="Datums">Hrona datums. Ir grāmatojuma datums.</param>
    ''' <param name="SagDatums">Saražošanas datums (piemēram uz rēķina)</param>
    ''' <param name="DatumsTerm">Apmaksas termiņš (piemēram rēķiniem)</param>
    ''' <param name="PersonalID">Klienta ID</param>
    ''' <returns>-1 ja neizdodas ierakstīt jaun hrono. Ja ierakstīšana ir veiksmīga, tad atgrieţ jaun hrono ID.</returns>
    ''' <remarks></remarks>
    Friend Shared Function AddHrono(ByVal Avots As String, ByVal HronoID As Integer, ByVal Kontets As Integer, ByVal Datums As Date,
                       ByVal SagDatums As Date, ByVal DatumsTerm As Date, ByVal tips As Integer, ByVal DocName As String, ByVal DocNr As String,
                       ByVal Valutaskods As String, ByVal PersonalID As Integer, ByVal Pamatojums As String,
                       ByVal DocSeries As String, ByVal Rezerve2 As String, ByVal PrintTemplateID As String, ByVal Fadr As String, ByVal Kadr As String, ByVal ProjektsID As Integer) As Integer

        Dim GadaID As Integer

        If IsNothing(Avots) Then Avots = "nav norādīts"

        If IsNothing(DocName) Then DocName = ""
        If IsNothing(DocNr) Then DocNr = ""
        If IsNothing(Valutaskods) Then Valutaskods = ""
        If IsNothing(Pamatojums) Then Pamatojums = ""

        If IsNothing(DocSeries) Then DocSeries = ""
        If IsNothing(Rezerve2) Then Rezerve2 = ""
        If IsNothing(PrintTemplateID) Then PrintTemplateID = ""

        If IsNothing(Fadr) Then Fadr = ""
        If IsNothing(Kadr) Then Kadr = ""

10:     On Error GoTo L0

20:     AddHrono = -1
140:
150:
170:
171:
180:
181:
182:
        Dim Skaits As Integer
190:
        Dim cmd As New OleDbCommand("", DBcnn)
        Using cmd
290:
300:
            '' ''pārbauda vai tiešām šajā datumā var iegrāmatot
320:        If DatuPārbaude.IrBloketsDatums(Datums) Then
340:            MessageBox.Show($"Nav iespējams avota {Avots} iegrāmatojums noblokētā laika periodā." & vbCrLf &
                                $"Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
341:            cmd.Dispose()
350:            Exit Function
            End If

            ' ''vai ir norādīts klients ?
370:        cmd.CommandText = "SELECT COUNT(*) AS Daudzums FROM Personal WHERE PersonalID = " & PersonalID
380:        If CInt(Val(cmd.ExecuteScalar)) = 0 Then
390:            MessageBox.Show($"Nav iespējams iegrāmatojums, ja avota {Avots} grāmatojumā nav norādīts Klients !", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
391:            cmd.Dispose()
400:            Exit Function
            End If
500:
510:        Datums = New Date(Datums.Year, Datums.Month, Datums.Day, 15, 0, 0) 'dienas vidus
511:        SagDatums = New Date(SagDatums.Year, SagDatums.Month, SagDatums.Day, 15, 0, 0) 'dienas vidus
520:        If Not IsDBNull(DatumsTerm) Then
530:            If DatumsTerm < New Date(1900, 1, 1) Then
531:                DatumsTerm = New Date(1900, 1, 1)
535:
                Else
536:                DatumsTerm = New Date(DatumsTerm.Year, DatumsTerm.Month, DatumsTerm.Day, 15, 0, 0) 'dienas vidus
538:
                End If
            Else
                DatumsTerm = New Date(1900, 1, 1)
540:
            End If

550:
            Dim Laiks As Date = DateTime.Now

558:        If IsNothing(DocName) Then DocName = ""
559:        DocName = DocName.Trim()
560:        If String.IsNullOrEmpty(DocName) Then DocName = "{?}"
            If IsNothing(DocNr) Then DocNr = ""

569:        DocNr = DocNr.Trim()
570:        If String.IsNullOrEmpty(DocNr) Then DocNr = "{?}"
1020:
            ''Pievieno vai atjauno jauno hrono
1030:       cmd.CommandText = "SELECT COUNT(*) FROM Hrono WHERE HronoID = " & HronoID
1040:
1050:       If CInt(cmd.ExecuteScalar) = 0 Then
1052:           HronoJauns = True
1053:
1054:           GadaID = DatuIegūšana.GadaID(Datums) ''GadaID tiek ierakstīts tikai jaun hrono reizi. Atjaunojot visiem pārējiem GadaID jānoraksta tas pats
1058:
            ElseIf CInt(cmd.ExecuteScalar) > 0 Then
1059:           HronoJauns = False
            Else
                MessageBox.Show("Rezultāts = " & CInt(cmd.ExecuteScalar))
1061:
            End If

1062:       If HronoJauns Then
1063:           cmd.CommandText = "INSERT INTO Hrono (Kontets, Tips, Datums, DocName, Docnr,  PersonalID, Valutaskods, Pamatojums, Dateterm, Fadr, Kadr,  GadaID, Rezerve1, Rezerve2, Rezerve3, SagDatums, ProjektsID, Links) " &
                    $" VALUES ({Kontets}, {tips}, #{Datums.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)}#, '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocName), 50)}', '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocNr), 50)}', {PersonalID}, '{Microsoft.VisualBasic.Left(Trim(Valutaskods), 3)}', '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Pamatojums), 255)}',#{DatumsTerm.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)}#, '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Fadr), 255)}', '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Kadr), 255)}', {GadaID}, '{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocSeries), 255)}','{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve2), 255)}','{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(PrintTemplateID), 255)}', #{SagDatums.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)}#,{ProjektsID}, '')"
1066:
            Else 'Atjauno datus
1067:           cmd.CommandText = "UPDATE Hrono SET " &
                    $"Kontets={Kontets}, Tips={tips}, Datums=#{Datums.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)}#, " &
                    $" DocName='{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocName), 50)}', " &
                    $" Docnr='{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocNr), 50)}', " &
                    $"PersonalID={PersonalID}, " &
                    $" Valutaskods='{Microsoft.VisualBasic.Left(Trim(Valutaskods), 3)}', " &
                    $"Pamatojums='{Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Pamatojums), 255)}', " &
                    $" Dateterm=#" & DatumsTerm.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                    $" Fadr='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Fadr), 255) & "', " &
                    $" Kadr='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Kadr), 255) & "', " &
                        $" Rezerve1='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(DocSeries), 255) & "', " &
                        $" Rezerve2='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve2), 255) & "', " &
                        $" Rezerve3='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(PrintTemplateID), 255) & "', " &
                        $" SagDatums=#" & SagDatums.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                        $" ProjektsID= " & CStr(ProjektsID) & " WHERE HronoID = " & CStr(HronoID)
1068:
            End If
            ''GadaID tiek ierakstīts tikai jaun hrono reizi. Atjaunojot visiem pārējiem GadaID jānoraksta tas pats.

1440:       cmd.ExecuteNonQuery()

            ''Pievieno vai atjauno jauno hrono
1450:       If HronoJauns Then
1460:           cmd.CommandText = "SELECT @@IDENTITY"
1470:           AddHrono = cmd.ExecuteScalar  'dabū to ID, kurš tikko ticis piešķirts autonumurācijas laukam
1480:
            ElseIf Not HronoJauns Then
1490:           AddHrono = HronoID
1500:
            End If
1530:       cmd.CommandText = "SELECT COUNT(*) FROM Hrono WHERE HronoID = " & AddHrono
1540:       Skaits = cmd.ExecuteScalar
1550:
        End Using

        'pārbauda vai nadas dubulta hrono numurs
1560:   If Skaits <> 1 Then
1570:       Zalktis.Zalktis_Citi.ErrorSystem.Kluda("Module1", "HronoAdd;Unikāls hronoID atkārtojas " & CStr(Skaits) & " reizes. HronoID =" & CStr(AddHrono), Erl, Err.Number, Err.Source, Err.Description)
1580:       Err.Clear()
1590:       MessageBox.Show("Totāla kļūda ! Unikālais numurs " & CStr(AddHrono) & " dubultojas - " & CStr(Skaits) & " reizes. Paziņojiet programmas autoram! Jāveic datu faila kompaktēšana !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
1600:       AddHrono = -1
1610:       Exit Function
        End If

9000:   Exit Function

L0:
9020:   AddHrono = -1
9050:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddHrono-" & CStr(HronoID) & "-" & GadaID & "; Avots: " & Avots, Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
    End Function

    ''' <summary>
    ''' Pievieno vai atjauno hrono konta ierakstu.
    ''' </summary>
    ''' <param name="HronoKontID">Hrono Konta unikālais id</param>
    ''' <param name="HronoID">Hrona id, kuram pievienos</param>
    ''' <param name="DKonts">Debetejošais konts</param>
    ''' <param name="DDaudzums">Debeta daudzums</param>
    ''' <param name="KKonts">Kredīts konts</param>
    ''' <param name="PreceID">Preces kods, identificējošs nosaukums, cits apzīmējums</param>
    ''' <param name="SummaBIL">Summa bilances valūtā</param>
    ''' <param name="Summa">Summa ievadītajā valūtā</param>
    ''' <param name="Texts">Parasti aizpilda pēc norēķinu veidlapas Maksājuma mērķa lauka</param>
    ''' <param name="Tips">Neizmanto. Vienmēr ir 0</param>
    ''' <param name="Rezerve1">Neizmanto</param>
    ''' <param name="Rezerve2">Neizmanto</param>
    ''' <param name="Rezerve3">Neizmanto</param>
    ''' <param name="Cena">Preces cena</param>
    ''' <param name="PVN">Preces PVN likme, piem., 20%</param>
    ''' <param name="Partija">Preces partija</param>
    ''' <param name="AkcizeMarka">Akcīzes marka</param>
    ''' <returns>Integer. Atgrieţ -1 (mīnus viens), ja neizdodas pievienot jaunu kontam. Ja pievienošana izdodas, tad atgrieţ jaunā ieraksta hronokontID. Ja konta info tiek izmanīta, tiek atgriezta izmainītā hronokontID.</returns>
    ''' <remarks></remarks>
    Friend Shared Function AddHronoKont(ByVal HronoKontID As Integer, ByVal HronoID As Integer, ByVal DKonts As String, ByVal DDaudzums As Decimal, ByVal KKonts As String,
                            ByVal PreceID As String, ByVal SummaBIL As Decimal, ByVal Summa As Decimal, ByVal Texts As String, ByVal Tips As Decimal, ByVal Rezerve1 As String,
                            ByVal Rezerve2 As String, ByVal Rezerve3 As String, ByVal Cena As Double, ByVal PVN As String, ByVal Partija As String, ByVal AkcizeMarka As String) As Integer

10:     On Error GoTo L0

20:     AddHronoKont = -1
        Summa = Zalktis.Zalktis_Citi.Dažādi.Apalot(Summa)
        SummaBIL = Zalktis.Zalktis_Citi.Dažādi.Apalot(SummaBIL)
140:
150:
        ' ''vai nav norādīts teksts ?
160:    If IsNothing(Texts) Then Texts = ""


        If IsNothing(Texts) Then Texts = ""
        If IsNothing(Rezerve1) Then Rezerve1 = ""
        If IsNothing(Rezerve2) Then Rezerve2 = ""
        If IsNothing(Rezerve3) Then Rezerve3 = ""
        If IsNothing(PVN) Then PVN = ""
        If IsNothing(Partija) Then Partija = ""
        If IsNothing(AkcizeMarka) Then AkcizeMarka = ""
170:
        Dim Valuta As String
        Dim hronokontsNauds As Integer
        Dim HronoKontaPievienot As Boolean

        Dim cmd As New OleDbCommand("", DBcnn)
        Using cmd
180:
            ' ''Pārbauda, vai eksistē debets konts
300:        If Not DatuPārbaude.KontsEksiste(DKonts) Then
310:            If DKonts <> "0" Then
320:                MessageBox.Show($"Nav grāmatots, debeta konts '{DKonts}' nav derīgs.")
330:                Exit Function
                End If
350:
            End If

            ' ''Pārbauda, vai eksistē kredīta konts
360:        If Not DatuPārbaude.KontsEksiste(KKonts) Then
370:            If KKonts <> "0" Then
380:                MessageBox.Show($"Nav grāmatots, kredīta konts '{KKonts}' nav derīgs.")
390:                Exit Function
                End If
410:
            End If

            'Katram konta grāmatojumam noskaidro konta valūtu
790:        cmd.CommandText = "SELECT Valutaskods, Kontets FROM Hrono WHERE HronoID = " & CStr(HronoID)
800:
            Dim oldDataReader As OleDbDataReader = cmd.ExecuteReader
801:        oldDataReader.Read()
802:        Valuta = oldDataReader("Valutaskods")

803:        hronokontsNauds = oldDataReader("Kontets")
804:        oldDataReader.Close()


            '' Ja valūta ir Ls, uztaisit, lai Summa iegulst Summa Ls laukā, jo žurnālā tā ir vienīgā summa, kura tiek izm, un projekta progr tikai tā strādā
            '' Ja uzliek nez kadu citu valūtu, piem. Dm un tā iegulst Summa laukā, tad projekta programma to izrēķina kā Dm mainot Ls skaitu.
900:        If Valuta = Globals.Sistēmdati.BilancesValuta Then 'Ls
910:            Summa = SummaBIL
920:
            End If

            'Pārbauda, vai hronokonta ieraksts jau eksistē: ja eksistē, to atjauno, citādi pievieno jaunu
1350:       cmd.CommandText = "SELECT COUNT(*) FROM Hronokont WHERE HronoKontID = " & HronoKontID & " AND HronoID = " & HronoID
1360:       If CInt(cmd.ExecuteScalar()) > 0 Then
1370:           HronoKontaPievienot = False
1380:
            Else
1390:           HronoKontaPievienot = True
1399:
            End If

            '---
1400:       If HronoKontaPievienot Then
1410:           cmd.CommandText = "INSERT INTO Hronokont (HronoID, DKonts, Ddaudzums, " &
                                 " KKonts, PreceID, SummaLVL, Summa, [Text],  " &
                                 " Tips, Rezerve1, Rezerve2, Rezerve3, Cena, PVN, Partija, AkcizeMarka) " &
                      " VALUES (" & HronoID & ", ?, " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(DDaudzums) & ", ?, " &
                                "?, " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(SummaBIL)) & ", " &
                                Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(Summa)) & ", '" &
                                Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Texts), 255) & "', " &
                                Tips & ", '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve1), 255) & "', '" &
                                Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve2), 255) & "', '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve3), 255) & "', " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(CDec(Zalktis.Zalktis_Citi.Dažādi.Apalot(CDec(Cena * 10000)) * 0.0001)) & ", '" &
                                Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(PVN), 255) & "','" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Partija), 100) & "','" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(AkcizeMarka), 255) & "' )"
1420:
            Else
1430:           cmd.CommandText = "UPDATE Hronokont SET " &
                                    " HronoID=" & HronoID & ", " &
                                    " DKonts=?, " &
                                    " Ddaudzums=" & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(DDaudzums) & ", " &
                                    " KKonts=?, " &
                                    " PreceID=?, " &
                                    " SummaLVL=" & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(SummaBIL)) & ", " &
                                    " Summa=" & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(Summa)) & ", " &
                                    " [Text]='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Texts), 255) & "', " &
                                    " Tips=" & Tips & ", " &
                                    " Rezerve1='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve1), 255) & "', " &
                                    " Rezerve2='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve2), 255) & "', " &
                                    " Rezerve3='" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Rezerve3), 255) & "', " &
                                    " Cena=" & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(CDec(Zalktis.Zalktis_Citi.Dažādi.Apalot(CDec(Cena * 10000)) * 0.0001)) & ", " &
                                    " PVN= '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(PVN), 255) & "', " &
                                    " Partija = '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Partija), 100) & "', " &
                                    " AkcizeMarka= '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(AkcizeMarka), 255) & "' " &
                                    " WHERE HronokontID = " & HronoKontID
1440:
            End If
            '---
            cmd.Parameters.AddWithValue("DKonts", If(DKonts, ""))
            cmd.Parameters.AddWithValue("KKonts", If(KKonts, ""))
            cmd.Parameters.AddWithValue("PreceID", PreceID.Trim())

1622:       cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

1630:       If HronoKontaPievienot Then  'pievienoja jaunu ierakstu, tad 
1640:           cmd.CommandText = "SELECT @@IDENTITY"
1650:           AddHronoKont = cmd.ExecuteScalar  'dabū to ID, kurš tikko ticis piešķirts autonumurācijas laukam
1660:
            Else
1670:           AddHronoKont = HronoKontID
1680:
            End If

            '---------------------------------------------------------------------------------------------------------------------------
            '*** LOG ***
1810:       cmd.CommandText = "INSERT INTO Log (HronoID, Operacija, Summa, Valuta, SummaLVL, Debets, Kredits, Ierakstaliet, Ierakstadat) " &
                                " VALUES (" & HronoID & "," & CStr(IIf(HronoJauns, 1, 2)) & "," & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(Summa)) & ", '" & Microsoft.VisualBasic.Left(Valuta, 3) & "', " & Zalktis.Zalktis_Citi.Dažādi.xmlCiparuParbaude(Zalktis.Zalktis_Citi.Dažādi.Apalot(SummaBIL)) & ", '" & CStr(IIf(hronokontsNauds = 1, Trim(CStr(Val(DKonts))), " ")) & "', '" & CStr(IIf(hronokontsNauds = 1, Trim(CStr(Val(KKonts))), " ")) & "', '" & Microsoft.VisualBasic.Left(Zalktis.Zalktis_Citi.Dažādi.sql_txt(Globals.Sistēmdati.LietName), 250) & "', #" & DateTime.Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#)"
1920:       cmd.ExecuteNonQuery()

            '*** Atjauno saites ***
            'Sasaite tika veidota pēc DKonts un KKonts labošanas processa. Tagad pārveidots pēc grāmatojuma un kontu labošanas rindu pēc kārtas.
5600:       cmd.CommandText = "DELETE FROM Sasaite WHERE HronoIDD = " & HronoID
5610:       cmd.ExecuteNonQuery()
5620:       cmd.CommandText = "DELETE FROM Sasaite WHERE HronoIDK = " & HronoID
5630:       cmd.ExecuteNonQuery()
            '---------------------------------------------------------------------------------------------------------------------------
6000:
        End Using

9010:   Exit Function

L0:
9050:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddHronoKont: " & CStr(HronoKontID) & ": " & CStr(HronoID) & ": ", Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()

    End Function

    ''' <summary>
    ''' Pievieno jaunu grāmatojumu rēķinātāju tabulā.
    ''' </summary>
    ''' <param name="Gramatojums">Jaunais grāmatojuma ieraksts</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function AddGramatojums(Gramatojums As GramatojumaKlase) As Boolean

10:     On Error GoTo L0

9000:   Exit Function

L0:
9050:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddGramatojums; " & Gramatojums.ToString, Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()

    End Function

End Class
End Namespace
