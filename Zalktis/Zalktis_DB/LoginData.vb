Imports Msg
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB

    ''' <summary>
    ''' Holds shared routines for Lietotajs accounts, the sessions in LietotajsDarbs and the
    ''' UserEventList log; each change to a Lietotajs row is followed by a copy of that row into
    ''' LietotajsHistory and then an event entry, so the history and the log trail the live table in
    ''' that order.
    ''' </summary>
    Friend Class LoginData
#Region "User"

        ''' <summary>
        ''' Creates the first role-1 account and returns its new LietotajsID, or -1 if a role-1 row
        ''' already exists or any step throws.
        ''' </summary>
        Friend Shared Function AddFirstAdminLietotajs(Email As String, Vards As String, Uzvards As String, HashPsw As String) As Integer
            AddFirstAdminLietotajs = -1

            Dim LietotajsID As Integer = -1
            Try

                'pārbauda vai administrators jau nav iekšā
                If CInt(DAL.SelectScalar("Func AddFirstLietotajs", "SELECT Count(*) from Lietotajs WHERE LomaID = 1")) > 0 Then
                    Return -1
                End If

                ' The insert and the following SELECT @@IDENTITY must share this command and
                ' connection, because @@IDENTITY reports the last autonumber generated on the
                ' connection that asks for it.
                Using lmcms As New OleDb.OleDbCommand("", DBcnn)


                    ' Dates are written as #MM/dd/yyyy hh:mm:ss tt# with the invariant culture, so
                    ' the slashes and AM/PM stay literal whatever the local culture is; for
                    ' example, 14:05:09 on 3 July becomes #07/03/yyyy 02:05:09 PM#.
                    lmcms.CommandText = "INSERT INTO Lietotajs (Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks) " &
                        " VALUES ( '" & Dažādi.sql_txt(Email) & "', '" & Dažādi.sql_txt(Vards) & "', '" & Dažādi.sql_txt(Uzvards) & "', '" & Dažādi.sql_txt(HashPsw) & "', " &
                        " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                        " 1, " &
                        " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "# )"
                    lmcms.ExecuteNonQuery()

                    ' atrod ID!!!!!
                    lmcms.CommandText = "SELECT @@IDENTITY"
                    ' ExecuteScalar returns an Object, which is converted implicitly to Integer
                    ' here.
                    LietotajsID = lmcms.ExecuteScalar

                    ' The history row repeats the same values rather than copying from the table,
                    ' and ChangeByUserID is stored as -1 instead of Sistēmdati.LietID.
                    lmcms.CommandText = "INSERT INTO LietotajsHistory (LietotajsID, Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks, ChangeByUserID) " &
                        " VALUES ( " & LietotajsID.ToString & ", '" & Dažādi.sql_txt(Email) & "', '" & Dažādi.sql_txt(Vards) & "', '" & Dažādi.sql_txt(Uzvards) & "', " &
                            "'" & Dažādi.sql_txt(HashPsw) & "', " &
                            " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                            " 1, " &
                            " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                            " -1 )"
                    lmcms.ExecuteNonQuery()

                    AddUserEventList(LietotajsID, 1, "Pievienots pirmais administrators")

                End Using
                Return LietotajsID

            Catch ex As Exception
                KludaEx("AddFirstAdminLietotajs;ID=; " & LietotajsID, ex)
                Return -1

            End Try
        End Function

        ''' <summary>
        ''' Adds an account with the given LomaID and returns its new ID, or -1 when the e-mail is
        ''' already taken or a step fails; LomaID is not range-checked here, unlike in UpdateUser.
        ''' </summary>
        Friend Shared Function AddNewUser(Email As String, Vards As String, Uzvards As String, Hash As String, LomaID As Integer) As Integer
            AddNewUser = -1

            Dim LietotajsID As Integer = -1
            Try

                Using lmcms As New OleDb.OleDbCommand("", DBcnn)

                    'pārbauda vai jau nav iekšā tāda pati epasta adrese
                    If CInt(DAL.SelectScalar("AddNewUser;email:" & Email, "SELECT count(*) FROM Lietotajs WHERE Email='" & Dažādi.sql_txt(Email) & "'")) > 0 Then
                        ' The refused attempt is logged with UserID -1 and event code 4, because
                        ' no row exists yet to attach it to.
                        AddUserEventList(-1, 4, "Pārtraukta e-pasta adreses izlabošana uz " & Email & ", jo tāds jau pastāv sarakstā citam lietotājam")
                        DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Jūsu jaunievadītā e-pasta adrese jau ir lietotāju sarakstā! ievadīšana pārtraukta!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Warning, "")
                        Return -1
                    End If


                    lmcms.CommandText = "INSERT INTO Lietotajs (Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks) " &
                        " VALUES ( '" & Dažādi.sql_txt(Email) & "', '" & Dažādi.sql_txt(Vards) & "', '" & Dažādi.sql_txt(Uzvards) & "', '" & Dažādi.sql_txt(Hash) & "', " &
                        " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " & LomaID & ", " &
                        " #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "# )"
                    lmcms.ExecuteNonQuery()

                    ' atrod ID!!!!!
                    lmcms.CommandText = "SELECT @@IDENTITY"
                    LietotajsID = lmcms.ExecuteScalar

                    ' The history row is copied with INSERT…SELECT from the row just written, so
                    ' it holds exactly what the table stored, stamped with the current
                    ' Sistēmdati.LietID.
                    lmcms.CommandText = "INSERT INTO LietotajsHistory " &
                        " SELECT LietotajsID, Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks, " & Sistēmdati.LietID & " as ChangeByUserID " &
                        " FROM Lietotajs WHERE LietotajsID = " & LietotajsID
                    lmcms.ExecuteNonQuery()

                    AddUserEventList(LietotajsID, 1, "Pievienots jauns lietotājs")

                End Using

            Catch ex As Exception
                KludaEx("AddLietotajs;ID=; " & LietotajsID, ex)
                Return -1
            End Try

            ' Reached only on success, because both failure paths return -1 earlier.
            Return LietotajsID
        End Function

        ''' <summary>
        ''' Returns True only when the stored hash for this ID matches PSW; ID -1 returns False
        ''' through the default Nothing, and any exception also gives False.
        ''' </summary>
        Friend Shared Function CheckPSW(LietotajsID As Integer, PSW As String) As Boolean
            CheckPSW = Nothing

            If LietotajsID = -1 Then Exit Function

            Dim rez As Boolean = False
            ' Trimming here matches UpdatePSW, which trims before hashing, so leading or trailing
            ' spaces never affect the comparison.
            PSW = PSW.Trim

            Try
                ' Only rows whose LomaID is not 0 are looked up.
                Dim HashDB As String = DAL.SelectScalar("CheckPSW; LietotajsID=" & LietotajsID.ToString, "SELECT Hash FROM lietotajs WHERE LomaID<>0 and LietotajsID=" & LietotajsID)
                If SHA.CheckPasswordHash(PSW, HashDB) Then
                    rez = True
                End If

                ' Every completed check is logged as event 9 together with its outcome, including
                ' failed guesses.
                AddUserEventList(LietotajsID, 9, "Pārbaudīta parole: " & If(rez, "pareiza", "nepareiza"))

            Catch ex As Exception
                rez = False
                KludaEx("CheckPSW;LietotajsID=; " & LietotajsID, ex)
            Finally

            End Try
            Return rez
        End Function

        ''' <summary>
        ''' Replaces the stored hash with one built from the trimmed PSW and records the change;
        ''' returns False for ID -1 or on a database error.
        ''' </summary>
        Friend Shared Function UpdatePSW(LietotajsID As Integer, PSW As String) As Boolean
            UpdatePSW = Nothing

            If LietotajsID = -1 Then Exit Function

            Dim rez As Boolean = False
            PSW = PSW.Trim

            ' Hashing happens before the Try, so an exception raised while generating the hash
            ' reaches the caller instead of returning False.
            Dim hash As String = SHA.GeneratePasswordHash(PSW)

            Try

                ' HashDate is reset to now along with the hash; Laiks is left unchanged.
                DAL.CRUD("UpdatePSW; LietotajsID=" & LietotajsID.ToString, "UPDATE Lietotajs SET Hash='" & hash & "', HashDate= #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "# " &
                                    " WHERE LietotajsID = " & LietotajsID)

                ' The snapshot is taken after the update, so the history row carries the new hash
                ' and HashDate.
                DAL.CRUD("UpdatePSW, Insert LietotajsHistory; LietotajsID=" & LietotajsID.ToString, "INSERT INTO LietotajsHistory " &
                                        " SELECT LietotajsID, Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks, " & Sistēmdati.LietID & "  as ChangeByUserID " &
                                        " FROM Lietotajs WHERE LietotajsID = " & LietotajsID)

                rez = True
                AddUserEventList(LietotajsID, 3, "Mainīta parole")

            Catch ex As Exception
                rez = False
                KludaEx("UpdatePSW;LietotajsID=; " & LietotajsID, ex)
            Finally

            End Try
            Return rez
        End Function

        ''' <summary>
        ''' Changes the account's e-mail after a format check and a uniqueness check; returns False
        ''' for ID -1, a rejected format, a duplicate, or a database error.
        ''' </summary>
        Friend Shared Function UpdateEMail(LietotajsID As Integer, EMail As String) As Boolean
            If LietotajsID = -1 Then Return False
            If Dažādi.DerigaEAdrese(EMail) = False Then Return False

            Dim rez As Boolean = False
            EMail = EMail.Trim

            Try

                'pārbauda vai email nav zem kāda cita 20230807
                If CInt(DAL.SelectScalar("AddNewUser;email:" & EMail, "SELECT count(*) FROM Lietotajs WHERE Email='" & Dažādi.sql_txt(EMail) & "' AND LietotajsID <> " & LietotajsID)) > 0 Then
                    AddUserEventList(LietotajsID, 4, "Pārtraukta e-pasta adreses izlabošana uz " & EMail & ", jo tāds jau pastāv sarakstā citam lietotājam")
                    DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Jūsu jaunievadītā e-pasta adrese jau ir lietotāju sarakstā! Ievadīšana pārtraukta!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Warning, "")
                    Return False
                End If

                ' Laiks is moved to now to mark the data change, while HashDate stays as it was.
                DAL.CRUD("UpdateEMail; LietotajsID=" & LietotajsID.ToString, "UPDATE Lietotajs SET EMail = '" & Dažādi.sql_txt(EMail) & "', Laiks = #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "# " &
                                        " WHERE LietotajsID = " & LietotajsID)

                DAL.CRUD("UpdateEMail, Insert LietotajsHistory; LietotajsID=" & LietotajsID.ToString, "INSERT INTO LietotajsHistory " &
                                        " SELECT LietotajsID, Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks, " & Sistēmdati.LietID & "  as ChangeByUserID " &
                                        " FROM Lietotajs WHERE LietotajsID = " & LietotajsID)

                rez = True
                AddUserEventList(LietotajsID, 3, "Mainīta EMail, jaunā adrese:" & EMail)

            Catch ex As Exception
                rez = False
                KludaEx("UpdateEMail;LietotajsID=; " & LietotajsID, ex)
            Finally

            End Try
            Return rez
        End Function

        ''' <summary>
        ''' Updates the name fields and LomaID, then writes the history copy and the log entry in
        ''' that order.
        ''' </summary>
        Friend Shared Function UpdateUser(LietotajsID As Integer, Vards As String, Uzvards As String, LomaID As Integer) As Boolean
            If LietotajsID = -1 Then Return False
            ' Only LomaID values 0, 1 and 2 are accepted; for example, 3 or -1 returns False
            ' before anything is written.
            If LomaID > 2 Or LomaID < 0 Then Return False

            Dim rez As Boolean = False

            Try

                DAL.CRUD("UpdateUser; LietotajsID=" & LietotajsID.ToString, "UPDATE Lietotajs SET " &
                                         " Vards= '" & Dažādi.sql_txt(Vards) & "', " &
                                         " Uzvards = '" & Dažādi.sql_txt(Uzvards) & "', " &
                                         " LomaID = " & LomaID & ", " &
                                         "Laiks= #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "# " &
                                         " WHERE LietotajsID = " & LietotajsID)

                DAL.CRUD("UpdateUzser, Insert LietotajsHistory; LietotajsID=" & LietotajsID.ToString, "INSERT INTO LietotajsHistory  " &
                                          " SELECT LietotajsID, Email, Vards, Uzvards, Hash, HashDate, LomaID, Laiks, " & Sistēmdati.LietID & "  as ChangeByUserID " &
                                          " FROM Lietotajs WHERE LietotajsID = " & LietotajsID)

                rez = True

                AddUserEventList(LietotajsID, 3, "Mainīta Lietotāja dati, vārds:" & Vards & "; Uzvards:" & Uzvards & ";Loma:" & LomaID)

            Catch ex As Exception
                rez = False
                KludaEx("UpdateUser;LietotajsID=; " & LietotajsID, ex)
            Finally

            End Try
            Return rez
        End Function

