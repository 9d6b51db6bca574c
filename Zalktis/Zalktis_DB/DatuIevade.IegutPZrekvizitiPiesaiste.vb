' Loads and saves posting, delivery-note, project and link records through the shared OleDb
' connection DBcnn, which must already be open because none of these methods opens it.
' IegutGramatojumuNoDB joins a Hrono header with its Hronokont lines into one GramatojumaKlase and
' then adds the matching PZrekviziti row. IegūtProjektsnoDB fills a ProjektsKlase from Projekts.
' AddPZrekviziti and AddPiesaiste both upsert: they count rows by key, then either insert and read
' back @@IDENTITY or update and return the existing key. Failures are reported to ErrorSystem
' instead of being thrown.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB
Partial Friend Class DatuIevade
    ''' <summary>
    ''' Header fields are overwritten from every joined row, and each line's values go into parallel
    ''' collections keyed 0, 1, 2… in HronokontID order. Three lines give keys 0 to 2 in every hk
    ''' collection. If no row matches, the error is only logged and an object with empty collections
    ''' and no Avots is returned.
    ''' </summary>
    Friend Shared Function IegutGramatojumuNoDB(Avots As String, HronoID As Integer) As GramatojumaKlase
10:     On Error GoTo Kluda

100:    Dim DBHrono As New GramatojumaKlase
        ' Declared outside the Using block so the Kluda handler can still reach the reader and
        ' close it.
        Dim DBvienumaDatuLasitajs As OleDbDataReader = Nothing

110:    Using DBvienumaDatuLasita As New OleDbCommand("SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID=Hronokont.HronoID AND Hrono.HronoID = " & HronoID & " ORDER BY HronokontID", DBcnn)
130:        Dim vieniba As Integer = 0

200:        DBvienumaDatuLasitajs = DBvienumaDatuLasita.ExecuteReader()

201:        If Not DBvienumaDatuLasitajs.HasRows Then
203:            ErrorSystem.Kluda("Module1", "IegutGramatojumuNoDB", Erl.ToString, "0", "IegutGHramatojumuNoDB", "Nav tāda Grāmatojuma ar HronoID - " & HronoID & "; Avots - " & Avots)
            End If

210:        While DBvienumaDatuLasitajs.Read()
220:            DBHrono.Avots = Avots
230:            DBHrono.hHronoID = DBvienumaDatuLasitajs.Item("Hrono.HronoID")
240:            DBHrono.hKontets = DBvienumaDatuLasitajs.Item("Kontets")
250:            DBHrono.hDatums = DBvienumaDatuLasitajs.Item("Datums")
260:            DBHrono.hSagDatums = DBvienumaDatuLasitajs.Item("SagDatums")
270:            DBHrono.hDatumsTerm = DBvienumaDatuLasitajs.Item("DatumsTerm")
280:            DBHrono.hTips = DBvienumaDatuLasitajs.Item("Tips")
290:            DBHrono.hDocName = DBvienumaDatuLasitajs.Item("DocName")
300:            DBHrono.hDocNr = DBvienumaDatuLasitajs.Item("DocNr")
310:            DBHrono.hValutasKods = DBvienumaDatuLasitajs.Item("ValutasKods")
320:            DBHrono.hPersonalID = DBvienumaDatuLasitajs.Item("PersonalID")
330:            DBHrono.hPamatojums = DBvienumaDatuLasitajs.Item("Pamatojums")
340:            DBHrono.hRezerve1 = DBvienumaDatuLasitajs.Item("Rezerve1")
350:            DBHrono.hRezerve2 = DBvienumaDatuLasitajs.Item("Rezerve2")
360:            DBHrono.hRezerve3 = DBvienumaDatuLasitajs.Item("Rezerve3")
370:            DBHrono.hFadr = DBvienumaDatuLasitajs.Item("Fadr")
380:            DBHrono.hKadr = DBvienumaDatuLasitajs.Item("Kadr")

