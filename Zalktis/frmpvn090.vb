' After each committed cell edit in IGridPVN, recalculates the sums through AprekinatPVNkopsummas,
' reporting and clearing any runtime error.
Imports Microsoft.VisualBasic.FileIO
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi

Partial Friend Class frmpvn09
    Inherits System.Windows.Forms.Form

  Private Sub IGridPVN_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGridPVN.AfterCommitEdit
10:     On Error GoTo ErrorHandler
20:     AprekinatPVNkopsummas()

9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda("frmpvn09", "IGridPVN_AfterCommitEdit", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
  End Sub

End Class
