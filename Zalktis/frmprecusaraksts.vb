''' <summary>
''' Preču un pakalpojumu saraksts: the goods and services (Prece.PakPreGru 2 and 3) of the goods
''' group chosen in IGrid3, with their prices in the currency of ComboBox1 (PreceCena). Lines are
''' edited in IGrid4 and saved with DatuIevade.AddPrece and AddPreceCena; a new line gets its code
''' once, and goods used in postings are not deleted. arprecusaraksts prints IGrid4 columns "1" to
''' "10" and "13", and the group and currency chosen.
''' </summary>
Friend Class frmprecusaraksts

    ''' <summary>
    ''' The Veids column shows the kind by name; PakPreGru stores it as 2 or 3.
    ''' </summary>
    Private Const Prece As String = "Prece"
    ''' <summary>
    ''' These two strings are the values of column "13". Command2 stores Pakalpojums as PakPreGru 3
    ''' and any other value as 2.
    ''' </summary>
    Private Const Pakalpojums As String = "Pakalpojums"

    Private Sub frmprecusaraksts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
            ' The balance currency from the key store becomes item 0. Codes from Nauda that equal
            ' it are skipped, so it appears once. ComboBox1.Text is the currency code used both to
            ' read and to save PreceCena.
            ComboBox1.Items.Add(GetAtslega("Bilancesvaluta"))
            For Each r As DataRow In DAL.GetDataTable(Me.Name, "SELECT Kods FROM Nauda ORDER BY Kods").Rows
                If CStr(r("Kods")) <> CStr(ComboBox1.Items(0)) Then ComboBox1.Items.Add(CStr(r("Kods")))
            Next

            IGrid3.ReadOnly = True
            IGrid3.RowMode = True
            IGrid3.Cols.Add("0", "PreceID")
            IGrid3.Cols("0").Visible = False
            IGrid3.Cols.Add("1", "Preču grupa")
            ' Groups are themselves Prece rows with PakPreGru 1. The dropdown's values are their
            ' PreceID strings, plus "0" for no group. With ComboPreferValue, the Grupa cell holds
            ' that string, which Command2 passes on as Paklautiba.
            Dim Grupas As New TenTec.Windows.iGridLib.iGDropDownList
            Grupas.Items.Add("0", "<bez grupas>")
            ' The first two IGrid3 rows are fixed. The value "" means all goods with no Paklautiba
            ' filter; "0" means goods whose Paklautiba is "0".
            IGrid3.Rows.Add()
            IGrid3.Cells(0, "0").Value = ""
            IGrid3.Cells(0, "1").Value = "<visas preces>"
            IGrid3.Rows.Add()
            IGrid3.Cells(1, "0").Value = "0"
            IGrid3.Cells(1, "1").Value = "<bez grupas>"
            For Each r As DataRow In DAL.GetDataTable(Me.Name, "SELECT PreceID, Nosaukums FROM Prece WHERE PakPreGru = 1 ORDER BY Nosaukums").Rows
                Dim n As Integer = IGrid3.Rows.Add().Index
                IGrid3.Cells(n, "0").Value = CStr(r("PreceID"))
                IGrid3.Cells(n, "1").Value = CStr(r("Nosaukums"))
                Grupas.Items.Add(CStr(r("PreceID")), CStr(r("Nosaukums")))
            Next
            IGrid3.Cols.AutoWidth()

            ' Keys "4" to "8" hold the five prices, in the order of lauki in Aizpildit and of the
            ' AddPreceCena arguments.
            Dim virsraksti As String(,) = {{"ID", "ID"}, {"1", "Nosaukums"}, {"2", "Kods"}, {"3", "Mērv."}, {"4", "Iep.cena"}, {"5", "Pārd.cena"}, {"6", "Cena nr.1"}, {"7", "Cena nr.2"}, {"8", "Cena nr.3"}, {"9", "Sertifikāts"}, {"10", "Svītrkods"}, {"13", "Veids"}, {"Grupa", "Preču grupa"}, {"Partija", "Partiju uzskaite"}, {"MinDaudzums", "Min. daudzums"}, {"Derigums", "Derīgums"}, {"Temperatura", "Temperatūra"}, {"Svars", "Svars"}, {"Materials", "Materiāls"}}
            For i As Integer = 0 To virsraksti.GetLength(0) - 1
                IGrid4.Cols.Add(virsraksti(i, 0), virsraksti(i, 1))
            Next
            IGrid4.Cols("ID").Visible = False
            For Each k As String In New String() {"4", "5", "6", "7", "8"}
                ' Prices show at least two and at most six decimals: 1.5 shows as 1.50, and
                ' 0.1234567 as 0.123457.
                IGrid4.Cols(k).CellStyle.FormatString = "{0:0.00####}"
                IGrid4.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next
            Dim Veidi As New TenTec.Windows.iGridLib.iGDropDownList
            Veidi.Items.Add(Prece, Prece)
            Veidi.Items.Add(Pakalpojums, Pakalpojums)
            IGrid4.Cols("13").CellStyle.DropDownControl = Veidi
            IGrid4.Cols("Grupa").CellStyle.DropDownControl = Grupas
            IGrid4.Cols("Grupa").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
            Dim JaNe As New TenTec.Windows.iGridLib.iGDropDownList
            JaNe.Items.Add("Jā", "Jā")
            JaNe.Items.Add("Nē", "Nē")
            IGrid4.Cols("Partija").CellStyle.DropDownControl = JaNe

            ' Selecting index 0 and setting IGrid3's current cell can each raise a handler that
            ' fills IGrid4, since its columns now exist. The final Aizpildit still fills it if
            ' neither fires.
            ComboBox1.SelectedIndex = 0
            IGrid3.SetCurCell(0, "1")
            Aizpildit()
        Catch ex As Exception
            ' Errors in this form are only written to the log; the user sees no message.
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' The PreceID of the group chosen in IGrid3: "" for all goods, "0" for goods in no group.
    ''' </summary>
    Private Function IzveletaGrupa() As String
        ' With no current row, all goods are listed.
        If IsNothing(IGrid3.CurRow) Then Return ""
        Return CStr(IGrid3.Cells(IGrid3.CurRow.Index, "0").Value)
    End Function

    ''' <summary>
    ''' Lists the goods of the chosen group with their prices in the chosen currency (0 where none
    ''' are kept).
    ''' </summary>
    Friend Sub Aizpildit()
        ' PreceCena is keyed by PreceSarakstsID, which is matched to Prece.ID below. If several
        ' price rows share an ID and currency, the last one read is kept.
        Dim cenas As New Dictionary(Of Integer, DataRow)
        For Each c As DataRow In DAL.GetDataTable(Me.Name, "SELECT * FROM PreceCena WHERE ValutaKods = ?", {"@ValutaKods"}, {ComboBox1.Text}).Rows
            cenas(CInt(c("PreceSarakstsID"))) = c
        Next
        ' PakPreGru 1 rows are the groups, so they never appear among the goods.
        Dim sql As String = "SELECT * FROM Prece WHERE (PakPreGru = 2 OR PakPreGru = 3)"
        Dim preces As DataTable
        If IzveletaGrupa() = "" Then
            preces = DAL.GetDataTable(Me.Name, sql & " ORDER BY Nosaukums")
        Else
            ' Paklautiba is compared with the group's PreceID as a string, so "0" lists the goods
            ' marked as having no group.
            preces = DAL.GetDataTable(Me.Name, sql & " AND Paklautiba = ? ORDER BY Nosaukums", {"@Paklautiba"}, {IzveletaGrupa()})
        End If
        IGrid4.BeginUpdate()
        IGrid4.Rows.Clear()
        For Each p As DataRow In preces.Rows
            Dim n As Integer = IGrid4.Rows.Add().Index
            IGrid4.Cells(n, "ID").Value = CInt(p("ID"))
            IGrid4.Cells(n, "1").Value = CStr(p("Nosaukums"))
            IGrid4.Cells(n, "2").Value = CStr(p("PreceID"))
            IGrid4.Cells(n, "3").Value = Convert.ToString(p("Mervieniba"))
            Dim cena As DataRow = Nothing
            cenas.TryGetValue(CInt(p("ID")), cena)
            ' Index k goes to column k + 4: k = 0 puts Cena_iep in "4", and k = 4 puts Cena_3 in
            ' "8". Goods with no price row in this currency show 0 in all five, and saving then
            ' writes those zeros for this currency.
            Dim lauki As String() = {"Cena_iep", "Cena_pard", "Cena_1", "Cena_2", "Cena_3"}
            For k As Integer = 0 To 4
                IGrid4.Cells(n, CStr(k + 4)).Value = If(cena Is Nothing, 0D, CDec(cena(lauki(k))))
            Next
            IGrid4.Cells(n, "9").Value = Convert.ToString(p("Sertifikats"))
            IGrid4.Cells(n, "10").Value = Convert.ToString(p("Svitrkods"))
            ' PakPreGru 3 shows as Pakalpojums; 2, and any other value, as Prece.
            IGrid4.Cells(n, "13").Value = IIf(CInt(p("PakPreGru")) = 3, Pakalpojums, Prece)
            IGrid4.Cells(n, "Grupa").Value = CStr(p("Paklautiba"))
            ' Any nonzero PartijaPazime shows as Jā.
            IGrid4.Cells(n, "Partija").Value = IIf(CInt(p("PartijaPazime")) <> 0, "Jā", "Nē")
            IGrid4.Cells(n, "MinDaudzums").Value = CDec(p("MinDaudzums"))
            ' Derīgums and Temperatūra are kept in Rezerve1 and Rezerve2.
            IGrid4.Cells(n, "Derigums").Value = Convert.ToString(p("Rezerve1"))
            IGrid4.Cells(n, "Temperatura").Value = Convert.ToString(p("Rezerve2"))
            IGrid4.Cells(n, "Svars").Value = Convert.ToString(p("Svars"))
            IGrid4.Cells(n, "Materials").Value = Convert.ToString(p("Materials"))
        Next
        IGrid4.EndUpdate()
        IGrid4.Cols.AutoWidth()
    End Sub

    Private Sub IGrid3_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid3.CurCellChanged
        Try
            If IGrid4.Cols.Count > 0 Then Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If IGrid4.Cols.Count > 0 Then Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' A new line has ID -1, so its code stays editable. Command2 writes the real ID back after
    ''' saving, which then locks the code. Other columns stay editable.
    ''' </summary>
    Private Sub IGrid4_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid4.RequestEdit
        ' The code is the key the postings refer to, so only a line not yet saved gets one.
        If e.ColIndex = IGrid4.Cols("2").Index AndAlso CInt(IGrid4.Cells(e.RowIndex, "ID").Value) <> -1 Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Adds an unsaved line in the chosen group (goods of no group when all are shown).
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        ' The line is only in the grid until Command2. When all goods are shown it gets group "0",
        ' and the cursor goes to its code cell.
        Try
            Dim n As Integer = IGrid4.Rows.Add().Index
            IGrid4.Cells(n, "ID").Value = -1
            For Each k As String In New String() {"1", "2", "3", "9", "10", "Derigums", "Temperatura", "Svars", "Materials"}
                IGrid4.Cells(n, k).Value = ""
            Next
            For Each k As String In New String() {"4", "5", "6", "7", "8", "MinDaudzums"}
                IGrid4.Cells(n, k).Value = 0D
            Next
            IGrid4.Cells(n, "13").Value = Prece
            IGrid4.Cells(n, "Grupa").Value = IIf(IzveletaGrupa() = "", "0", IzveletaGrupa())
            IGrid4.Cells(n, "Partija").Value = "Nē"
            IGrid4.SetCurCell(n, "2")
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Saves every line: the goods through AddPrece (a known code is updated) and its prices in the
    ''' chosen currency through AddPreceCena. A new line without a code, or with a code already in
    ''' use, stops the save before anything is written.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            ' kodi holds the upper-cased codes already checked in this save, so lines "ab" and
            ' "AB" are refused as duplicates before the database is asked.
            Dim kodi As New List(Of String)
            For i As Integer = 0 To IGrid4.Rows.Count - 1
                Dim kods As String = Convert.ToString(IGrid4.Cells(i, "2").Value).Trim
                ' The trimmed code is written back so that the second pass saves exactly what was
                ' checked.
                IGrid4.Cells(i, "2").Value = kods
                If kods = "" Then
                    IGrid4.SetCurCell(i, "2")
                    MessageBox.Show("Nav ievadīts preces kods!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim aiznemts As Boolean = kodi.Contains(kods.ToUpperInvariant)
                ' Only new lines are checked against Prece. A saved line keeps its own code, and
                ' its own row would otherwise count as taken.
                If CInt(IGrid4.Cells(i, "ID").Value) = -1 And Not aiznemts Then
                    Using cmd As New OleDbCommand("SELECT COUNT(*) FROM Prece WHERE PreceID = ?", DBcnn)
                        cmd.Parameters.AddWithValue("@PreceID", kods)
                        aiznemts = CInt(cmd.ExecuteScalar) > 0
                    End Using
                End If
                If aiznemts Then
                    IGrid4.SetCurCell(i, "2")
                    MessageBox.Show("Prece ar kodu '" & kods & "' jau ir sarakstā!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                kodi.Add(kods.ToUpperInvariant)
            Next
            ' This pass starts only when every line has passed the checks above.
            For i As Integer = 0 To IGrid4.Rows.Count - 1
                Dim kods As String = CStr(IGrid4.Cells(i, "2").Value)
                ' Pakalpojums is saved as 3 and anything else as 2. Partija "Jā" is saved as 1,
                ' and Now is passed on every save.
                DatuIevade.AddPrece(kods, Convert.ToString(IGrid4.Cells(i, "1").Value), CStr(IGrid4.Cells(i, "Grupa").Value), IIf(CStr(IGrid4.Cells(i, "13").Value) = Pakalpojums, 3, 2), Convert.ToString(IGrid4.Cells(i, "3").Value), Convert.ToString(IGrid4.Cells(i, "9").Value), Convert.ToString(IGrid4.Cells(i, "10").Value), Now, Convert.ToString(IGrid4.Cells(i, "Derigums").Value), Convert.ToString(IGrid4.Cells(i, "Temperatura").Value), Convert.ToString(IGrid4.Cells(i, "Svars").Value), Convert.ToString(IGrid4.Cells(i, "Materials").Value), IIf(CStr(IGrid4.Cells(i, "Partija").Value) = "Jā", 1, 0), CDec(IGrid4.Cells(i, "MinDaudzums").Value))
                ' The ID is read back by code because a new line still holds -1. That ID then keys
                ' the prices in PreceCena.
                Using cmd As New OleDbCommand("SELECT ID FROM Prece WHERE PreceID = ?", DBcnn)
                    cmd.Parameters.AddWithValue("@PreceID", kods)
                    Dim id As Integer = CInt(cmd.ExecuteScalar)
                    IGrid4.Cells(i, "ID").Value = id
                    DatuIevade.AddPreceCena(id, ComboBox1.Text, CDec(IGrid4.Cells(i, "4").Value), CDec(IGrid4.Cells(i, "5").Value), CDec(IGrid4.Cells(i, "6").Value), CDec(IGrid4.Cells(i, "7").Value), CDec(IGrid4.Cells(i, "8").Value))
                End Using
            Next
            ' Reloading orders the lines by name and keeps only the chosen group, so a line moved
            ' to another group leaves the view.
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current goods with their prices, unless postings use them; an unsaved line is
    ''' only removed from the grid.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
            If IsNothing(IGrid4.CurRow) Then Exit Sub
            Dim n As Integer = IGrid4.CurRow.Index
            ' An unsaved line is removed without asking, since nothing of it is in the database.
            If CInt(IGrid4.Cells(n, "ID").Value) = -1 Then
                IGrid4.Rows.RemoveAt(n)
                Exit Sub
            End If
            Dim kods As String = CStr(IGrid4.Cells(n, "2").Value)
            If MessageBox.Show("Vai izdzēst preci '" & kods & "' no saraksta?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' Postings in Hronokont refer to goods by code, so the count is taken by PreceID.
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM Hronokont WHERE PreceID = ?", DBcnn)
                cmd.Parameters.AddWithValue("@PreceID", kods)
                Dim skaits As Integer = CInt(cmd.ExecuteScalar)
                If skaits > 0 Then
                    MessageBox.Show("Šo preci vai pakalpojumu nevar izdzēst, jo ar to ir saistīti " & skaits & " kontējumi.", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                ' Prices are deleted by the numeric ID for every currency, since there is no
                ' ValutaKods condition. The goods row is then deleted by code. Parameters are
                ' cleared between statements because OleDb binds ? by position.
                cmd.CommandText = "DELETE FROM PreceCena WHERE PreceSarakstsID = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID", CInt(IGrid4.Cells(n, "ID").Value))
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM Prece WHERE PreceID = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@PreceID", kods)
                cmd.ExecuteNonQuery()
            End Using
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Preču un pakalpojumu saraksts"}
            Dim Atskaite = New arprecusaraksts
            ' The report is given this form, so at Run it reads the grid and the chosen group and
            ' currency as they are at that moment.
            Atskaite.Uzstadijumi(Me)
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