400:            DBHrono.hkHronoKontID.Add(vieniba, DBvienumaDatuLasitajs.Item("HronokontID"))
410:            DBHrono.hkDKonts.Add(vieniba, DBvienumaDatuLasitajs.Item("DKonts"))
420:            DBHrono.hkDDaudzums.Add(vieniba, DBvienumaDatuLasitajs.Item("DDaudzums"))
430:            DBHrono.hkKKonts.Add(vieniba, DBvienumaDatuLasitajs.Item("KKonts"))
440:            DBHrono.hkPreceID.Add(vieniba, DBvienumaDatuLasitajs.Item("preceID"))
450:            DBHrono.hkSummaLVL.Add(vieniba, DBvienumaDatuLasitajs.Item("SummaLVL"))
460:            DBHrono.hkSumma.Add(vieniba, DBvienumaDatuLasitajs.Item("Summa"))
470:            DBHrono.hkText.Add(vieniba, DBvienumaDatuLasitajs.Item("Text"))
480:            DBHrono.hkTips.Add(vieniba, CInt(DBvienumaDatuLasitajs.Item("Tips")))
490:            DBHrono.hkRezerve1.Add(vieniba, DBvienumaDatuLasitajs.Item("Rezerve1"))
500:            DBHrono.hkRezerve2.Add(vieniba, DBvienumaDatuLasitajs.Item("Rezerve2"))
510:            DBHrono.hkRezerve3.Add(vieniba, DBvienumaDatuLasitajs.Item("Rezerve3"))
520:            DBHrono.hkCena.Add(vieniba, DBvienumaDatuLasitajs.Item("Cena"))
530:            DBHrono.hkPVN.Add(vieniba, DBvienumaDatuLasitajs.Item("PVN"))

540:            vieniba = vieniba + 1
            End While
560:        DBvienumaDatuLasitajs.Close()

            'Lasa pavadzīmes rekvizītus
600:        DBvienumaDatuLasita.CommandText = "SELECT * FROM PZrekviziti WHERE HronoID = " & HronoID
610:        DBvienumaDatuLasitajs = DBvienumaDatuLasita.ExecuteReader()
620:        If DBvienumaDatuLasitajs.Read Then
630:            DBHrono.pzTransportsPersonalID = DBvienumaDatuLasitajs.Item("TransportsPersonalID")
640:            DBHrono.pzAutomarka = DBvienumaDatuLasitajs.Item("Automarka")
650:            DBHrono.pzSoferis = DBvienumaDatuLasitajs.Item("Soferis")
660:            DBHrono.pzDarijumaApraksts = DBvienumaDatuLasitajs.Item("DarijumaApraksts")
670:            DBHrono.pzDRN = DBvienumaDatuLasitajs.Item("DRN")
680:            DBHrono.pzIepakojums = DBvienumaDatuLasitajs.Item("Iepakojums")
690:            DBHrono.pzProjektsID = DBvienumaDatuLasitajs.Item("ProjektsID")
700:            DBHrono.pzAgentsID = DBvienumaDatuLasitajs.Item("AgentsID")
            End If

1400:       IegutGramatojumuNoDB = DBHrono
1500:       DBvienumaDatuLasitajs.Close()
        End Using
1520:   DBHrono = Nothing

9000:   Exit Function

