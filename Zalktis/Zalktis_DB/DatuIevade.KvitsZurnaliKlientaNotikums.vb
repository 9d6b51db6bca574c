' Writes rows to a database over the shared DBcnn connection: receipt usage headers with their
' detail lines, system log entries, e-mail log entries and per-client event records. Every SQL
' statement is built as text, with string values passed through sql_txt, numbers through Apalot
' and xmlCiparuParbaude, and dates written as #MM/dd/yyyy# literals. Each function checks or fills
' in its inputs first, then runs its statements on one OleDbCommand. Errors are sent to
' ErrorSystem rather than raised, so callers must read the return value to learn whether the write
' succeeded.
Imports Zalktis.Zalktis_Citi
Imports System.Data.OleDb
Imports System.Globalization

Imports Zalktis.Zalktis_Citi.Dažādi

Namespace Zalktis_DB
Partial Friend Class DatuIevade

   ''' <summary>
   ''' Checks every coded field and returns -1 after a message on the first bad value. It then
   ''' treats KvitsIzlietojumsID as an existing key: if no header row has it, it inserts a header
   ''' and one detail row linked by the new identity and returns that identity; otherwise it updates
   ''' both rows in place and returns the given ID.
   ''' </summary>
   Friend Shared Function AddKvitsIzlietojums( _
                            KvitsIzlietojumsID As Integer, _
                            IesniedzejaVeids As String, _
                            KvisuVeids As String, _
                            Grupa As String, _
                            DatumsReg As Date, _
                            DatumsIzrakstisanas As Date, _
                            Serija As String, _
                            NumursNo As Integer, _
                            NumursLidz As Integer, _
                            Summa As Decimal, _
                            VardsUzvards As String, _
                            PersonasKods As String, _
                            Hash As String, _
                            Pakalpojums As String, _
                            UzGID As Integer, _
                            Daudzums As Decimal, _
                            Cena As Decimal, _
                            Vertiba As Decimal, _
                            Atlaides As Decimal, _
                            PvnLikme As Integer, _
                            PvnSumma As Decimal, _
                            Summa_1 As Decimal _
                             ) As Integer

10:   On Error GoTo Error_Rutine

20:   Dim Atgr As Integer = -1
140:
160:
180:
190:
200:
210:  If IesniedzejaVeids <> "V" And IesniedzejaVeids <> "C" Then
         ' Only "V" or "C" is accepted; with And, both comparisons must be true, so any other
         ' value, including an empty string, is rejected.
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, ko laukam IesniedzejaVeids nav pareizas vērtības V vai C." & Environment.NewLine &
                                "IesniedzejVeids = " & IesniedzejaVeids, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      If KvisuVeids <> "E" And KvisuVeids <> "P" Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, ko laukam Kvisuveids nav pareizas vērtības E vai P." & Environment.NewLine &
                                "KvisuVeids = " & KvisuVeids, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      If Grupa <> "I" And Grupa <> "A" Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, ko laukam Grupa nav pareizas vērtības I vai A." & Environment.NewLine &
                                "Grupa = " & Grupa, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      ' Only VAT rates of 0, 12 or 21 are accepted, for example 12 passes and 10 is rejected.
      If PvnLikme <> 0 And PvnLikme <> 12 And PvnLikme <> 21 Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, ko laukam PvnLime nav pareizas vērtības 0, 12 vai 21." & Environment.NewLine &
                                "PvnLikme = " & PvnLikme, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      ' A Nothing Serija throws here, and the error handler then returns -1 without a message box.
      If Serija.Length > 3 Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, jo laukam Serija vētība par garu, jabūt līdz 3 zīmēm." & Environment.NewLine &
                                "Serija = " & Chr(39) & Serija & Chr(39), Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      ' The check is on the decimal text, so 999999 passes and 1000000 (seven digits) is rejected,
      ' as is -123456 because the minus sign makes seven characters.
      If NumursNo.ToString.Length > 6 Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, jo laukam NumursNo vētība par garu, jabūt līdz 6 zīmēm." & Environment.NewLine &
                                "NumursNo = " & Chr(39) & NumursNo & Chr(39), Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If


      ' For submitter type "V" the range collapses to a single number, e.g. NumursNo 42 makes
      ' NumursLidz 42 whatever was passed, so the next length check always sees a value that
      ' already passed.
      If IesniedzejaVeids = "V" Then
         NumursLidz = NumursNo
      End If

      If NumursLidz.ToString.Length > 6 Then
         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, jo laukam NumursLidz vētība par garu, jabūt līdz 6 zīmēm." & Environment.NewLine &
                                "NumursLidz = " & Chr(39) & NumursLidz & Chr(39), Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If

      ' A code written with a dash, such as digits-dash-digits, is not numeric and is refused;
      ' Nothing is also refused here.
      If Not IsNumeric(PersonasKods) Then

         Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija, "Nevar veikt ierakstu tabula KvitsIzlietojums, jo laukam PersonasKods jāsastv tikai no cipariem, bez domuzīmes." & Environment.NewLine &
                                "PersonasKods = " & Chr(39) & PersonasKods & Chr(39), Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
         Return Atgr

      End If


