' Reads people from the Personal table through OleDb: active rows with a fixed type code, full
' lists filtered by a client-type selector, a single row copied into a PersonalInfo, and one text
' value from PersNotik. The list and scalar queries go through DAL.GetDataTable and
' DAL.SelectScalar, while the single-row read runs its own reader on DBcnn. Every method catches
' its own exceptions, writes them to the FileDbPaz log channel and returns Nothing or an empty
' string, so callers must check the result rather than expect an exception.
Imports Zalktis.Zalktis_Ex
Imports System.Data.OleDb

Namespace Zalktis_DAL
    Friend Class DB
        ''' <summary>
        ''' Returns active rows with Tips = 4, ordered by Name then Vards, where UV and VU hold Name
        ''' and Vards joined in both orders so a list can show either. Avots is used only in the log
        ''' text when the query fails.
        ''' </summary>
        Friend Shared Function GetDarbiniekiAktivs(ByVal Avots As String) As DataTable
            Try
                Dim sql_String As String
                sql_String = " SELECT PersonalID, Vards, Name, NMRNR, Name + ' ' + Vards AS UV, Vards + ' ' + Name AS VU FROM PERSONAL "
                sql_String += " WHERE Aktivs = 1 and Tips = 4 ORDER BY Name, Vards"
                Return DAL.GetDataTable("GetDTDarbinieksAktivs", sql_String)
            Catch ex As Exception
                Logs.WriterExceptionLogRecord(ex, "Zalktis.DAL.DB.GatDTDarbinieks,avots:" & Avots, Logs.Channels.FileDbPaz)
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Returns Personal rows matching the active flag and a Tips filter chosen from the enum,
        ''' or Nothing for an unknown enum value or a failed query.
        ''' </summary>
        Friend Shared Function GetFullKlientsList(ByVal Tips As KlientsTipi, ByVal Aktivs As Boolean) As DataTable


            ' The flag becomes 1 or 0 because the SQL text compares Aktivs to a number.
            Dim Aktivs1 As Integer = If(Aktivs, 1, 0)
            Dim SelectTips As String = ""
            ' VisiKlienti selects codes 0, 1 and 4, VisibezDarbiniekiem selects 0 and 1, and the
            ' three single kinds use the enum's own value, since CStr on an enum gives its number
            ' (a member valued 1 gives " Tips = 1 ").
            If Tips = KlientsTipi.VisiKlienti Then
                SelectTips = " Tips IN (0, 1, 4) "
            ElseIf Tips = KlientsTipi.VisibezDarbiniekiem Then
                SelectTips = " Tips IN (0, 1) "
            ElseIf Tips = KlientsTipi.JuridiskaPersona Or Tips = KlientsTipi.FiziskaPersona Or Tips = KlientsTipi.Darbinieks Then
                SelectTips = " Tips = " & CStr(Tips) & " "

            Else
                ' Any other enum value is logged and the query is never run.
                Logs.WriterExceptionLogRecord(New Exception("Nepareizs Tips: " & Tips.ToString), "Zalktis_DAL.DB.GetFullKlientsList.Tips", Logs.Channels.FileDbPaz)
                Return Nothing
            End If
            Try
                ' Example: VisibezDarbiniekiem with Aktivs = True gives "... WHERE Aktivs = 1 AND
                ' Tips IN (0, 1)  ORDER BY Name, Vards, NmrNr".
                Dim sqlString As String = "SELECT * FROM Personal  WHERE Aktivs = " & Aktivs1 & " AND " & SelectTips & " ORDER BY Name, Vards, NmrNr"
                Return DAL.GetDataTable("GetFullKlientsList", sqlString)


            Catch ex As Exception
                Logs.WriterExceptionLogRecord(ex, "GetFullKlientsList.Tips:" & Tips.ToString, Logs.Channels.FileDbPaz)
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' Loads one Personal row by ID; a missing row yields a new default PersonalInfo and only
        ''' an error yields Nothing, so callers can tell "not found" from "failed".
        ''' </summary>
        Friend Shared Function DabutPersonalInfo(ByVal PersonalID As Integer) As PersonalInfo
            Dim Atgriezam As New PersonalInfo
            Dim datareader As OleDbDataReader = Nothing
            Try
20:
                ' The command runs on the shared DBcnn connection, which this method neither opens
                ' nor closes, so that connection must already be open.
                Using cmdi As New System.Data.OleDb.OleDbCommand("", DBcnn)
21:
                    With cmdi
30:
                        .CommandText = "SELECT * FROM Personal WHERE PersonalID  = " & PersonalID
31:
                        datareader = cmdi.ExecuteReader
40:
                        If datareader.Read Then
50:
                            Atgriezam.PersonalID = datareader("PersonalID")
60:
                            Atgriezam.Name = datareader("Name")
                            Atgriezam.Vards = datareader("Vards")
70:
                            Atgriezam.Adresscity = datareader("Adresscity")
80:
                            Atgriezam.Adressstreet = datareader("Adressstreet")
                            Atgriezam.Pastaindekss = datareader("Pastaindekss")
90:
                            Atgriezam.BankName = datareader("Bankname")
100:
                            Atgriezam.Bankcode = datareader("Bankcode")
110:

                            Atgriezam.konts1 = datareader("Konts1")
120:
                            Atgriezam.PaseID = datareader("PaseID")
130:
                            Atgriezam.NmrNr = datareader("NmrNr")
140:
                            Atgriezam.PvnNr = datareader("PvnNr")
150:
                            Atgriezam.tips = datareader("Tips")
160:
                            Atgriezam.Tips1 = datareader("Tips1")
170:
                            ' AccessID and the field after it go through Convert.ToString, which
                            ' turns DBNull into an empty string instead of failing the assignment.
                            Atgriezam.AccessID = Convert.ToString(datareader("AccessID"))
180:
                            Atgriezam.P = Convert.ToString(datareader("P"))
190:
                            Atgriezam.Piezimes = datareader("Piezimes")
200:
                            Atgriezam.Numurators = CDec(datareader("Numurators"))
210:
                            Atgriezam.PTips = datareader("PTips")
                            Atgriezam.ValstsID = datareader("ValstsID")
220:
                        Else
230:
                            Atgriezam = New PersonalInfo
300:
                        End If
310:
                        ' The reader is closed here on the normal path; the Catch block closes it
                        ' if an exception left it open, because the Using disposes only the
                        ' command.
                        datareader.Close()
320:
                    End With
                End Using
                Return Atgriezam
            Catch ex As Exception
                If datareader IsNot Nothing AndAlso Not datareader.IsClosed Then datareader.Close()
                Logs.WriterExceptionLogRecord(ex, "DabutPersonalInfo.PersonalID:" & PersonalID, Logs.Channels.FileDbPaz)
                Return Nothing
            End Try
        End Function
        Friend Shared Function GetDarbinieksAmatsProfesija(ByVal KlientsID As Integer, ByVal Datums As Date) As String
            Try
                ' Reads Teksts of this person's PersNotik row with the fixed code '10013';
                ' Convert.ToString turns both "no row" (Nothing) and DBNull into "", which is also
                ' the error result.
                Dim o = DAL.SelectScalar("GetDarbinieksAmatsProfesija", "SELECT Teksts FROM PersNotik WHERE PersonalID = " & KlientsID & " AND PersNotikKods = '10013'")
                Dim Atgriezt As String = Convert.ToString(o)
                Return Atgriezt
            Catch ex As Exception
                Logs.WriterExceptionLogRecord(ex, "GetDarbinieksProfesija", Logs.Channels.FileDbPaz)
                Return ""
            End Try
        End Function
    End Class
End Namespace
