' Computes ledger balances, report line values, product quantity and value balances and currency
' rates, reads key-value settings and party, product and price rows, and hands out document and
' year sequence numbers, all through Access-style SQL built as text and run on the shared DBcnn
' connection. Balance figures flow through Saldoapr, which builds one SUM query over Hrono joined
' to Hronokont. Saldo and Atskrindsumma1 combine several Saldoapr calls, and both Atskrindsumma
' overloads first make sure their Parskats row exists and then delegate to Atskrindsumma1. The
' Atslega table serves as a key-value store: GetAtslega and its multi-key, per-user and
' split-value variants read it, while GetDokumentaNumuru, GadaID and KomunrekGadaID read a counter
' there and write it back through DatuIevade.SetAtslega. Most errors are logged through
' ErrorSystem and swallowed, so callers get a default such as -1, 0, "" or Nothing rather than an
' exception.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB
    ''' <summary>
    ''' Holds no state of its own: every member is Shared and creates its own OleDbCommand on DBcnn,
    ''' which has to be open before any call. Apart from the counters kept in Atslega, the methods
    ''' can be called in any order.
    ''' </summary>
    Friend Class DatuIegūšana

        ''' <summary>
        '''Funkcija Saldoapr aprēķina kontā saldo noteiktā laika periodā
        ''' </summary>
        ''' <param name="Nosac">Nosacījums ('A' - ieskaitot perioda sākuma datumu 'B' - neieskaitot perioda sākuma datumu 'S' - perioda sākuma datuma saldo)</param>
        ''' <param name="Kontkods">kontkods</param>
        ''' <param name="Sdatums">Sākuma datums</param>
        ''' <param name="Bdatums">Beigu datums</param>
        ''' <param name="Valuta">Valutas kods ("Ls" - Latu summā)</param>
        ''' <param name="PersonalID">Personas ID</param>
        ''' <returns>saldo summa</returns>
        ''' <remarks></remarks>
        Friend Shared Function Saldoapr(Nosac As String, Kontkods As String, Sdatums As Date, Bdatums As Date, Valuta As String, PersonalID As Integer) As Decimal
10:         On Error GoTo Kission
100:        Saldoapr = -1

120:        Dim tmpP As String

150:        If Valuta = "Ls" Then
160:            tmpP = " SELECT SUM(SummaLVL) AS Suma "
170:        Else
180:            tmpP = " SELECT SUM(Summa) AS Suma "
190:        End If
200:        tmpP = tmpP & " FROM Hrono, Hronokont "
210:        tmpP = tmpP & " WHERE Hrono.HronoID = Hronokont.HronoID "

220:        If Not PersonalID = -1 Then
                ' The person filter is added only for a real id; -1 drops it, as Atskrindsumma1
                ' does, so the sum then spans every person. In the same way, a Valuta other than
                ' "Ls" switches the sum to the Summa column and adds a Valutaskods filter, while
                ' "Ls" sums SummaLVL over all currencies.
                tmpP = tmpP & " AND PersonalID = " & PersonalID & " "
            End If

230:        tmpP = tmpP & " AND Hrono.Kontets = 1 "


250:        If InStr(UCase(Nosac), "S") > 0 Then
260:            tmpP = tmpP & " AND Hrono.Datums < #"
270:            tmpP = tmpP & Sdatums.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# "
280:
290:        ElseIf InStr(UCase(Nosac), "A") > 0 Then

300:            tmpP = tmpP & " AND Hrono.Datums > #"
310:            tmpP = tmpP & Sdatums.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# "
320:
330:            tmpP = tmpP & " AND Hrono.Datums < #"
340:            tmpP = tmpP & Bdatums.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# "
350:
360:        ElseIf InStr(UCase(Nosac), "B") > 0 Then

370:            tmpP = tmpP & " AND Hrono.Datums < #"
380:            tmpP = tmpP & Bdatums.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# "
390:
400:        End If
410:        If Not Valuta = "Ls" Then

420:            tmpP = tmpP & " AND Hrono.Valutaskods = '" & Replace(Trim(Valuta), "'", "''") & "' "

450:        End If

470:        If Trim(Kontkods) = "" Then
480:
490:        Else

500:            If InStr(UCase(Nosac), "L") > 0 Then
510:                If InStr(UCase(Nosac), "D") > 0 Then
520:                    tmpP = tmpP & " AND Hronokont.DKonts LIKE '" & Replace(Trim(Kontkods), "'", "''") & "%' "
530:                End If
540:                If InStr(UCase(Nosac), "K") > 0 Then
550:                    tmpP = tmpP & " AND Hronokont.KKonts LIKE '" & Replace(Trim(Kontkods), "'", "''") & "%' "
560:                End If

570:            End If

580:            If InStr(UCase(Nosac), "T") > 0 Then
590:                If InStr(UCase(Nosac), "D") > 0 Then
600:                    tmpP = tmpP & " AND Hronokont.DKonts = '" & Replace(Trim(Kontkods), "'", "''") & "' "
610:                End If
620:                If InStr(UCase(Nosac), "K") > 0 Then
630:                    tmpP = tmpP & " AND Hronokont.KKonts = '" & Replace(Trim(Kontkods), "'", "''") & "' "
640:                End If
650:            End If

660:        End If

110:        Using Db As New OleDbCommand("", DBcnn)
700:            Db.CommandText = tmpP

710:            Saldoapr = IIf(IsDBNull(Db.ExecuteScalar), 0, Db.ExecuteScalar)
720:        End Using

