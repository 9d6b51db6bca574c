''' <summary>
''' Pamatlīdzekļu saraksts: the fixed assets (PLsaraksts) of the group chosen in Combo1 (index 0
''' all groups), by inventory number, with their group, the date they came into use, their value
''' (codes 1, 2 and 4), financial depreciation (code 10), the book value left, the department and
''' whether they were written off (code 3). Command1 opens an empty asset card (frmpl), Command2
''' the card of the chosen asset, Command3 deletes the chosen asset with its card entries and acts.
''' </summary>
Friend Class frmplsaraksts

    ''' <summary>
    ''' Columns are added before Combo1 is bound, so any SelectedIndexChanged raised while binding
    ''' or selecting index 0 already finds columns and fills the list. The Aizpildit call at the end
    ''' makes sure the list is filled at least once, even if no event fires.
    ''' </summary>
    Private Sub frmplsaraksts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Each pair is a column key and its header. Aizpildit fills cells by these keys, so a
            ' renamed key has to change there too. Keys "6" to "8" are the money columns formatted
            ' below.
            Dim virsraksti As String(,) = {{"ID", "ID"}, {"1", "Inventāra nr."}, {"2", "Kartītes nr."}, {"3", "Nosaukums"}, {"4", "Grupa"}, {"5", "Nodots ekspluatācijā"},
                                           {"6", "Uzskaites vērtība"}, {"7", "Nolietojums"}, {"8", "Atlikusī vērtība"}, {"9", "Atrašanās vieta"}, {"10", "Norakstīts"}}
            For i As Integer = 0 To virsraksti.GetLength(0) - 1
                IGrid1.Cols.Add(virsraksti(i, 0), virsraksti(i, 1))
            Next
            IGrid1.Cols("ID").Visible = False
            IGrid1.Cols("5").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            For Each k As String In New String() {"6", "7", "8"}
                IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00}"
                IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next

            ' Groups are shown as code, two spaces, then name. The row inserted at index 0 carries
            ' PLgrupaID -1, which Aizpildit reads as no group filter.
            Dim grupas As DataTable = DAL.GetDataTable(Me.Name, "SELECT PLgrupaID, PLgrupakods + '  ' + PLgrupanosaukums AS Teksts FROM PLgrupa ORDER BY PLgrupakods")
            grupas.Rows.InsertAt(grupas.NewRow(), 0)
            grupas.Rows(0)("PLgrupaID") = -1
            grupas.Rows(0)("Teksts") = "<Visas grupas>"
            ' DisplayMember and ValueMember are set before DataSource, so SelectedValue is the
            ' group ID as soon as the binding raises its first change.
            Combo1.DisplayMember = "Teksts"
            Combo1.ValueMember = "PLgrupaID"
            Combo1.DataSource = grupas
            Combo1.SelectedIndex = 0
            Aizpildit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplsaraksts_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' This handler can fire while Combo1 is still being bound in Load; the column check keeps
    ''' Aizpildit from filling a grid that has no columns yet.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            If IGrid1.Cols.Count > 0 Then Aizpildit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplsaraksts Combo1_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the assets of the chosen group; the asset card calls it after saving.
    ''' </summary>
    Friend Sub Aizpildit()
        ' Vertiba sums only the increases of codes 1, 2 and 4, so code 5 never adds to it.
        ' Nolietojums sums only code 10, so tax depreciation (code 11) never lowers the book value
        ' shown. The join with PLgrupa lists only assets whose group row exists.
        Dim SQL As String = "SELECT PLsaraksts.PLsarakstsID, PLinvnr, PLkartnr, PLnosaukums, PLgrupakods, PLsakdatums, PLstrukturvienibaID, " &
                            "(SELECT SUM(PLsumplus) FROM PLdati WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods IN (1, 2, 4)) AS Vertiba, " &
                            "(SELECT SUM(PLsumminus) FROM PLdati WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods = 10) AS Nolietojums, " &
                            "(SELECT COUNT(*) FROM PLdati WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods = 3) AS Norakstits " &
                            "FROM PLsaraksts, PLgrupa WHERE PLsaraksts.PLgrupaID = PLgrupa.PLgrupaID"
        ' SelectedValue is Nothing while the combo has no items; it then counts as -1, all groups.
        Dim grupa As Integer = CInt(If(Combo1.SelectedValue, -1))
        Dim saraksts As DataTable
        If grupa = -1 Then
            saraksts = DAL.GetDataTable(Me.Name, SQL & " ORDER BY PLinvnr")
        Else
            ' The group filter is joined to the WHERE clause with AND and placed before ORDER BY.
            saraksts = DAL.GetDataTable(Me.Name, SQL & " AND PLsaraksts.PLgrupaID = ? ORDER BY PLinvnr", {"@PLgrupaID"}, {grupa})
        End If
        ' Department names are keyed by PersonalID from Personal types 10 and 2. A null Vards
        ' becomes "" through Convert.ToString, and Trim drops the space left behind.
        Dim vietas As New Dictionary(Of Integer, String)
        For Each p As DataRow In DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips = 10 OR Tips = 2").Rows
            vietas(CInt(p("PersonalID"))) = Trim(CStr(p("Name")) & " " & Convert.ToString(p("Vards")))
        Next
        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        For Each r As DataRow In saraksts.Rows
            Dim n As Integer = IGrid1.Rows.Add().Index
            ' SUM over no rows gives DBNull, so an asset without entries shows 0. For example,
            ' code 1 +1000, code 2 +200 and code 10 −300 give 1200, 300 and a book value of 900.
            Dim vertiba As Decimal = If(IsDBNull(r("Vertiba")), 0D, CDec(r("Vertiba")))
            Dim nolietojums As Decimal = If(IsDBNull(r("Nolietojums")), 0D, CDec(r("Nolietojums")))
            IGrid1.Cells(n, "ID").Value = CInt(r("PLsarakstsID"))
            IGrid1.Cells(n, "1").Value = CStr(r("PLinvnr"))
            IGrid1.Cells(n, "2").Value = CStr(r("PLkartnr"))
            IGrid1.Cells(n, "3").Value = CStr(r("PLnosaukums"))
            IGrid1.Cells(n, "4").Value = CStr(r("PLgrupakods"))
            IGrid1.Cells(n, "5").Value = CDate(r("PLsakdatums"))
            IGrid1.Cells(n, "6").Value = vertiba
            IGrid1.Cells(n, "7").Value = nolietojums
            IGrid1.Cells(n, "8").Value = vertiba - nolietojums
            ' A PLstrukturvienibaID that is not among the loaded departments shows an empty place.
            IGrid1.Cells(n, "9").Value = If(vietas.ContainsKey(CInt(r("PLstrukturvienibaID"))), vietas(CInt(r("PLstrukturvienibaID"))), "")
            ' One code-3 entry is enough to mark the asset as written off.
            IGrid1.Cells(n, "10").Value = If(CInt(r("Norakstits")) > 0, "Jā", "")
        Next
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Dažādi.ParaditF(frmpl)
            ' Atvert(-1) resets the card even if it was already open on another asset, so entries
            ' added there but not saved are dropped.
            frmpl.Atvert(-1)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplsaraksts Command1_Click", ex)
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Dažādi.ParaditF(frmpl)
            ' The hidden ID column supplies the asset. If that asset is no longer in PLsaraksts,
            ' Atvert finds no row and shows an empty new card.
            frmpl.Atvert(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value))
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplsaraksts Command2_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the chosen asset after a Yes, with the entries of its card and its acts.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Dim ID As Integer = CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value)
            If MessageBox.Show("Vai izdzēst pamatlīdzekli '" & CStr(IGrid1.Cells(IGrid1.CurRow.Index, "3").Value) & "' ar visiem tā kartītes ierakstiem?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' Card entries and acts are deleted before the PLsaraksts row itself, using the same
            ' PLsarakstsID parameter in each statement.
            For Each tabula As String In New String() {"PLdati", "PLakts", "PLsaraksts"}
                DAL.CRUD(Me.Name, "DELETE FROM " & tabula & " WHERE PLsarakstsID = ?", {"@PLsarakstsID"}, {ID})
            Next
            Aizpildit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmplsaraksts Command3_Click", ex)
        End Try
    End Sub

End Class