220:  Using cmd As OleDbCommand = New OleDbCommand("", DBcnn)
1020:
1030:    cmd.CommandText = "SELECT COUNT(*) FROM KvitsIzlietojums WHERE KvitsIzlietojumsID = " & KvitsIzlietojumsID

1040:    If CInt(cmd.ExecuteScalar()) <= 0 Then

1050:       cmd.CommandText = "INSERT INTO KvitsIzlietojums " &
                                 "(IesniedzejaVeids, " &
                                 "KvisuVeids, " &
                                 "Grupa, " &
                                 "DatumsReg, " &
                                 "DatumsIzrakstisanas, " &
                                 "Serija, " &
                                 "NumursNo, " &
                                 "NumursLidz, " &
                                 "Summa, " &
                                 "VardsUzvards, " &
                                 "PersonasKods, " &
                                 "Hash" &
                                 ") " &
                               " VALUES (" &
                                  "'" & IesniedzejaVeids & "', " &
                                  "'" & KvisuVeids & "', " &
                                  "'" & Grupa & "', " &
                                  "#" & DatumsReg.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                                  "#" & DatumsIzrakstisanas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                                  "'" & sql_txt(Serija) & "', " &
                                  "'" & Microsoft.VisualBasic.Left(sql_txt(NumursNo.ToString), 6) & "', " &
                                  "'" & Microsoft.VisualBasic.Left(sql_txt(NumursLidz.ToString), 6) & "', " &
                                  xmlCiparuParbaude(Apalot(Summa)) & "," &
                                  "'" & Microsoft.VisualBasic.Left(sql_txt(VardsUzvards), 250) & "', " &
                                  "'" & Microsoft.VisualBasic.Left(sql_txt(PersonasKods), 50) & "', " &
                                  "'" & sql_txt(Hash) & "')"

1060:       cmd.ExecuteNonQuery()

1070:       cmd.CommandText = "SELECT @@IDENTITY"

1080:       Atgr = cmd.ExecuteScalar()

1090:       cmd.CommandText = "INSERT INTO KvitsIzlietojumsDetal (KvitsIzlietojumsID, " &
                              "Pakalpojums, " &
                              "UzGID, " &
                              "Daudzums, " &
                              "Cena, " &
                              "Vertiba, " &
                              "Atlaides, " &
                              "PvnLikme, " &
                              "PvnSumma, " &
                              "Summa" &
                               ") " &
                              " VALUES (" &
                                Atgr & ", " &
                                "'" & Microsoft.VisualBasic.Left(sql_txt(Pakalpojums), 250) & "', " &
                                UzGID & ", " &
                                xmlCiparuParbaude(Apalot(Daudzums)) & "," &
                                xmlCiparuParbaude(Apalot(Cena)) & "," &
                                xmlCiparuParbaude(Apalot(Vertiba)) & "," &
                                xmlCiparuParbaude(Apalot(Atlaides)) & "," &
                                PvnLikme & "," &
                                xmlCiparuParbaude(Apalot(PvnSumma)) & "," &
                                xmlCiparuParbaude(Apalot(Summa_1)) & ")"

1100:       cmd.ExecuteNonQuery()
2090:
         Else
            'Labot datus

