''' <summary>
''' A royalty payout list: its header (AlgaAutorligumuIzmaksuSaraksts: Text2 number,
''' DateTimePicker1 calculation month, DateTimePicker2 payout date, Text1 notes) and in IGrid1 a row
''' for each payout (AlgaAutorligumuIzmaksa). IDE is the saved list's ID (-1 before the first save),
''' which aralgaAutorligumuIzmaksa prints with the grid footer's "Izmaksa" total.
''' </summary>
Friend Class frmalgaAutorligumuIzmaksuSaraksts

    ''' <summary>The AlgaAutorligumuIzmaksuSarakstsID shown, -1 for a list not saved yet.</summary>
    Friend IDE As Integer = -1

    ''' <summary>
    ''' Nine decimal columns in grid order. Load pairs each key with the heading at the same index
    ''' in virsraksti, so both arrays must keep the same length and order. PievienotRindu zeroes
    ''' every one, and uzstadijumi loads each one except Attaisnotie from the database column of the
    ''' same name.
    ''' </summary>
    Private Shared ReadOnly Summas As String() = {"Summa", "AttaisnotoIzdevumuLikme", "Attaisnotie", "NeapliekamieMinimumi", "VSAOILikme", "AprekVSAOI", "IINLikme", "AprekIIN", "Izmaksa"}

    Private Sub frmalgaAutorligumuIzmaksuSaraksts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim personas As New TenTec.Windows.iGridLib.iGDropDownList
            ' Only active people flagged Autor_atl_sanemejs = 1 are listed. Each item's value is
            ' the PersonalID stored in the row's cell, and its text is "Vards Name", trimmed.
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Autor_atl_sanemejs = 1 AND Aktivs = 1 ORDER BY Name, Vards").Rows
                personas.Items.Add(CInt(r("PersonalID")), Trim(CStr(r("Vards")) & " " & CStr(r("Name"))))
            Next
            ' Hidden column holding AlgaAutorligumuIzmaksaID: -1 for a row not saved yet,
            ' otherwise the ID that Saglabat writes back after saving the row.
            IGrid1.Cols.Add("ID", "", 20).Visible = False
            IGrid1.Cols.Add("PersonalID", "Saņēmējs", 200).CellStyle.DropDownControl = personas
            Dim virsraksti As String() = {"Summa", "Attaisn. izdev. %", "Attaisn. izdevumi", "Neapliek. minimumi", "VSAOI %", "VSAOI", "IIN %", "IIN", "Izmaksa"}
            For i = 0 To Summas.Length - 1
                Dim kol = IGrid1.Cols.Add(Summas(i), virsraksti(i), 85)
                kol.CellStyle.FormatString = "{0:0.00}"
                kol.CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
                kol.CellStyle.ValueType = GetType(Decimal)
            Next
            IGrid1.Cols.Add("IINKods", "Ienākuma kods", 90).CellStyle.ValueType = GetType(Integer)
            ' These four columns are read-only because Aprekinat overwrites them from Summa and
            ' the rates.
            For Each k In {"Attaisnotie", "AprekVSAOI", "AprekIIN", "Izmaksa"}
                IGrid1.Cols(k).CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            Next
            IGrid1.Footer.Visible = True
            For Each k In {"Summa", "AprekVSAOI", "AprekIIN", "Izmaksa"}
                IGrid1.Footer.Cells(0, k).AggregateFunction = TenTec.Windows.iGridLib.iGAggregateFunction.Sum
            Next
            ' The calculation month starts on the first day of the current month. Saglabat cuts
            ' any picked date back to the first day of its month in any case.
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgaAutorligumuIzmaksuSaraksts_Load", ex)
        End Try
    End Sub

    ''' <summary>Shows a saved list: its header and its payout rows.</summary>
    Friend Sub uzstadijumi(ID As Integer)
        Try
            Dim galva = DAL.GetDataTable(Name, "SELECT * FROM AlgaAutorligumuIzmaksuSaraksts WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", {"@ID"}, New Object() {ID})
            ' An unknown ID leaves the form and IDE as they were.
            If galva.Rows.Count = 0 Then Exit Sub
            ' IDE is set before the rows load, so a later save updates this list instead of adding
            ' a new one.
            IDE = ID
            Text2.Text = CStr(galva.Rows(0)("Numurs"))
            Text1.Text = CStr(galva.Rows(0)("Piezimes"))
            DateTimePicker1.Value = CDate(galva.Rows(0)("AprMenesis"))
            DateTimePicker2.Value = CDate(galva.Rows(0)("IzmMenesis"))
            ' Clearing first means a second call replaces the rows instead of adding to them.
            IGrid1.Rows.Clear()
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT * FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksuSarakstsID = ? ORDER BY AlgaAutorligumuIzmaksaID", {"@ID"}, New Object() {ID}).Rows
                Dim i = PievienotRindu()
                IGrid1.Cells(i, "ID").Value = CInt(r("AlgaAutorligumuIzmaksaID"))
                IGrid1.Cells(i, "PersonalID").Value = CInt(r("PersonalID"))
                IGrid1.Cells(i, "IINKods").Value = CInt(r("IINKods"))
                For Each k In Summas
                    ' Attaisnotie is not loaded, since Saglabat stores only its rate. Aprekinat
                    ' rebuilds it next.
                    If k <> "Attaisnotie" Then IGrid1.Cells(i, k).Value = CDec(r(k))
                Next
                ' This also overwrites the loaded AprekVSAOI, AprekIIN and Izmaksa with what the
                ' formula gives from the loaded sum and rates.
                Aprekinat(i)
            Next
            Text = "Autoratlīdzības izmaksu saraksts Nr. " & Text2.Text
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgaAutorligumuIzmaksuSaraksts.uzstadijumi; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>A new empty payout row (ID -1, income code 1003 that the VSAOI report takes for royalties).</summary>
    Friend Function PievienotRindu() As Integer
        ' The new row is the last one, so its index is Count - 1.
        IGrid1.Rows.Add()
        Dim i = IGrid1.Rows.Count - 1
        IGrid1.Cells(i, "ID").Value = -1
        IGrid1.Cells(i, "IINKods").Value = 1003
        For Each k In Summas
            IGrid1.Cells(i, k).Value = 0D
        Next
        Return i
    End Function

    ''' <summary>
    ''' Reads a cell as Decimal. An empty cell or DBNull gives 0. Text goes through Val, which reads
    ''' the leading number with a dot decimal, so "12.5" gives 12.5 and "abc" gives 0.
    ''' </summary>
    Private Function D(rinda As Integer, kolonna As String) As Decimal
        Dim v = IGrid1.Cells(rinda, kolonna).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return 0D
        If TypeOf v Is String Then Return CDec(Val(v))
        Return CDec(v)
    End Function

    ''' <summary>
    ''' One row's sums: the justified expenses are their rate of the sum (as the print shows them),
    ''' the contributions their rate of the sum less those expenses, the income tax its rate of what
    ''' remains after the expenses, the non-taxable minimums and the contributions (never below
    ''' zero), and the payout the sum less the contributions and the tax.
    ''' </summary>
    Friend Sub Aprekinat(i As Integer)
        ' Example: Summa 1000 at a 25% rate gives attaisnotie 250. A VSAOI rate of 10.5 on 750
        ' gives 78.75. The tax base is 1000 - 250 - 0 - 78.75 = 671.25, which at 20% gives 134.25.
        ' Izmaksa is then 1000 - 78.75 - 134.25 = 787.
        Dim attaisnotie = Dažādi.Apalot(D(i, "Summa") * D(i, "AttaisnotoIzdevumuLikme") / 100)
        Dim vsaoi = Dažādi.Apalot((D(i, "Summa") - attaisnotie) * D(i, "VSAOILikme") / 100)
        ' Math.Max keeps the tax base at zero when the minimums and contributions exceed what
        ' remains, so the tax is never negative.
        Dim iin = Dažādi.Apalot(Math.Max(D(i, "Summa") - attaisnotie - D(i, "NeapliekamieMinimumi") - vsaoi, 0D) * D(i, "IINLikme") / 100)
        IGrid1.Cells(i, "Attaisnotie").Value = attaisnotie
        IGrid1.Cells(i, "AprekVSAOI").Value = vsaoi
        IGrid1.Cells(i, "AprekIIN").Value = iin
        IGrid1.Cells(i, "Izmaksa").Value = D(i, "Summa") - vsaoi - iin
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' Only the edited row is recomputed.
        Aprekinat(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Saves the list and its rows, and removes the rows taken off it. An empty number, a row with
    ''' no recipient and a month in a locked period are refused with a message. Returns IDE, or -1.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            ' Committing the cell being typed in first makes its value count in the checks and in
            ' the saved sums.
            IGrid1.CommitEditCurCell()
            If Trim(Text2.Text) = "" Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nav ievadīts autoratlīdzības saraksta numurs!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Return -1
            End If
            For i = 0 To IGrid1.Rows.Count - 1
                ' Nothing means no recipient was ever picked for the row.
                If IGrid1.Cells(i, "PersonalID").Value Is Nothing Then
                    DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nav norādīts autoratlīdzības saņēmējs rindā " & (i + 1) & "!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                    Return -1
                End If
            Next
            ' The locked-period check and the stored AprMenesis both use the first day of the
            ' picked month.
            Dim menesis = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
            If DatuPārbaude.IrBloketsDatums(menesis) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            ' The header is saved first. IDE -1 adds a new list, and a result below 1 stops the
            ' save before any row is written.
            Dim ID = DatuIevade.AddAlgaAutorligumuIzmaksuSaraksts(IDE, Text2.Text, menesis, DateTimePicker2.Value, Text1.Text)
            If ID < 1 Then Return -1
            ' IDE is updated before the rows are written, so if a row then fails, the next save
            ' updates this header instead of adding another.
            IDE = ID
            Dim paliek As New List(Of Integer)
            For i = 0 To IGrid1.Rows.Count - 1
                ' Each row is recomputed before saving, so the stored amounts match the stored
                ' rates.
                Aprekinat(i)
                ' A row ID of -1 adds a new row, any other ID updates that row. The returned ID
                ' goes back into the grid so the next save updates it.
                Dim rindasID = DatuIevade.AddAlgaAutorligumuIzmaksa(CInt(IGrid1.Cells(i, "ID").Value), ID, CInt(IGrid1.Cells(i, "PersonalID").Value), D(i, "Summa"),
                    D(i, "AttaisnotoIzdevumuLikme"), D(i, "NeapliekamieMinimumi"), D(i, "VSAOILikme"), D(i, "AprekVSAOI"), D(i, "IINLikme"), D(i, "AprekIIN"),
                    D(i, "Izmaksa"), CInt(D(i, "IINKods")))
                IGrid1.Cells(i, "ID").Value = rindasID
                paliek.Add(rindasID)
            Next
            ' Any database row of this list whose ID was not just saved has been removed from the
            ' grid, so it is deleted. This runs after the saves so that new IDs are already in
            ' paliek. An empty grid deletes every row of the list.
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT AlgaAutorligumuIzmaksaID FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksuSarakstsID = ?", {"@ID"}, New Object() {ID}).Rows
                If Not paliek.Contains(CInt(r(0))) Then DAL.CRUD(Name, "DELETE FROM AlgaAutorligumuIzmaksa WHERE AlgaAutorligumuIzmaksaID = ?", {"@ID"}, New Object() {CInt(r(0))})
            Next
            Text = "Autoratlīdzības izmaksu saraksts Nr. " & Text2.Text
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgaAutorligumuIzmaksuSaraksts.Saglabat", ex)
            Return -1
        End Try
    End Function

    ''' <summary>The print of the saved list (aralgaAutorligumuIzmaksa).</summary>
    Friend Function Izdruka() As aralgaAutorligumuIzmaksa
        Dim atskaite As New aralgaAutorligumuIzmaksa
        ' The report gets this form before Run builds its pages, so Document is ready when the
        ' method returns.
        atskaite.SetVecākForma(Me)
        atskaite.Run()
        Return atskaite
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        PievienotRindu()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' This only takes the row off the grid. Its database row is deleted by the next Saglabat.
        If IGrid1.CurRow IsNot Nothing Then IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The cell being edited is committed first, so its value is used when every row is
        ' recomputed.
        IGrid1.CommitEditCurCell()
        For i = 0 To IGrid1.Rows.Count - 1
            Aprekinat(i)
        Next
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try
            ' A list with no saved ID cannot be printed; the user is asked to save it first.
            If IDE < 1 Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Vispirms saglabājiet autoratlīdzības sarakstu!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            F.Viewer1.Document = Izdruka().Document
            ' The cursor is reset before the preview is shown, and again in Catch if building the
            ' report fails.
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmalgaAutorligumuIzmaksuSaraksts.ToolStripButton5_Click", ex)
        End Try
    End Sub

End Class