9000:       Exit Function
' The letters in Nosac are found with InStr after UCase, so their order does not matter. S, A and
' B pick the date window, with S tested first, then A, then B. L adds a prefix LIKE match and T an
' exact match, and D or K choose the debit or credit account column. For example, "DTA" with 1 Mar
' and 31 Mar keeps rows after 1 Mar 14:00 and before 31 Mar 16:00 whose DKonts equals the code. An
' empty Kontkods drops the account filter whatever the letters say.
Kission:
9030:       ErrorSystem.Kluda("cls_Zalktis_DB", "Funkcija Saldoapr", Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
            ' The error is logged and cleared, so a failed query hands the caller the -1 assigned
            ' at the start. No match is not an error, because the Null SUM is mapped to 0 before
            ' the return.
            Exit Function
        End Function
        ''' <summary>
        ''' Funkcija Saldo aprēķina kontā saldo noteiktā laika momentā
        ''' </summary>
        ''' <param name="Kontkods">kontkods</param>
        ''' <param name="Datums">Datums</param>
        ''' <param name="PersonalID">PersonaId</param>
        ''' <returns>saldo summa</returns>
        ''' <remarks></remarks>
        Friend Shared Function Saldo(Kontkods As String, Datums As Date, PersonalID As Integer) As Decimal
10:         On Error GoTo Kission
100:        Saldo = -1

110:        Dim T As Decimal


            '*****************************************************************************************************
            '* Aprēķinam saldo
            '*****************************************************************************************************

200:        T = Saldoapr("DTS", Kontkods, Datums, Datums, "Ls", PersonalID)
210:        T = T - Saldoapr("KTS", Kontkods, Datums, Datums, "Ls", PersonalID)

            '* Aprēķina vērtība
220:        Saldo = T

9000:       Exit Function
' Saldo subtracts the credit total from the debit total, both counted by Saldoapr in SummaLVL
' strictly before Datums 14:00 on the exact account code. Debits of 800 and credits of 300 give
' 500, and a negative result means a credit balance. Errors land here and keep the -1 set at the
' start of Saldo.
Kission:
9030:       ErrorSystem.Kluda("cls_Zalktis_DB", "Funkcija Saldo; Kontkods=" & Kontkods, Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
            Exit Function
        End Function
        ''' <summary>
        ''' Aprēķina atskaites rindas vērtību
        ''' </summary>
        ''' <param name="Parskatkods">atskaites veida kods</param>
        ''' <param name="Rindaskods">rindas kods</param>
        ''' <param name="datums1">datums no</param>
        ''' <param name="datums2">datums līdz</param>
        ''' <returns>rindas vērtība</returns>
        ''' <remarks></remarks>
        Friend Shared Function Atskrindsumma(Parskatkods As Integer, Rindaskods As Integer, datums1 As Date, datums2 As Date) As Decimal

10:         On Error GoTo Kluda

100:        Dim D1 As OleDbCommand
101:        Dim SQL_Query As String
            ' Holds the Parskats key for the pair, matched as Parskveids = Rindaskods and
            ' Parskatkods = Parskatkods. Atskrindsumma1 uses this key to find the row's formula
            ' entries in Parskchild.
            Dim ParskID As Decimal
            '***************************************************************************************************************
            '* Apziņamies pareizos sql datus
            '***************************************************************************************************************

110:        D1 = New OleDbCommand("", DBcnn)
120:        Atskrindsumma = 0
            '***************************************************************************************************************
            '* Iegūstam bilances konta saldo
            '***************************************************************************************************************
130:        SQL_Query = "SELECT COUNT(*) FROM Parskats WHERE  Parskveids = " & Rindaskods & " AND Parskatkods = " & Parskatkods
160:        D1.CommandText = SQL_Query
170:        If CInt(D1.ExecuteScalar) > 0 Then
200:        Else
210:            D1.CommandText = "INSERT INTO Parskats (Parskatkods, Parskveids, Parskrinda1, Parskrinda2) " _
                & " VALUES (" & Parskatkods & ", " & Rindaskods & ", '?', '?' )"
220:            D1.ExecuteNonQuery()
230:        End If


240:        SQL_Query = "SELECT ParskID FROM Parskats WHERE  Parskveids = " & Rindaskods & " AND Parskatkods = " & Parskatkods
250:        D1.CommandText = SQL_Query
260:        ParskID = CInt(D1.ExecuteScalar)

270:        Atskrindsumma = Atskrindsumma1(ParskID, datums1, datums2)

280:        D1.Dispose()

9000:       Exit Function
' A missing Parskats row is first inserted with '?' captions, so the SELECT that follows always
' finds a row when the insert succeeded. Any failure returns Nothing, which is 0 for a Decimal,
' and logs the call arguments.
Kluda:
9020:       Atskrindsumma = Nothing
9030:       ErrorSystem.Kluda("cls_Zalktis_DB", "FunkcijaZalktis_DB.DatuIegūšana.Atskrindsumma(2) (" & Parskatkods & ", " & Rindaskods & ", " & datums1 & ", " & datums2, Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
            Exit Function
        End Function

        ''' <summary>
        ''' Aprēķina atskaites rindas vērtību
        ''' </summary>
        ''' <param name="Parskatkods">atskaites veida kods</param>
        ''' <param name="Rindaskods">rindas kods</param>
        ''' <param name="rinda1teksts">pirmās rindas teksts</param>
        ''' <param name="rinda2teksts">otrās rindas teksts</param>
        ''' <param name="datums1">datums no</param>
        ''' <param name="datums2">datums līdz</param>
        ''' <returns>rindas vērtība</returns>
        ''' <remarks></remarks>
        Friend Shared Function Atskrindsumma(Parskatkods As Integer, Rindaskods As Integer, rinda1teksts As String, rinda2teksts As String, datums1 As Date, datums2 As Date) As Decimal

10:         On Error GoTo Kluda

20:         rinda1teksts = Dažādi.sql_txt(rinda1teksts)
30:         rinda2teksts = Dažādi.sql_txt(rinda2teksts)

40:         If Len(rinda1teksts) = 0 Then rinda1teksts = " "
50:         If Len(rinda2teksts) = 0 Then rinda2teksts = " "

100:        Dim D1 As OleDbCommand
101:        Dim SQL_Query As String
            ' Unlike the two-date overload, this one also stores the captions. An existing row is
            ' updated and a missing one inserted, both after Dažādi.sql_txt and with empty text
            ' replaced by a single space. Only then is ParskID read back for Atskrindsumma1.
            Dim ParskID As Decimal

            '***************************************************************************************************************
            '* Apziņamies pareizos sql datus
            '***************************************************************************************************************

110:        D1 = New OleDbCommand("", DBcnn)
120:        Atskrindsumma = 0
            '***************************************************************************************************************
            '* Iegūstam bilances konta saldo
            '***************************************************************************************************************
130:        SQL_Query = "SELECT COUNT(*) FROM Parskats WHERE  Parskveids = " & Rindaskods & " AND Parskatkods = " & Parskatkods
160:        D1.CommandText = SQL_Query
170:        If CInt(D1.ExecuteScalar) > 0 Then
180:            D1.CommandText = "UPDATE Parskats SET " _
                & " Parskrinda1 = '" & rinda1teksts & "', " _
                & " Parskrinda2 ='" & rinda2teksts & "' " _
                & " WHERE " _
                & " Parskatkods = " & Parskatkods & " AND " _
                & " Parskveids = " & Rindaskods

190:            D1.ExecuteNonQuery()
200:        Else
210:            D1.CommandText = "INSERT INTO Parskats (Parskatkods, Parskveids, Parskrinda1, Parskrinda2) " _
                & " VALUES (" & Parskatkods & ", " & Rindaskods & ", '" & rinda1teksts & "', '" & rinda2teksts & "' )"
220:            D1.ExecuteNonQuery()
230:        End If


240:        SQL_Query = "SELECT ParskID FROM Parskats WHERE  Parskveids = " & Rindaskods & " AND Parskatkods = " & Parskatkods
250:        D1.CommandText = SQL_Query
260:        ParskID = CInt(D1.ExecuteScalar)

270:        Atskrindsumma = Atskrindsumma1(ParskID, datums1, datums2)

280:        D1.Dispose()

9000:       Exit Function
' As in the other overload, a failure yields Nothing, meaning 0. Captions written to Parskats
' before the failure stay there.
Kluda:
9020:       Atskrindsumma = Nothing
9030:       ErrorSystem.Kluda("cls_Zalktis_DB", "Atskrindsumma;(" & Parskatkods & ", " & Rindaskods & ", " & datums1 & ", " & datums2, Erl, Err.Number, Err.Source, Err.Description)
9040:       Err.Clear()
            Exit Function
        End Function
        ''' <summary>
        ''' Aprēķina atskaites rindas vērtību
        ''' </summary>
        ''' <param name="ID">rindas id</param>
        ''' <param name="datums1">datums no</param>
        ''' <param name="datums2">datums līdz</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend Shared Function Atskrindsumma1(ID As Decimal, datums1 As Date, datums2 As Date) As Decimal

10:         On Error GoTo Kluda
20:
50:         Atskrindsumma1 = 0

100:        '***************************************************************************************************************
            '* Apziņamies pareizos sql datus
            '***************************************************************************************************************

110:        Dim D1 As New OleDbCommand("", DBcnn)

120:        '***************************************************************************************************************
            '* Iegūstam bilances konta saldo
            '***************************************************************************************************************

500:        D1.CommandText = "SELECT * FROM Parskchild WHERE ParskID = " & ID
510:        Dim DR As OleDbDataReader = D1.ExecuteReader

            ' These are the debit and credit totals before datums2 16:00, refilled for each S row.
            ' Only the positive side counts, so a balance lands on one report line only: with
            ' debits of 1000 and credits of 400, "SD+" adds 600 while "SK+" adds 0.
            Dim D, K As Decimal


            ' Each Parskchild row adds or subtracts one figure for its Parskkonts, chosen by the
            ' letters in Skaitisana. A means turnover after datums1 14:00 and before datums2
            ' 16:00, and S means the balance before datums2 16:00. D or K picks the side, and + or
            ' - the sign. A is tested before S and D before K, and a row with neither + nor - adds
            ' nothing. With no rows at all the result stays 0.
            If DR.HasRows Then
530:            Do While DR.Read
                    '***************************************************************************************************************
                    '* Konti
                    '***************************************************************************************************************
540:                If InStr(UCase(DR.Item("Skaitisana")), "A") > 0 Then
                        '***************************************************************************************************************
                        '* Apgrozijumi
                        '***************************************************************************************************************
550:                    If InStr(UCase(DR.Item("Skaitisana")), "D") > 0 Then
                            '* Debets
560:                        If InStr(UCase(DR.Item("Skaitisana")), "+") > 0 Then
570:                            Atskrindsumma1 = Atskrindsumma1 + Saldoapr("DTA", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
580:                        ElseIf InStr(UCase(DR.Item("Skaitisana")), "-") > 0 Then
590:                            Atskrindsumma1 = Atskrindsumma1 - Saldoapr("DTA", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
600:                        End If
                            '* Kredīts
610:                    ElseIf InStr(UCase(DR.Item("Skaitisana")), "K") > 0 Then
620:                        If InStr(UCase(DR.Item("Skaitisana")), "+") > 0 Then
630:                            Atskrindsumma1 = Atskrindsumma1 + Saldoapr("KTA", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
640:                        ElseIf InStr(UCase(DR.Item("Skaitisana")), "-") > 0 Then
650:                            Atskrindsumma1 = Atskrindsumma1 - Saldoapr("KTA", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
660:                        End If

670:                    End If
680:                ElseIf InStr(UCase(DR.Item("Skaitisana")), "S") > 0 Then
                        '* Saldo

690:                    D = Saldoapr("DTB", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
710:                    K = Saldoapr("KTB", DR.Item("Parskkonts"), datums1, datums2, "Ls", -1)
                        '* Debets
720:                    If InStr(UCase(DR.Item("Skaitisana")), "D") > 0 Then
730:                        If InStr(UCase(DR.Item("Skaitisana")), "+") > 0 Then
740:                            Atskrindsumma1 = Atskrindsumma1 + CDec(IIf(D > K, D - K, 0))
750:                        ElseIf InStr(UCase(DR.Item("Skaitisana")), "-") > 0 Then
760:                            Atskrindsumma1 = Atskrindsumma1 - CDec(IIf(D > K, D - K, 0))
770:                        End If
                            '* Kredīts
780:                    ElseIf InStr(UCase(DR.Item("Skaitisana")), "K") > 0 Then
790:                        If InStr(UCase(DR.Item("Skaitisana")), "+") > 0 Then
800:                            Atskrindsumma1 = Atskrindsumma1 + CDec(IIf(K > D, K - D, 0))
810:                        ElseIf InStr(UCase(DR.Item("Skaitisana")), "-") > 0 Then
820:                            Atskrindsumma1 = Atskrindsumma1 - CDec(IIf(K > D, K - D, 0))
830:                        End If

840:                    End If
850:                End If
870:            Loop
880:        End If


890:        DR.Close()
900:        D1.Dispose()

9000:       Exit Function
' On error the total becomes Nothing, which is 0 for a Decimal, and the partial sum from rows
' already read is dropped.
Kluda:
9020:       Atskrindsumma1 = Nothing
9030:       ErrorSystem.Kluda("cls_Zalktis_DB", "Funkcija Atskrindsumma1; (" & ID & ", " & datums1 & ", " & datums2, Erl, Err.Number, Err.Source, Err.Description)
            ' The reader and command are released here too, because the error jump skips the
            ' normal close and dispose. Otherwise the reader would stay open on DBcnn. DR is
            ' tested for Nothing because ExecuteReader itself may be the call that failed.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
            If D1 IsNot Nothing Then D1.Dispose()
9040:       Err.Clear()
            Exit Function
        End Function


        ''' <summary>
        ''' Funkcija kura atgriež tabulas klienta notikuma teksta lauka saturu tekstu
        ''' </summary>
        ''' <param name="KlientsID">klienta ID</param>
        ''' <param name="PersNotikKods">klienta notikuma kods</param>
        ''' <returns>Klienta notikuma teksta lauka saturs</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetTekstsnoTabulasKlientaNotikums(KlientsID As Integer, PersNotikKods As String) As String
10:         On Error GoTo Kluda

30:         Using Db As New OleDbCommand("", DBcnn)

110:            GetTekstsnoTabulasKlientaNotikums = ""

                '* ****************************************************************
                '* Saskaņu piesaiste
                '* ****************************************************************
140:            Db.CommandText = "SELECT Teksts FROM PersNotik WHERE PersonalID = " & KlientsID _
                & " AND PersNotikKods = '" & Replace(PersNotikKods, "'", "''") & "'"
150:            GetTekstsnoTabulasKlientaNotikums = Db.ExecuteScalar

160:        End Using

6000:       Exit Function
' ExecuteScalar returns the Teksts of the first matching row. With no match it gives Nothing,
' which replaces the "" set earlier, so callers may receive Nothing. After an error the result
' keeps the last value assigned, and the event code is logged.
Kluda:
6040:       ErrorSystem.Kluda("cls_Zalktis_DB", "GetTekstsnoTabulasKlientaNotikums; PersNotikKods - " & PersNotikKods, Erl, Err.Number, Err.Source, Err.Description)
6050:       Err.Clear()
            Exit Function
        End Function
        ''' <summary>
        ''' funkcija kura pārbauda vai tabulā Klientaunotikums ir ieraksts par kliena notikumu kuram ir norādītas galvenās vērtības
        ''' </summary>
        ''' <param name="KN">norādīta strukttūra par klienta notikumu, kurai ir aizpildīti lauki KlientsID un KlientaNotikumaKods</param>
        ''' <returns>Ja atrasts tāds notikums, tad tiek atgbriezts minētā notikuma ID un aizpildītie pārējie lauki. Ja nav atrasts atgriež -1</returns>
        ''' <remarks></remarks>

        Friend Shared Function GetKlientaNotikumsUniKlientsIDunTips(KN As TabulaKlientaNotikums) As Integer
10:         On Error GoTo Kluda
20:         GetKlientaNotikumsUniKlientsIDunTips = -1

170:        Dim Db As New OleDbCommand("", DBcnn)

180:
1000:       '*****************************************************************************************************************
            '* cLASS parametru definēšana
            '*****************************************************************************************************************

1020:       Db.CommandText = "SELECT * FROM PersNotik WHERE PersonalID = " & KN.KlientsID _
            & " AND PersNotikKods = '" & Replace(KN.KlientaNotikumaKods, "'", "''") & "'"


1030:       Dim DR = Db.ExecuteReader

1100:       If DR.Read Then
1110:           GetKlientaNotikumsUniKlientsIDunTips = DR.Item("PersNotikID")
1120:           KN.KlientaNotikumsID = DR.Item("PersNotikID")
1130:           KN.KlientsID = DR.Item("PersonalID")
1140:           KN.KlientaNotikumaDatums = DR.Item("SDatums")
1150:           KN.KlientaNotikumaKods = DR.Item("PersNotikKods")
1160:           KN.KlientaNotikumaTeksts = DR.Item("Teksts")
1170:           KN.KlientaNotikumaDatumsBeigas = DR.Item("BDatums")
1180:           KN.KlientaNotikumaSumma = DR.Item("PersNotikSumma")
1190:           KN.KlientaNotikumaDokuments = DR.Item("PersNotikDokuments")
1200:           KN.KlientaNotikumaDokumentsNr = ""
1210:           KN.KlientaNotikumaValstsKods = DR.Item("ValstsKods")
1220:           KN.KlientaNotikumaProfKods = DR.Item("ProfKods")

1250:       End If
2240:       DR.Close()
2260:       Db.Dispose()
9000:       Exit Function
' The first matching PersNotik row is copied into KN field by field, and
' KlientaNotikumaDokumentsNr is always set to "" rather than read. Because KN is passed ByVal, the
' caller sees these writes only if TabulaKlientaNotikums is a reference type. Any runtime error
' returns -1, the same as a missing row, while fields set before the failing line keep their new
' values.
Kluda:
10000:      GetKlientaNotikumsUniKlientsIDunTips = -1

9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "GetKlientaNotikumsUniKlientsIDunTips; AvotsName:" & KN.AvotsName & " ;KlientsID:" & KN.KlientsID & "; PersNotikKods:" & KN.KlientaNotikumaKods & "; ValstsKods:" & KN.KlientaNotikumaValstsKods & ";ProfKods:" & KN.KlientaNotikumaProfKods, Erl.ToString, Err.Number, Err.Source, Err.Description)
            ' The reader is closed here because an error during the read skips the normal close.
            ' DR is tested for Nothing in case ExecuteReader was the call that failed.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
            If Db IsNot Nothing Then Db.Dispose()
9060:       Err.Clear()
            Exit Function

        End Function




        ''' <summary>
        ''' Funkcija kura atgriež atslēgvārdam piesaistīto vērtību
        ''' </summary>
        ''' <param name="pirm">atslēgvārds</param>
        ''' <returns>atslēgvārdam piesaistītā vērtība (ja atslēgvārds netiek atrasts, vai tā vērtība ir Null tad tiek atgriezta "")</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetAtslega(pirm As String) As String
10:         On Error GoTo kluda

90:         Dim Str As String
100:        Using Db As New OleDbCommand("", DBcnn)
110:            Dim DR As OleDbDataReader

120:            '* *****************************
                '* Tiek atlasīti dati
                '* *****************************
200:            Db.CommandText = "SELECT * FROM Atslega WHERE Key = '" & Replace(Trim(pirm), "'", "''") & "'"
210:            DR = Db.ExecuteReader


220:            If DR.Read Then
230:                If Not DR.Item("Value") Is DBNull.Value Then
240:                    Str = DR.Item("Value")
241:                Else
242:                    Str = ""
243:                End If
250:            Else
260:                Str = ""
270:            End If

300:            DR.Close()
310:        End Using

330:        GetAtslega = Str

6000:       Exit Function

' Only the first row for the trimmed key is read, and a missing key and a Null Value both give "".
' Apostrophes in the key are doubled so it stays inside the SQL literal. On error nothing is
' assigned to the result, so the caller receives Nothing rather than "".
kluda:

6040:       ErrorSystem.Kluda("cls_Zalktis_DB", "GetAtslega; pirm=" & pirm, Erl, Err.Number, Err.Source, Err.Description)
6050:       Err.Clear()
            Exit Function
        End Function

        ''' <summary>
        ''' Funkcija kura atgriež uz pašreizējā lietotāja vērtību norādīto atslēgvārdam piesaistīto vērtību
        ''' </summary>
        ''' <param name="pirm">atslēgvārds</param>
        ''' <returns>atslēgvārdam piesaistītā vērtība (ja atslēgvārds netiek atrasts, vai tā vērtība ir Null tad tiek atgriezta "")</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetAtslegaByUserID(pirm As String) As String
            ' Per-user settings share the Atslega table with global ones. They are told apart by a
            ' key prefix made of the user id, padded to three digits, followed by "===".
            Try

                ' For LietID 7 and pirm "Printer" the key looked up is "007===Printer". An id of
                ' 1000 or more yields more digits rather than being cut.
                Return GetAtslega(Sistēmdati.LietID.ToString("000") & "===" & pirm)
            Catch ex As Exception
                ' GetAtslega traps its own errors, so this catch sees only failures in building
                ' the key, and it maps them to "".
                ErrorSystem.KludaEx("GetAtslegaByUserID;pirm:" & pirm, ex)
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Funkcija kura atgriež vairāku atslēgvārdiem pieraistītās vērtības
        ''' </summary>
        ''' <param name="KeyWords">atslēgvārdi</param>
        ''' <returns>atslēgvārdiem piesaistītās vērtības, sakārtotas ievades secībā (Tukši lauki  - 'Nothing'</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetMultiKeyValues(KeyWords() As String) As String()
90:         Dim tmpstr As String = ""
            ' This is the write position in Funk. It advances once per key, so the output keeps
            ' the input order and duplicate keys each get their own slot.
            Dim kkaids As Integer = 0
            ' Funk is sized from KeyWords before the Try, so KeyWords must not be Nothing. An
            ' empty array gives an empty result.
            Dim Funk(KeyWords.Length - 1) As String

            Try
100:            Using Db As New OleDbCommand("", DBcnn)

110:                '* to jādara tikai pirmā reizē, pēc tam viss ir koplietošanā

120:
                    ' Only one reader is open at a time: each is closed before the same command
                    ' runs the next key's query, since a command cannot start a new reader while
                    ' its previous one is open.
                    Dim DR As OleDbDataReader
                    For Each Atslegvards In KeyWords

                        ' Missing keys and Null values are stored as "", not Nothing, so every
                        ' slot of a successful result holds a string.
                        tmpstr = ""

200:                    Db.CommandText = "SELECT * FROM Atslega WHERE Key = '" & Replace(Trim(Atslegvards), "'", "''") & "'"


210:                    DR = Db.ExecuteReader
220:                    If DR.Read Then
230:                        If Not DR.Item("Value") Is DBNull.Value Then
240:                            tmpstr = DR.Item("Value")
241:                        Else
242:                            tmpstr = ""
243:                        End If
250:                    Else
260:                        tmpstr = ""
270:                    End If

                        DR.Close()

                        Funk(kkaids) = tmpstr
                        kkaids = kkaids + 1

                    Next

310:            End Using

            Catch ex As Exception
                ' Any failure discards the partly filled array and returns Nothing. The log text
                ' holds the array's type name rather than the keys.
                ErrorSystem.KludaEx("GetMultiKeyValues;KeyWords" & KeyWords.ToString, ex)
                Return Nothing
            Finally

            End Try

330:        Return Funk

        End Function

        ''' <summary>
        ''' Reassembles a setting split over up to six Atslega rows: the base key, then the key with
        ''' suffixes 1 to 5, concatenated in that order.
        ''' </summary>
        Friend Shared Function GetKeyLongValues(KeyWord As String) As String

            ' The result stays "" when none of the six keys exists or all their values are Null.
            Dim Funk As String = ""

            ' Apostrophes are stripped from the key, not doubled, before it is placed inside the
            ' SQL literal.
            KeyWord = KeyWord.Replace("'", "")

            Try
                Using Db As New OleDbCommand("", DBcnn)
                    Dim DR As OleDbDataReader

                    ' For I = 0 the "0" is removed, which produces the bare key, while 1 to 5
                    ' append their digit. For "Footer" the keys read are Footer, Footer1, and so
                    ' on up to Footer5.
                    For I = 0 To 5
                        Db.CommandText = "SELECT * FROM Atslega WHERE Key = '" & Trim(KeyWord) & I.ToString.Replace("0", "") & "'"
                        DR = Db.ExecuteReader
                        ' A missing or Null part is skipped rather than ending the loop, so with
                        ' Footer2 absent, Footer3 is still appended.
                        If DR.Read Then
                            If Not DR.Item("Value") Is DBNull.Value Then
                                Funk &= DR.Item("Value")
                            End If
                        End If
                        ' The reader is closed on each pass so the same command can run the next
                        ' key's query.
                        DR.Close()
                    Next
                End Using

            Catch ex As Exception
                ' On error the text gathered so far is discarded and "" is returned.
                ErrorSystem.KludaEx("GetKeyLongValues;KeyWords" & KeyWord, ex)
                Return ""
            Finally

            End Try

            Return Funk

        End Function

        ''' <summary>
        ''' Funkcija kura atgriež norādītajā lietotajam un vairāku atslēgvārdiem piesaistītās vērtības
        ''' </summary>
        ''' <param name="KeyWords">atslēgvārdi</param>
        ''' <returns>atslēgvārdiem piesaistītās vērtības, sakārtotas ievades secībā (Tukši lauki 'Nothing')</returns>
        Friend Shared Function GetMultiKeyValuesbyUserID(KeyWords() As String) As String()

            Try

                ' Holds prefixed copies of the keys, in the same length and order as KeyWords, so
                ' GetMultiKeyValues returns values aligned with the caller's array.
                Dim tmpStr(KeyWords.Length - 1) As String

                Dim kkaids As Integer = 0

                For Each pirm In KeyWords
                    ' For LietID 12 the keys {"A","B"} become {"012===A","012===B"}.
                    tmpStr(kkaids) = Sistēmdati.LietID.ToString("000") & "===" & pirm
                    kkaids = kkaids + 1
                Next
                ' GetMultiKeyValues handles its own errors and returns Nothing for them, so this
                ' method returns Nothing from either path.
                Return GetMultiKeyValues(tmpStr)
            Catch ex As Exception
                ErrorSystem.KludaEx("GetMultiKeyValuesbyUserID;KeyWords:" & KeyWords.ToString, ex)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Funkcija kura atgriež konta pirmatslēgu
        ''' </summary>
        ''' <param name="Konts">Konts</param>
        ''' <returns>KontsID vai -1</returns>
        Friend Shared Function GetAccountIDByAccount(Konts As String) As Integer

            Try
                Dim SQL As String
                Dim Funk As Integer
                Using Db As New OleDbCommand("", DBcnn)
                    ' Konts passes through Dažādi.sql_txt before being quoted and must equal the
                    ' stored code exactly.
                    SQL = "SELECT AccountID FROM Account WHERE Konts = '" & Dažādi.sql_txt(Konts) & "'"
                    Db.CommandText = SQL
                    Dim DR As OleDbDataReader = Db.ExecuteReader
                    ' Only the first matching row is used.
                    If DR.Read Then
                        ' Convert.ToInt32 raises on a Null AccountID, and the catch below turns
                        ' that into -1.
                        Funk = Convert.ToInt32(DR.Item("AccountID"))
                    Else
                        Funk = -1
                    End If
                    DR.Close()
                End Using

                Return Funk
            Catch ex As Exception
                ' Errors and a missing account both give -1, so a negative result covers both
                ' cases.
                ErrorSystem.KludaEx("GetAccountIDFromAccount;Konts:" & Konts, ex)
                Return -1
            End Try
        End Function


        ''' <summary>
        ''' Funkcija kura atgriež dotā konta preces atlikumu dotajā datumā
        ''' </summary>
        ''' <param name="datums">datums</param>
        ''' <param name="kont">konts</param>
        ''' <param name="prece">preces ID</param>
        ''' <returns>summa (+) - debeta, (-) -kredīta</returns>
        ''' <remarks></remarks>
        Friend Shared Function Precu_daudzuma_atlikums(Datums As Date, kont As String, prece As String) As Decimal
10:         On Error GoTo Kluda
20:
100:        Precu_daudzuma_atlikums = 0
110:        Dim daK As Decimal
120:        Dim kaK As Decimal

130:        Dim tmpP As String

140:        Using Db As New OleDbCommand("", DBcnn)
150:
160:            tmpP = "SELECT SUM(IIF(Hronokont.DKonts = '" & Replace(kont, "'", "''") & "', Hronokont.DDaudzums,0)) AS DD, " _
                & "SUM(IIF(Hronokont.KKonts = '" & Replace(kont, "'", "''") & "', Hronokont.DDaudzums,0)) AS KD " _
                & "FROM Hrono, Hronokont " _
                & "WHERE Hrono.HronoID = Hronokont.HronoID " _
                & "AND Datums < #" & Format(Datums, "MM\/dd\/yyyy") & " 04:00:00 PM# " _
                & "AND Kontets = 1 AND PreceID = '" & Replace(prece, "'", "''") & "'"

170:            Db.CommandText = tmpP
180:            Dim DR As OleDbDataReader = Db.ExecuteReader

190:            DR.Read()


230:            daK = IIf(IsDBNull(DR.Item("DD")), 0, DR.Item("DD"))
240:            kaK = IIf(IsDBNull(DR.Item("KD")), 0, DR.Item("KD"))

250:            Precu_daudzuma_atlikums = daK - kaK

260:            DR.Close()
270:        End Using

6000:       Exit Function

' Returns the product's quantity balance on kont: DDaudzums summed where kont is the debit
' account, minus DDaudzums summed where kont is the credit account. Only posted entries before
' Datums 16:00 count, and 10 units in with 4 out give 6. Null sums count as 0. On error the
' handler only logs, and the result is the last value assigned, which is 0 if the failure came
' before the subtraction.
Kluda:
6040:       ErrorSystem.Kluda("cls_Zalktis_DB", "Precu_daudzuma_atlikums; Datums=" & Datums.ToShortDateString & ";kont=" & kont & ";prece=" & prece, Erl, Err.Number, Err.Source, Err.Description)
        End Function

        ''' <summary>
        ''' Funkcija, kura pēc pēdējā bilances datuma nosaka cenu, speciālām vajadzībām
        ''' </summary>
        ''' <param name="Datums">datums, līdz kuram jāņem vērtība </param>
        ''' <param name="kont">konta kods, pēc kura izvēlam</param>
        ''' <param name="prece">preces kods, pēc kura izvēlāmies</param>
        ''' <returns>vērtība</returns>
        ''' <remarks></remarks>
        Friend Shared Function Bilancescenasnoteiksanaprecei(Datums As Date, kont As String, prece As String) As Decimal
10:         On Error GoTo Kluda

100:        Bilancescenasnoteiksanaprecei = 0
110:
120:        Dim tmpP As String
130:
131:        Dim daD, kaD As Decimal
140:        Dim Db As New OleDbCommand("", DBcnn)
150:
160:        tmpP = "SELECT SUM(IIF(Hronokont.DKonts = '" & Replace(kont, "'", "''") & "', Hronokont.SummaLVL,0)) AS DS, " _
            & "SUM(IIF(Hronokont.KKonts = '" & Replace(kont, "'", "''") & "', Hronokont.SummaLVL,0)) AS KS, " _
            & "SUM(IIF(Hronokont.DKonts = '" & Replace(kont, "'", "''") & "', Hronokont.DDaudzums,0)) AS DD, " _
            & "SUM(IIF(Hronokont.KKonts = '" & Replace(kont, "'", "''") & "', Hronokont.DDaudzums,0)) AS KD " _
            & "FROM Hrono, Hronokont " _
            & "WHERE Hrono.HronoID = Hronokont.HronoID " _
            & "AND Datums < #" & Datums.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# " _
            & "AND Kontets = 1 AND PreceID = '" & Replace(prece, "'", "''") & "'"

170:        Db.CommandText = tmpP
180:        Dim DR As OleDbDataReader = Db.ExecuteReader

190:        If DR.Read Then


200:            If IsDBNull(DR.Item("DD")) Then
                    ' A Null sum occurs only when no posting matches at all, because the IIF turns
                    ' non-matching rows into 0. It is taken as zero so that the zero-balance test
                    ' below skips the division.
                    daD = 0
                Else
                    daD = DR.Item("DD")
                End If

210:            If IsDBNull(DR.Item("KD")) Then
                    kaD = 0
                Else
                    ' The price is the absolute value of the value balance divided by the quantity
                    ' balance. With DS 150, KS 50, DD 20 and KD 10 the result is |100 / 10| = 10.
                    ' With a zero quantity balance the result stays 0.
                    kaD = DR.Item("KD")
                End If

230:            If daD - kaD <> 0 Then
240:                Bilancescenasnoteiksanaprecei = Math.Abs((CDec(DR.Item("DS")) - CDec(DR.Item("KS"))) / (CDec(DR.Item("DD")) - CDec(DR.Item("KD"))))
250:            End If

260:        End If
261:        DR.Close()
270:        Db.Dispose()


6000:       Exit Function

' Errors are logged with the inputs, and the result keeps the last value assigned, which is 0
' unless the division had already been stored.
Kluda:
6040:       ErrorSystem.Kluda("cls_Zalktis_DB", "bilancescenasnoteiksanaprecei; Datums=" & Datums.ToShortDateString & ";kont=" & kont & ";prece=" & prece, Erl, Err.Number, Err.Source, Err.Description)

        End Function

        ''' <summary>
        ''' Funkcija kura atgriež dotā konta preces atlikumu dotajā datumā
        ''' </summary>
        ''' <param name="datums">datums</param>
        ''' <param name="kont">konts</param>
        ''' <param name="prece">preces ID</param>
        ''' <returns>summa (+) - debeta, (-) -kredīta</returns>
        ''' <remarks></remarks>
        Friend Shared Function Precu_vertibas_atlikums(Datums As Date, kont As String, prece As String) As Decimal
10:         On Error GoTo Kluda
20:
100:        Precu_vertibas_atlikums = 0
110:
120:        Dim tmpP As String
130:
140:        Dim Db As New OleDbCommand("", DBcnn)
150:        Dim daS, kaS As Decimal

160:        tmpP = "SELECT SUM(IIF(Hronokont.DKonts = '" & Replace(kont, "'", "''") & "', Hronokont.SummaLVL,0)) AS DS, " _
            & "SUM(IIF(Hronokont.KKonts = '" & Replace(kont, "'", "''") & "', Hronokont.SummaLVL,0)) AS KS " _
            & "FROM Hrono, Hronokont " _
            & "WHERE Hrono.HronoID = Hronokont.HronoID " _
            & "AND Datums < #" & Format(Datums, "MM\/dd\/yyyy") & " 04:00:00 PM# " _
            & "AND Kontets = 1 AND PreceID = '" & Replace(prece, "'", "''") & "'"

170:        Db.CommandText = tmpP
180:        Dim DR As OleDbDataReader = Db.ExecuteReader

190:        DR.Read()

230:        daS = IIf(IsDBNull(DR.Item("DS")), 0, DR.Item("DS"))
240:        kaS = IIf(IsDBNull(DR.Item("KS")), 0, DR.Item("KS"))


250:        Precu_vertibas_atlikums = daS - kaS


260:        DR.Close()
270:        Db.Dispose()


6000:       Exit Function

' This is the value counterpart of Precu_daudzuma_atlikums: SummaLVL where kont is debited, minus
' SummaLVL where it is credited, over posted entries before Datums 16:00, with Null sums as 0.
' Debits of 300 and credits of 120 give 180, and a positive result means a debit balance.
Kluda:
6040:       ErrorSystem.Kluda("cls_Zalktis_DB", "Precu_vertibas_atlikums", Erl, Err.Number, Err.Source, Err.Description)
        End Function
        ''' <summary>
        ''' Funkcija kura atgriež norādītās valūtas likmi pret bilances valūtu norādītajā datumā
        ''' </summary>
        ''' <param name="Valkods">valūtas kods</param>
        ''' <param name="Datums">datums</param>
        ''' <returns>valūtas likme, ja tāda nepastāv tiek atgriezts 0</returns>
        ''' <remarks></remarks>
        Friend Shared Function Valkurss(Valkods As String, Datums As Date) As Decimal
10:         On Error GoTo kluda
20:         Dim Db As New OleDbCommand("", DBcnn)

30:         Valkurss = 0

            '*************************************************************************************************************************************************
            '* latiem un eiro iestāšanas gala kurss ir 1
            '*************************************************************************************************************************************************
50:         If Valkods = Sistēmdati.BilancesValuta Then
60:             Valkurss = 1
                ' The base currency is its own rate, so no database query runs for it.
                Db.Dispose()
70:             Exit Function
            End If

100:        Db.CommandText = "SELECT COUNT(*) FROM Nauda WHERE Kods = '" & Replace(Trim(Valkods), "'", "''") & "'"

110:        If Not CInt(Db.ExecuteScalar) > 0 Then
120:            Db.Dispose()
123:            Exit Function
            End If

220:        Db.CommandText = "SELECT COUNT(*) FROM Naudaskurss WHERE Valutaskods = '" & Replace(Trim(Valkods), "'", "''") _
            & "' AND FORMAT(Datums,'MM\/DD\/YYYY') = '" & Format(Datums, "MM\/dd\/yyyy") & "'"
250:        If CInt(Db.ExecuteScalar) > 0 Then
260:            Db.CommandText = "SELECT Rate FROM Naudaskurss WHERE Valutaskods = '" & Replace(Trim(Valkods), "'", "''") _
               & "' AND FORMAT(Datums,'MM\/DD\/YYYY') = '" & Format(Datums, "MM\/dd\/yyyy") & "'"
265:            If Sistēmdati.BilancesValuta = "LVL" Then
270:                Valkurss = Db.ExecuteScalar
271:            ElseIf Sistēmdati.BilancesValuta = "EUR" Then
272:                Valkurss = 1 / CDec(Db.ExecuteScalar)

273:            End If

                '*****************************************************************************
                '* Pagaidu lieta, ja nav tur kurss, tad panem esosso
                '*****************************************************************************
280:        Else
281:            If Valkods = GetAtslega("pastvalkods1") _
                    And Sistēmdati.BilancesValuta = "LVL" Then
282:                Valkurss = Val(GetAtslega("pastvalkurss1")) * 0.000001
283:                Db.CommandText = "INSERT INTO Naudaskurss (Rate, Datums, Valutaskods) VALUES (" & Replace(Valkurss, ",", ".") _
                    & ", #" & Format(Datums, "MM\/dd\/yyyy") & "#, '" & Replace(Trim(Valkods), "'", "''") & "')"
284:                Db.ExecuteNonQuery()
285:            Else
290:                Valkurss = Nothing
291:            End If
300:        End If
310:        Db.Dispose()
9010:       Exit Function
' Rates are matched on the date alone, because both sides are formatted to month/day/year text.
' With a stored rate the result is Rate itself under an LVL base, 1 / Rate under EUR, and 0 under
' any other base. With no rate for that day, only the currency named by pastvalkods1 under an LVL
' base gets a fallback: pastvalkurss1 times 0.000001, so 1500000 gives 1.5. That rate is written
' with its comma turned into a point and inserted into Naudaskurss for the date. Otherwise the
' result is 0.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "Valkurss;Valkods=" & Valkods & ";Datums=" & Datums, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            Exit Function
        End Function
        ''' <summary>
        ''' Funkcija kura atgriež pirmo pasūtītāja ID;
        ''' </summary>
        ''' <returns>pirmā pasūtītāja ID, vai </returns>
        ''' <remarks>Ja neatrod tiek atgriezts -1</remarks>
        Friend Shared Function PasuPersonalID() As Integer
10:         On Error GoTo kluda
20:         Dim D1 As New OleDbCommand("", DBcnn)

30:         PasuPersonalID = -1


            '*****************************************************************************************************
            '* Ja neatrod pirmo lietotāju, tad jāpieprasa beidzot kāds iespiest datus
            '*****************************************************************************************************
210:        D1.CommandText = "SELECT COUNT(*) FROM Personal WHERE Tips = 2"
220:        If Not CInt(D1.ExecuteScalar) > 0 Then
230:            MessageBox.Show("Lūdzu vispirms galvenajos parametros ievadīt jūsu uzņēmuma datus, tad pēc tam varat turpināt jūsu darbības !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
260:        End If

300:        D1.CommandText = "SELECT TOP 1 PersonalID FROM Personal WHERE Tips = 2 "

310:        PasuPersonalID = D1.ExecuteScalar
320:        D1.Dispose()
9010:       Exit Function
' Returns the first Personal row with Tips = 2. When none exists, the user is warned with a
' message box and the next query still runs. Its Nothing result converts to 0, so 0 rather than -1
' comes back in that case.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", System.Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()

        End Function
        ''' <summary>
        ''' Funkcija kura pēc dotā hronoID atgriež gadaID
        ''' </summary>
        ''' <param name="HronoID">hronoID</param>
        ''' <returns>atrastais gadID, vai </returns>
        ''' <remarks>Ja neatrod tiek atgriezta -1</remarks>
        Friend Shared Function GadaID_No_HronoID(HronoID As Integer) As Integer
10:         On Error GoTo kluda
20:         Using D1 As New OleDbCommand("", DBcnn)


                '***************************************************************************
                '* Izņemam gadID
                '***************************************************************************
210:            D1.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & HronoID
300:            If Not IsNothing(D1.ExecuteScalar) Then
310:                GadaID_No_HronoID = D1.ExecuteScalar
320:            Else
330:                GadaID_No_HronoID = -1
340:            End If

350:        End Using
9010:       Exit Function
' With no Hrono row ExecuteScalar yields Nothing and the result is -1; otherwise the query runs a
' second time to fetch the value. On error the result is 0, the Integer default, because nothing
' was assigned.
kluda:
9050:       ErrorSystem.Kluda("GadaID_No_HronoID", System.Reflection.MethodBase.GetCurrentMethod.Name, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Returns a new PersonalInfo filled from the Personal row with that id, or one whose
        ''' PersonalID is -1 when no row matches.
        ''' </summary>
        Friend Shared Function DabutPersonalInfo(PersonalID As Integer) As PersonalInfo
10:         On Error GoTo kluda


11:         DabutPersonalInfo = New PersonalInfo
            '***************************************************************************************
            '* Pieņemam, ka ir, bet tāda var arī nebūt
            '***************************************************************************************
21:         Dim DR As OleDbDataReader = Nothing
20:         Using Komanda As New OleDbCommand("", DBcnn)
30:             Komanda.CommandText = "SELECT * FROM Personal" _
                  & " WHERE PersonalID  = " & PersonalID

31:             DR = Komanda.ExecuteReader

40:             If DR.Read Then
50:                 DabutPersonalInfo.PersonalID = DR.Item("PersonalID")
60:                 DabutPersonalInfo.Name = DR.Item("Name")
                    ' Columns are assigned as read, so whether a Null raises depends on the
                    ' PersonalInfo member types. Only AccessID and P go through Convert.ToString,
                    ' which turns a Null into an empty string.
                    DabutPersonalInfo.Vards = DR.Item("Vards")

70:                 DabutPersonalInfo.Adresscity = DR.Item("Adresscity")
80:                 DabutPersonalInfo.Adressstreet = DR.Item("Adressstreet")
                    DabutPersonalInfo.Pastaindekss = DR.Item("Pastaindekss")
90:                 DabutPersonalInfo.BankName = DR.Item("Bankname")
100:                DabutPersonalInfo.Bankcode = DR.Item("Bankcode")
110:                DabutPersonalInfo.konts1 = DR.Item("Konts1")
120:                DabutPersonalInfo.PaseID = DR.Item("PaseID")
130:                DabutPersonalInfo.NmrNr = DR.Item("NmrNr")
140:                DabutPersonalInfo.PvnNr = DR.Item("PvnNr")
150:                DabutPersonalInfo.tips = DR.Item("Tips")
160:                DabutPersonalInfo.Tips1 = DR.Item("Tips1")
170:                DabutPersonalInfo.AccessID = Convert.ToString(DR.Item("AccessID"))
180:                DabutPersonalInfo.P = Convert.ToString(DR.Item("P"))
190:                DabutPersonalInfo.Piezimes = DR.Item("Piezimes")
200:                DabutPersonalInfo.Numurators = DR.Item("Numurators")
210:                DabutPersonalInfo.PTips = DR.Item("PTips")


                    DabutPersonalInfo.ValstsID = DR.Item("ValstsID")

220:            Else
230:                DabutPersonalInfo.PersonalID = -1
300:            End If

310:            DR.Close()
320:        End Using
9010:       Exit Function
' On error the object comes back filled up to the failing column, and PersonalID may already hold
' the found id.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "DabutPersonalInfo; " & PersonalID, Erl, Err.Number, Err.Source, Err.Description)
            ' The reader is closed here because the error jump skips the close above. The command
            ' is still disposed by its Using block.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
9060:       Err.Clear()

        End Function

        ''' <summary>
        ''' Funkcija kura atgriež norādītās ValutasKods preces cenu
        ''' </summary>
        ''' <param name="PreceSarakstsID">Preces unikālais identifikātors valstī</param>
        ''' <param name="ValutaKods">valūtas kods</param>
        ''' <returns>Tukšs PrecesCenas struktūra ja neatrasta norādītā cena, vai pildīts PrecesCenas struktūra</returns>
        ''' <remarks></remarks>
        Friend Shared Function DabutPrecesCenas(PreceSarakstsID As Integer, ValutaKods As String) As PrecesCenas
10:         On Error GoTo kluda


11:         DabutPrecesCenas = New PrecesCenas
            '***************************************************************************************
            '* Pieņemam, ka ir, bet tāda var arī nebūt
            '***************************************************************************************
20:         Using Komanda As New OleDbCommand("", DBcnn)
21:             Dim DR As OleDbDataReader
30:             Komanda.CommandText = "SELECT * FROM PreceCena" _
                  & " WHERE PreceSarakstsID  = " & PreceSarakstsID & " AND ValutaKods = '" & Replace(ValutaKods, "'", "''") & "'"

31:             DR = Komanda.ExecuteReader

40:             If DR.Read Then
50:                 DabutPrecesCenas.PreceCenaID = DR.Item("PreceCenaID")
60:                 DabutPrecesCenas.PreceSarakstsID = DR.Item("PreceSarakstsID")
70:                 DabutPrecesCenas.ValutaKods = DR.Item("ValutaKods")
80:                 DabutPrecesCenas.Cena_iep = DR.Item("Cena_iep")
90:                 DabutPrecesCenas.Cena_pard = DR.Item("Cena_pard")
100:                DabutPrecesCenas.Cena_1 = DR.Item("Cena_1")
110:                DabutPrecesCenas.Cena_2 = DR.Item("Cena_2")
120:                DabutPrecesCenas.Cena_3 = DR.Item("Cena_3")
220:            Else
230:                DabutPrecesCenas.PreceCenaID = -1
300:            End If

310:            DR.Close()
320:        End Using
9010:       Exit Function
' Reads the PreceCena row for the product and currency. A missing row gives an empty PrecesCenas
' with PreceCenaID -1, and an error returns the object filled up to the failing column.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "DabutPrecesCenas: " & PreceSarakstsID & ";" & ValutaKods, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Funkcija kura pēc PreceSarakstsID atrod atbilstošo precesID
        ''' </summary>
        ''' <param name="PreceSarakstsID">Preces unikālais identifikātors valstī</param>
        ''' <returns>Tukšs PreceID ja neatrasta norādītā cena, vai ja atradd tad atrastā precesID</returns>
        ''' <remarks></remarks>
        Friend Shared Function DabutPreceIDNoPrecuSarakstsID(PreceSarakstsID As Integer) As String
10:         On Error GoTo kluda
11:         DabutPreceIDNoPrecuSarakstsID = ""


            '***************************************************************************************
            '* Pieņemam, ka ir, bet tāda var arī nebūt
            '***************************************************************************************
20:         Using Komanda As New OleDbCommand("", DBcnn)
21:             Dim DR As OleDbDataReader
30:             Komanda.CommandText = "SELECT PreceID FROM Prece" _
                  & " WHERE PreceSarakstsID  = " & PreceSarakstsID

31:             DR = Komanda.ExecuteReader

40:             If DR.Read Then
50:                 DabutPreceIDNoPrecuSarakstsID = DR.Item("PreceID")
300:            End If

310:            DR.Close()
320:        End Using
9010:       Exit Function
' Returns PreceID from the first Prece row with that PreceSarakstsID, or "" when none is found or
' the error came before the assignment.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "DabutPreceIDNoPrecuSarakstsID: " & PreceSarakstsID, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Funkcija kura Svītrkoda vērtībai atrod un atbilstošu precesID
        ''' </summary>
        ''' <param name="Svitrkods">Svītrkods</param>
        ''' <returns>Tukšs PreceID ja neatrasta norādītā cena, vai ja atradd tad atrastā precesID</returns>
        ''' <remarks></remarks>
        Friend Shared Function DabutPreceIDNoSvitrkods(Svitrkods As String) As String
10:         On Error GoTo kluda
11:         DabutPreceIDNoSvitrkods = ""


            '***************************************************************************************
            '* Pieņemam, ka ir, bet tāda var arī nebūt
            '***************************************************************************************
20:         Using Komanda As New OleDbCommand("", DBcnn)
21:             Dim DR As OleDbDataReader
30:             Komanda.CommandText = "SELECT PreceID FROM Prece" _
                  & " WHERE Svitrkods  = '" & Dažādi.xmlTekstaParbaude(Svitrkods) & "'"

31:             DR = Komanda.ExecuteReader

40:             If DR.Read Then
50:                 DabutPreceIDNoSvitrkods = DR.Item("PreceID")
300:            End If

310:            DR.Close()
320:        End Using
9010:       Exit Function
' Looks up the product in the same way by Svitrkods. The barcode passes through
' Dažādi.xmlTekstaParbaude before being placed between quotes, and a miss returns "".
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "DabutPreceIDNoSvitrkods: " & Svitrkods, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Funkcija kura Svītrkods vērtībai atrod un atbilstošu PrecuSarakstaID
        ''' </summary>
        ''' <param name="Svitrkods">Svītrkods</param>
        ''' <returns>Tukšs PreceID ja neatrasta norādītā cena, vai ja atradd tad atrastā precesID</returns>
        ''' <remarks></remarks>
        Friend Shared Function DabutPrecuSarakstsIDNoSvitrkods(Svitrkods As String) As Integer
10:         On Error GoTo kluda
11:         DabutPrecuSarakstsIDNoSvitrkods = -1


            '***************************************************************************************
            '* Pieņemam, ka ir, bet tāda var arī nebūt
            '***************************************************************************************
20:         Using Komanda As New OleDbCommand("", DBcnn)
21:             Dim DR As OleDbDataReader
30:             Komanda.CommandText = "SELECT ID FROM Prece" _
                  & " WHERE Svitrkods  = '" & Dažādi.xmlTekstaParbaude(Svitrkods) & "'"

31:             DR = Komanda.ExecuteReader

40:             If DR.Read Then
50:                 DabutPrecuSarakstsIDNoSvitrkods = DR.Item("ID")
300:            End If

310:            DR.Close()
320:        End Using
9010:       Exit Function
' Returns the ID column of the first Prece row with that barcode, or -1 when none matches or the
' lookup fails.
kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "DabutPrecuSarakstsIDNoSvitrkods: " & Svitrkods, Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Funkcija kura pēc norādītā dokumenta ID atrod un aiztupina nākamo dokumenta numuru
        ''' </summary>
        ''' <param name="DokID">dokumenta ID</param>
        ''' <returns>string vērtība, kuru lieto kā nākamo numuru dotajā dokumentā</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetDokumentaNumuru(DokID As Integer, konts As String) As String
10:         On Error GoTo Kluda
20:         Dim tmpP As String
30:         Dim garums, daladauda As Decimal
40:
41:         Dim tmpZero As String = ""
42:         '*******************************************************
            '* Pirmā daļa
            '*******************************************************
50:         If Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2garums")) <= 1 Then
51:             garums = 1
52:         ElseIf Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2garums")) > 15 Then
53:             garums = 15
54:         Else
55:             garums = Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2garums"))
56:         End If
57:         For I = 1 To garums
58:             tmpZero = tmpZero & "0"
59:         Next

            '*******************************************************
            '* 
            '*******************************************************
100:        tmpP = GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-1dala")
            '*******************************************************
            '* Otra daļa
            '*******************************************************
200:        daladauda = Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2dala"))
            '*******************************************************
            '* mehānisms kā sameklēdūams numurs, 0, ja 1 tad limenis netiek atslēgts, ja >1 tad līmenis tiek atslēgts
            '*******************************************************

201:        If Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2max")) = 0 Then

202:            DatuIevade.SetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2dala", CStr(daladauda + 1).Trim)
203:            tmpP = tmpP & daladauda.ToString(tmpZero)
                '* 2max skaitlis, kas norāda līdz cikam skaitīt. Ja beidzas, tad skaitīšana apstājās
                '*******************************************************
210:        Else
211:            If daladauda > Val(GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2max")) Then
212:                GetDokumentaNumuru = "."
213:                Exit Function
                End If
230:            DatuIevade.SetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-2dala", CStr(daladauda + 1).Trim)
240:            tmpP = tmpP & daladauda.ToString(tmpZero)
250:
299:        End If
            '*******************************************************
            '* 2max skaitlis, kas norāda līdz cikam skaitīt. Ja beidzas, tad skaitīšana apstājās
            '*******************************************************

            '*******************************************************
            '* Trešā daļa
            '*******************************************************
300:        tmpP = tmpP & GetAtslega("Auton" & DokID.ToString("00") & konts.Trim & "-3dala")
            '******************************************************************************\
400:        GetDokumentaNumuru = tmpP
9010:       Exit Function
' Settings are read under "Auton" + DokID as two digits + trimmed konts + a suffix, so DokID 3
' with konts "2310" gives "Auton032310-2dala". The number is -1dala, then the -2dala counter
' padded to -2garums digits (clamped to 1..15), then -3dala, and counter + 1 is stored back first.
' With "INV-", counter 42, length 5 and "/A" the result is "INV-00042/A", and the counter becomes
' 43. A nonzero -2max stops counting: past it, "." is returned and nothing is stored.
Kluda:
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "GetDokumentaNumuru", Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function


        ''' <summary>
        ''' Funkcija kura pēc norādītā datuma atrod un atgriež norādītajam datumam atbilstošo ID;
        ''' </summary>
        ''' <param name="datums">norādītais datums</param>
        ''' <returns>norādītajam datumam atbilstošais ID</returns>
        ''' <remarks></remarks>
        Friend Shared Function GadaID(datums As Date) As Integer
10:         On Error GoTo Kission
90:         Dim tmpGadaID As Integer
            ' The year in which the reporting year starts. It is moved back one year for dates
            ' before the start month.
            Dim gads As Integer
            ' The start month of the reporting year, read from the Parskataperiods setting. Val
            ' gives 0 when the setting is missing, which sends every date to the last branch
            ' below.
            Dim mēnesis As Integer

100:        gads = datums.Year
200:        mēnesis = Val(GetAtslega("Parskataperiods"))

1010:       If datums.Month < mēnesis Then
                '* ja ielasīts mēnesis kurais ir mazāks par gada sākuma mēnesi, tad
                '* tas pietiek ar vienu gadu atpakaļ un tā kā sākuma datums iet uočzību, tad pēc tā gads vairs nav ielasītais
                gads = gads - 1
                ' With a July start, 15 March 2020 belongs to the year that began in July 2019, so
                ' the counter key is "GadaID20197".
                tmpGadaID = Val(GetAtslega("GadaID" & Trim(gads) & Trim(mēnesis)))
                ' The read-increment-write gives each call a fresh number: a stored 41 returns 42
                ' and leaves 42 behind, and a missing key starts at 1.
                tmpGadaID = tmpGadaID + 1
                ' The new value is written before returning, so the number counts as taken even if
                ' the caller never uses it.
                DatuIevade.SetAtslega("GadaID" & Trim(gads) & Trim(mēnesis), Trim(tmpGadaID))
            ElseIf mēnesis = 1 Then
                '* ja gada sākuma mēnesis ir pirmais tad nekas cits neatliek kā piesaistīts gadam arī ID
                tmpGadaID = Val(GetAtslega(gads))
                ' With a January start the reporting year is the calendar year, and the counter
                ' sits under the bare year key such as "2020". GetAtslega receives the Integer
                ' converted to text.
                tmpGadaID = tmpGadaID + 1
                DatuIevade.SetAtslega(Trim(gads), Trim(tmpGadaID))
            Else
                '* pēc sākuma datuma atzīmes kļūst grūtāk, ja mēnesis lielāks par pirmo
                '* patiesibā gads domats kā kaut kas vairāk
                tmpGadaID = Val(GetAtslega("GadaID" & Trim(gads) & Trim(mēnesis)))
                ' Dates in or after a later start month stay in their own calendar year: with a
                ' July start, 10 August 2020 uses "GadaID20207".
                tmpGadaID = tmpGadaID + 1
                DatuIevade.SetAtslega("GadaID" & Trim(gads) & Trim(mēnesis), Trim(tmpGadaID))
            End If

            ' Returns the incremented value, not the value that was read.
            GadaID = tmpGadaID

9000:       Exit Function
' On error the result is -1, and the logged text includes that -1.
Kission:
9020:       GadaID = -1
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "GadaID - " & datums.ToShortDateString & " - " & GadaID & " -", Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

        ''' <summary>
        ''' Funkcija kura pēc norādītā datuma atrod un atgriež norādītajam datumam atbilstošo ID;
        ''' </summary>
        ''' <param name="datums">norādītais datums</param>
        ''' <returns>norādītajam datumam atbilstošais ID</returns>
        ''' <remarks></remarks>
        Friend Shared Function KomunrekGadaID(datums As Date) As Integer
10:         On Error GoTo Kission
90:         Dim tmpGadaID As Integer
            ' Keeps one counter per calendar year under "Komunrek-GadaID" + year, with no
            ' reporting-period shift. For 2021 a stored 9 returns 10 and stores 10.
            Dim gads As Integer

100:        gads = datums.Year
            tmpGadaID = Val(GetAtslega("Komunrek-GadaID" & Trim(gads)))
            tmpGadaID = tmpGadaID + 1
            ' The new value is stored before returning, so repeated calls in the same year never
            ' hand out the same number twice.
            DatuIevade.SetAtslega("Komunrek-GadaID" & Trim(gads), Trim(tmpGadaID))

            KomunrekGadaID = tmpGadaID

9000:       Exit Function
' On error -1 is returned and logged together with the date.
Kission:
9020:       KomunrekGadaID = -1
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "komunrekGadaID - " & datums.ToShortDateString & " - " & KomunrekGadaID & " -", Erl, Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
        End Function

    End Class
End Namespace