2100:       cmd.CommandText = " UPDATE KvitsIzlietojums " &
                                 " SET " &
                                     " IesniedzejaVeids = '" & IesniedzejaVeids & "', " &
                                     " KvisuVeids = '" & KvisuVeids & "', " &
                                     " Grupa = '" & Grupa & "', " &
                                     " DatumsReg = #" & DatumsReg.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                                     " DatumsIzrakstisanas = #" & DatumsIzrakstisanas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " &
                                     " Serija = '" & sql_txt(Serija) & "', " &
                                     " NumursNo = " & NumursNo.ToString & ", " &
                                     " NumursLidz = " & NumursLidz.ToString & ", " &
                                     " Summa = " & xmlCiparuParbaude(Apalot(Summa)) & "," &
                                     " VardsUzvards = '" & Microsoft.VisualBasic.Left(sql_txt(VardsUzvards), 250) & "', " &
                                     " Personaskods = '" & Microsoft.VisualBasic.Left(sql_txt(PersonasKods), 50) & "'," &
                                     " Hash = '" & sql_txt(Hash.ToString) & "'" &
                               " WHERE KvitsIzlietojumsID = " & KvitsIzlietojumsID

2110:       cmd.ExecuteNonQuery()

2200:       cmd.CommandText = " UPDATE KvitsIzlietojumsDetal " &
                              " SET " &
                                 " Pakalpojums = '" & Microsoft.VisualBasic.Left(sql_txt(Pakalpojums), 250) & "', " &
                                 " UzGID = '" & UzGID & "', " &
                                 " Daudzums = " & xmlCiparuParbaude(Apalot(Daudzums)) & "," &
                                 " Cena = " & xmlCiparuParbaude(Apalot(Cena)) & "," &
                                 " Vertiba = " & xmlCiparuParbaude(Apalot(Vertiba)) & "," &
                                 " Atlaides = " & xmlCiparuParbaude(Apalot(Atlaides)) & "," &
                                 " PvnLikme = " & PvnLikme & "," &
                                 " PvnSumma = " & xmlCiparuParbaude(Apalot(PvnSumma)) & "," &
                                 " Summa = " & xmlCiparuParbaude(Apalot(Summa_1)) &
                           " WHERE KvitsIzlietojumsID = " & KvitsIzlietojumsID

2210:       cmd.ExecuteNonQuery()

            ' In the update branch the caller's ID is the result, because no new identity is
            ' created.
            Atgr = KvitsIzlietojumsID
2240:
         End If
2250:
      End Using

' Both the normal path and the error path end here, so the function returns whatever Atgr held at
' that point.
Error_Jump:

9000: Return Atgr

' Erl reports the numeric line label of the failing statement, which is why the statements carry
' numbers. If the detail insert fails after the header insert, Atgr already holds the new header
' identity, so that value is returned and the header row stays without a detail row.
Error_Rutine:

9050: ErrorSystem.Kluda("cls_Zalktis_DB", _
                         "AddKvitsIzlietojums -" & Atgr & "; " & Atgr.ToString, _
                         Erl, Err.Number, Err.Source, Err.Description)


9060: Err.Clear()
      ' Control goes back to Error_Jump after the error is logged and cleared, so no exception
      ' reaches the caller.
      GoTo Error_Jump

   End Function


   ''' <summary>
   ''' Adds a system log row stamped with the current time. It returns True even when the insert
   ''' fails, because Atgr is never set to False and the error path also returns it.
   ''' </summary>
   Friend Shared Function AddSistemzurnals(
                          ByVal Lietotajs As String,
                          ByVal Teksts As String
                          ) As Boolean


10:   On Error GoTo Error_Rutine

15:   Dim Atgr As Boolean = True


      ' Nothing values are replaced so that the Left and sql_txt calls below always get a string:
      ' a missing user becomes "Zalktis" and a missing text becomes a single space.
      If IsNothing(Lietotajs) Then Lietotajs = "Zalktis"
      If IsNothing(Teksts) Then Teksts = " "

100:  Using cmd As New OleDbCommand("", DBcnn)

110:     cmd.CommandText = "INSERT INTO " _
     & "Sistemzurnals (Sistemdatums, Lietotajs, Piezimes) Values (" _
     & "#" & Date.Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "#, " _
     & "'" & sql_txt(Microsoft.VisualBasic.Left(Lietotajs, 250)) & "', " _
     & "'" & sql_txt(Microsoft.VisualBasic.Left(Teksts, 250)) & "' )"

150:     cmd.ExecuteNonQuery()
160:
      End Using


' Reached after a successful insert or after the error handler, in both cases returning True.
Error_Jump:

9010: Return Atgr

' Failures are only written to the error log; the caller cannot tell them apart from success.
Error_Rutine:

9050: ErrorSystem.Kluda("cls_Zalktis_DB", _
                        "AddSistemzurnals", _
                        Erl, Err.Number, Err.Source, Err.Description)

9060: Err.Clear()
      GoTo Error_Jump

   End Function

   ''' <summary>
   ''' Adds an e-mail log row for a recipient ID with the current time. Missing values are replaced
   ''' by visible placeholders rather than rejected, and the function always returns True because
   ''' exceptions are caught and logged inside.
   ''' </summary>
   Friend Shared Function AddEPastsZurnals(ByVal SanemejsID As Integer, EPastaAdrese As String, Optional Dokuments As String = "", Optional HronoID As Integer = -1) As Boolean
      Try
         Try
            ' Nothing and the empty string get different placeholders ("{?}" and "{??}"), so a log
            ' reader can tell which one the caller passed; the document text is handled the same
            ' way.
            If IsNothing(EPastaAdrese) Then EPastaAdrese = "{?}"
            If EPastaAdrese = "" Then EPastaAdrese = "{??}"
            If IsNothing(Dokuments) Then Dokuments = "{nav ievadīts}"
            If Dokuments = "" Then Dokuments = "{nav ievadīts?}"


            ' The address is cut to 255 characters but the document text is not cut. HronoID keeps
            ' its default of -1 when it is omitted and is stored as -1.
            Using cmd As OleDbCommand = New OleDbCommand("", DBcnn)
               cmd.CommandText = "INSERT INTO " _
                             & "EPastsZurnals (" _
                             & "Datums, " _
                             & "PersonalID, " _
                             & "EPastsAdrese, " _
                             & "Dokuments, " _
                             & "HronoID) " _
                             & "Values (" _
                             & "#" & Date.Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "#, " _
                             & SanemejsID.ToString & ", " _
                             & "'" & sql_txt(Microsoft.VisualBasic.Left(EPastaAdrese, 255)) & "', " _
                             & "'" & sql_txt(Dokuments) & "', " _
                             & HronoID.ToString & " )"
               cmd.ExecuteNonQuery()
            End Using
         Catch ex As Exception
            ' The log text includes the values after placeholder substitution, not the raw
            ' arguments.
            ErrorSystem.KludaEx("AddEpastsZurnals;sanemejsID:" & SanemejsID & ";epastaAdrese:" & EPastaAdrese & ";hronoid:" & HronoID & ";Dokuemts:" & Dokuments, ex)
         End Try
      Finally
      End Try
      ' Reached whether or not the insert succeeded.
      Return True
   End Function


   Friend Shared Function AddKlientaNotikumsUniKlientsIDunTips(
        AvotsName As String,
        KlientsID As Integer,
        KlientaNotikumaDatums As Date,
        KlientaNotikumaKods As String,
        KlientaNotikumaTeksts As String,
        KlientaNotikumaDatumsBeigas As Date,
        KlientaNotikumaSumma As Decimal,
        KlientaNotikumaDokuments As String,
        KlientaNotikumaDokumentsNr As String,
        KlientaNotikumaValstsKods As String,
        KlientaNotikumaProfKods As String
   ) As Integer
10:   On Error GoTo Error_Rutine

20:   Dim Atgr As Integer = -1
100:
110:  Dim varText As String
150:  Dim KlientsIrRezultats As Decimal
170:  Dim cmd As OleDbCommand = New OleDbCommand("", DBcnn)
290:
300:
      '*************** Pārbaudes, vai šis laika periods ir noblokēts  ****************************************

320:  If DatuPārbaude.IrBloketsDatums(KlientaNotikumaDatums) Then
330:     System.Windows.Forms.MessageBox.Show("Nav iespējams klienta notikuma iegrāmatojums vai labojums noblokētā laika periodā." & Chr(13) & Chr(10) &
                                              "Parametru izmainīšanai skatieties Administratora rīkos !",
                                              "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
         ' The command is created before the blocked-period check and is not in a Using block, so
         ' it is disposed by hand on each exit path.
         cmd.Dispose()
350:     Return Atgr

      End If

      '*******************************************************************************************************
500:
510:  KlientaNotikumaDatums = Date.FromOADate(DateSerial(Year(KlientaNotikumaDatums), Month(KlientaNotikumaDatums), Microsoft.VisualBasic.Day(KlientaNotikumaDatums)).ToOADate + TimeSerial(15, 0, 0).ToOADate)
520:  KlientaNotikumaDatumsBeigas = Date.FromOADate(DateSerial(Year(KlientaNotikumaDatumsBeigas), Month(KlientaNotikumaDatumsBeigas), Microsoft.VisualBasic.Day(KlientaNotikumaDatumsBeigas)).ToOADate + TimeSerial(15, 0, 0).ToOADate)
1000:
1020: cmd.CommandText = "SELECT COUNT(*) FROM PersNotik WHERE PersonalID = " & KlientsID & " AND PersNotikKods = '" & sql_txt(KlientaNotikumaKods) & "'"

1030: KlientsIrRezultats = cmd.ExecuteScalar()

1040: If KlientsIrRezultats > 0 Then
1050:    varText = "UPDATE PersNotik " _
                 & "SET SDatums = #" & KlientaNotikumaDatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " _
                 & " Teksts = '" & sql_txt(KlientaNotikumaTeksts) & "', " _
                 & " BDatums = #" & KlientaNotikumaDatumsBeigas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM#, " _
                 & " PersNotikSumma = " & xmlCiparuParbaude(KlientaNotikumaSumma) & ", " _
                 & " PersNotikDokuments = '" & sql_txt(KlientaNotikumaDokuments) & "', " _
                 & " PersNotikDokumentsNr = '" & sql_txt(KlientaNotikumaDokumentsNr) & "', " _
                 & " ValstsKods = '" & sql_txt(KlientaNotikumaValstsKods) & "', " _
                 & " ProfKods = '" & sql_txt(KlientaNotikumaProfKods) & "' " _
                 & " WHERE PersonalID = " & KlientsID & " AND " _
                 & " PersNotikKods = '" & sql_txt(KlientaNotikumaKods) & "'"

1080:
      Else
1090:    varText = "INSERT INTO PersNotik (PersonalID, SDatums, PersNotikKods, " _
                   & " Teksts, BDatums, PersNotikSumma, " _
                   & " PersNotikDokuments, PersNotikDokumentsNr, ValstsKods, ProfKods) " _
                   & "VALUES( " _
                   & KlientsID & " , " _
                   & "#" & KlientaNotikumaDatums.ToString("MM\/dd\/yyyy") & " 03:00:00 PM# , " _
                   & "'" & sql_txt(KlientaNotikumaKods) & "', " _
                   & "'" & sql_txt(KlientaNotikumaTeksts) & "', " _
                   & "#" & KlientaNotikumaDatumsBeigas.ToString("MM\/dd\/yyyy") & " 03:00:00 PM# , " _
                   & xmlCiparuParbaude(KlientaNotikumaSumma) & ", " _
                   & "'" & sql_txt(KlientaNotikumaDokuments) & "', " _
                   & "'" & sql_txt(KlientaNotikumaDokumentsNr) & "', " _
                   & "'" & sql_txt(KlientaNotikumaValstsKods) & "', " _
                   & "'" & sql_txt(KlientaNotikumaProfKods) & "')"
1100:
      End If

1120: cmd.CommandText = varText

2230: cmd.ExecuteNonQuery()
2231: cmd.CommandText = "SELECT @@IDENTITY"

2240: Atgr = cmd.ExecuteScalar()

2260: cmd.Dispose()

' The success path has already disposed cmd before reaching here; the error path disposes it in
' the handler.
Error_Jump:

9000: Return Atgr

' Any failure, including a failed identity read after a successful write, sets the result to -1
' even if the write itself completed.
Error_Rutine:

10000: Atgr = -1
      ' cmd was created at line label 170, so it exists for any error after that point; the
      ' Nothing check covers an error before it was assigned.
      If cmd IsNot Nothing Then cmd.Dispose()
9050: ErrorSystem.Kluda("cls_Zalktis_DB", "AddKlientaNotikumsUniKlientsIDunTips; AvotsName:" & AvotsName &
                           " ;KlientsID:" & KlientsID & "; Kods:" & KlientaNotikumaKods & "; ValstsKods:" & KlientaNotikumaValstsKods & "; ProfKods:" & KlientaNotikumaProfKods,
                           Erl, Err.Number, Err.Source, Err.Description)
9060: Err.Clear()
      ' The handler ends by jumping back to return -1, so the caller never sees the exception.
      GoTo Error_Jump

   End Function


End Class
End Namespace