' Erl carries the numeric label of the failing statement, such as 400 for a line-collection Add,
' so the log shows which step broke.
Kluda:
9050:   ErrorSystem.Kluda("cls_Zalktis_DB", "IegutGramatojumuNoDB; Avots-" & Avots & "; HronoID- " & HronoID, Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        ' The Using block disposes only the command, so a reader left open by a mid-read failure
        ' must be closed here before another command on DBcnn can run a reader.
        If DBvienumaDatuLasitajs IsNot Nothing AndAlso Not DBvienumaDatuLasitajs.IsClosed Then DBvienumaDatuLasitajs.Close()
        ' If the failure came before label 1400, the function returns Nothing rather than a partly
        ' filled object.
        Exit Function
    End Function
    ''' <summary>
    ''' Reads one project by ID and returns an empty ProjektsKlase with default fields when no row
    ''' matches.
    ''' </summary>
    Friend Shared Function IegūtProjektsnoDB(Avots As String, ProjektsID As Integer) As ProjektsKlase
10:     On Error GoTo Kluda

100:    Dim Projekti As New ProjektsKlase

110:    Using DBvienumaDatuLasita As New OleDbCommand("SELECT * FROM Projekts WHERE ProjektsID = " & ProjektsID, DBcnn)
120:        Dim DBvienumaDatuLasitajs As OleDbDataReader

            DBvienumaDatuLasitajs = DBvienumaDatuLasita.ExecuteReader()

            ' If several rows shared the ID, the last row read would supply the values.
            While DBvienumaDatuLasitajs.Read()
                Projekti.Kods = DBvienumaDatuLasitajs.Item("Kods")
                Projekti.Nosaukums = DBvienumaDatuLasitajs.Item("Nosaukums")
                Projekti.Piezimes = DBvienumaDatuLasitajs.Item("Piezimes")
            End While
            DBvienumaDatuLasitajs.Close()
        End Using

        ' This is assigned after the Using block, so any failure inside it skips this step and the
        ' caller gets Nothing.
        IegūtProjektsnoDB = Projekti

9000:   Exit Function

' The error is only logged and the default return value stands.
Kluda:
9050:   ErrorSystem.Kluda("cls_Zalktis_DB", "IegūtProjektsnoDB; Avots-" & Avots & "; ProjektsID- " & ProjektsID, Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        Exit Function
    End Function


    ''' <summary>
    ''' Returns the new PZrekvizitiID after an insert or the existing PZrekvizitiID after an update.
    ''' The result stays -1 when a failure comes before either. Numeric arguments are written into
    ''' the SQL text, while the six text fields travel as parameters.
    ''' </summary>
    Friend Shared Function AddPZrekviziti(HronoID As Integer, TransportspersonalID As Integer, Automarka As String, Soferis As String, Darijumaapraksts As String, DRN As String, Iepakojums As String, ProjektsID As String, AgentsID As Integer, BankaRekvizitiVariants As Integer) As Integer
10:     On Error GoTo Kluda

20:     AddPZrekviziti = -1
220:    Using DBUpdateCmd As New OleDbCommand("", DBcnn)

1030:       DBUpdateCmd.CommandText = "SELECT COUNT(*) FROM PZrekviziti WHERE HronoID = " & HronoID
1040:       If CInt(DBUpdateCmd.ExecuteScalar) <= 0 Then
                'Ja pirmo reizi ievadām pavadzīmi DB, pievienojam ierakstu datu bāzē
1050:           DBUpdateCmd.CommandText = "INSERT INTO PZrekviziti " &
                    "(HronoID, TransportspersonalID,  Automarka, Soferis, Darijumaapraksts, DRN, Iepakojums,  ProjektsID, AgentsID, BankaRekvizitiVariants) VALUES (" &
                     HronoID & ", " & TransportspersonalID & ", ?, ?, ?, ?, ?, ?, " &
                    AgentsID & ", " & BankaRekvizitiVariants & ")"
                ' OleDb binds ? placeholders by position, not by name, so these six AddWithValue
                ' calls must keep the exact order of the ? marks in the INSERT. Left truncates
                ' each value to 255 characters, so a 300-character driver name is stored as its
                ' first 255, and Left turns Nothing into an empty string.
                DBUpdateCmd.Parameters.Clear()
                DBUpdateCmd.Parameters.AddWithValue("@Automarka", Left(Automarka, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Soferis", Left(Soferis, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Darijumaapraksts", Left(Darijumaapraksts, 255))
                DBUpdateCmd.Parameters.AddWithValue("@DRN", Left(DRN, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Iepakojums", Left(Iepakojums, 255))
                DBUpdateCmd.Parameters.AddWithValue("@ProjektsID", Left(ProjektsID, 255))

1060:           DBUpdateCmd.ExecuteNonQuery()
                ' Clearing here stops the six parameters from being attached to the following
                ' SELECT @@IDENTITY, which returns the identity from the insert just made on this
                ' same connection.
                DBUpdateCmd.Parameters.Clear()

1070:           DBUpdateCmd.CommandText = "SELECT @@IDENTITY"
1080:           AddPZrekviziti = DBUpdateCmd.ExecuteScalar()
            Else
1100:           DBUpdateCmd.CommandText = " UPDATE PZrekviziti " &
                    " SET TransportspersonalID=" & TransportspersonalID & "," &
                    " Automarka = ?," &
                    " Soferis = ?," &
                    " Darijumaapraksts = ?," &
                    " DRN = ?," &
                    " Iepakojums = ?," &
                    " ProjektsID = ?," &
                    " AgentsID=" & AgentsID & "," &
                    " BankaRekvizitiVariants = " & BankaRekvizitiVariants & "  WHERE HronoID = " & HronoID
                ' The UPDATE uses the same six positional parameters in the same order as its SET
                ' list.
                DBUpdateCmd.Parameters.Clear()
                DBUpdateCmd.Parameters.AddWithValue("@Automarka", Left(Automarka, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Soferis", Left(Soferis, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Darijumaapraksts", Left(Darijumaapraksts, 255))
                DBUpdateCmd.Parameters.AddWithValue("@DRN", Left(DRN, 255))
                DBUpdateCmd.Parameters.AddWithValue("@Iepakojums", Left(Iepakojums, 255))
                DBUpdateCmd.Parameters.AddWithValue("@ProjektsID", Left(ProjektsID, 255))
1110:           DBUpdateCmd.ExecuteNonQuery()
                ' Parameters are cleared so the key lookup that follows runs without stale
                ' bindings.
                DBUpdateCmd.Parameters.Clear()

1120:           DBUpdateCmd.CommandText = "SELECT PZrekvizitiID FROM PZrekviziti WHERE HronoID = " & HronoID
1130:           AddPZrekviziti = DBUpdateCmd.ExecuteScalar()
            End If
        End Using
9000:   Exit Function
' The logged value is -1 unless the failure came after a result was already assigned.
Kluda:
9050:   ErrorSystem.Kluda("cls_Zalktis_DB", "AddPZrekviziti -" & HronoID & "; " & AddPZrekviziti, Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Upserts a payment-to-invoice link by PiesaisteID. The returned ID is the new identity after
    ''' an insert, PiesaisteID after an update, or -1 after a failure. The amount is rounded by
    ''' Dažādi.Apalot and then formatted by Dažādi.xmlCiparuParbaude before being written into the
    ''' SQL text.
    ''' </summary>
    Friend Shared Function AddPiesaiste(PiesaisteID As Integer, PayHronoID As Integer, InvoiceHronoID As Integer, PiesaisteSumma As Decimal, RaditIzdruka As Integer, Laiks As Date, LietotajsID As Integer) As Integer
        Dim Answer As Integer = -1

        Try
            Using DBUpdateCmd As New OleDbCommand("", DBcnn)
                DBUpdateCmd.CommandText = "SELECT COUNT(*) FROM Piesaiste WHERE PiesaisteID = " & PiesaisteID
                ' Any PiesaisteID that is not found, including 0, leads to an insert. The database
                ' then assigns a new key, so the caller's ID is not reused.
                If CInt(DBUpdateCmd.ExecuteScalar) <= 0 Then
                    'Ja pirmo reizi rēķinu vai likmes ievadām DB, pievienojam ierakstu datu bāzē
                    DBUpdateCmd.CommandText = "INSERT INTO Piesaiste " &
                        "(PayHronoID,  InvoiceHronoID, PiesaisteSumma, Raditizdruka, Laiks, LietotajsID) VALUES (" &
                         PayHronoID & ", " & InvoiceHronoID & ", " & Dažādi.xmlCiparuParbaude(Dažādi.Apalot(PiesaisteSumma)) & ", " &
                         RaditIzdruka & ", #" & Laiks.ToString("MM\/dd\/yyyy ") & " 03:00:00 PM#, " & LietotajsID & ")"


                    ' Laiks keeps only its date, written as a #MM/dd/yyyy 03:00:00 PM# literal.
                    ' The escaped slashes stay literal whatever the current culture's date
                    ' separator is, and every stored time is 3 PM.
                    DBUpdateCmd.ExecuteNonQuery()

                    DBUpdateCmd.CommandText = "SELECT @@IDENTITY"
                    ' @@IDENTITY is read right after the insert on the same connection, so it
                    ' returns this row's new key.
                    Answer = DBUpdateCmd.ExecuteScalar()

                Else

                    DBUpdateCmd.CommandText = " UPDATE Piesaiste " &
                        " SET PayHronoID = " & PayHronoID & ", " &
                        " InvoiceHronoID = " & InvoiceHronoID & ", " &
                        " PiesaisteSumma = " & Dažādi.xmlCiparuParbaude(Dažādi.Apalot(PiesaisteSumma)) & ", " &
                        " RaditIzdruka = " & RaditIzdruka & ", " &
                        " Laiks = #" & Laiks.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                        " LietotajsID =" & LietotajsID & "  WHERE PiesaisteID = " & PiesaisteID

                    DBUpdateCmd.ExecuteNonQuery()
                    ' The update path trusts the caller's key and does not check how many rows
                    ' were changed.
                    Answer = PiesaisteID
                End If
            End Using
        Catch ex As Exception
            ' Answer is still -1 unless the failure happened after the key was set. The exception
            ' is logged and the value returned is not changed.
            ErrorSystem.KludaEx("PiesaisteID:" & Answer, ex)
        Finally
        End Try
        Return Answer
    End Function

End Class

End Namespace
