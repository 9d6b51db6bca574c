''' <summary>
''' Citas izmaksas: payments to natural persons other than salary (table Nealga) of the tax year in
''' ComboBox1 and the month in ComboBox2. IGrid1 has the columns arCitasizmaksas prints: 0 name,
''' 1 personal code, 2 income code (its text in AuxValue, typed in "KodsTeksts"), 3 and 4 the period,
''' 5 payout date, 6 income, 7 non-taxable income, 8 non-taxable minimum, 9 relief for dependants,
''' 10 additional relief (its code in AuxValue, typed in "PapildKods"), 11 social insurance,
''' 12 private pension funds, 13 and 14 life insurance premiums, 15 expenses, 16 the income the tax
''' is worked out from, 17 income tax; then PersonalID and the row's NealgaID, hidden.
''' </summary>
Friend Class frmCitasIzmaksas

    Private Shared ReadOnly Virsraksti As String() = {"Vārds, uzvārds", "Personas kods", "Ienākuma kods", "Periods no", "Periods līdz", "Izmaksas datums",
        "Ienākums", "Neapliek. ienākums", "Neapliek. minimums", "Atv. par apgādāj.", "Papildu atvieglojumi", "VSAOI", "Iem. priv. pens. f.",
        "Dzīv. apdr. ar uzkr.", "Dzīv. apdr. bez uzkr.", "Izdevumi", "Ienākums, no kura aprēķ.", "IIN"}

    Private Sub frmCitasIzmaksas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            For i = 0 To 17
                Dim kol = IGrid1.Cols.Add(CStr(i), Virsraksti(i), If(i = 0, 160, 85))
                If i >= 6 Then
                    kol.CellStyle.FormatString = "{0:0.00}"
                    kol.CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
                    kol.CellStyle.ValueType = GetType(Decimal)
                End If
            Next
            For i = 3 To 5
                IGrid1.Cols(CStr(i)).CellStyle.ValueType = GetType(Date)
                IGrid1.Cols(CStr(i)).CellStyle.FormatString = "{0:dd.MM.yyyy}"
            Next
            IGrid1.Cols("2").CellStyle.ValueType = GetType(Integer)
            IGrid1.Cols.Add("KodsTeksts", "Ienākuma veids", 160)
            IGrid1.Cols.Add("PapildKods", "Papildu atv. kods", 80).CellStyle.ValueType = GetType(Integer)
            IGrid1.Cols.Add("PersonalID", "", 20).Visible = False
            IGrid1.Cols.Add("ID", "", 20).Visible = False
            For Each k In {"0", "1", "16"}
                IGrid1.Cols(k).CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            Next
            For g = Now.Year - 5 To Now.Year + 1
                ComboBox1.Items.Add(CStr(g))
            Next
            For m = 1 To 12
                ComboBox2.Items.Add(m.ToString("00"))
            Next
            ComboBox1.Text = CStr(Now.Year)
            ComboBox2.SelectedIndex = Now.Month - 1
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Aktivs = 1 AND Tips IN (1, 4) ORDER BY Name, Vards").Rows
                ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(r("PersonalID")), Trim(CStr(r("Vards")) & " " & CStr(r("Name")))))
            Next
            Atlasit()
        Catch ex As Exception
            ErrorSystem.KludaEx(Name & "_Load", ex)
        End Try
    End Sub

    ''' <summary>The first day of the tax month picked in ComboBox1 and ComboBox2.</summary>
    Friend ReadOnly Property Menesis As Date
        Get
            Return New Date(CInt(Val(ComboBox1.Text)), ComboBox2.SelectedIndex + 1, 1)
        End Get
    End Property

    ''' <summary>Fills IGrid1 with the month's rows.</summary>
    Friend Overridable Sub Atlasit()
        IGrid1.Rows.Clear()
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT Nealga.*, Vards + ' ' + Name AS VU, NmrNr FROM Nealga, Personal WHERE Nealga.PersonalID = Personal.PersonalID " &
                                                 "AND YEAR(Atskaitesdatums) = ? AND MONTH(Atskaitesdatums) = ? ORDER BY Name, Vards, NealgaID",
                                                 {"@Gads", "@Menesis"}, New Object() {Menesis.Year, Menesis.Month}).Rows
            Dim i = Rinda(CInt(r("PersonalID")), CStr(r("VU")), Convert.ToString(r("NmrNr")))
            IGrid1.Cells(i, "ID").Value = CInt(r("NealgaID"))
            IGrid1.Cells(i, 2).Value = CInt(r("Kods"))
            IGrid1.Cells(i, "KodsTeksts").Value = CStr(r("KodsTeksts"))
            IGrid1.Cells(i, 3).Value = CDate(r("Periodsno")).Date
            IGrid1.Cells(i, 4).Value = CDate(r("Periodslidz")).Date
            IGrid1.Cells(i, 5).Value = CDate(r("Izmdatums")).Date
            Dim lauki As String() = {"Ienemums", "Neapliekien", "Neapliekmin", "Atvieglapgad", "Papildatvieglsumma", "Vsaoisumma", "Iemprivpensfondos",
                                     "Dzivibasapdrospremijaaruzkraj", "Dzivibasapdrospremijabezuzkraj", "Izdevumi", "Ienakumsnokurarekina", "IIN"}
            For k = 0 To lauki.Length - 1
                IGrid1.Cells(i, k + 6).Value = CDec(r(lauki(k)))
            Next
            IGrid1.Cells(i, "PapildKods").Value = CInt(r("Papildatvieglkods"))
            Kodi(i)
        Next
    End Sub

    ''' <summary>A new row for a person: the whole tax month as the period, its last day as the payout date.</summary>
    Friend Function Rinda(PersonalID As Integer, VU As String, PK As String) As Integer
        IGrid1.Rows.Add()
        Dim i = IGrid1.Rows.Count - 1
        IGrid1.Cells(i, 0).Value = VU
        IGrid1.Cells(i, 1).Value = PK
        IGrid1.Cells(i, 2).Value = 0
        IGrid1.Cells(i, 3).Value = Menesis
        IGrid1.Cells(i, 4).Value = Menesis.AddMonths(1).AddDays(-1)
        IGrid1.Cells(i, 5).Value = Menesis.AddMonths(1).AddDays(-1)
        For k = 6 To 17
            IGrid1.Cells(i, k).Value = 0D
        Next
        IGrid1.Cells(i, "KodsTeksts").Value = ""
        IGrid1.Cells(i, "PapildKods").Value = 0
        IGrid1.Cells(i, "PersonalID").Value = PersonalID
        IGrid1.Cells(i, "ID").Value = -1
        Return i
    End Function

    ''' <summary>Keeps the texts the print reads from AuxValue: the income type and the additional relief code.</summary>
    Protected Sub Kodi(i As Integer)
        IGrid1.Cells(i, 2).AuxValue = IGrid1.Cells(i, "KodsTeksts").Value
        IGrid1.Cells(i, 10).AuxValue = IGrid1.Cells(i, "PapildKods").Value
    End Sub

    Protected Function D(rinda As Integer, kolonna As Object) As Decimal
        Dim v = IGrid1.Cells(rinda, kolonna).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return 0D
        If TypeOf v Is String Then Return CDec(Val(v))
        Return CDec(v)
    End Function

    ''' <summary>
    ''' The income the tax is worked out from: the income less the non-taxable income, minimum and
    ''' reliefs, the social insurance, the pension and life insurance payments and the expenses,
    ''' never below zero; and unless the tax itself was typed, the tax at the rate AlguLikmes gives
    ''' for the payout date.
    ''' </summary>
    Friend Sub Aprekinat(i As Integer, Optional IINIevadits As Boolean = False)
        Dim baze = D(i, 6)
        For k = 7 To 15
            baze -= D(i, k)
        Next
        baze = Math.Max(baze, 0D)
        IGrid1.Cells(i, 16).Value = baze
        If Not IINIevadits Then IGrid1.Cells(i, 17).Value = Dažādi.Apalot(baze * Zalktis_Citi.AlguLikmes.IegūtIINlikmi(CDate(IGrid1.Cells(i, 5).Value)) / 100)
        Kodi(i)
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Aprekinat(e.RowIndex, e.ColIndex = 17)
    End Sub

    ''' <summary>
    ''' Saves the month's rows and removes those taken off. A row with no income code and a month in
    ''' a locked period are refused with a message. Returns the number of rows saved, or -1.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            IGrid1.CommitEditCurCell()
            For i = 0 To IGrid1.Rows.Count - 1
                If D(i, 2) = 0 Then
                    DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nav norādīts ienākuma kods rindā " & (i + 1) & "!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                    Return -1
                End If
            Next
            If DatuPārbaude.IrBloketsDatums(Menesis) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim paliek As New List(Of Integer)
            For i = 0 To IGrid1.Rows.Count - 1
                Dim ID = DatuIevade.AddNealga(CInt(IGrid1.Cells(i, "ID").Value), CInt(IGrid1.Cells(i, "PersonalID").Value), CInt(D(i, 2)), Convert.ToString(IGrid1.Cells(i, "KodsTeksts").Value),
                    Menesis, CDate(IGrid1.Cells(i, 3).Value), CDate(IGrid1.Cells(i, 4).Value), CDate(IGrid1.Cells(i, 5).Value), D(i, 6), D(i, 7), D(i, 8), D(i, 9),
                    CInt(D(i, "PapildKods")), D(i, 10), D(i, 11), D(i, 12), D(i, 13), D(i, 14), D(i, 15), D(i, 16), D(i, 17))
                IGrid1.Cells(i, "ID").Value = ID
                paliek.Add(ID)
            Next
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT NealgaID FROM Nealga WHERE YEAR(Atskaitesdatums) = ? AND MONTH(Atskaitesdatums) = ?",
                                                     {"@Gads", "@Menesis"}, New Object() {Menesis.Year, Menesis.Month}).Rows
                If Not paliek.Contains(CInt(r(0))) Then DAL.CRUD(Name, "DELETE FROM Nealga WHERE NealgaID = ?", {"@ID"}, New Object() {CInt(r(0))})
            Next
            Return paliek.Count
        Catch ex As Exception
            ErrorSystem.KludaEx(Name & ".Saglabat", ex)
            Return -1
        End Try
    End Function

    ''' <summary>The month's summary as arCitasizmaksas prints it.</summary>
    Friend Overridable Function Izdruka() As GrapeCity.ActiveReports.SectionReport
        IGrid1.CommitEditCurCell()
        Dim atskaite As New arCitasizmaksas
        atskaite.Run()
        Return atskaite
    End Function

    Private Sub ComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted, ComboBox2.SelectionChangeCommitted
        Atlasit()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If ComboBox3.SelectedIndex < 0 Then Exit Sub
        Dim ID = Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(ComboBox3)
        Rinda(ID, ComboBox3.Text, Convert.ToString(DAL.SelectScalar(Name, "SELECT NmrNr FROM Personal WHERE PersonalID = ?", {"@ID"}, New Object() {ID})))
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If IGrid1.CurRow IsNot Nothing Then IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            F.Viewer1.Document = Izdruka().Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx(Name & ".ToolStripButton4_Click", ex)
        End Try
    End Sub

End Class
