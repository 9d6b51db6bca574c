' Stores application records in the database: key/value settings, bookkeeping entries, vehicle
' cards with their trip rows, and recipe lists with their lines. Most methods upsert: they count
' rows with the given key, update when one exists, and otherwise insert and read the new ID back
' with SELECT @@IDENTITY. The settings and vehicle methods build SQL text on the shared connection
' Globals.DBcnn. The recipe methods go through Zalktis_DAL.DAL with parameter arrays. Errors are
' logged or shown instead of thrown, so callers must check for a False or -1 result.
Option Strict Off
Option Explicit On

Imports MESCIUS.DataTypes
Imports Newtonsoft.Json
Imports System.Text
Imports System.Data.OleDb
Imports Msg
Imports EaseWinControl
Imports Zalktis.Enums
Imports Zalktis.Extensions
Imports Zalktis.Structures

Namespace Zalktis_DB
Partial Friend Class DatuIevade


#Region "App_Config tabula"

    ''' <summary>
    ''' Trims the value and keeps at most its first 255 characters, then inserts or updates the
    ''' Atslega row for the trimmed key. Single quotes in key and value are doubled so they fit
    ''' inside the SQL literals. Returns True only when the final statement ran. On any error the
    ''' handler logs it and the function returns its default False, because SetAtslega is assigned
    ''' only after ExecuteNonQuery.
    ''' </summary>
    Friend Shared Function SetAtslega(ByVal Atslegaskods As String,
                                    ByVal Vertiba As String) As Boolean
        'Kļūdas kodi:4xxx
10:     On Error GoTo ErrorHandler

19:     'Izmaiņu izsaukuma datums*/ datums

20:     Vertiba = Vertiba.Trim

        'Vērtības definīcijas
30:     Dim Vertibalen As Integer = Vertiba.Length

31:     If Vertibalen > 255 Then
            ' Caps the value length at 255, so a 300-character value is stored as its first 255
            ' characters.
            Vertibalen = 255
        End If

40:     If Vertiba.Length > 0 Then
            Vertiba = Vertiba.Substring(0, Vertibalen)
        End If

        'pieņemam, ka ja informācijas pievienojot vēl nekā nav, tad pievienojam, bet ja ir, tad pārveidojam!
100:    Using DBCommand As New OleDbCommand("", Globals.DBcnn)
            ' The COUNT(*) result picks the statement, and the same command object is reused for
            ' both, so the key is never inserted twice by this method.
            With DBCommand

120:            .CommandText = "SELECT count(*) FROM Atslega WHERE [Key] = '" &
                             Atslegaskods.Trim.Replace("'", "''") & "'"

130:            If CInt(.ExecuteScalar()) = 0 Then
140:                .CommandText = "INSERT INTO Atslega ([Key], [Value]) VALUES ('" &
                                 Atslegaskods.Trim.Replace("'", "''") & "', '" &
                                 Vertiba.Replace("'", "''") & "')"
160:
                Else
170:                .CommandText = "UPDATE Atslega SET [Value] = '" &
                        Vertiba.Replace("'", "''") & "' WHERE [Key] = '" & Atslegaskods.Trim.Replace("'", "''") & "'"
180:
                End If


210:            .ExecuteNonQuery()
220:
            End With
        End Using

240:    SetAtslega = True
6000:   Exit Function
' Logs the untrimmed key and value together with Erl, the numbered label reached before the
' failure, then clears the error. SetAtslega was not set to True, so the caller receives False.
ErrorHandler:
6040:   Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "SetAtslega: " & Atslegaskods & " " & Vertiba, CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
6050:   Err.Clear()
    End Function

    ''' <summary>
    ''' Gives each LietID its own copy of a setting by prefixing the key with the ID as three digits
    ''' and "===". For example, ID 7 and key "Skats" give "007===Skats".
    ''' </summary>
    Friend Shared Function SetAtslegaByUserID(ByVal Atslegaskods As String,
                                  ByVal Vertiba As String) As Boolean
        Try
            ' Returns SetAtslega's own result. If building the key throws, the exception is logged
            ' and the function returns its default False.
            Return SetAtslega(Sistēmdati.LietID.ToString("000") & "===" & Atslegaskods, Vertiba)
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("SetAtslegaByUserID;ATslegaskods:" & Atslegaskods & "; Vertiba:" & Vertiba, ex)
        End Try
    End Function

    ''' <summary>
    ''' Stores a long text as six consecutive chunks of up to 255 characters. Chunk 0 goes under the
    ''' key itself and chunks 1 to 5 under the key with "1" to "5" appended, so at most 1530
    ''' characters are kept. For example, 600 characters give key = characters 0–254, key1 =
    ''' 255–509, key2 = 510–599, and empty strings for key3 to key5.
    ''' </summary>
    Friend Shared Function SetAtslegaLong(ByVal Atslegaskods As String,
                                  ByVal LongVertiba As String) As Boolean
        Try

            LongVertiba = LongVertiba.Trim()

            'sadala vērtību uz 6 daļām!
            '5
            Dim Atsl5 As String
            ' Each block follows one rule. If the text reaches past the chunk's start (here 1275),
            ' take 255 characters when the text also passes the chunk's end, otherwise take the
            ' remainder. If the text does not reach the start, the chunk is empty.
            If LongVertiba.Length > 1275 Then
                If LongVertiba.Length > 1530 Then
                    ' Text longer than 1530 characters fills this last chunk fully, and everything
                    ' after character 1530 is dropped.
                    Atsl5 = LongVertiba.Substring(1275, 255)
                Else
                    ' A 1400-character text leaves 1400 − 1275 = 125 characters for this chunk.
                    Atsl5 = LongVertiba.Substring(1275, LongVertiba.Length - 1275)
                End If
            Else
                Atsl5 = ""
            End If

            '4
            Dim Atsl4 As String
            If LongVertiba.Length > 1020 Then
                If LongVertiba.Length > 1275 Then
                    Atsl4 = LongVertiba.Substring(1020, 255)
                Else
                    Atsl4 = LongVertiba.Substring(1020, LongVertiba.Length - 1020)
                End If
            Else
                Atsl4 = ""
            End If

            '3
            Dim Atsl3 As String
            If LongVertiba.Length > 765 Then
                If LongVertiba.Length > 1020 Then
                    Atsl3 = LongVertiba.Substring(765, 255)
                Else
                    Atsl3 = LongVertiba.Substring(765, LongVertiba.Length - 765)
                End If
            Else
                Atsl3 = ""
            End If

            '2
            Dim Atsl2 As String
            If LongVertiba.Length > 510 Then
                If LongVertiba.Length > 765 Then
                    Atsl2 = LongVertiba.Substring(510, 255)
                Else
                    Atsl2 = LongVertiba.Substring(510, LongVertiba.Length - 510)
                End If
            Else
                Atsl2 = ""
            End If

            '1
            Dim Atsl1 As String
            If LongVertiba.Length > 255 Then
                If LongVertiba.Length > 510 Then
                    Atsl1 = LongVertiba.Substring(255, 255)
                Else
                    Atsl1 = LongVertiba.Substring(255, LongVertiba.Length - 255)
                End If
            Else
                Atsl1 = ""
            End If

            'Lai nodrošinātu galvenā ieraksta izveidošanos
            '0
            Dim Atsl0 As String
            ' The first chunk uses the same rule starting at 0. An empty text gives an empty
            ' chunk.
            If LongVertiba.Length > 0 Then
                If LongVertiba.Length > 255 Then
                    Atsl0 = LongVertiba.Substring(0, 255)
                Else
                    Atsl0 = LongVertiba.Substring(0, LongVertiba.Length)
                End If
            Else
                Atsl0 = ""
            End If

            ' All six keys are written every time, even with empty strings. A shorter new value
            ' therefore overwrites chunks left by a longer earlier one, and a reader can rebuild
            ' the text by joining the chunks in order.
            SetAtslega(Atslegaskods & "5", Atsl5)
            SetAtslega(Atslegaskods & "4", Atsl4)
            SetAtslega(Atslegaskods & "3", Atsl3)
            SetAtslega(Atslegaskods & "2", Atsl2)
            SetAtslega(Atslegaskods & "1", Atsl1)
            SetAtslega(Atslegaskods, Atsl0)

            ' The result of each SetAtslega call is ignored, because it handles its own errors.
            ' True is returned even if a chunk failed to save.
            Return True
        Catch ex As Exception
            ' Only this method's own code can reach here. The exception is logged to the FileDbPaz
            ' channel, and the method falls through to return False.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        Finally

        End Try

        Return False

    End Function
#End Region

#Region "Logieraksts"
    ''' <summary>
    ''' Appends an entry to Zalktis.log in the database folder as UTF-16 text. Each entry starts
    ''' with two lines holding a single apostrophe, then the timestamp (dd.MM.yyyy HH:mm) and the
    ''' application build number, then the text on a new line.
    ''' </summary>
    Friend Shared Sub Logieraksts(ByVal Teksts As String)
        'Kļūdas kodi:4xxx
