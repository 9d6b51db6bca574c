''' <summary>
''' Medicīnas iestāžu kvīšu saraksti: the register of receipts issued to persons (table
''' KvitsIzlietojums with one KvitsIzlietojumsDetal line each), saved through
''' DatuIevade.AddKvitsIzlietojums. IGrid1 lists the receipts registered in the period; the fields
''' below it edit the selected one or a new one. The line value is quantity × price, the VAT is
''' taken on the value less the discount, and the sum is that plus the VAT.
''' </summary>
Friend Class frmkvitsmed

    ''' <summary>
    ''' KvitsIzlietojumsID the next save writes to; -1 for a new receipt.
    ''' </summary>
    Friend KvitsID As Integer = -1

    Private Sub frmkvitsmed_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The list opens on the current month so far, from the first day of the month to
            ' today.
            DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
            DateTimePicker2.Value = Date.Now
            Combo1.Items.AddRange(New String() {"V", "C"})
            Combo3.Items.AddRange(New String() {"E", "P"})
            Combo4.Items.AddRange(New String() {"I", "A"})
            Combo5.Items.AddRange(New String() {"0", "12", "21"})
            IGrid1.Cols.Add("0", "ID", 40)
            IGrid1.Cols.Add("1", "Reģ.datums", 80)
            IGrid1.Cols.Add("2", "Izrakst.datums", 80)
            IGrid1.Cols.Add("3", "Iesn.", 40)
            IGrid1.Cols.Add("4", "Veids", 40)
            IGrid1.Cols.Add("5", "Grupa", 40)
            IGrid1.Cols.Add("6", "Sērija", 50)
            IGrid1.Cols.Add("7", "Nr. no", 60)
            IGrid1.Cols.Add("8", "Nr. līdz", 60)
            IGrid1.Cols.Add("9", "Summa", 70)
            IGrid1.Cols.Add("10", "Vārds, uzvārds", 160)
            IGrid1.Cols.Add("11", "Personas kods", 100)
            IGrid1.Cols("1").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("9").CellStyle.FormatString = "{0:0.00}"
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Jauns runs before the first listing, so KvitsID starts at -1 and every combo has a
            ' selection before any save.
            Jauns()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        ' The upper bound is the day after the end date, so receipts registered at any time on the
        ' last day are included; for 1 to 15 March the two values are 1 March and 16 March.
        Dim sql As String = "SELECT * FROM KvitsIzlietojums WHERE DatumsReg > ? AND DatumsReg < ? ORDER BY DatumsReg, KvitsIzlietojumsID"
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, sql, New String() {"@No", "@Lidz"}, New Object() {DateTimePicker1.Value.Date, DateTimePicker2.Value.Date.AddDays(1)}).Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            ' Column 0 keeps the receipt ID, which IGrid1_CellClick reads back to load the
            ' receipt.
            IGrid1.Cells(r, 0).Value = CInt(rinda("KvitsIzlietojumsID"))
            IGrid1.Cells(r, 1).Value = CDate(rinda("DatumsReg"))
            ' An empty issue date is left as Nothing, so the cell stays blank instead of showing a
            ' date.
            IGrid1.Cells(r, 2).Value = If(IsDBNull(rinda("DatumsIzrakstisanas")), Nothing, rinda("DatumsIzrakstisanas"))
            IGrid1.Cells(r, 3).Value = CStr(rinda("IesniedzejaVeids"))
            IGrid1.Cells(r, 4).Value = CStr(rinda("KvisuVeids"))
            IGrid1.Cells(r, 5).Value = CStr(rinda("Grupa"))
            IGrid1.Cells(r, 6).Value = CStr(rinda("Serija"))
            IGrid1.Cells(r, 7).Value = CInt(rinda("NumursNo"))
            IGrid1.Cells(r, 8).Value = CInt(rinda("NumursLidz"))
            IGrid1.Cells(r, 9).Value = CDec(rinda("Summa"))
            IGrid1.Cells(r, 10).Value = CStr(rinda("VardsUzvards"))
            IGrid1.Cells(r, 11).Value = CStr(rinda("PersonasKods"))
        Next
    End Sub

    ''' <summary>
    ''' Empties the fields for a new receipt.
    ''' </summary>
    Private Sub Jauns()
        ' -1 makes the next Saglabat write a new receipt rather than overwrite the one last loaded
        ' or saved.
        KvitsID = -1
        Combo1.SelectedIndex = 0
        Combo3.SelectedIndex = 0
        Combo4.SelectedIndex = 0
        Combo5.SelectedIndex = 0
        DateTimePicker3.Value = Date.Now
        DateTimePicker4.Value = Date.Now
        For Each lauks As TextBox In New TextBox() {Text1, Text2, Text3, Text4, Text5, Text6, Text9}
            lauks.Text = ""
        Next
        ' A new line starts at quantity 1 and discount 0, so the value follows the price as soon
        ' as the price is typed.
        Text7.Text = "1"
        Text8.Text = "0"
        Text9.Text = "0"
        ' This explicit call refreshes the three total labels even when a field already held its
        ' new value and raised no change event.
        Aprekinat()
    End Sub

    ''' <summary>
    ''' Loads the receipt ID into the fields.
    ''' </summary>
    Friend Sub uzstadijumi(ByVal ID As Integer)
        Try
            ' The join with the detail table means a receipt without a KvitsIzlietojumsDetal row
            ' is not found. Only the first joined row is read, so only one detail line is shown.
            Dim dati As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM KvitsIzlietojums, KvitsIzlietojumsDetal WHERE KvitsIzlietojums.KvitsIzlietojumsID = KvitsIzlietojumsDetal.KvitsIzlietojumsID AND KvitsIzlietojums.KvitsIzlietojumsID = ?", New String() {"@ID"}, New Object() {ID})
            ' When nothing matches, the fields and KvitsID keep what they had, so the next save
            ' still writes to the earlier receipt or to a new one.
            If dati.Rows.Count = 0 Then Exit Sub
            Dim rinda As DataRow = dati.Rows(0)
            ' KvitsID changes only once the row is found, which makes the next Saglabat update
            ' this receipt.
            KvitsID = ID
            Combo1.Text = CStr(rinda("IesniedzejaVeids"))
            Combo3.Text = CStr(rinda("KvisuVeids"))
            Combo4.Text = CStr(rinda("Grupa"))
            DateTimePicker3.Value = CDate(rinda("DatumsReg"))
            ' With no issue date stored, DateTimePicker4 keeps its previous value, and Saglabat
            ' will save that value.
            If Not IsDBNull(rinda("DatumsIzrakstisanas")) Then DateTimePicker4.Value = CDate(rinda("DatumsIzrakstisanas"))
            Text1.Text = CStr(rinda("Serija"))
            Text2.Text = CStr(rinda("NumursNo"))
            Text3.Text = CStr(rinda("NumursLidz"))
            Text4.Text = CStr(rinda("VardsUzvards"))
            Text5.Text = CStr(rinda("PersonasKods"))
            Text6.Text = CStr(rinda("Pakalpojums"))
            ' Quantity shows up to four decimals without trailing zeros (1.5 gives "1.5"), price
            ' at least two decimals (12.5 gives "12.50"), and discount exactly two.
            Text7.Text = CDec(rinda("Daudzums")).ToString("0.####")
            Text8.Text = CDec(rinda("Cena")).ToString("0.00##")
            Text9.Text = CDec(rinda("Atlaides")).ToString("0.00")
            Combo5.Text = CStr(rinda("PvnLikme"))
            ' The labels are recomputed from the loaded quantity, price, discount and rate by the
            ' current formula; the stored value, VAT and sum are not read.
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstadijumi; ID=" & ID, ex)
        End Try
    End Sub

    Private Sub IGrid1_CellClick(sender As Object, e As TenTec.Windows.iGridLib.iGCellClickEventArgs) Handles IGrid1.CellClick
        ' A negative row index is a click outside the data rows, such as on the header, and loads
        ' nothing.
        If e.RowIndex < 0 Then Exit Sub
        uzstadijumi(CInt(IGrid1.Cells(e.RowIndex, 0).Value))
    End Sub

    ''' <summary>
    ''' Value, VAT and sum of the line from the quantity, price, discount and VAT rate fields.
    ''' </summary>
    Friend Function Aprekinat() As Decimal()
        ' Example: quantity 2 and price 12.50 give a value of 25.00. With discount 5 and rate 21,
        ' the VAT is (25.00 - 5) × 21 / 100 = 4.20 and the sum is 25.00 - 5 + 4.20 = 24.20.
        Dim vērtība As Decimal = Dažādi.Apalot(Dažādi.CipObjToDec(Text7.Text) * Dažādi.CipObjToDec(Text8.Text))
        ' The discount is subtracted before the rate is applied, so the VAT is taken on the
        ' discounted amount; a rate of 0 gives zero VAT.
        Dim pvn As Decimal = Dažādi.Apalot((vērtība - Dažādi.CipObjToDec(Text9.Text)) * CInt(Val(Combo5.Text)) / 100D)
        Dim summa As Decimal = vērtība - Dažādi.CipObjToDec(Text9.Text) + pvn
        Label16.Text = vērtība.ToString("0.00")
        Label18.Text = pvn.ToString("0.00")
        Label20.Text = summa.ToString("0.00")
        ' PārbaudītDatus (index 2) and Saglabat (indexes 0, 1 and 2) rely on this order: value,
        ' VAT, sum.
        Return New Decimal() {vērtība, pvn, summa}
    End Function

    ''' <summary>
    ''' Every change of quantity, price, discount or rate refreshes the labels at once, including
    ''' the changes made by Jauns and uzstadijumi.
    ''' </summary>
    Private Sub Summas_Changed(sender As Object, e As EventArgs) Handles Text7.TextChanged, Text8.TextChanged, Text9.TextChanged, Combo5.SelectedIndexChanged
        Aprekinat()
    End Sub

    ''' <summary>
    ''' What stops the receipt from being saved, in the words shown to the user; "" when it may be.
    ''' </summary>
    Friend Function PārbaudītDatus() As String
        ' The checks run in this order, and only the first one that fails is reported.
        If Trim(Text4.Text) = "" Then Return "Nav ievadīts personas vārds, uzvārds!"
        If Not Dažādi.DerigsPersonasKods(Text5.Text) Then Return "Nederīgs personas kods!"
        If Trim(Text1.Text) = "" Then Return "Nav ievadīta kvīts sērija!"
        If Not IsNumeric(Text2.Text) Then Return "Nav ievadīts kvīts numurs!"
        ' Text3 must hold a number only when Combo1 is "C"; otherwise an empty Text3 is allowed
        ' and Saglabat stores the first number as the last.
        If Combo1.Text = "C" And Not IsNumeric(Text3.Text) Then Return "Nav ievadīts kvīšu numurs līdz!"
        If Trim(Text6.Text) = "" Then Return "Nav ievadīts pakalpojums!"
        ' The sum is recomputed from the fields here, so a zero or negative result blocks the
        ' save, for example a discount as large as the value at rate 0.
        If Aprekinat()(2) <= 0 Then Return "Kvīts summai jābūt lielākai par nulli!"
        Return ""
    End Function

    ''' <summary>
    ''' Saves the receipt and returns its ID, or -1 when refused or not written.
    ''' </summary>
    Friend Function Saglabat() As Integer
        ' Validation comes first: a refused receipt shows its reason and returns -1 without
        ' touching the database.
        Dim kļūda As String = PārbaudītDatus()
        If kļūda <> "" Then
            MessageBox.Show(kļūda, "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If
        ' The totals are recomputed rather than read from the labels, so the saved value, VAT and
        ' sum and the hashed sum all come from one calculation.
        Dim summas As Decimal() = Aprekinat()
        ' Hyphens and outer spaces are removed, so "123456-12345" is hashed and saved as
        ' "12345612345". The hash also takes dates as yyyyMMdd and the sum with an invariant
        ' decimal point, so it does not vary with regional settings.
        Dim personasKods As String = Text5.Text.Replace("-", "").Trim
        ' When Text3 is not a number, the receipt covers a single number, and Text2 serves as both
        ' the first and the last.
        Dim numursLīdz As Integer = If(IsNumeric(Text3.Text), CInt(Text3.Text), CInt(Text2.Text))
        ' The hash seals the saved fields, so a later change of the row outside the program shows.
        Dim jaucējs As String = SHA.GenerateSHA256String(String.Join("|", Combo1.Text, Combo3.Text, Combo4.Text, DateTimePicker3.Value.ToString("yyyyMMdd"), DateTimePicker4.Value.ToString("yyyyMMdd"), Text1.Text.Trim, Text2.Text.Trim, numursLīdz, summas(2).ToString("0.00", Globalization.CultureInfo.InvariantCulture), Text4.Text.Trim, personasKods))
        ' KvitsID is -1 for a new receipt or the loaded ID for an update. The sum goes to both the
        ' receipt row and the detail line.
        Dim ID As Integer = DatuIevade.AddKvitsIzlietojums(KvitsID, Combo1.Text, Combo3.Text, Combo4.Text, DateTimePicker3.Value, DateTimePicker4.Value, Text1.Text.Trim, CInt(Text2.Text), numursLīdz, summas(2), Text4.Text.Trim, personasKods, jaucējs,
                                                          Text6.Text.Trim, 0, Dažādi.CipObjToDec(Text7.Text), Dažādi.CipObjToDec(Text8.Text), summas(0), Dažādi.CipObjToDec(Text9.Text), CInt(Val(Combo5.Text)), summas(1), summas(2))
        ' On success the returned ID becomes KvitsID, so saving again updates this receipt instead
        ' of adding another, and the list is reloaded.
        If ID <> -1 Then
            KvitsID = ID
            ParaditSarakstu()
        End If
        Return ID
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Jauns()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' Nothing is deleted while no saved receipt is loaded.
            If KvitsID = -1 Then Exit Sub
            If MessageBox.Show("Dzēst kvīti " & Text1.Text & " " & Text2.Text & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' The detail lines are deleted before the receipt row, so no detail line is left
            ' pointing at a receipt that is gone.
            DAL.CRUD(Me.Name, "DELETE FROM KvitsIzlietojumsDetal WHERE KvitsIzlietojumsID = ?", New String() {"@ID"}, New Object() {KvitsID})
            DAL.CRUD(Me.Name, "DELETE FROM KvitsIzlietojums WHERE KvitsIzlietojumsID = ?", New String() {"@ID"}, New Object() {KvitsID})
            ' Jauns sets KvitsID back to -1, so a later save cannot target the deleted ID.
            Jauns()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        End Try
    End Sub

End Class
