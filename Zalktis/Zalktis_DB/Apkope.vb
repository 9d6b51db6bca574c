Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB
Partial Friend Class Apkope

    Sub New()
        Call DBreference()

    End Sub

    ''' <summary>
    ''' Opens DBcnn on the company database the program works with when it is not open.
    ''' </summary>
    Private Shared Sub DBreference()
        If DBcnn.State <> ConnectionState.Open Then Zalktis_DAL.DAL.OpenAccessDBConnection("Apkope.DBreference", Sistēmdati.DBFails)
    End Sub

    ''' <summary>
    ''' True when the open Access file is a Zalktis company database: it holds the tables that
    ''' every job reads (Atslega with the database version, the journal, accounts and persons).
    ''' </summary>
    Private Shared Function DBkontroleMSAccess() As Boolean
        Dim Tabulas As DataTable = DBcnn.GetSchema("Tables")
        For Each Tabula In {"Atslega", "Hrono", "Hronokont", "Account", "Personal"}
            If Tabulas.Select("TABLE_NAME = '" & Tabula & "'").Length = 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns False unless the configured engine's update reports success; AzureDB is sent to the
    ''' error handler.
    ''' </summary>
    Friend Shared Function DBupdate() As Boolean
10:      On Error GoTo ErrorHandler

100:     DBupdate = False

1000:    If Sistēmdati.DBrežīms = ZalktisDBType.AccessDB Then
1010:        DBupdate = DBupdateMSAccess()
1020:    ElseIf Sistēmdati.DBrežīms = ZalktisDBType.AzureDB Then
1021:        Err.Raise(0)
1030:    ElseIf Sistēmdati.DBrežīms = ZalktisDBType.VistaDB Then
1031:        DBupdate = DBupdateVistaDB()

1050:    End If

6000:    Exit Function
' Erl passes the numbered line label, so the log shows which step failed.
ErrorHandler:
6040:    Call ErrorSystem.Kluda("cls_Zalktis_DB", "DBupdate", Erl, Err.Number, Err.Source, Err.Description)

    End Function

End Class
End Namespace
