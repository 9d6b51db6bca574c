''' <summary>
''' List of the receipts entered in frmkvits (Hrono Tips 20) for a period, one client or all
''' (Combo2 item 0), posted (Check1) and/or not posted (Check2) ones. IGrid1 columns: 0 HronoID,
''' 1 GadaID, 2 date, 3 document name, 4 series, 5 number, 6 client, 7 net, 8 VAT, 9 total, in the
''' balance currency; arkvitssaraksti prints them. Hronokont lines of Tips 1 and 2 are the net
''' amount and Tips 3 the VAT, as frmkvits writes them.
''' </summary>
Friend Class frmkvitssaraksti

    ''' <summary>
    ''' PersonalID of each Combo2 item by index; -1 for all clients.
    ''' </summary>
    Private ReadOnly KlientiPieCombo2 As New List(Of Integer)

    Private Sub frmkvitssaraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
            DateTimePicker2.Value = Date.Now
            Check1.Checked = True
            Check2.Checked = True
            IGrid1.Cols.Add("0", "Unik.k.nr.", 60)
            IGrid1.Cols.Add("1", "Gada k.nr.", 60)
            IGrid1.Cols.Add("2", "Datums", 80)
            IGrid1.Cols.Add("3", "Dok.nosaukums", 90)
            IGrid1.Cols.Add("4", "Sērija", 60)
            IGrid1.Cols.Add("5", "Numurs", 80)
            IGrid1.Cols.Add("6", "Klients", 200)
            IGrid1.Cols.Add("7", "Neto", 80)
            IGrid1.Cols.Add("8", "PVN", 80)
            IGrid1.Cols.Add("9", "Kopā", 80)
            IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            For Each kolonna As String In New String() {"7", "8", "9"}
                IGrid1.Cols(kolonna).CellStyle.FormatString = "{0:0.00}"
                IGrid1.Cols(kolonna).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True

            Combo2.Items.Clear()
            KlientiPieCombo2.Clear()
            Combo2.Items.Add("<visi klienti>")
            KlientiPieCombo2.Add(-1)
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards").Rows
                Combo2.Items.Add(CStr(rinda("Name")) & " " & CStr(rinda("Vards")))
                KlientiPieCombo2.Add(CInt(rinda("PersonalID")))
            Next
            Combo2.SelectedIndex = 0
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refills IGrid1 from the database for the selection in the window.
    ''' </summary>
    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        ' Neither box ticked lists nothing, as in the invoice list.
        If Not Check1.Checked And Not Check2.Checked Then Exit Sub
        Dim nosaukumi As New List(Of String) From {"@No", "@Lidz"}
        Dim vērtības As New List(Of Object) From {DateTimePicker1.Value.Date.AddHours(14), DateTimePicker2.Value.Date.AddHours(16)}
        Dim sql As String = "SELECT Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1 AS Serija, DocNr, Name, Vards, " &
            "SUM(IIF((Hronokont.Tips = 1) OR (Hronokont.Tips = 2), SummaLVL, 0)) AS Neto, SUM(IIF(Hronokont.Tips = 3, SummaLVL, 0)) AS PVN " &
            "FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID " &
            "AND Hrono.Tips = 20 AND Datums > ? AND Datums < ? "
        If Check1.Checked And Not Check2.Checked Then sql &= "AND Kontets = 1 "
        If Check2.Checked And Not Check1.Checked Then sql &= "AND Kontets = 0 "
        If Combo2.SelectedIndex > 0 Then
            sql &= "AND Hrono.PersonalID = ? "
            nosaukumi.Add("@PersonalID")
            vērtības.Add(KlientiPieCombo2(Combo2.SelectedIndex))
        End If
        sql &= "GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, DocNr, Name, Vards ORDER BY Datums, Hrono.HronoID"
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, sql, nosaukumi.ToArray(), vērtības.ToArray()).Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            IGrid1.Cells(r, 0).Value = CInt(rinda("HronoID"))
            IGrid1.Cells(r, 1).Value = CInt(rinda("GadaID"))
            IGrid1.Cells(r, 2).Value = CDate(rinda("Datums"))
            IGrid1.Cells(r, 3).Value = CStr(rinda("DocName"))
            IGrid1.Cells(r, 4).Value = Convert.ToString(rinda("Serija"))
            IGrid1.Cells(r, 5).Value = CStr(rinda("DocNr"))
            IGrid1.Cells(r, 6).Value = CStr(rinda("Name")) & " " & CStr(rinda("Vards"))
            IGrid1.Cells(r, 7).Value = CDec(rinda("Neto"))
            IGrid1.Cells(r, 8).Value = CDec(rinda("PVN"))
            IGrid1.Cells(r, 9).Value = CDec(rinda("Neto")) + CDec(rinda("PVN"))
        Next
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dažādi.ParaditF(My.Forms.frmkvits)
    End Sub

    ''' <summary>
    ''' Opens the selected receipt in frmkvits for editing, through the journal's common opener.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dažādi.AtvertGramatojumu(CInt(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value), True)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            Dim atskaite As New arkvitssaraksti
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

End Class
