' Inserts or updates one row each in the Prece, PreceCena, Account, Personal and PersNotik tables
' over the shared connection DBcnn, which must already be open because none of these routines
' opens it. Each routine first runs a SELECT COUNT(*) on the row's key: a count above zero builds
' an UPDATE, and zero builds an INSERT. The SQL is assembled as text, with string values passed
' through sql_txt and decimals through xmlCiparuParbaude. Errors go through On Error GoTo to a
' handler that logs via ErrorSystem.Kluda and returns a failure value: "" for the string-returning
' routines and -1 for the integer ones.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Msg

Namespace Zalktis_DB


    Partial Friend Class DatuIevade


        ''' <summary>
        ''' Precu ievadīšana (atjaunināšana) Prece tabulā
        ''' </summary>
        Friend Shared Function AddPrece(ByVal PreceID As String, ByVal Nosaukums As String, ByVal Paklautiba As String, ByVal PakPreGru As Integer, ByVal Mervieniba As String, ByVal Sertifikats As String, ByVal Svitrkods As String, ByVal Derigums As Date, ByVal Rezerve1 As String, ByVal Rezerve2 As String, ByVal Svars As String, ByVal Materials As String, ByVal PartijaPazime As Integer, ByVal MinDaudzums As Decimal) As String
10:         On Error GoTo errorhandler
20:         AddPrece = ""
100:        Dim tmp As Decimal
110:        Dim txt As String
            ' Name and certificate inputs are normalised before use, so the SQL below never
            ' concatenates a Nothing for these fields.
            If IsNothing(Nosaukums) Then Nosaukums = ""
            Nosaukums = Nosaukums.Trim()
            ' A name that is blank after trimming is stored as a visible placeholder instead of an
            ' empty string, e.g. "   " becomes "{Nav ievadīts}".
            If Nosaukums = "" Then Nosaukums = "{Nav ievadīts}"
            If IsNothing(Svitrkods) Then Svitrkods = ""
            If IsNothing(Sertifikats) Then Sertifikats = ""
            ' Negative minimum quantities are clamped, so -5 is stored as 0, while 0 and positive
            ' values pass unchanged.
            If MinDaudzums < 0 Then MinDaudzums = 0
170:        Using command As New OleDbCommand("", DBcnn)
1010:
1030:           command.CommandText = "Select COUNT(*) FROM Prece WHERE PreceID = '" & sql_txt(PreceID) & "'"
1040:           tmp = command.ExecuteScalar()
1050:           If tmp > 0 Then
1060:               txt = "UPDATE Prece SET "
                    ' The update rewrites every non-key column from the arguments, so a caller
                    ' must pass the current values for fields it does not mean to change.
                    txt = txt & " Nosaukums='" & sql_txt(Nosaukums) & "', "
                    txt = txt & " Paklautiba='" & sql_txt(Paklautiba) & "', "
                    ' Integer columns such as PakPreGru are concatenated directly, without quotes
                    ' or helper functions.
                    txt = txt & " PakPreGru=" & PakPreGru & ", "
                    txt = txt & " Mervieniba='" & sql_txt(Mervieniba) & "', "
                    txt = txt & " Sertifikats='" & sql_txt(Sertifikats) & "', "
                    txt = txt & " Svitrkods='" & sql_txt(Svitrkods) & "', "
                    ' The escaped slash keeps "/" literal whatever the current culture's date
                    ' separator is, giving the month/day/year order inside # delimiters; the time
                    ' part is a fixed constant and the time of the Date argument is discarded.
                    txt = txt & " Derigums=#" & Derigums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, "
                    txt = txt & " Rezerve1='" & sql_txt(Rezerve1) & "', "
                    txt = txt & " Rezerve2='" & sql_txt(Rezerve2) & "', "
                    txt = txt & " Svars='" & sql_txt(Svars) & "', "
                    txt = txt & " Materials='" & sql_txt(Materials) & "', "
                    txt = txt & " PartijaPazime = " & PartijaPazime.ToString() & ", "
                    ' The last SET item has no trailing comma, because the WHERE clause follows
                    ' directly.
                    txt = txt & " MinDaudzums = " & xmlCiparuParbaude(MinDaudzums) & " "
                    ' The key value is matched as quoted text, in the same way as the COUNT query
                    ' above, so both find the same row.
                    txt = txt & " WHERE PreceID = '" & sql_txt(PreceID) & "'"
1080:
                Else
1090:               txt = "INSERT INTO Prece (PreceID, Nosaukums, Paklautiba, PakPreGru, Mervieniba, "
                    ' The 14 column names here must stay in the same order as the 14 values
                    ' appended below; adding a column means changing both lists together.
                    txt = txt & " Sertifikats, Svitrkods, Derigums, Rezerve1, Rezerve2, Svars, Materials, PartijaPazime, MinDaudzums"
                    txt = txt & ") VALUES('" & sql_txt(PreceID) & "', '" & sql_txt(Nosaukums) & "', '" & sql_txt(Paklautiba) & "', "
                    txt = txt & PakPreGru & ", "
                    txt = txt & "'" & sql_txt(Mervieniba) & "', "
                    txt = txt & "'" & sql_txt(Sertifikats) & "', "
                    txt = txt & "'" & sql_txt(Svitrkods) & "', "
                    ' Uses the same fixed date-and-time literal as the UPDATE branch, so inserted
                    ' and updated rows store expiry the same way.
                    txt = txt & "#" & Derigums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, "
                    txt = txt & "'" & sql_txt(Rezerve1) & "', "
                    txt = txt & "'" & sql_txt(Rezerve2) & "', "
                    txt = txt & "'" & sql_txt(Svars) & "', "
                    txt = txt & "'" & sql_txt(Materials) & "', "
                    txt = txt & " " & PartijaPazime.ToString() & ", "
                    txt = txt & " " & xmlCiparuParbaude(MinDaudzums) & " "
                    ' Only the row is written; the function returns the caller's PreceID, not a
                    ' generated key.
                    txt = txt & " )"
1110:
                End If
1120:           command.CommandText = txt
1670:           command.ExecuteNonQuery()
2260:
            End Using
3000:       AddPrece = PreceID
9000:       Exit Function
' Any runtime error above lands here; Erl() gives the numeric label of the last labelled line
' reached, e.g. 1040 if the existence query failed, and the log also records the count in tmp.
errorhandler:
            'Atgriež kļūdas paziņojumu 
10000:      AddPrece = ""
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "AddPrece;PreceID:" & PreceID & " ;tmp:" & tmp, Erl(), Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            ' The result stays "" so that callers can tell a failed save from a success, which
            ' returns the PreceID.
            Exit Function
        End Function

        ''' <summary>
        ''' Keyed by the pair PreceSarakstsID and ValutaKods, so one price list item can hold one
        ''' price row per currency; returns 0 on success and -1 on failure.
        ''' </summary>
        Friend Shared Function AddPreceCena(ByVal PreceSarakstsID As Integer, ByVal ValutaKods As String, ByVal Cena_iep As Decimal, ByVal Cena_pard As Decimal, ByVal Cena_1 As Decimal, ByVal Cena_2 As Decimal, ByVal Cena_3 As Decimal) As Integer
10:         On Error GoTo errorhandler
20:         AddPreceCena = -1
100:        Dim tmp As Decimal
110:        Dim txt As String

170:        Dim command As OleDbCommand
            ' The command is not in a Using block, so it is disposed by hand both after the write
            ' and in the error handler.
            command = New OleDbCommand("", DBcnn)
1010:
1030:       command.CommandText = "SELECT COUNT(*) FROM PreceCena WHERE PreceSarakstsID = " & PreceSarakstsID & " AND ValutaKods = '" & sql_txt(ValutaKods) & "'"
1040:       tmp = command.ExecuteScalar()

1050:       If tmp > 0 Then
1060:           txt = "UPDATE PreceCena SET "
                ' All five price columns are overwritten on every update.
                txt = txt & " Cena_iep = " & xmlCiparuParbaude(Cena_iep) & ", "
                txt = txt & " Cena_pard = " & xmlCiparuParbaude(Cena_pard) & ", "
                txt = txt & " Cena_1 = " & xmlCiparuParbaude(Cena_1) & ", "
                txt = txt & " Cena_2 = " & xmlCiparuParbaude(Cena_2) & ", "
                txt = txt & " Cena_3 = " & xmlCiparuParbaude(Cena_3) & " "
                ' Both key fields must match, exactly as in the COUNT query, or the UPDATE would
                ' touch a different set of rows from the one counted.
                txt = txt & " WHERE PreceSarakstsID = " & PreceSarakstsID & " AND ValutaKods = '" & sql_txt(ValutaKods) & "'"


                ' A count of 2 or more means duplicate rows for this key; the UPDATE still sets
                ' every matching row, and the duplicate is only reported.
                If tmp > 1 Then
                    ErrorSystem.Kluda("Module1", "AddPreceCena", "Lietotajs:1060", "0", "Zalktis", "Tabulā PreceCena ir vairāki ieraksti pēc šīm pazīmēm ValutaKods:" & ValutaKods & " un PreceSarakstsID:" & PreceSarakstsID)
                End If
1080:
            Else
1090:           txt = "INSERT INTO PreceCena (PreceSarakstsID, Valutakods, Cena_iep, Cena_pard, Cena_1, "
                ' The value order follows the column list above: the key pair first, then the five
                ' prices.
                txt = txt & " Cena_2, Cena_3) VALUES( " & PreceSarakstsID & ", '" & sql_txt(ValutaKods) & "', "
                txt = txt & " " & xmlCiparuParbaude(Cena_iep) & ", "
                txt = txt & " " & xmlCiparuParbaude(Cena_pard) & ", "
                txt = txt & " " & xmlCiparuParbaude(Cena_1) & ", "
                txt = txt & " " & xmlCiparuParbaude(Cena_2) & ", "
                txt = txt & " " & xmlCiparuParbaude(Cena_3) & " "
                txt = txt & " )"
1110:
            End If
1120:       command.CommandText = txt
1670:       command.ExecuteNonQuery()
2260:       command.Dispose()
3000:       AddPreceCena = 0
9000:       Exit Function
' Reached on any runtime error, including a failure of the constructor, the count or the write.
errorhandler:
            'Atgriež kļūdas paziņojumu
10000:      AddPreceCena = -1
            ' The check is needed because an error can occur before the command object has been
            ' assigned.
            If command IsNot Nothing Then command.Dispose()

9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "AddPreceCena;tmp:" & tmp, Erl().ToString(), Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            ' Returns -1 after logging; the caller receives no detail beyond that value.
            Exit Function
        End Function

        ''' <summary>
        ''' Keyed by the account code Konts as text; returns Konts on success, and returns "" when
        ''' Konts is empty or when an error occurs.
        ''' </summary>
        Friend Shared Function AddAccount(ByVal Konts As String, ByVal Nosaukums As String, ByVal Valuta As String, ByVal Sinan As Integer, ByVal Tips As Integer, ByVal Rezerve1 As String, ByVal Rezerve2 As String, ByVal KontSlegums As Integer, ByVal KontsTips As Integer, ByVal Aktivs As Integer) As String
10:         On Error GoTo errorhandler
20:         AddAccount = ""
100:        Dim tmp As Integer
110:        Dim txt As String
200:        If Konts = "" Or Konts = Nothing Then Exit Function
1010:       Using command As New OleDbCommand("", DBcnn)
1030:           command.CommandText = "SELECT COUNT(*) FROM Account WHERE Konts = '" & sql_txt(Konts) & "'"
1040:           tmp = command.ExecuteScalar()
1050:           If tmp > 0 Then
1060:               txt = "UPDATE Account SET "
                    ' As with Prece, the update replaces every non-key field, so callers pass a
                    ' full record.
                    txt = txt & " Nosaukums= '" & sql_txt(Nosaukums) & "', "
                    txt = txt & " Valuta= '" & sql_txt(Valuta) & "', "
                    txt = txt & " Sinan = " & Sinan & ", "
                    txt = txt & " Tips = " & Tips & ", "
                    txt = txt & " Rezerve1 ='" & sql_txt(Rezerve1) & "', "
                    txt = txt & " Rezerve2 ='" & sql_txt(Rezerve2) & "', "
                    ' The parameter KontSlegums fills the column KontsSlegums in both branches.
                    txt = txt & " KontsSlegums = " & KontSlegums & ", "
                    txt = txt & " KontsTips = " & KontsTips & ", "
                    txt = txt & " Aktivs = " & Aktivs & " "
                    ' Matching is on the same quoted Konts text used in the COUNT query.
                    txt = txt & " WHERE Konts = '" & sql_txt(Konts) & "'"
1080:
                Else
1090:               txt = "INSERT INTO Account (Konts, Nosaukums, Valuta, "
                    ' The ten column names here must line up with the ten values appended below.
                    txt = txt & " Sinan, Tips, Rezerve1, Rezerve2, KontsSlegums, KontsTips, Aktivs) VALUES( "
                    txt = txt & "'" & sql_txt(Konts) & "', "
                    txt = txt & "'" & sql_txt(Nosaukums) & "', "
                    txt = txt & "'" & sql_txt(Valuta) & "', "
                    txt = txt & Sinan & ", "
                    txt = txt & Tips & ", "
                    txt = txt & "'" & sql_txt(Rezerve1) & "', "
                    txt = txt & "'" & sql_txt(Rezerve2) & "', "
                    txt = txt & KontSlegums & ", "
                    txt = txt & KontsTips & ", "
                    ' The closing parenthesis of VALUES is appended together with the last value;
                    ' AddAccount is set to Konts only after ExecuteNonQuery succeeds.
                    txt = txt & Aktivs & " )"
1110:
                End If
1120:           command.CommandText = txt
1670:           command.ExecuteNonQuery()
1680:           AddAccount = Konts
2260:
            End Using
9000:       Exit Function
errorhandler:
            'Atgriež kļūdas paziņojumu 
10000:      AddAccount = ""
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "AddAccount;Konts:" & Konts & " ;tmp:" & tmp, Erl(), Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            Exit Function
        End Function

        Friend Shared Function AddPersonal(ByVal PersonalID As Integer, ByVal Name As String, ByVal Adresscity As String, ByVal Adressstreet As String, ByVal Bankname As String, ByVal Bankcode As String, ByVal Konts1 As String, ByVal Konts2 As String, ByVal PaseID As String, ByVal NmrNr As String, ByVal PvnNr As String, ByVal IlnNr As String, ByVal Tips As Integer, ByVal Tips1 As Integer, ByVal AccessID As String, ByVal Piezimes As String, ByVal Numurators As Integer, ByVal Vards As String, ByVal Pastaindekss As String, ByVal ValstsID As Integer, ByVal Telefons As String, ByVal Fakss As String, ByVal Aktivs As Integer, ByVal Autor_atl_sanemejs As Integer, ByVal RaditPKRekinos As Integer) As Integer
10:         On Error GoTo errorhandler
20:         AddPersonal = -1
100:        Dim tmp As Decimal
110:        Dim txt As String

            'SQL='Update' vaicājuma veidošana Personāls tabulā(lietotāja ievadīto vērtību glabāšanai)
111:        If Name = String.Empty Then
112:            Msg.DMsg.ShowMessage(ZalktisVersija(), "KĻŪDA: Nav ievadīts nosaukums vai uzvārds!", Msg.DMsg.MsgButtons.vbOK, Msg.DMsg.MsgIcons.vbInformation, "")
113:            Return -1
            End If
170:        Using command As New OleDbCommand("", DBcnn)
1010:
1030:           command.CommandText = "SELECT COUNT(*) FROM Personal WHERE PersonalID = " & PersonalID
1040:           tmp = command.ExecuteScalar()
1050:           If tmp > 0 Then
                    'Ja personāls eksistē, tad veic tā datu atjaunināšanu
1060:               txt = "UPDATE Personal SET "
                    ' The update overwrites all 24 data columns from the arguments, so missing
                    ' fields must be supplied by the caller.
                    txt = txt & " Name='" & sql_txt(Name) & "', "
                    txt = txt & " Adresscity='" & sql_txt(Adresscity) & "', "
                    txt = txt & " Adressstreet='" & sql_txt(Adressstreet) & "', "
                    txt = txt & " Bankname ='" & sql_txt(Bankname) & "', "
                    txt = txt & " Bankcode ='" & sql_txt(Bankcode) & "', "
                    txt = txt & " Konts1 ='" & sql_txt(Konts1) & "', "
                    txt = txt & " Konts2 ='" & sql_txt(Konts2) & "', "
                    txt = txt & " PaseID ='" & sql_txt(PaseID) & "', "
                    txt = txt & " NmrNr ='" & sql_txt(NmrNr) & "', "
                    txt = txt & " PvnNr ='" & sql_txt(PvnNr) & "', "
                    txt = txt & " IlnNr ='" & sql_txt(IlnNr) & "', "
                    ' Tips and Tips1 are integers and are written unquoted.
                    txt = txt & " Tips =" & Tips & ", "
                    txt = txt & " Tips1 =" & Tips1 & ", "
                    txt = txt & " AccessID ='" & sql_txt(AccessID) & "', "
                    txt = txt & " Piezimes ='" & sql_txt(Piezimes) & "', "
                    txt = txt & " Numurators =" & Numurators & ", "
                    txt = txt & " Vards='" & sql_txt(Vards) & "', "
                    txt = txt & " Pastaindekss='" & sql_txt(Pastaindekss) & "', "
                    txt = txt & " ValstsID=" & ValstsID & ", "
                    txt = txt & " Telefons='" & sql_txt(Telefons) & "', "
                    txt = txt & " Fakss='" & sql_txt(Fakss) & "', "
                    txt = txt & " Aktivs=" & Aktivs & ", "
                    txt = txt & " Autor_atl_sanemejs = " & Autor_atl_sanemejs & ", "
                    txt = txt & " RaditPKrekinos = " & RaditPKRekinos & " "
                    ' The return value is set to PersonalID before the UPDATE runs, but the error
                    ' handler resets it to -1, so a failed write still returns -1.
                    txt = txt & " WHERE PersonalID = " & PersonalID
                    'Atgriež pazīmi,ka atjaunināšana izdevusies

1072:               AddPersonal = PersonalID
1073:               command.CommandText = txt

1074:               command.ExecuteNonQuery()
1080:
                Else
                    'Ja personāls neeksistē, tad veic tā datu pievienošanu
1090:               txt = "INSERT INTO Personal (Name, Adresscity, Adressstreet, Bankname, " & _
                    " Bankcode, Konts1, Konts2, PaseID, NmrNr, PvnNr, IlnNr, Tips, Tips1, AccessID, " & _
                    " P, Piezimes, Numurators, PTips, Vards, Pastaindekss, ValstsID, Telefons, " & _
                    " Fakss, Aktivs, Autor_atl_sanemejs, RaditPKrekinos) VALUES('" & sql_txt(Name) & "','" & _
                    sql_txt(Adresscity) & "','" & _
                    sql_txt(Adressstreet) & "','" & _
                    sql_txt(Bankname) & "','" & _
                    sql_txt(Bankcode) & "','" & _
                    sql_txt(Konts1) & "','" & _
                    sql_txt(Konts2) & "','" & _
                    sql_txt(PaseID) & "','" & _
                    sql_txt(NmrNr) & "','" & _
                    sql_txt(PvnNr) & "','" & _
                    sql_txt(IlnNr) & "'," & _
                    Tips & "," & _
                    Tips1 & ",'" & _
                    sql_txt(AccessID) & "','','" & _
                    sql_txt(Piezimes) & "'," & _
                    Numurators & ",0, '" & _
                    sql_txt(Vards) & "','" & _
                    sql_txt(Pastaindekss) & "'," & _
                    ValstsID & ",'" & _
                    sql_txt(Telefons) & "','" & _
                    sql_txt(Fakss) & "'," & _
                    Aktivs &
                    ", " & Autor_atl_sanemejs & "" &
                    ", " & RaditPKRekinos & "" &
                    ")"
1100:               command.CommandText = txt
1120:               command.ExecuteNonQuery()
1130:               command.CommandText = "SELECT @@IDENTITY"
1140:               AddPersonal = command.ExecuteScalar()
1150:
                End If
2260:
            End Using

9000:       Exit Function
' Covers the update, the insert and the identity read alike, so a caller cannot tell which step
' failed; the log records PersonalID and the count.
errorhandler:
            'Atgriež kļūdas paziņojumu
10000:      AddPersonal = -1
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "AddPersonal;PersonalID:" & PersonalID & " ;tmp:" & tmp, Erl(), Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            ' Returns -1 after logging; the caller sees the same value as for an empty name.
            Exit Function
        End Function

        ''' <summary>
        ''' Both dates are checked against blocked periods before any SQL runs. The existence check
        ''' counts only rows whose PersNotikKods sorts below '99' as text or equals 'PM'; for any
        ''' other row the ID is treated as missing, and a new row is inserted under a fresh
        ''' identity. Because the comparison is textual, '100' sorts before '99' and is counted.
        ''' </summary>
        Friend Shared Function AddPersNotik(ByVal PersNotikID As Integer,
                                            ByVal PersonalID As Integer,
                                            ByVal SDatums As Date,
                                            ByVal BDatums As Date,
                                            ByVal Teksts As String,
                                            ByVal PersNotikSumma As Decimal,
                                            ByVal PersNotikDokuments As String,
                                            ByVal PersNotikDokumentsNr As String,
                                            ByVal PersNotikKods As String,
                                            ByVal ValstsKods As String,
                                            ByVal ProfKods As String) As Integer
10:         On Error GoTo errorhandler

            ' Holds the COUNT(*) result, and is logged by the error handler.
            Dim tmp As Decimal
            Dim txt As String

20:         AddPersNotik = -1
110:
200:        If DatuPārbaude.IrBloketsDatums(SDatums) Or DatuPārbaude.IrBloketsDatums(BDatums) Then
                ' Callers get the same -1 for a blocked date as for a database error.
                AddPersNotik = -1
                ' The user is told why nothing was saved, because the return value alone does not
                ' say.
                DMsg.ShowMessage(ZalktisVersija(),
                                 "ievadītais personas notikums netiek saglabāts, ka norādītais datums ir bloķētā periodā!",
                                 DMsg.MsgButtons.vbOK,
                                 DMsg.MsgIcons.vbInformation,
                                 "")
                ' Returns before the command is created, so nothing is written for a blocked
                ' period.
                Return AddPersNotik
            End If


            'SQL='Update' vaicājuma veidošana PersNotik tabulā(lietotāja ievadīto vērtību glabāšanai)
570:        Using command As New OleDbCommand("", DBcnn)
1010:
1030:           command.CommandText = "SELECT COUNT(*) FROM PersNotik WHERE (PersNotikKods < '99' or PersNotikKods='PM') and PersNotikID = " & PersNotikID
1040:           tmp = command.ExecuteScalar()
1050:           If tmp > 0 Then
                    'Atjauno personas notikuma datus PersNotik tabulā
1060:               txt = "UPDATE PersNotik SET  " &
                    " PersonalID = " & PersonalID & ", " &
                    " SDatums = #" & SDatums.ToString("MM\/dd\/yyyy") & " 15:00:00 PM#, " &
                    " BDatums = #" & BDatums.ToString("MM\/dd\/yyyy") & " 15:00:00 PM#, " &
                    " Teksts = '" & sql_txt(Teksts) & "', " &
                    " PersNotikSumma = " & xmlCiparuParbaude(PersNotikSumma) & ", " &
                    " PersNotikDokuments = '" & sql_txt(PersNotikDokuments) & "', " &
                    " PersNotikDokumentsNr = '" & sql_txt(PersNotikDokumentsNr) & "', " &
                    " PersNotikKods = '" & sql_txt(PersNotikKods) & "', " &
                    " ValstsKods = '" & sql_txt(ValstsKods) & "', " &
                    " ProfKods = '" & sql_txt(ProfKods) & "' " &
                    " WHERE PersNotikID = " & PersNotikID
1070:               command.CommandText = txt
1071:               command.ExecuteNonQuery()
1072:               AddPersNotik = PersNotikID
1080:
                Else
                    'Pievieno jaunu personas notikumu PersNotik tabulā
1090:               txt = "INSERT INTO PersNotik (PersonalID, SDatums, BDatums, Teksts, PersNotikSumma, PersNotikDokuments, " &
                    " PersNotikDokumentsNr, PersNotikKods, ValstsKods, ProfKods  " &
                    " )  VALUES(  " & PersonalID & ",  " &
                    "#" & SDatums.ToString("MM\/dd\/yyyy") & " 15:00:00 PM#,  " &
                    "#" & BDatums.ToString("MM\/dd\/yyyy") & " 15:00:00 PM#,  " &
                    "'" & sql_txt(Teksts) & "',  " &
                    xmlCiparuParbaude(PersNotikSumma) & ",  " &
                    "'" & sql_txt(PersNotikDokuments) & "',  " &
                    "'" & sql_txt(PersNotikDokumentsNr) & "',  " &
                    "'" & sql_txt(PersNotikKods) & "',  " &
                    "'" & sql_txt(ValstsKods) & "',  " &
                    "'" & sql_txt(ProfKods) & "'" &
                    " )"
1120:               command.CommandText = txt
1130:               command.ExecuteNonQuery()
1140:               command.CommandText = "SELECT @@IDENTITY"
1150:               AddPersNotik = command.ExecuteScalar()
1160:
                End If
2260:
            End Using
9000:       Exit Function
' Reached on any runtime error in the count, update, insert or identity read; Erl() reports the
' last labelled step, e.g. 1150 for the identity read.
errorhandler:
            'Atgriež kļūdas paziņojumu
10000:      AddPersNotik = -1
9050:       ErrorSystem.Kluda("cls_Zalktis_DB", "AddPersNotik;PersNotikID: " & PersNotikID & " ;tmp: " & tmp, Erl(), Err.Number, Err.Source, Err.Description)
9060:       Err.Clear()
            ' Returns -1 after logging, the same failure value as for a blocked date.
            Exit Function
        End Function

    End Class

End Namespace
