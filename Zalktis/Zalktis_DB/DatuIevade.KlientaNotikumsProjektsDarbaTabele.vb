Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    '''     5. <para>Daļa</para>    
    ''' </summary>
    Friend Shared Function AddKlientaNotikumsUniKlientsIDunKlientaNotikumsID(ByVal AvotsName As String, ByVal KlientaNotikumsID As Integer, ByVal KlientsID As Integer, ByVal KlientaNotikumaDatums As Date, ByVal KlientaNotikumaKods As String, _
    ByVal KlientaNotikumaTeksts As String, ByVal KlientaNotikumaDatumsBeigas As Date, ByVal KlientaNotikumaSumma As Decimal, ByVal KlientaNotikumaDokuments As String, ByVal KlientaNotikumaDokumentsNr As String, _
    ByVal KlientaNotikumaValstsKods As String, ByVal KlientaNotikumaProfKods As String) As Integer
10:     On Error GoTo ErrorHandler
20:     Dim rezultats As Integer = -1
100:    Dim TekstRzlt As String
110:    Dim lReturn As Long
' From here the call runs in a fixed order: the blocked-period test on the date as passed, then
' both dates moved to 3 PM of their own day, then a count of PersNotik rows matching both
' KlientsID and KlientaNotikumsID. A count above zero updates that row and returns
' KlientaNotikumsID. Zero inserts a row without that ID and returns the new identity. Because both
' IDs must match, an event ID that belongs to another client counts zero and produces a new row
' for this client instead of changing the other client's event.
RestartFunction:

320:    If DatuPārbaude.IrBloketsDatums(KlientaNotikumaDatums) = True Then
330:        MessageBox.Show("Nav iespējams klienta notikuma iegrāmatojums vai labojums noblokētā laika periodā." _
            & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
350:        Return rezultats
        End If

510:    KlientaNotikumaDatums = DateTime.FromOADate(DateSerial(Year(KlientaNotikumaDatums), Month(KlientaNotikumaDatums), Microsoft.VisualBasic.Day(KlientaNotikumaDatums)).ToOADate() + TimeSerial(15, 0, 0).ToOADate())
520:    KlientaNotikumaDatumsBeigas = DateTime.FromOADate(DateSerial(Year(KlientaNotikumaDatumsBeigas), Month(KlientaNotikumaDatumsBeigas), Microsoft.VisualBasic.Day(KlientaNotikumaDatumsBeigas)).ToOADate() + TimeSerial(15, 0, 0).ToOADate())

570:    Using objectCommand As New OleDb.OleDbCommand("", DBcnn)
1020:       objectCommand.CommandText = "SELECT COUNT(*) FROM PersNotik " & _
            "WHERE PersonalID = " & KlientsID & " AND PersNotikID = " & KlientaNotikumsID
1030:       Dim tmp As Decimal = objectCommand.ExecuteScalar()

1040:       If tmp > 0 Then
1050:           TekstRzlt = "UPDATE PersNotik SET " &
                " SDatums = #" & KlientaNotikumaDatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#," &
                " PersNotikKods = '" & Dažādi.sql_txt(KlientaNotikumaKods) & "'," &
                " Teksts = '" & Dažādi.sql_txt(KlientaNotikumaTeksts) & "'," &
                " BDatums = #" & KlientaNotikumaDatumsBeigas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#," &
                " PersNotikSumma = " & Dažādi.xmlCiparuParbaude(KlientaNotikumaSumma) & " ," &
                " PersNotikDokuments = '" & Dažādi.sql_txt(KlientaNotikumaDokuments) & "'," &
                " PersNotikDokumentsNr = '" & Dažādi.sql_txt(KlientaNotikumaDokumentsNr) & "'," &
                " ValstsKods = '" & Dažādi.sql_txt(KlientaNotikumaValstsKods) & "'," &
                " ProfKods = '" & Dažādi.sql_txt(KlientaNotikumaProfKods) & "' " &
                " WHERE PersonalID = " & KlientsID & " AND " &
                " PersNotikID = " & KlientaNotikumsID

1060:           rezultats = KlientaNotikumsID
            Else
1090:           TekstRzlt = "INSERT INTO PersNotik (PersonalID, " &
                " SDatums, PersNotikKods, " &
                " Teksts, BDatums, " &
                " PersNotikSumma, PersNotikDokuments, PersNotikDokumentsNr, ValstsKods, ProfKods) " &
                "VALUES( " &
                KlientsID & ", " &
                "#" & KlientaNotikumaDatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                "'" & Dažādi.sql_txt(KlientaNotikumaKods) & "', " &
                "'" & Dažādi.sql_txt(KlientaNotikumaTeksts) & "', " &
                "#" & KlientaNotikumaDatumsBeigas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                Dažādi.xmlCiparuParbaude(KlientaNotikumaSumma) & ", " &
                "'" & Dažādi.sql_txt(KlientaNotikumaDokuments) & "', " &
                "'" & Dažādi.sql_txt(KlientaNotikumaDokumentsNr) & "', " &
                "'" & Dažādi.sql_txt(KlientaNotikumaValstsKods) & "', " &
                "'" & Dažādi.sql_txt(KlientaNotikumaProfKods) & "')"
            End If

1120:       objectCommand.CommandText = TekstRzlt
2230:       lReturn = objectCommand.ExecuteNonQuery()


2231:       If tmp = 0 Then
2232:           objectCommand.CommandText = "SELECT @@IDENTITY"
2233:           rezultats = objectCommand.ExecuteScalar()
            End If


        End Using

9000:   Return rezultats

' Any runtime error after On Error lands here, including one raised after the write already
' succeeded, such as in the identity read. The result is forced to -1. The failure is logged with
' Erl, the VB line label of the failing statement, together with the source and both IDs. Err is
' then cleared, so no exception reaches the caller.
ErrorHandler:
10000:  rezultats = -1
9050:   ErrorSystem.Kluda("cls_Zalktis_DB", "AddKlientaNotikumsUniKlientsIDunKlientaNotikumsID; " & _
        "AvotsName:" & AvotsName & " ;KlientsID:" & KlientsID & "; KlientaNotikumsID:" & KlientaNotikumsID, _
        Erl.ToString, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        ' Callers see failure only as -1. A blocked date also returns -1, from the earlier check,
        ' after its message box.
        Return rezultats

    End Function

    Friend Shared Function AddProjekts(ByVal ProjektsID As Integer, ByVal Kods As String, ByVal Nosaukums As String, ByVal Piezimes As String) As Integer
10:     On Error GoTo ErrorHandler
20:     Dim rezultats As Integer = -1
100:    Dim TekstRzlt As String
110:    Dim lReturn As Long
        ' Declared before the label so the error handler can log it. It still holds 0 when the
        ' count query itself failed, and holds the count when a later step failed.
        Dim tmp As Decimal

' The command is a plain Dim rather than a Using block, so it has to be disposed by hand, both on
' the success path and again in the handler.
RestartFunction:

170:    Dim objectCommand As New OleDb.OleDbCommand("", DBcnn)
1030:   objectCommand.CommandText = "SELECT COUNT(*) FROM Projekts " & _
        "WHERE ProjektsID = " & ProjektsID
1040:   tmp = objectCommand.ExecuteScalar()

1050:   If tmp > 0 Then
1060:       TekstRzlt = "UPDATE Projekts SET " &
            " Kods='" & Dažādi.sql_txt(Kods) & "'," &
            " Nosaukums='" & Dažādi.sql_txt(Nosaukums) & "'," &
            " Piezimes='" & Dažādi.sql_txt(Piezimes) & "' " &
            " WHERE ProjektsID = " & ProjektsID

1070:       objectCommand.CommandText = TekstRzlt
1080:       lReturn = objectCommand.ExecuteNonQuery()

1081:       rezultats = ProjektsID
        Else
1100:       TekstRzlt = "INSERT INTO Projekts (Kods, Nosaukums, " &
            " Piezimes) " &
            "VALUES('" & Dažādi.sql_txt(Kods) & "','" & Dažādi.sql_txt(Nosaukums) & "', " &
             "'" & Dažādi.sql_txt(Piezimes) & "' )"
1110:       objectCommand.CommandText = TekstRzlt
1120:       lReturn = objectCommand.ExecuteNonQuery()

1132:       objectCommand.CommandText = "SELECT @@IDENTITY"
1140:       rezultats = objectCommand.ExecuteScalar()
        End If
2260:   objectCommand.Dispose()


9000:   Return rezultats

' Reached from any error. The result becomes -1 even when the insert or update already ran.
ErrorHandler:
10000:  rezultats = -1
        ' The Nothing test covers an error thrown while the command was being created, when the
        ' variable was never assigned.
        If objectCommand IsNot Nothing Then objectCommand.Dispose()
9050:   ErrorSystem.Kluda("cls_Zalktis_DB", "AddProjekts;" & "ProjektsID: " & ProjektsID & " ;tmp: " & tmp, Erl(), Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        Return rezultats

    End Function

    ''' <summary>
    '''     6. Daļa
    ''' </summary>
    Friend Shared Function AddDarbatabelessaraksts(ByVal AvotsName As String, ByVal DarbatabelessarakstsID As Integer, ByVal Numurs As String, ByVal Komentari As String, ByVal AprMenesis As Date, ByVal Izversts As Integer) As Integer
10:     On Error GoTo ErrorHandler
20:     Dim rezultats As Integer = -1
100:    Dim TekstRzlt As String
110:    Dim lReturn As Long
        Dim tmp As Decimal

' The blocked-period test on AprMenesis runs inside the Using block but before any query. A
' blocked month shows a message and returns -1 with nothing written, and leaving by Return still
' disposes the command. Only the day part of AprMenesis reaches the database. The format
' MM\/dd\/yyyy escapes the slash, so it prints "/" whatever the current culture's date separator
' is, and the time is always written as 03:00:00 PM.
RestartFunction:

170:    Using objectCommand As New OleDb.OleDbCommand("", DBcnn)

320:        If DatuPārbaude.IrBloketsDatums(AprMenesis) = True Then
340:            MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." _
                & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
350:            Return rezultats
            End If

1020:       objectCommand.CommandText = "SELECT COUNT(*) FROM Darbatabelessaraksts " & _
            "WHERE DarbatabelessarakstsID = " & DarbatabelessarakstsID
1030:       tmp = objectCommand.ExecuteScalar()


1040:       If tmp > 0 Then
1050:           TekstRzlt = "UPDATE Darbatabelessaraksts SET " &
                " Numurs = '" & Dažādi.sql_txt(Numurs) & "'," &
                " Komentari = '" & Dažādi.sql_txt(Komentari) & "'," &
                " AprMenesis = #" & AprMenesis.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                " Izversts = " & Izversts & " " &
                " WHERE DarbatabelessarakstsID = " & DarbatabelessarakstsID
1060:           objectCommand.CommandText = TekstRzlt
1070:           lReturn = objectCommand.ExecuteNonQuery()

1071:           rezultats = DarbatabelessarakstsID
            Else
1090:           TekstRzlt = "INSERT INTO Darbatabelessaraksts (Numurs, Komentari, " &
                "AprMenesis, Izversts) " &
                "VALUES('" & Dažādi.sql_txt(Numurs) & "', " &
                "'" & Dažādi.sql_txt(Komentari) & "', " &
                "#" & AprMenesis.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                " " & Izversts & " )"
1100:           objectCommand.CommandText = TekstRzlt
1110:           lReturn = objectCommand.ExecuteNonQuery()

1122:           objectCommand.CommandText = "SELECT @@IDENTITY"
1133:           rezultats = objectCommand.ExecuteScalar()
            End If


        End Using

9000:   Return rezultats

' AvotsName is used only here, in the logged text, to show which caller failed. The result is -1
' even if the write went through.
ErrorHandler:
10000:  rezultats = -1
9050:   ErrorSystem.Kluda("Cls_Zalktis_DB", "AddDarbatabelessaraksts; AvotsName:" & AvotsName & _
        ";DarbatabelessarakstsID:" & DarbatabelessarakstsID, _
        Erl(), Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        Return rezultats

    End Function

    ''' <summary>
    ''' Reads one Darbatabelessaraksts row by its ID into a new DarbaTabelessarakstsKlase, copying
    ''' Avots from the argument plus the ID, Numurs, Komentari, AprMenesis and Izversts columns.
    ''' When no row matches, a message is logged, Read returns False and the first column access
    ''' raises an error. The handler then logs again and the function returns Nothing, so callers
    ''' must test for Nothing before using the result.
    ''' </summary>
    Friend Shared Function IegutDarbaTabelessarakstsNoDB(ByVal Avots As String, ByVal DarbaTabelessarakstsID As Integer) As DarbaTabelessarakstsKlase
10:     On Error GoTo ErrorHandler
        ' Declared outside the Using block so the error handler can still see the reader and close
        ' it.
        Dim dr As OleDb.OleDbDataReader
100:    Dim tmp As New DarbaTabelessarakstsKlase

110:    Using objectCommand As New OleDb.OleDbCommand("SELECT * " & _
        "FROM Darbatabelessaraksts WHERE DarbatabelessarakstsID = " & DarbaTabelessarakstsID, DBcnn)

200:        dr = objectCommand.ExecuteReader()
201:        If dr.HasRows = False Then
203:            ErrorSystem.Kluda("Module1", "IegutDarbaTabelessarakstsNoDB", Erl.ToString, "0", "IegutDarbaTabelessarakstsNoDB", "Nav tāda ieraksta ar DarbatabelessarakstsID - " & DarbaTabelessarakstsID & "; Avots - " & Avots)
            End If
210:        dr.Read()
220:        tmp.Avots = Avots
230:        tmp.DarbaTabelessarakstsID = dr("DarbatabelessarakstsID")

240:        tmp.Numurs = dr("Numurs")
250:        tmp.Komentari = dr("Komentari")
260:        tmp.AprMenesis = dr("AprMenesis")
270:        tmp.Izversts = dr("Izversts")

560:        dr.Close()
1400:       IegutDarbaTabelessarakstsNoDB = tmp
        End Using

1520:   tmp = Nothing
9000:   Exit Function
' The function value is assigned only after every column was copied, so any error before that
' point leaves it Nothing.
ErrorHandler:
        ' Closes a reader left open when a column read failed after ExecuteReader succeeded. If
        ' ExecuteReader itself failed, dr is still Nothing and there is nothing to close.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
9050:   ErrorSystem.Kluda("Cls_Zalktis_DB", "IegutDarbaTabelessarakstsNoDB; " & "Avots-" & Avots & "; DarbatabelessarakstsID- " & DarbaTabelessarakstsID, _
         Erl(), Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
    End Function

    Friend Shared Function AddDarbaTabele(ByVal AvotsName As String, ByVal DarbaTabeleID As Integer, ByVal DarbaTabalessarakstsID As Integer, ByVal Numurs As Decimal, ByVal PersonalID As Integer,
    ByVal D1 As String, ByVal D2 As String, ByVal D3 As String, ByVal D4 As String, ByVal D5 As String, ByVal D6 As String, ByVal D7 As String, ByVal D8 As String, _
    ByVal D9 As String, ByVal D10 As String, ByVal D11 As String, ByVal D12 As String, ByVal D13 As String, ByVal D14 As String, ByVal D15 As String, ByVal D16 As String,
    ByVal D17 As String, ByVal D18 As String, ByVal D19 As String, ByVal D20 As String, ByVal D21 As String, ByVal D22 As String, ByVal D23 As String, ByVal D24 As String,
    ByVal D25 As String, ByVal D26 As String, ByVal D27 As String, ByVal D28 As String, ByVal D29 As String, ByVal D30 As String, ByVal D31 As String, ByVal Tips1 As Decimal,
    ByVal Tips2 As Decimal) As Integer
10:     On Error GoTo ErrorHandler
20:     Dim rezultats As Integer = -1
100:    Dim TekstRzlt As String
110:    Dim lReturn As Long
        Dim tmp As Decimal

' The count decides between update and insert. The insert leaves DarbatabeleID to the table, so a
' value the caller passes for a new row, such as 0 or -1, is not stored.
RestartFunction:

170:    Using objectCommand As New OleDb.OleDbCommand("", DBcnn)

1020:       objectCommand.CommandText = "SELECT COUNT(*) FROM Darbatabele " &
            "WHERE DarbatabeleID = " & DarbaTabeleID
1030:       tmp = objectCommand.ExecuteScalar()

1040:       If tmp > 0 Then

1050:           TekstRzlt = "UPDATE Darbatabele SET " &
                " DarbatabelessarakstsID = " & DarbaTabalessarakstsID & ", " &
                " Numurs = " & Dažādi.xmlCiparuParbaude(Numurs) & ", " &
                " PersonalID = " & PersonalID & "," &
                " D1 = '" & Dažādi.sql_txt(D1) & "', " &
                " D2 = '" & Dažādi.sql_txt(D2) & "', " &
                " D3 = '" & Dažādi.sql_txt(D3) & "', " &
                " D4 = '" & Dažādi.sql_txt(D4) & "', " &
                " D5 = '" & Dažādi.sql_txt(D5) & "', " &
                " D6 = '" & Dažādi.sql_txt(D6) & "', " &
                " D7 = '" & Dažādi.sql_txt(D7) & "', " &
                " D8 = '" & Dažādi.sql_txt(D8) & "', " &
                " D9 = '" & Dažādi.sql_txt(D9) & "', " &
                " D10 = '" & Dažādi.sql_txt(D10) & "', " &
                " D11 = '" & Dažādi.sql_txt(D11) & "', " &
                " D12 = '" & Dažādi.sql_txt(D12) & "', " &
                " D13 = '" & Dažādi.sql_txt(D13) & "', " &
                " D14 = '" & Dažādi.sql_txt(D14) & "', " &
                " D15 = '" & Dažādi.sql_txt(D15) & "', " &
                " D16 = '" & Dažādi.sql_txt(D16) & "', " &
                " D17 = '" & Dažādi.sql_txt(D17) & "', " &
                " D18 = '" & Dažādi.sql_txt(D18) & "', " &
                " D19 = '" & Dažādi.sql_txt(D19) & "', " &
                " D20 = '" & Dažādi.sql_txt(D20) & "', " &
                " D21 = '" & Dažādi.sql_txt(D21) & "', " &
                " D22 = '" & Dažādi.sql_txt(D22) & "', " &
                " D23 = '" & Dažādi.sql_txt(D23) & "', " &
                " D24 = '" & Dažādi.sql_txt(D24) & "', " &
                " D25 = '" & Dažādi.sql_txt(D25) & "', " &
                " D26 = '" & Dažādi.sql_txt(D26) & "', " &
                " D27 = '" & Dažādi.sql_txt(D27) & "', " &
                " D28 = '" & Dažādi.sql_txt(D28) & "', " &
                " D29 = '" & Dažādi.sql_txt(D29) & "', " &
                " D30 = '" & Dažādi.sql_txt(D30) & "', " &
                " D31 = '" & Dažādi.sql_txt(D31) & "', " &
                 " Tips1 = " & Dažādi.xmlCiparuParbaude(Tips1) & ", " &
                 " Tips2 = " & Dažādi.xmlCiparuParbaude(Tips2) & " " &
                " WHERE DarbatabeleID = " & DarbaTabeleID

1060:           objectCommand.CommandText = TekstRzlt
1070:           lReturn = objectCommand.ExecuteNonQuery()
                ' The count just confirmed the row exists, so the caller's ID is returned as it
                ' is. The number of rows the update changed, held in lReturn, is not checked.
                rezultats = DarbaTabeleID

            Else
1090:           TekstRzlt = "INSERT INTO Darbatabele " &
                "(DarbatabelessarakstsID, Numurs, PersonalID, " &
                " D1,D2,D3,D4,D5,D6,D7,D8,D9,D10,D11,D12,D13,D14,D15, " &
                " D16, D17, D18, D19, D20, D21,D22,D23,D24,D25,D26,D27,D28,D29,D30,D31, " &
                " Tips1, Tips2) " &
                "VALUES(" & DarbaTabalessarakstsID & ", " & Dažādi.xmlCiparuParbaude(Numurs) & ", " & PersonalID & ", " &
                "'" & Dažādi.sql_txt(D1) & "', " &
                "'" & Dažādi.sql_txt(D2) & "', " &
                "'" & Dažādi.sql_txt(D3) & "', " &
                "'" & Dažādi.sql_txt(D4) & "', " &
                "'" & Dažādi.sql_txt(D5) & "', " &
                "'" & Dažādi.sql_txt(D6) & "', " &
                "'" & Dažādi.sql_txt(D7) & "', " &
                "'" & Dažādi.sql_txt(D8) & "', " &
                "'" & Dažādi.sql_txt(D9) & "', " &
                "'" & Dažādi.sql_txt(D10) & "', " &
                "'" & Dažādi.sql_txt(D11) & "', " &
                "'" & Dažādi.sql_txt(D12) & "', " &
                "'" & Dažādi.sql_txt(D13) & "', " &
                "'" & Dažādi.sql_txt(D14) & "', " &
                "'" & Dažādi.sql_txt(D15) & "', " &
                "'" & Dažādi.sql_txt(D16) & "', " &
                "'" & Dažādi.sql_txt(D17) & "', " &
                "'" & Dažādi.sql_txt(D18) & "', " &
                "'" & Dažādi.sql_txt(D19) & "', " &
                "'" & Dažādi.sql_txt(D20) & "', " &
                "'" & Dažādi.sql_txt(D21) & "', " &
                "'" & Dažādi.sql_txt(D22) & "', " &
                "'" & Dažādi.sql_txt(D23) & "', " &
                "'" & Dažādi.sql_txt(D24) & "', " &
                "'" & Dažādi.sql_txt(D25) & "', " &
                "'" & Dažādi.sql_txt(D26) & "', " &
                "'" & Dažādi.sql_txt(D27) & "', " &
                "'" & Dažādi.sql_txt(D28) & "', " &
                "'" & Dažādi.sql_txt(D29) & "', " &
                "'" & Dažādi.sql_txt(D30) & "', " &
                "'" & Dažādi.sql_txt(D31) & "', " &
                 Dažādi.xmlCiparuParbaude(Tips1) & ", " &
                 Dažādi.xmlCiparuParbaude(Tips2) & ")"

1100:           objectCommand.CommandText = TekstRzlt
1110:           lReturn = objectCommand.ExecuteNonQuery()


1122:           objectCommand.CommandText = "SELECT @@IDENTITY"
1133:           rezultats = objectCommand.ExecuteScalar()
            End If

        End Using

9000:   Return rezultats

' Any error, including one in the identity read after a successful insert, turns the result into
' -1 and is logged with the caller's AvotsName and DarbatabeleID.
ErrorHandler:
10000:  rezultats = -1
9050:   ErrorSystem.Kluda("Cls_Zalktis_DB", "AddDarbaTabele; AvotsName:" & AvotsName & _
        ";DarbatabeleID:" & DarbaTabeleID, _
        Erl(), Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        ' Err was cleared above, so -1 is the caller's only sign of failure.
        Return rezultats

    End Function

End Class
End Namespace
