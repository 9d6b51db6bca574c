''' <summary>
''' Valūtas un valūtu kursi (Pamatdati → Valūtu kursi; the document windows open it, through
''' Option2, uzstadijumi, DateTimePicker1 and txtkurss, when their currency has no rate on their
''' date). IGrid1 lists the currencies of Nauda, IGrid2 the rates of the currency in Combo1 from
''' Naudaskurss. Option1 enters or changes a currency (Text1 code, Text2 name, Text3 its cents and
''' Text4, Text5 their plural forms, which the printed amounts in words read); Option2 enters the
''' rate of Combo1 on DateTimePicker1 (txtkurss). A rate is kept as DatuIegūšana.Valkurss reads it:
''' with the balance currency EUR, units of the currency for one euro; with LVL, lats for one unit
''' of the currency. One rate a date: saving a date again replaces it.
''' </summary>
Friend Class frmValuta

    Private Sub frmValuta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("Kods", "Kods", 50)
            IGrid1.Cols.Add("Nosaukums", "Nosaukums", 140)
            IGrid1.Cols.Add("Sika", "Sīknauda", 90)
            IGrid1.Cols.Add("NosaukumsDaudz", "Nosauk. daudzsk.", 110)
            IGrid1.Cols.Add("SikaDaudz", "Sīkn. daudzsk.", 100)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid2.Cols.Add("Datums", "Datums", 100).CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid2.Cols.Add("Rate", "Kurss", 100).CellStyle.FormatString = "{0:0.0000##}"
            IGrid2.ReadOnly = True
            IGrid2.RowMode = True
            DateTimePicker1.Value = Date.Today
            ParaditValutas()
            Option1.Checked = True
        Catch ex As Exception
            ErrorSystem.KludaEx("frmValuta_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the window to the currency Valuta: chosen in Combo1 (the rate entry) and in the list,
    ''' its rates shown.
    ''' </summary>
    Friend Sub uzstadijumi(ByVal Valuta As String)
        Try
            Valuta = Trim(Valuta)
            Combo1.SelectedIndex = Combo1.Items.IndexOf(Valuta)
            For r As Integer = 0 To IGrid1.Rows.Count - 1
                If CStr(IGrid1.Cells(r, "Kods").Value) = Valuta Then IGrid1.CurRow = IGrid1.Rows(r)
            Next
            ParaditKursus()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmValuta.uzstadijumi; Valuta=" & Valuta, ex)
        End Try
    End Sub

    ''' <summary>Fills IGrid1 and Combo1 with the currencies of Nauda, keeping Combo1's choice.</summary>
    Private Sub ParaditValutas()
        Dim Izvele As String = Combo1.Text
        IGrid1.Rows.Clear()
        Combo1.Items.Clear()
        For Each r As DataRow In Zalktis_DAL.DAL.GetDataTable(Name, "SELECT * FROM Nauda ORDER BY Kods").Rows
            IGrid1.Rows.Add()
            Dim i As Integer = IGrid1.Rows.Count - 1
            For Each k As String In {"Kods", "Nosaukums", "Sika", "NosaukumsDaudz", "SikaDaudz"}
                IGrid1.Cells(i, k).Value = Convert.ToString(r(k))
            Next
            ' The balance currency has no rate (Valkurss gives it 1).
            If CStr(r("Kods")) <> Sistēmdati.BilancesValuta Then Combo1.Items.Add(CStr(r("Kods")))
        Next
        Combo1.SelectedIndex = Combo1.Items.IndexOf(Izvele)
    End Sub

    ''' <summary>Fills IGrid2 with the rates of Combo1's currency, the newest first.</summary>
    Private Sub ParaditKursus()
        IGrid2.Rows.Clear()
        Label9.Text = ""
        If Combo1.SelectedIndex = -1 Then Exit Sub
        If Sistēmdati.BilancesValuta = "LVL" Then
            Label9.Text = "1 " & Combo1.Text & " = kurss LVL"
        Else
            Label9.Text = "1 " & Sistēmdati.BilancesValuta & " = kurss " & Combo1.Text
        End If
        For Each r As DataRow In Zalktis_DAL.DAL.GetDataTable(Name, "SELECT Datums, Rate FROM Naudaskurss WHERE Valutaskods = ? ORDER BY Datums DESC", {"@Valutaskods"}, New Object() {Combo1.Text}).Rows
            IGrid2.Rows.Add()
            IGrid2.Cells(IGrid2.Rows.Count - 1, "Datums").Value = CDate(r("Datums"))
            IGrid2.Cells(IGrid2.Rows.Count - 1, "Rate").Value = CDec(r("Rate"))
        Next
    End Sub

    ''' <summary>The currency picked in the list is shown for change and chosen for its rates.</summary>
    Private Sub IGrid1_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid1.CurCellChanged
        Try
            If IGrid1.CurRow Is Nothing Then Exit Sub
            Dim i As Integer = IGrid1.CurRow.Index
            Text1.Text = CStr(IGrid1.Cells(i, "Kods").Value)
            Text2.Text = CStr(IGrid1.Cells(i, "Nosaukums").Value)
            Text3.Text = CStr(IGrid1.Cells(i, "Sika").Value)
            Text4.Text = CStr(IGrid1.Cells(i, "NosaukumsDaudz").Value)
            Text5.Text = CStr(IGrid1.Cells(i, "SikaDaudz").Value)
            If Combo1.Items.Contains(Text1.Text) Then Combo1.SelectedIndex = Combo1.Items.IndexOf(Text1.Text)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmValuta.IGrid1_CurCellChanged", ex)
        End Try
    End Sub

    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        ParaditKursus()
        ParaditKursu()
    End Sub

    ''' <summary>A rate already kept for the date is shown for change.</summary>
    Private Sub ParaditKursu()
        txtkurss.Text = ""
        If Combo1.SelectedIndex = -1 Then Exit Sub
        Dim Kurss As Object = Zalktis_DAL.DAL.SelectScalar(Name, "SELECT Rate FROM Naudaskurss WHERE Valutaskods = ? AND Datums = ?", {"@Valutaskods", "@Datums"}, New Object() {Combo1.Text, DateTimePicker1.Value.Date})
        If Kurss IsNot Nothing AndAlso Not IsDBNull(Kurss) Then txtkurss.Text = CDec(Kurss).ToString("0.0000##")
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ParaditKursu()
    End Sub

    ''' <summary>Option1 opens the currency fields, Option2 the rate fields.</summary>
    Private Sub Option_CheckedChanged(sender As Object, e As EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        For Each c As Control In {Text1, Text2, Text3, Text4, Text5}
            c.Enabled = Option1.Checked
        Next
        For Each c As Control In {Combo1, DateTimePicker1, txtkurss}
            c.Enabled = Option2.Checked
        Next
    End Sub

    ''' <summary>Saves the currency (Option1) or the rate (Option2).</summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            If Option1.Checked Then SaglabatValutu() Else SaglabatKursu()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmValuta.Command1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A currency code is three letters (the code documents and Valkurss look the currency up by);
    ''' a code already in Nauda gets its names changed.
    ''' </summary>
    Private Sub SaglabatValutu()
        Dim Kods As String = Trim(Text1.Text).ToUpper()
        If Kods.Length <> 3 OrElse Not Kods.All(AddressOf Char.IsLetter) Then
            MessageBox.Show("Valūtas kods jāieraksta ar trim burtiem (piemēram, USD)!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Trim(Text2.Text) = "" Then
            MessageBox.Show("Nav ievadīts valūtas nosaukums!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim Vertibas As Object() = {Trim(Text2.Text), Trim(Text3.Text), Trim(Text4.Text), Trim(Text5.Text), Kods}
        Dim Nosaukumi As String() = {"@Nosaukums", "@Sika", "@NosaukumsDaudz", "@SikaDaudz", "@Kods"}
        If CInt(Zalktis_DAL.DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Nauda WHERE Kods = ?", {"@Kods"}, New Object() {Kods})) > 0 Then
            Zalktis_DAL.DAL.CRUD(Name, "UPDATE Nauda SET Nosaukums = ?, Sika = ?, NosaukumsDaudz = ?, SikaDaudz = ? WHERE Kods = ?", Nosaukumi, Vertibas)
        Else
            Zalktis_DAL.DAL.CRUD(Name, "INSERT INTO Nauda (Nosaukums, Sika, NosaukumsDaudz, SikaDaudz, Kods) VALUES (?, ?, ?, ?, ?)", Nosaukumi, Vertibas)
        End If
        Text1.Text = Kods
        ParaditValutas()
        uzstadijumi(Kods)
    End Sub

    ''' <summary>The rate must be a number above 0; the rate kept for the same date is replaced.</summary>
    Private Sub SaglabatKursu()
        If Combo1.SelectedIndex = -1 Then
            MessageBox.Show("Nav izvēlēta valūta!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim Kurss As Decimal
        If Not Decimal.TryParse(Trim(txtkurss.Text).Replace(",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, Kurss) OrElse Kurss <= 0 Then
            MessageBox.Show("Valūtas kurss nav pareizi ievadīts!" & vbNewLine & "Kursam jābūt skaitlim, lielākam par 0.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtkurss.Focus()
            Exit Sub
        End If
        Dim Nosaukumi As String() = {"@Valutaskods", "@Datums"}
        Dim Vertibas As Object() = {Combo1.Text, DateTimePicker1.Value.Date}
        Zalktis_DAL.DAL.CRUD(Name, "DELETE FROM Naudaskurss WHERE Valutaskods = ? AND Datums = ?", Nosaukumi, Vertibas)
        Zalktis_DAL.DAL.CRUD(Name, "INSERT INTO Naudaskurss (Rate, Valutaskods, Datums) VALUES (?, ?, ?)", {"@Rate", "@Valutaskods", "@Datums"}, New Object() {Kurss, Combo1.Text, DateTimePicker1.Value.Date})
        ParaditKursus()
        ParaditKursu()
    End Sub

    ''' <summary>
    ''' Deletes the rate picked in IGrid2 (Option2), or the currency (Option1) with its rates when no
    ''' posting, account or price is kept in it.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            If Option2.Checked Then
                If IGrid2.CurRow Is Nothing Then Exit Sub
                Zalktis_DAL.DAL.CRUD(Name, "DELETE FROM Naudaskurss WHERE Valutaskods = ? AND Datums = ?", {"@Valutaskods", "@Datums"},
                                     New Object() {Combo1.Text, CDate(IGrid2.Cells(IGrid2.CurRow.Index, "Datums").Value)})
                ParaditKursus()
                ParaditKursu()
                Exit Sub
            End If
            Dim Kods As String = Trim(Text1.Text)
            If Kods = "" Then Exit Sub
            Dim Lietojums As Integer = CInt(Zalktis_DAL.DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Hrono WHERE Valutaskods = ?", {"@Kods"}, New Object() {Kods})) +
                                       CInt(Zalktis_DAL.DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Account WHERE Valuta = ?", {"@Kods"}, New Object() {Kods})) +
                                       CInt(Zalktis_DAL.DAL.SelectScalar(Name, "SELECT COUNT(*) FROM PreceCena WHERE ValutaKods = ?", {"@Kods"}, New Object() {Kods}))
            If Lietojums > 0 Then
                MessageBox.Show("Valūta " & Kods & " tiek lietota grāmatojumos, kontos vai cenās, to nevar dzēst!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Vai dzēst valūtu " & Kods & " un tās kursus?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Zalktis_DAL.DAL.CRUD(Name, "DELETE FROM Naudaskurss WHERE Valutaskods = ?", {"@Kods"}, New Object() {Kods})
            Zalktis_DAL.DAL.CRUD(Name, "DELETE FROM Nauda WHERE Kods = ?", {"@Kods"}, New Object() {Kods})
            ParaditValutas()
            ParaditKursus()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmValuta.Command2_Click", ex)
        End Try
    End Sub

End Class
