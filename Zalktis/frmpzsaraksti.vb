''' <summary>
''' Noliktavas dokumenti: the warehouse documents (Hrono.Tips 10 to 16) of a period with their net,
''' VAT and total amounts, chosen by type (Combo1), warehouse account (Combo3), client (Combo2),
''' posted (Check1) and unposted (Check2), agent (CB_Agents) and project (CB_Projekts). A document
''' opens in its own form for editing (Command2) or viewing (Command5), is copied into another
''' kind of document through frmpzkopet (Command3), and the list prints as arpzsaraksti, which
''' reads IGrid1 columns "1" to "10".
''' </summary>
Friend Class frmpzsaraksti

    ''' <summary>
    ''' Hrono.Tips of the entries of Combo1 after "all documents", in that order.
    ''' </summary>
    Private ReadOnly DokumentuTipi As Integer() = {11, 10, 12, 13, 14, 15, 16}

    Private Sub frmpzsaraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The period opens on the first day of the current month and ends today. Aizpildit
            ' adds one day to the end date, so documents dated today are included.
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
            Combo1.DropDownStyle = ComboBoxStyle.DropDownList
            Combo1.Items.AddRange(New Object() {"<visi dokumenti>", "Ienākošās pavadzīmes", "Izejošās pavadzīmes", "Pārvietošanas pavadzīmes", "Pieņemšanas akti", "Norakstīšanas akti", "Ražošanas akti", "Pārcenošanas akti"})
            ' Index 0 means no type filter. Aizpildit maps index n to DokumentuTipi(n - 1), so
            ' entry 1 filters on Tips 11 and entry 2 on Tips 10. These items must stay in the same
            ' order as DokumentuTipi.
            Combo1.SelectedIndex = 0
            frmpz01.AizpilditAtlasi(Combo3, Combo2, Nothing, Nothing)
            Dim projekti As DataTable = DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods + ' (' + Nosaukums + ')' AS Nosaukums FROM Projekts ORDER BY Kods")
            Dim visi As DataRow = projekti.NewRow()
            visi("Nosaukums") = "<visi projekti>"
            ' The inserted row has no ProjektsID and sits at index 0. Aizpildit filters only when
            ' SelectedIndex > 0, so CInt is never applied to this empty value.
            projekti.Rows.InsertAt(visi, 0)
            CB_Projekts.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Projekts.ValueMember = "ProjektsID"
            CB_Projekts.DisplayMember = "Nosaukums"
            CB_Projekts.DataSource = projekti
            Dim agenti As DataTable = DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name + ' ' + Vards AS Nosaukums FROM Personal WHERE Tips = 4 ORDER BY Name, Vards")
            visi = agenti.NewRow()
            visi("Nosaukums") = "<visi aģenti>"
            ' The same leading row for agents. The agents offered are the Personal rows with Tips
            ' = 4.
            agenti.Rows.InsertAt(visi, 0)
            CB_Agents.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Agents.ValueMember = "PersonalID"
            CB_Agents.DisplayMember = "Nosaukums"
            CB_Agents.DataSource = agenti

            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            Dim virsraksti As String() = {"Unik.k.nr.", "Gada k.nr.", "Datums", "Dok.nosaukums", "Sērija", "Numurs", "Klients", "Neto", "PVN", "Kopā, " & Sistēmdati.BilancesValuta}
            For i As Integer = 0 To virsraksti.Length - 1
                ' Columns get the keys "1" to "10" by position. Aizpildit writes by key, so
                ' reordering virsraksti would put headers over the wrong values.
                IGrid1.Cols.Add(CStr(i + 1), virsraksti(i))
            Next
            IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            For Each k As String In New String() {"8", "9", "10"}
                IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00}"
                IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next
            ' The grid is filled once on load, so the window opens with the current month already
            ' listed.
            Aizpildit()
        Catch ex As Exception
            ' A load error is only logged. The window still opens and may show an empty grid.
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Net is the sum of the goods and markup lines (Hronokont.Tips 1 and 2), VAT of the VAT lines
    ''' (Tips 3); the write-off lines of outgoing waybills (Tips 4) count in neither.
    ''' </summary>
    Friend Sub Aizpildit()
        Using cmd As New OleDbCommand("", DBcnn)
            Dim sql As String = "SELECT Hrono.HronoID AS ID, GadaID, Datums, DocName, Hrono.Rezerve1 AS Serija, Docnr, Name, Vards, " &
                "SUM(IIF(Hronokont.Tips = 1 OR Hronokont.Tips = 2, SummaLVL, 0)) AS Neto, SUM(IIF(Hronokont.Tips = 3, SummaLVL, 0)) AS PVN " &
                "FROM Hrono, Hronokont, Personal"
            ' PZrekviziti is added only together with its join condition (added further down) when
            ' an agent is chosen. Without that condition every row would pair with every
            ' PZrekviziti row and the sums would multiply.
            If CB_Agents.SelectedIndex > 0 Then sql &= ", PZrekviziti"
            sql &= " WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Hrono.Tips >= 10 AND Hrono.Tips <= 16 AND Datums >= ? AND Datums < ?"
            cmd.Parameters.AddWithValue("@No", DateTimePicker1.Value.Date)
            ' The upper bound is exclusive midnight after the chosen day. Picking 31.01 gives
            ' Datums < 01.02, so any time on 31.01 still counts.
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker2.Value.Date.AddDays(1))
            If Combo1.SelectedIndex > 0 Then
                sql &= " AND Hrono.Tips = ?"
                ' OleDb parameters are positional. Each AddWithValue must come in the same order
                ' as its ? in sql, and the names are only labels.
                cmd.Parameters.AddWithValue("@Tips", DokumentuTipi(Combo1.SelectedIndex - 1))
            End If
            ' Nosacijumi receives cmd, so any parameters it adds land after @Tips and must match
            ' the order of the text it returns.
            sql &= frmpz01.Nosacijumi(Check1, Check2, Combo2, cmd)
            If Combo3.SelectedIndex > 0 Then
                ' A document qualifies if any of its lines debits or credits the account. All of
                ' that document's lines still count in Neto and PVN.
                sql &= " AND Hrono.HronoID IN (SELECT HronoID FROM Hronokont WHERE DKonts = ? OR KKonts = ?)"
                cmd.Parameters.AddWithValue("@DKonts", CStr(Combo3.SelectedValue))
                ' The account is added twice because each ? needs its own parameter.
                cmd.Parameters.AddWithValue("@KKonts", CStr(Combo3.SelectedValue))
            End If
            If CB_Projekts.SelectedIndex > 0 Then
                sql &= " AND Hrono.ProjektsID = ?"
                cmd.Parameters.AddWithValue("@ProjektsID", CInt(CB_Projekts.SelectedValue))
            End If
            If CB_Agents.SelectedIndex > 0 Then
                sql &= " AND Hrono.HronoID = PZrekviziti.HronoID AND AgentsID = ?"
                cmd.Parameters.AddWithValue("@AgentsID", CInt(CB_Agents.SelectedValue))
            End If
            ' Grouping by every non-summed column gives one row per document. Ordering by date,
            ' then ID, keeps documents from the same day in a fixed order.
            cmd.CommandText = sql & " GROUP BY Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, Docnr, Name, Vards ORDER BY Datums, Hrono.HronoID"
            IGrid1.BeginUpdate()
            IGrid1.Rows.Clear()
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    Dim n As Integer = IGrid1.Rows.Add().Index
                    IGrid1.Cells(n, "1").Value = CInt(r("ID"))
                    IGrid1.Cells(n, "2").Value = CInt(r("GadaID"))
                    IGrid1.Cells(n, "3").Value = CDate(r("Datums"))
                    IGrid1.Cells(n, "4").Value = Convert.ToString(r("DocName"))
                    IGrid1.Cells(n, "5").Value = Convert.ToString(r("Serija"))
                    IGrid1.Cells(n, "6").Value = Convert.ToString(r("Docnr"))
                    IGrid1.Cells(n, "7").Value = (Convert.ToString(r("Name")) & " " & Convert.ToString(r("Vards"))).Trim
                    IGrid1.Cells(n, "8").Value = CDec(r("Neto"))
                    IGrid1.Cells(n, "9").Value = CDec(r("PVN"))
                    ' The total is computed here rather than in SQL. For example, Neto 100.00 and
                    ' PVN 21.00 give 121.00.
                    IGrid1.Cells(n, "10").Value = CDec(r("Neto")) + CDec(r("PVN"))
                End While
            End Using
            IGrid1.EndUpdate()
        End Using
        IGrid1.Cols.AutoWidth()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Cursor = Cursors.WaitCursor
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        Finally
            ' The cursor is reset in Finally, so it returns to normal even when the refresh fails.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' Column "1" holds Hrono.HronoID, as written by Aizpildit. Nothing happens when no row is
        ' selected.
        If Not IsNothing(IGrid1.CurRow) Then AtvertGramatojumu(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value), True)
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        If Not IsNothing(IGrid1.CurRow) Then AtvertGramatojumu(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value), False)
    End Sub

    ''' <summary>
    ''' frmpzkopet reads the document to copy from its Tag.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dim Kopet As New frmpzkopet With {.Tag = CInt(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value)}
        ' Show does not wait for the copy form to close, so the list is not refreshed after
        ' copying. Command1 refills it.
        Kopet.Show()
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Noliktavas dokumentu saraksts"}
            Dim Atskaite = New arpzsaraksti
            ' The report reads the grid as it stands. It prints the result of the last refresh,
            ' even if the filters have changed since.
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