#End Region

#Region "User log"

        'lietotāja  pasākumu žurnāls
        'EventCode - notikuma tips
        Friend Shared Function AddUserEventList(UserID As Integer, EventCode As Integer, Description As String) As Boolean
            Dim rez As Boolean = False

            Try

                DAL.CRUD("AddUserDataEventList", "INSERT INTO UserEventList (UserID, Laiks, EventCode, Description, Machine, ChangeByUserID) " &
                               " VALUES ( " & UserID & ", #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " & EventCode & ", " &
                                         "'" & Dažādi.sql_txt(Description) & "', " &
                                         "'" & FailuSistēma.GetMachineGuid() & "', " &
                                         " " & Sistēmdati.LietID & ")")

                rez = True

            Catch ex As Exception
                ' The logged value is rez, which is always False at this point, not an ID.
                KludaEx("AddUserDarbībasžurnāls;ID=; " & rez, ex)
                rez = False
            Finally

            End Try

            Return rez
        End Function

        ''' <summary>
        ''' Opens a session row and returns its LietotajsDarbsID, or -1 on failure.
        ''' </summary>
        Friend Shared Function AddUserLogIN(LietotajsID As Integer) As Integer
            Dim LietotajsDarbsID As Integer = -1

            ' UserSessionID is cleared first, so a failed insert leaves no earlier session ID in
            ' place.
            Sistēmdati.UserSessionID = -1

            Try

                Using lmcms As New OleDb.OleDbCommand("", DBcnn)

                    ' TimeOUT is filled with a fixed 01/01/1001 placeholder until AddUserLogOUT
                    ' writes the real end time.
                    lmcms.CommandText = "INSERT INTO LietotajsDarbs (LietotajsID, TimeIN, TimeOUT, Machine) " &
                        " VALUES ( " & LietotajsID & ", #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#, " &
                        " #01/01/1001 00:00:00 AM#, '" & FailuSistēma.GetMachineGuid() & "' )"
                    lmcms.ExecuteNonQuery()

                    ' atrod ID!!!!!
                    lmcms.CommandText = "SELECT @@IDENTITY"
                    LietotajsDarbsID = lmcms.ExecuteScalar

                End Using

                ' The session and the user are set in Sistēmdati only after the insert succeeds,
                ' and before the event is logged, so event 7 records this user as ChangeByUserID.
                Sistēmdati.UserSessionID = LietotajsDarbsID
                Sistēmdati.LietID = LietotajsID

                AddUserEventList(LietotajsID, 7, "Lietotājs ieiet datubāzē; UserSessionID=" & Sistēmdati.UserSessionID)

            Catch ex As Exception
                KludaEx("AddUserLogIN;ID=; " & LietotajsDarbsID, ex)
                Return -1
            End Try

            Return LietotajsDarbsID
        End Function

        ''' <summary>
        ''' Closes the session opened by AddUserLogIN; without an open session (UserSessionID -1) it
        ''' returns False and changes nothing.
        ''' </summary>
        Friend Shared Function AddUserLogOUT() As Boolean
            Dim SessionID As Integer = Sistēmdati.UserSessionID
            If SessionID = -1 Then Return False

            Try

                DAL.CRUD("AddUserLogOut;UserSessionID=" & Sistēmdati.UserSessionID, "UPDATE LietotajsDarbs SET TimeOUT = #" & Now.ToString("MM\/dd\/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture) & "#" &
                                        " WHERE LietotajsDarbsID = " & Sistēmdati.UserSessionID)

                ' Event 8 is written before LietID is cleared, so the entry still records the
                ' leaving user; reversing these steps would store -1.
                AddUserEventList(Sistēmdati.LietID, 8, "Lietotājs iziet no datubāzes,UserSessionID=" & Sistēmdati.UserSessionID)

                ' The state is cleared only on success; after an exception the session and user
                ' remain set.
                Sistēmdati.UserSessionID = -1
                Sistēmdati.LietID = -1
                Sistēmdati.LietName = ""

            Catch ex As Exception
                KludaEx("AddUserLogOUT;LietotajDarbsID=; " & SessionID, ex)
                Return False
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Converts the stored LomaID to Loma, giving Loma.Nenoskaidrots for ID -1 or on any error;
        ''' the value is cast without checking that it is a defined Loma member.
        ''' </summary>
        Friend Shared Function CheckLoma(LietotajsID As Integer) As Loma
            If LietotajsID = -1 Then Return Loma.Nenoskaidrots

            Dim rez As Loma

            Try
                Dim LomaID As Integer = CInt(DAL.SelectScalar("CheckLoma; LietotajsID=" & LietotajsID.ToString, "SELECT LomaID FROM lietotajs WHERE LietotajsID=" & LietotajsID))
                rez = CType(LomaID, Loma)

            Catch ex As Exception
                rez = Loma.Nenoskaidrots
                KludaEx("CheckLoma;LietotajsID=; " & LietotajsID, ex)
            Finally

            End Try
            Return rez
        End Function

#End Region

    End Class
End Namespace