10:     On Error GoTo ErrorHandler


100:    Dim Sīkāk As String

        'Ieraksta datums*/ datums
110:    Sīkāk = Date.Now.ToString("dd.MM.yyyy HH:mm") & ", " & My.Application.Info.Version.Build & Environment.NewLine & Teksts
350:    Using datnesRakstītājs = New IO.StreamWriter(Zalktis_Citi.FailuSistēma.DatubazeMape() & "\Zalktis.log", True, Encoding.Unicode)

            'Teksta rakstīšana datnē
360:        datnesRakstītājs.Write(Environment.NewLine & "'" & Environment.NewLine & "'" & Environment.NewLine & Sīkāk)

            'Rakstīšana vērtību datnē un aizvēršana
365:        datnesRakstītājs.Flush()
            ' Flush and Close run before the Using block disposes the writer, so the text is on
            ' disk before the Sub leaves.
            datnesRakstītājs.Close()
370:
        End Using

9000:   Exit Sub
' Shows the failure, with Erl and the text that was being logged, in a message box rather than
' throwing.
ErrorHandler:
9030:   MessageBox.Show("Kļūda: 'cls_Zalktis_DB' - Sub Logieraksts ; ERL=" & Erl() & "Err.des.:" & Err.Description & " Teksts: " & Teksts)
9040:   Err.Clear()
    End Sub

