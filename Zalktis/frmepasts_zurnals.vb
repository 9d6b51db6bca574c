''' <summary>
''' E-pasta sūtījumu žurnāls (Administratora rīki): the rows DatuIevade.AddEPastsZurnals writes
''' for each document sent by e-mail (EPastsZurnals), the newest first, with the receiver's name
''' from Personal, as frmsistemzurnals lists the system log. "Atvērt dokumentu" opens the document
''' of the row picked for viewing.
''' </summary>
Friend Class frmepasts_zurnals

    Private Sub frmepasts_zurnals_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("1", "Numurs")
            IGrid1.Cols.Add("2", "Datums").CellStyle.FormatString = "{0:dd.MM.yyyy HH.mm.ss}"
            IGrid1.Cols.Add("3", "Saņēmējs")
            IGrid1.Cols.Add("4", "E-pasta adrese")
            IGrid1.Cols.Add("5", "Dokuments")
            IGrid1.Cols.Add("6", "HronoID")
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid1.BeginUpdate()
            ' A receiver no longer in Personal still shows, without a name.
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT EPastsZurnals.*, Personal.Name, Personal.Vards FROM EPastsZurnals LEFT JOIN Personal ON EPastsZurnals.PersonalID = Personal.PersonalID ORDER BY EPastsZurnalsID DESC").Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = CInt(r("EPastsZurnalsID"))
                IGrid1.Cells(i, "2").Value = CDate(r("Datums"))
                IGrid1.Cells(i, "3").Value = Trim(Convert.ToString(r("Name")) & " " & Convert.ToString(r("Vards")))
                IGrid1.Cells(i, "4").Value = CStr(r("EPastsAdrese"))
                IGrid1.Cells(i, "5").Value = CStr(r("Dokuments"))
                IGrid1.Cells(i, "6").Value = CInt(r("HronoID"))
            Next
            IGrid1.EndUpdate()
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmepasts_zurnals_Load", ex)
        End Try
    End Sub

    ''' <summary>A row with no document (HronoID -1) opens nothing.</summary>
    Private Sub ToolStripButtonAtvert_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAtvert.Click
        If IGrid1.CurRow Is Nothing Then Exit Sub
        Dim HronoID As Integer = CInt(IGrid1.Cells(IGrid1.CurRow.Index, "6").Value)
        If HronoID > 0 Then Dažādi.AtvertGramatojumu(HronoID, False)
    End Sub

End Class
