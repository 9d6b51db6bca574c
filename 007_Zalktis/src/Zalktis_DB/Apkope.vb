Imports Zalktis.Zalktis_Citi

Namespace Zalktis_DB
Partial Friend Class Apkope

    Sub New()
        Call DBreference()

    End Sub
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