#End Region

#Region "Grāmatojums"
    ''' <summary>
    ''' Saves a full bookkeeping entry in three steps. AddHrono writes the header and returns its
    ''' ID. Then each Hronokonts line is written through AddHronoKont, and each PZRevizīti record
    ''' through AddPZrekviziti, all tied to that ID. Returns the header ID, or -1 on failure.
    ''' </summary>
    Friend Shared Function AddGramatojumsData(ByVal grama As GramatojumsData) As Integer
        'Kļūdas kodi:133xx; 130xx
        Try
            ' grama.Datums is passed to two parameters. A result of -1 from AddHrono is taken as
            ' failure.
            Dim GramatojumaID = AddHrono(grama.Avots, -1, 1, grama.Datums, grama.Datums, grama.DatumsTerm, grama.Tips, grama.DocName, grama.DocNr, grama.ValutasKods, grama.PersonalID, grama.Pamatojums, grama.Rezerve1, grama.Rezerve2, grama.Rezerve3, grama.Fadr, grama.Kadr, -1)

            ' A failed header stops the method before any line or PZ record is written.
            If GramatojumaID = -1 Then
                ' Tells the user the header could not be saved, with the program version as the
                ' title, before returning -1.
                DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Neizdevies saglabāt grāmatojumu(hrono) datubāzē!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Return -1
            End If

            'jāpievieno visas kontējumu kombinācijas
            For Each H In grama.Hronokonts
                ' AddHronoKont's return value is not checked, so a line that fails without
                ' throwing does not stop the loop.
                AddHronoKont(-1, GramatojumaID, H.DKonts, H.DDaudzums, H.KKonts, H.PreceID, H.SummaLVL, H.Summa, H.Text, H.Tips, H.Rezerve1, H.Rezerve2, H.Rezerve3, H.Cena, H.PVN, H.Partija, H.AkcizeMarka)


            Next

            'jāaizpilda informācija par preču sarakstu
            For Each pzrek In grama.PZRevizīti
                ' AddPZrekviziti's result is also ignored. Only an exception stops this loop.
                AddPZrekviziti(GramatojumaID, pzrek.TransportsPersonalID, pzrek.Automarka, pzrek.Soferis, pzrek.DarijumaApraksts, pzrek.DRN, pzrek.Iepakojums, pzrek.ProjektsID, pzrek.AgentsID, pzrek.BankasRekvizitiVariants)
            Next

            Return GramatojumaID
        Catch ex As Exception
            ' A throw from any step is logged and -1 returned. This method does not remove header
            ' or line rows written before the throw.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return -1
        End Try
    End Function


#End Region

#Region "Automašīnu pakalpojumi"

#Region "Administrēšana"

#Region "Karte"

    Friend Shared Function AddACdetala(ByVal ACdetalaID As Integer,
                               ByVal ACID As Integer,
                               ByVal Datums As Date,
                               ByVal Marsruts As String,
                               ByVal Pamatojums As String,
                               ByVal Km As Decimal) As Integer
        'Kļūdas kodi:85xx; 81xx
10:     On Error GoTo ErrorHandler

20:     Dim tmpID As Integer = -1

160:    Using DBCommand As New OleDbCommand("", Globals.DBcnn)
1020:       With DBCommand
1030:           .CommandText = "SELECT COUNT(*) FROM ACdetala WHERE ACdetalaID = " & ACdetalaID
1040:           If CInt(.ExecuteScalar()) <= 0 Then
1050:               .CommandText = "INSERT INTO ACdetala (ACID, Datums, Marsruts, Pamatojums, Km) VALUES (" &
                           ACID & ", #" &
                           Datums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, '" &
                           Left(Zalktis_Citi.Dažādi.sql_txt(Marsruts), 500) & "', '" &
                           Left(Zalktis_Citi.Dažādi.sql_txt(Pamatojums), 500) & "', " &
                           Zalktis_Citi.Dažādi.xmlCiparuParbaude(Km) & ")"
1060:               .ExecuteNonQuery()

1070:               .CommandText = "SELECT @@IDENTITY"
1080:               tmpID = .ExecuteScalar()
1090:
                Else


1100:               .CommandText = " UPDATE ACDetala  SET " & "ACID =" & ACID & ", " &
                                        " Datums = #" & Datums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, " &
                                        " Marsruts ='" & Left(Zalktis_Citi.Dažādi.sql_txt(Marsruts), 255) & "', " &
                                        " Pamatojums ='" & Left(Zalktis_Citi.Dažādi.sql_txt(Pamatojums), 255) & "', " &
                                        " Km =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(Km) &
                                        " WHERE ACdetalaID =" & ACdetalaID

1110:               .ExecuteNonQuery()

1130:               tmpID = ACdetalaID

1140:
                End If
1150:
            End With
        End Using
9000:   Return tmpID

' Logs the failure with the value tmpID held at that point.
ErrorHandler:
9050:   Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddACdetala-ACdetala=; " & tmpID, Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()

        ' Returns tmpID as it stood. That is -1 when the failure came before an ID was assigned.
        Return tmpID

    End Function


    Friend Shared Function AddAC(ByVal ACID As Integer,
                                 ByVal SDatums As Date,
                                 ByVal BDatums As Date,
                                 ByVal Numurs As String,
                                 ByVal PersonalID As Integer,
                                 ByVal Auto As String,
                                 ByVal AutoNr As String,
                                 ByVal Sakumskm As Decimal,
                                 ByVal Degviela As String,
                                 ByVal SDegviela As Decimal,
                                 ByVal BDegviela As Decimal,
                                 ByVal SanDegviela As Decimal,
                                 ByVal IzlDegviela As Decimal,
                                 ByVal Piezimes As String) As Integer
        'Kļūdas kodi:83xx; 81xx
10:     On Error GoTo ErrorHandler

20:     Dim tmpID As Integer = -1

160:    Dim DBCommand As New OleDbCommand("", Globals.DBcnn)
1020:   With DBCommand
1030:       .CommandText = "SELECT COUNT(*) FROM AC WHERE ACID = " & ACID
1040:       If CInt(.ExecuteScalar()) <= 0 Then
1050:           .CommandText = "INSERT INTO AC (SDatums, BDatums,  Numurs, PersonalID, Auto, AutoNr, Sakumskm, Degviela, SDegviela, " &
                               " BDegviela, SanDegviela, IzlDegviela, Piezimes) VALUES (#" &
                               SDatums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, #" &
                               BDatums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, '" &
                               Left(Zalktis_Citi.Dažādi.sql_txt(Numurs), 255) & "', " &
                                PersonalID & ", '" &
                                Left(Zalktis_Citi.Dažādi.sql_txt(Auto), 255) & "', '" &
                                Left(Zalktis_Citi.Dažādi.sql_txt(AutoNr), 255) & "', " &
                                Zalktis_Citi.Dažādi.xmlCiparuParbaude(Sakumskm) & ", '" &
                                Left(Zalktis_Citi.Dažādi.sql_txt(Degviela), 255) & "', " &
                                Zalktis_Citi.Dažādi.xmlCiparuParbaude(SDegviela) & ", " &
                                Zalktis_Citi.Dažādi.xmlCiparuParbaude(BDegviela) & ", " &
                                Zalktis_Citi.Dažādi.xmlCiparuParbaude(SanDegviela) & ", " &
                                Zalktis_Citi.Dažādi.xmlCiparuParbaude(IzlDegviela) & ", '" &
                                Left(Zalktis_Citi.Dažādi.sql_txt(Piezimes), 255) & "')"
1060:           .ExecuteNonQuery()

1070:           .CommandText = "SELECT @@IDENTITY"
1080:           tmpID = .ExecuteScalar()
1090:
            Else

1100:           .CommandText = " UPDATE AC  SET " & "SDatums =#" & SDatums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, " &
                                " BDatums =#" & BDatums.ToString("MM\/dd\/yyyy") & " 03:00:00PM#, " &
                                " Numurs ='" & Left(Zalktis_Citi.Dažādi.sql_txt(Numurs), 255) & "', " &
                                " PersonalID =" & PersonalID & ", " &
                                " Auto = '" & Left(Zalktis_Citi.Dažādi.sql_txt(Auto), 255) & "', " &
                                " AutoNr ='" & Left(Zalktis_Citi.Dažādi.sql_txt(AutoNr), 255) & "', " &
                                " Sakumskm =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(Sakumskm) & ", " &
                                " Degviela ='" & Left(Zalktis_Citi.Dažādi.sql_txt(Degviela), 255) & "', " &
                                " SDegviela =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(SDegviela) & ", " &
                                " BDegviela =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(BDegviela) & ", " &
                                " SanDegviela =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(SanDegviela) & ", " &
                                " IzlDegviela =" & Zalktis_Citi.Dažādi.xmlCiparuParbaude(IzlDegviela) & ", " &
                                " Piezimes ='" & Left(Zalktis_Citi.Dažādi.sql_txt(Piezimes), 500) & "' " &
                                " WHERE ACID = " & ACID

1110:           .ExecuteNonQuery()

1130:           tmpID = ACID

1140:
            End If
        End With
1150:   DBCommand.Dispose()


9000:   Return tmpID

' There is no Using block here, so the handler disposes the command itself to release it on the
' error path.
ErrorHandler:
        If DBCommand IsNot Nothing Then DBCommand.Dispose()
9050:   Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddAC - ACID=; " & tmpID, Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()

        ' Returns the ID reached before the failure, or -1.
        Return tmpID
    End Function


#End Region

#End Region

#End Region

#Region "RcpSaraksts"

    ''' <summary>
    ''' Upserts a recipe list row by RcpSarakstsID through Zalktis_DAL.DAL. Text fields, date and
    ''' PreceID are passed as parameters. The name and value arrays are paired by index, so their
    ''' order must match. Quantity and extra costs are inserted as number text through
    ''' xmlCiparuParbaude. The date is rebuilt at 15:00 on the same day, matching the fixed time
    ''' used by the other date writes.
    ''' </summary>
    Friend Shared Function AddRcpSaraksts(ByVal RcpSarakstsID As Integer,
                           ByVal RcpNr As String,
                           ByVal RcpNosaukums As String,
                           ByVal RcpPiezimes As String,
                           ByVal RcpDatums As Date,
                           ByVal PreceID As String,
                           ByVal RcpDaudzums As Decimal,
                           ByVal RcpPapildizmaksas As Decimal) As Integer
        'Kļūdas kodi:85xx; 81xx
