' Checks the database's stored schema version (key "versija") against the running build and
' upgrades it, and picks a database check by Sistēmdati.DBrežīms. DBupdateVistaDB rejects a file
' whose stored version is higher than the program build, then applies version steps as SQL
' transactions on a second connection. Any error at a numbered line goes through On Error GoTo
' Kluda to the shared error logger, which gets that line label from Erl.
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_DB.DatuIevade
Imports VistaDB.Provider

Namespace Zalktis_DB
Partial Friend Class Apkope

    ''' <summary>
    ''' Returns False when the file is newer than the program or on any error, otherwise True; for
    ''' example, a stored version of 324 is rewritten as 332 and logged to the system journal.
    ''' </summary>
    Private Shared Function DBupdateVistaDB() As Boolean
        Const SIname As String = "Cls_Zalktis_DB"
        Const SIversija As String = "XXXX.X"
10:     On Error GoTo Kluda
20:     Dim ver As Integer = 0
1000:   Using Konekcija As New VistaDBConnection(Sistēmdati.DBVistaDBcnn)
1010:       Konekcija.Open()
1020:       ver = Val(GetAtslega("versija"))
1030:       If ver > My.Application.Info.Version.Build Then
1040:           MessageBox.Show(
                    "Šo datufailu bija apstrādājusi jaunākā Zalktis versija " & SIversija & ". " & ver & Environment.NewLine & "Lūdzu izmantot šo jauno vai vēl jaunāko Zalktis versiju !", "",
                    MessageBoxButtons.OK, MessageBoxIcon.Hand)
1050:           Call Zalktis_Citi.ErrorSystem.KludaBezDialoga(SIname, "DBupdateVistaDB", "20", "1000", Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija,
                    $"Datubāzes faila versija: {ver};" &
                    $"Zalktis.Build: {My.Application.Info.Version.Build}{Environment.NewLine}Šo datufailu bija apstrādājusi jaunākā Zalktis versija. Lūdzu izmantot šo jauno vai vēl jaunāko Zalktis versiju !")
1060:           DBupdateVistaDB = False
1070:           Exit Function
            End If
1090:
        End Using
5485:   Using Konekcija As New VistaDBConnection(Sistēmdati.DBVistaDBcnn)
            ' The transaction statements are sent as plain SQL through this command, so it must be
            ' bound to the opened connection before any version branch runs.
            Using Komanda As New VistaDBCommand
                Konekcija.Open()
                Komanda.Connection = Konekcija
5486:           If ver = 324 Then
5487:               Komanda.CommandText = "BEGIN TRANSACTION"
5488:               Komanda.ExecuteNonQuery()

5489:               SetAtslega("versija", "332")
                    'datubāze modificēta teksti standartizēti

5490:               Komanda.CommandText = "COMMIT TRANSACTION"
5491:               Komanda.ExecuteNonQuery()
5492:               Call AddSistemzurnals("Zalktis", "Datubāze modificēta uz 2019.3.332. versiju")

5494:               ver = 326
5495:               'atkal datubāze modificēta teksti standartizēti tomēr ierakstītā versija nav nomainīta
5496:
                End If
55492:
            End Using
55493:
        End Using
        ' Also reached when no version branch matched, so a file that is already current counts as
        ' success.
        Return True

' The logged text includes the version read so far, then False is returned.
Kluda:
56040:  Call Zalktis_Citi.ErrorSystem.Kluda("cls_Zalktis_DB", "DBupdateVistaDB; versija:" & ver, Erl(), Err.Number, Err.Source, Err.Description)
56050:  Return False
    End Function

    ''' <summary>
    ''' Only Access mode runs a check; the Azure and VistaDB branches raise an error and land in
    ''' Kluda, so the result stays False.
    ''' </summary>
    Friend Shared Function DBkontrole() As Boolean
        Const SIname As String = "cls_Zalktis_DB"
10:     On Error GoTo Kluda
100:    DBkontrole = False
1000:   If Sistēmdati.DBrežīms = ZalktisDBType.AccessDB Then
1010:       DBkontrole = DBkontroleMSAccess()
1020:       '≠≠≠≠≠≠≠≠≠≠≠≠≠≠≠≠
        ElseIf Sistēmdati.DBrežīms = ZalktisDBType.AzureDB Then
1021:       Err.Raise(0)
1030:       '≠≠≠≠≠≠≠≠≠≠≠≠≠≠≠≠≠
        ElseIf Sistēmdati.DBrežīms = ZalktisDBType.VistaDB Then
1031:       Err.Raise(0)
1050:
        End If
6000:   Exit Function

Kluda:
6040:   Call Zalktis_Citi.ErrorSystem.Kluda(SIname, "DBkontrole", Erl(), Err.Number, Err.Source, Err.Description)
    End Function
End Class
End Namespace
