Namespace Zalktis_DB
Partial Friend Class DatuIevade

    ''' <summary>
    ''' Deletes the journal entry HronoID with the rows that hang on it (its posting lines, waybill
    ''' details and links), as the invoice list's "Storno" and the opening-balance form ask after
    ''' their "izdzēst" question.
    ''' </summary>
    Friend Shared Sub Storno(ByVal HronoID As Integer)
        Dim Avots As String = "DatuIevade.Storno"
        Zalktis_DAL.DAL.CRUD(Avots, "DELETE FROM Hronokont WHERE HronoID = ?", {"@HronoID"}, {HronoID})
        Zalktis_DAL.DAL.CRUD(Avots, "DELETE FROM PZrekviziti WHERE HronoID = ?", {"@HronoID"}, {HronoID})
        Zalktis_DAL.DAL.CRUD(Avots, "DELETE FROM Sasaite WHERE HronoIDD = ? OR HronoIDK = ?", {"@HronoIDD", "@HronoIDK"}, {HronoID, HronoID})
        Zalktis_DAL.DAL.CRUD(Avots, "DELETE FROM Hrono WHERE HronoID = ?", {"@HronoID"}, {HronoID})
    End Sub

End Class
End Namespace