10:     On Error GoTo ErrorHandler

20:     Dim tmpID As Integer = -1

110:    Dim tmp As Decimal
1010:
1040:   tmp = Zalktis_DAL.DAL.SelectScalar("Cls_Zalktis_DB.AddRcpSaraksts", "SELECT COUNT(*) FROM RcpSaraksts WHERE RcpSarakstsID = @RcpSarakstsID", New String() {"@RcpSarakstsID"}, New Object() {RcpSarakstsID})
1050:   If tmp > 0 Then
1063:       Zalktis_DAL.DAL.CRUD("Cls_Zalktis_DB.AddRcpSaraksts", "UPDATE RcpSaraksts " &
                             "SET RcpNr=@RcpNr, RcpNosaukums=@RcpNosaukums, RcpPiezimes=@RcpPiezimes, " &
                                 " RcpDatums=@RcpDatums, PreceID=@PreceID, RcpDaudzums = " & Zalktis_Citi.Dažādi.xmlCiparuParbaude(RcpDaudzums) &
                                 ", RcpPapildizmaksas = " & Zalktis_Citi.Dažādi.xmlCiparuParbaude(RcpPapildizmaksas) &
                                                  " WHERE RcpSarakstsID = " & RcpSarakstsID,
                                                  New String() {"@RcpNr", "@RcpNosaukums", "@RcpPiezimes", "RcpDatums", "@PreceID"},
                                                  New Object() {RcpNr,
                                                                RcpNosaukums,
                                                                RcpPiezimes,
                                                                New Date(RcpDatums.Year, RcpDatums.Month, RcpDatums.Day, 15, 0, 0),
                                                                PreceID})


