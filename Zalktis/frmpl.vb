''' <summary>
''' Pamatlīdzekļa kartīte: one fixed asset (PLsaraksts) and the entries of its card (PLdati),
''' opened from frmplsaraksts through Atvert with the asset's PLsarakstsID (-1 for a new asset).
''' Entries are added in the lower part and kept in IGrid1 until the card is saved; depreciation
''' entries (codes 10 and 11) are reductions (PLsumminus), the others increases (PLsumplus).
''' Command2 prints the card (arpl2, which reads PLsarakstsID of this window), Command3 and
''' Command4 open the receipt and write-off acts of the saved asset.
''' </summary>
Friend Class frmpl

    ''' <summary>
    ''' The asset shown; -1 until a new asset is saved.
    ''' </summary>
    Public PLsarakstsID As Integer = -1

    ''' <summary>
    ''' Entries taken out of IGrid1, deleted when the card is saved.
    ''' </summary>
    Private ReadOnly Dzestie As New List(Of Integer)

    ''' <summary>
    ''' The kinds of card entries (PLdatikods) and their names.
    ''' </summary>
    Private ReadOnly Veidi As New Dictionary(Of Integer, String) From {
        {1, "Iegāde (sākotnējā vērtība)"}, {2, "Rekonstrukcija"}, {4, "Pārvērtēšana"}, {10, "Finanšu nolietojums"},
        {11, "Nodokļu nolietojums"}, {5, "Likvidācijas vērtība"}, {3, "Norakstīšana"}, {0, "Piezīme"}}

    ''' <summary>
    ''' Fills the choices (groups, departments, employees, entry kinds) and shows asset ID, or an
    ''' empty card for -1.
    ''' </summary>
    Friend Sub Atvert(ByVal ID As Integer)
        Try
            If IGrid1.Cols.Count = 0 Then
                IGrid1.ReadOnly = True
                IGrid1.RowMode = True
                IGrid1.Cols.Add("ID", "PLdatiID")
                IGrid1.Cols("ID").Visible = False
                IGrid1.Cols.Add("Kods", "Kods")
                IGrid1.Cols("Kods").Visible = False
                IGrid1.Cols.Add("1", "Datums")
                IGrid1.Cols("1").CellStyle.FormatString = "{0:dd.MM.yyyy}"
                IGrid1.Cols.Add("2", "Ieraksta veids")
                IGrid1.Cols.Add("3", "Palielinājums")
                IGrid1.Cols.Add("4", "Samazinājums")
                For Each k As String In New String() {"3", "4"}
                    IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00}"
                    IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
                Next
                IGrid1.Cols.Add("5", "Piezīme")
            End If

            Combo1.DataSource = DAL.GetDataTable(Me.Name, "SELECT PLgrupaID, PLgrupakods + ' - ' + PLgrupanosaukums AS Teksts FROM PLgrupa ORDER BY PLgrupakods")
            Combo1.DisplayMember = "Teksts"
            Combo1.ValueMember = "PLgrupaID"
            Combo2.DataSource = Personas(DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE ((Tips = 10 AND Tips1 = ?) OR Tips = 2) ORDER BY Tips, Name, Vards",
                                                          {"@Tips1"}, {DatuIegūšana.PasuPersonalID()}))
            Combo2.DisplayMember = "Teksts"
            Combo2.ValueMember = "PersonalID"
            Dim darbinieki As DataTable = Personas(DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips = 4 ORDER BY Name, Vards"))
            darbinieki.Rows.InsertAt(darbinieki.NewRow(), 0)
            darbinieki.Rows(0)("PersonalID") = -1
            darbinieki.Rows(0)("Name") = "<nav norādīts>"
            Combo3.DataSource = darbinieki
            Combo3.DisplayMember = "Teksts"
            Combo3.ValueMember = "PersonalID"
            Combo4.DataSource = Veidi.ToList()
            Combo4.DisplayMember = "Value"
            Combo4.ValueMember = "Key"

            PLsarakstsID = ID
            Dzestie.Clear()
            IGrid1.Rows.Clear()
            Dim pl As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM PLsaraksts WHERE PLsarakstsID = ?", {"@PLsarakstsID"}, {ID})
            If pl.Rows.Count = 0 Then
                PLsarakstsID = -1
                Combo3.SelectedValue = -1
                For Each t As TextBox In New TextBox() {Text1, Text2, Text3, Text4, Text5, Text6, Text7, Text8}
                    t.Text = ""
                Next
                DateTimePicker1.Value = Today
                DateTimePicker2.Value = Today
                Me.Text = "Pamatlīdzekļa kartīte: jauns pamatlīdzeklis"
                Exit Sub
            End If

            Dim r As DataRow = pl.Rows(0)
            Combo1.SelectedValue = CInt(r("PLgrupaID"))
            Text1.Text = CStr(r("PLinvnr"))
            Text2.Text = CStr(r("PLkartnr"))
            Text3.Text = CStr(r("PLnosaukums"))
            DateTimePicker1.Value = CDate(r("PLsakdatums"))
            Text4.Text = CStr(r("PLsakdokuments"))
            Text5.Text = CDec(r("PLfinnoliet")).ToString()
            Text6.Text = CDec(r("PLnodnoliet")).ToString()
            Combo2.SelectedValue = CInt(r("PLstrukturvienibaID"))
            Combo3.SelectedValue = CInt(r("PLpersonalID"))
            For Each d As DataRow In DAL.GetDataTable(Me.Name, "SELECT * FROM PLdati WHERE PLsarakstsID = ? ORDER BY PLdatidatums, PLdatiID", {"@PLsarakstsID"}, {ID}).Rows
                Rinda(CInt(d("PLdatiID")), CDate(d("PLdatidatums")), CInt(d("PLdatikods")), CDec(d("PLsumplus")), CDec(d("PLsumminus")), CStr(d("PLpiezime")))
            Next
            IGrid1.Cols.AutoWidth()
            Me.Text = "Pamatlīdzekļa kartīte: " & Text1.Text & " " & Text3.Text
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Atvert; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Personal rows with the name shown in the choices, the surname after the name.
    ''' </summary>
    Private Shared Function Personas(ByVal tabula As DataTable) As DataTable
        tabula.Columns.Add("Teksts", GetType(String), "Name + ' ' + ISNULL(Vards, '')")
        Return tabula
    End Function

    Private Sub Rinda(ByVal ID As Integer, ByVal Datums As Date, ByVal Kods As Integer, ByVal Plus As Decimal, ByVal Minus As Decimal, ByVal Piezime As String)
        Dim n As Integer = IGrid1.Rows.Add().Index
        IGrid1.Cells(n, "ID").Value = ID
        IGrid1.Cells(n, "Kods").Value = Kods
        IGrid1.Cells(n, "1").Value = Datums
        IGrid1.Cells(n, "2").Value = If(Veidi.ContainsKey(Kods), Veidi(Kods), CStr(Kods))
        IGrid1.Cells(n, "3").Value = Plus
        IGrid1.Cells(n, "4").Value = Minus
        IGrid1.Cells(n, "5").Value = Piezime
    End Sub

    ''' <summary>
    ''' Adds the entry typed below the list; it is written when the card is saved.
    ''' </summary>
    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        Try
            Dim Kods As Integer = CInt(Combo4.SelectedValue)
            Dim Summa As Decimal = Dažādi.CipTxtToDec(Text7.Text.Trim)
            If Kods = 10 Or Kods = 11 Then
                Rinda(-1, DateTimePicker2.Value.Date, Kods, 0D, Summa, Text8.Text)
            Else
                Rinda(-1, DateTimePicker2.Value.Date, Kods, Summa, 0D, Text8.Text)
            End If
            Text7.Text = ""
            Text8.Text = ""
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Command5_Click", ex)
        End Try
    End Sub

    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        Try
            If IsNothing(IGrid1.CurRow) Then Exit Sub
            Dim ID As Integer = CInt(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value)
            If ID <> -1 Then Dzestie.Add(ID)
            IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Command6_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the asset and its entries. The inventory number and the name must be given, the
    ''' inventory number may belong to no other asset, and a group and a department (which the
    ''' reports join the asset to) must be chosen.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            If Text1.Text.Trim = "" Or Text3.Text.Trim = "" Then
                MessageBox.Show("Nav ievadīts pamatlīdzekļa inventāra numurs vai nosaukums!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If CInt(DAL.SelectScalar(Me.Name, "SELECT COUNT(*) FROM PLsaraksts WHERE PLinvnr = ? AND PLsarakstsID <> ?", {"@PLinvnr", "@PLsarakstsID"}, {Text1.Text.Trim, PLsarakstsID})) > 0 Then
                MessageBox.Show("Pamatlīdzeklis ar inventāra numuru '" & Text1.Text.Trim & "' jau ir sarakstā!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If IsNothing(Combo1.SelectedValue) Or IsNothing(Combo2.SelectedValue) Then
                MessageBox.Show("Nav izvēlēta pamatlīdzekļu grupa vai atrašanās vieta (struktūrvienība)!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim ID As Integer = DatuIevade.AddPLsaraksts(PLsarakstsID, CInt(Combo1.SelectedValue), Text1.Text, Text2.Text, Text3.Text, DateTimePicker1.Value,
                                                          Text4.Text, Dažādi.CipTxtToDec(Text5.Text.Trim), Dažādi.CipTxtToDec(Text6.Text.Trim),
                                                          CInt(Combo2.SelectedValue), CInt(If(Combo3.SelectedValue, -1)))
            If ID = -1 Then Exit Sub
            PLsarakstsID = ID
            For Each dzestais As Integer In Dzestie
                DAL.CRUD(Me.Name, "DELETE FROM PLdati WHERE PLdatiID = ?", {"@PLdatiID"}, {dzestais})
            Next
            Dzestie.Clear()
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "ID").Value = DatuIevade.AddPLdati(CInt(IGrid1.Cells(i, "ID").Value), ID, CDate(IGrid1.Cells(i, "1").Value), CDec(IGrid1.Cells(i, "3").Value),
                                                                   CDec(IGrid1.Cells(i, "4").Value), CInt(IGrid1.Cells(i, "Kods").Value), CStr(IGrid1.Cells(i, "5").Value))
            Next
            Me.Text = "Pamatlīdzekļa kartīte: " & Text1.Text & " " & Text3.Text
            For Each saraksts As frmplsaraksts In Application.OpenForms.OfType(Of frmplsaraksts)()
                saraksts.Aizpildit()
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Command1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The acts and the card print are made of the saved asset.
    ''' </summary>
    Private Function Saglabats() As Boolean
        If PLsarakstsID > 0 Then Return True
        MessageBox.Show("Vispirms saglabājiet pamatlīdzekļa kartīti!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            If Not Saglabats() Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            Dim frma As New frmpirmsdruka
            Dim rpt As New arpl2
            rpt.Uzstadijumi(Name)
            rpt.Run()
            frma.Viewer1.Document = rpt.Document
            Cursor.Current = Cursors.Default
            Dažādi.ParaditF(frma)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ErrorSystem.KludaEx("frmpl Command2_Click", ex)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
            If Not Saglabats() Then Exit Sub
            Dažādi.ParaditF(frmPLsanemsanasakts)
            frmPLsanemsanasakts.Atvert(PLsarakstsID)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Command3_Click", ex)
        End Try
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
            If Not Saglabats() Then Exit Sub
            Dažādi.ParaditF(frmPLnorakstisanasakts)
            frmPLnorakstisanasakts.Atvert(PLsarakstsID)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmpl Command4_Click", ex)
        End Try
    End Sub

End Class
