''' <summary>
''' Preču apgrozījumu pārskats: for each goods item the balance at the start of the period, what
''' the warehouse received (debit) and issued (credit) in it, and the balance at its end, in
''' quantity, average price and balance-currency amount. The warehouse is the account in Combo1
''' (or every warehouse account, Account.Tips 4), narrowed by the client in Combo2, the goods in
''' Combo3, the goods group in Combo4, and by posted (Check1) and unposted (Check2) documents. The
''' report arpz01 prints IGrid1 columns 0 to 14 and the conditions from these controls.
''' </summary>
Friend Class frmpz01

    Private Sub frmpz01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
            AizpilditAtlasi(Combo1, Combo2, Combo3, Combo4)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            Dim virsraksti As String() = {"Kods", "Nosaukums", "Mērv.", "Sāk. daudz.", "Sāk. cena", "Sāk. summa", "Saņemts daudz.", "Saņ. cena", "Saņemts summa", "Izsniegts daudz.", "Izsn. cena", "Izsniegts summa", "Beigu daudz.", "Beigu cena", "Beigu summa"}
            For i As Integer = 0 To virsraksti.Length - 1
                IGrid1.Cols.Add(CStr(i), virsraksti(i))
                If i >= 3 Then
                    IGrid1.Cols(i).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
                    IGrid1.Cols(i).CellStyle.FormatString = IIf(i Mod 3 = 1, "{0:0.00####}", IIf(i Mod 3 = 0, "{0:0.####}", "{0:0.00}"))
                End If
            Next
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the selection lists the warehouse reports share: warehouse accounts, clients, goods
    ''' and goods groups, each headed by an "all" entry (index 0, no value).
    ''' </summary>
    Friend Shared Sub AizpilditAtlasi(Konti As ComboBox, Klienti As ComboBox, Preces As ComboBox, Grupas As ComboBox)
        Saistit(Konti, "<visi noliktavu konti>", "SELECT Konts AS ID, Konts + '  ' + Nosaukums AS Nosaukums FROM Account WHERE Sinan = 1 AND Tips = 4 ORDER BY Konts")
        If Klienti IsNot Nothing Then Saistit(Klienti, "<visi klienti>", "SELECT PersonalID AS ID, Name + ' ' + Vards AS Nosaukums FROM Personal WHERE Tips < 5 ORDER BY Name, Vards")
        If Preces IsNot Nothing Then Saistit(Preces, "<visas preces>", "SELECT PreceID AS ID, PreceID + ' - ' + Nosaukums AS Nosaukums FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY PreceID")
        If Grupas IsNot Nothing Then Saistit(Grupas, "<visas grupas>", "SELECT PreceID AS ID, Nosaukums FROM Prece WHERE PakPreGru = 1 ORDER BY Nosaukums")
    End Sub

    Private Shared Sub Saistit(Saraksts As ComboBox, Visi As String, sql As String)
        Dim tabula As DataTable = DAL.GetDataTable(Saraksts.Name, sql)
        Dim rinda As DataRow = tabula.NewRow()
        rinda("Nosaukums") = Visi
        tabula.Rows.InsertAt(rinda, 0)
        Saraksts.DropDownStyle = ComboBoxStyle.DropDownList
        Saraksts.ValueMember = "ID"
        Saraksts.DisplayMember = "Nosaukums"
        Saraksts.DataSource = tabula
        Saraksts.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The accounts counted as the warehouse: the chosen one, or all warehouse accounts.
    ''' </summary>
    Friend Shared Function NoliktavuKonti(Konti As ComboBox) As List(Of String)
        Dim saraksts As New List(Of String)
        If Konti.SelectedIndex > 0 Then
            saraksts.Add(Convert.ToString(Konti.SelectedValue).Trim)
        Else
            For i As Integer = 1 To Konti.Items.Count - 1
                saraksts.Add(Convert.ToString(DirectCast(Konti.Items(i), DataRowView)("ID")).Trim)
            Next
        End If
        Return saraksts
    End Function

    ''' <summary>
    ''' The WHERE conditions of the posted/unposted boxes and the client, for a query on Hrono:
    ''' both boxes take every document, neither takes none.
    ''' </summary>
    Friend Shared Function Nosacijumi(Kontets As CheckBox, NeKontets As CheckBox, Klienti As ComboBox, cmd As OleDbCommand) As String
        Dim teksts As String = ""
        If Kontets.Checked And Not NeKontets.Checked Then teksts &= " AND Kontets = 1"
        If Not Kontets.Checked And NeKontets.Checked Then teksts &= " AND Kontets = 0"
        If Not Kontets.Checked And Not NeKontets.Checked Then teksts &= " AND Kontets = -1"
        If Klienti IsNot Nothing AndAlso Klienti.SelectedIndex > 0 Then
            teksts &= " AND Hrono.PersonalID = ?"
            cmd.Parameters.AddWithValue("@PersonalID", CInt(Klienti.SelectedValue))
        End If
        Return teksts
    End Function

    ''' <summary>
    ''' The goods the report covers, by code: name and unit, narrowed by goods and group.
    ''' </summary>
    Friend Shared Function AtlasitasPreces(Preces As ComboBox, Grupas As ComboBox) As DataTable
        Dim sql As String = "SELECT PreceID, Nosaukums, Mervieniba, Svitrkods FROM Prece WHERE (PakPreGru = 2 OR PakPreGru = 3)"
        Dim vardi As New List(Of String), vertibas As New List(Of Object)
        If Preces IsNot Nothing AndAlso Preces.SelectedIndex > 0 Then
            sql &= " AND PreceID = ?" : vardi.Add("@PreceID") : vertibas.Add(Convert.ToString(Preces.SelectedValue))
        End If
        If Grupas.SelectedIndex > 0 Then
            sql &= " AND Paklautiba = ?" : vardi.Add("@Paklautiba") : vertibas.Add(Convert.ToString(Grupas.SelectedValue))
        End If
        Return DAL.GetDataTable(Grupas.Name, sql & " ORDER BY PreceID", vardi.ToArray, vertibas.ToArray)
    End Function

    ''' <summary>
    ''' Fills IGrid1. Lines dated before the first day make the starting balance, lines up to the
    ''' last day the movements; a line both debited and credited to the warehouse accounts (a move
    ''' inside them) counts on both sides. Goods with nothing to show are left out.
    ''' </summary>
    Private Sub Aizpildit()
        Dim konti As List(Of String) = NoliktavuKonti(Combo1)
        Dim dati As New Dictionary(Of String, Decimal())
        Using cmd As New OleDbCommand("", DBcnn)
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker2.Value.Date.AddDays(1))
            Dim sql As String = "SELECT Hronokont.PreceID AS Kods, Datums, DKonts, KKonts, DDaudzums, SummaLVL FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Datums < ?"
            cmd.CommandText = sql & Nosacijumi(Check1, Check2, Combo2, cmd)
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    Dim debets As Boolean = konti.Contains(Convert.ToString(r("DKonts")).Trim)
                    Dim kredits As Boolean = konti.Contains(Convert.ToString(r("KKonts")).Trim)
                    If Not debets And Not kredits Then Continue While
                    Dim kods As String = CStr(r("Kods"))
                    If Not dati.ContainsKey(kods) Then dati(kods) = New Decimal(5) {}
                    Dim d As Decimal() = dati(kods)
                    Dim daudzums As Decimal = CDec(r("DDaudzums")), summa As Decimal = CDec(r("SummaLVL"))
                    If CDate(r("Datums")) < DateTimePicker1.Value.Date Then
                        If debets Then d(0) += daudzums : d(1) += summa
                        If kredits Then d(0) -= daudzums : d(1) -= summa
                    Else
                        If debets Then d(2) += daudzums : d(3) += summa
                        If kredits Then d(4) += daudzums : d(5) += summa
                    End If
                End While
            End Using
        End Using

        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        For Each prece As DataRow In AtlasitasPreces(Combo3, Combo4).Rows
            Dim kods As String = CStr(prece("PreceID"))
            If Not dati.ContainsKey(kods) Then Continue For
            Dim d As Decimal() = dati(kods)
            Dim r As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(r, 0).Value = kods
            IGrid1.Cells(r, 1).Value = CStr(prece("Nosaukums"))
            IGrid1.Cells(r, 2).Value = Convert.ToString(prece("Mervieniba"))
            Dim vertibas As Decimal() = {d(0), d(1), d(2), d(3), d(4), d(5), d(0) + d(2) - d(4), d(1) + d(3) - d(5)}
            For k As Integer = 0 To 3
                Dim daudzums As Decimal = vertibas(k * 2), summa As Decimal = vertibas(k * 2 + 1)
                IGrid1.Cells(r, 3 + k * 3).Value = daudzums
                IGrid1.Cells(r, 4 + k * 3).Value = If(daudzums = 0, 0D, Apalot(summa / daudzums * 10000) * 0.0001D)
                IGrid1.Cells(r, 5 + k * 3).Value = summa
            Next
        Next
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Cursor = Cursors.WaitCursor
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Preču apgrozījumu pārskats"}
            Dim Atskaite = New arpz01
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