1064:       tmpID = RcpSarakstsID

1080:
        Else


1099:       Zalktis_DAL.DAL.CRUD("Cls_Zalktis_DB.AddRcpSaraksts", "INSERT INTO RcpSaraksts (RcpNr, RcpNosaukums, RcpPiezimes, RcpDatums, PreceID, RcpDaudzums, RcpPapildizmaksas) " &
                             " VALUES(@RcpNr, @RcpNosaukums, @RcpPiezimes, @RcpDatums, @PreceID, " & Zalktis_Citi.Dažādi.xmlCiparuParbaude(RcpDaudzums) &
                             ", " & Zalktis_Citi.Dažādi.xmlCiparuParbaude(RcpPapildizmaksas) & ")",
                             New String() {"@RcpNr", "@RcpNosaukums", "@RcpPiezimes", "@RcpDatums", "@PreceID"},
                             New Object() {RcpNr,
                                           RcpNosaukums,
                                           RcpPiezimes,
                                           New Date(RcpDatums.Year, RcpDatums.Month, RcpDatums.Day, 15, 0, 0),
                                           PreceID})


2240:       tmpID = Zalktis_DAL.DAL.SelectScalar("Cls_Zalktis_DB.AddRcpSaraksts", "Select @@IDENTITY")

2241:
        End If
9000:   Return tmpID

' Forces -1 even when the failure came after a successful insert, and logs the row count found
' earlier.
ErrorHandler:
10000:  tmpID = -1
9050:   Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddRcpSaraksts;RcpSarakstsID: " & RcpSarakstsID & " ;tmp: " & tmp _
                                        , Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()

        ' Callers get -1 on any failure, otherwise the updated or newly created ID.
        Return tmpID

    End Function

    Friend Shared Function AddRcp(ByVal RcpID As Integer,
                                  ByVal RcpSarakstsID As Integer,
                                  ByVal PreceID As String,
                                  ByVal Daudzums As Decimal) As Integer
        'Kļūdas kodi:85xx; 81xx
10:     On Error GoTo ErrorHandler

20:     Dim tmpID As Integer = -1

100:
110:    Dim tmp As Decimal
1010:

1041:   tmp = Zalktis_DAL.DAL.SelectScalar("Cls_Zalktis_DB.AddRcp", "SELECT COUNT(*) FROM Rcp WHERE RcpID = @RcpID", New String() {"@RcpID"}, New Object() {RcpID})
1050:   If tmp > 0 Then
1060:       Zalktis_DAL.DAL.CRUD("Cls_Zalktis_DB.AddRcp", "UPDATE Rcp SET RcpSarakstsID = @RcpSarakstsID , PreceID = @PreceID, Daudzums = @Daudzums WHERE RcpId = @RcpID",
                                                                 New String() {"@RcpSarakstsID", "@PreceID", "@Daudzums", "@RcpID"},
                                                                 New Object() {CStr(RcpSarakstsID), PreceID, Daudzums, RcpID})

1070:       tmpID = RcpID

1080:
        Else

1090:       Zalktis_DAL.DAL.CRUD("Cls_Zalktis_DB.AddRcp", "INSERT INTO Rcp (RcpSarakstsID, PreceID, Daudzums)" &
                             " VALUES(@RcpSarakstsID,  @PreceID, @Daudzums)",
                             New String() {"@RcpSarakstsID", "@PreceID", "@Daudzums"},
                             New Object() {RcpSarakstsID, PreceID, Daudzums})


1100:       tmpID = Zalktis_DAL.DAL.SelectScalar("Cls_Zalktis_DB.AddRcp", "SELECT @@IDENTITY")

2241:
        End If

9000:   Return tmpID

' Sets the result to -1 and logs RcpID with the count found before the failure.
ErrorHandler:
10000:  tmpID = -1
9050:   Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "AddRcp;RcpID: " & RcpID & " ;tmp: " & tmp _
                                        , Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9060:   Err.Clear()

        ' Returns -1 after any error, otherwise the line's ID.
        Return tmpID

    End Function

#End Region

End Class

End Namespace
