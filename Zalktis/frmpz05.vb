''' <summary>
''' Krājumu inventarizācijas akts: the goods in the warehouse (Combo1, or every warehouse account)
''' on the date in DateTimePicker1, quantity, average price and balance-currency value from the
''' posted documents, narrowed by goods group (ComboBox1), project (CB_Projekts) and agent
''' (CB_Agents). The report arpz05 prints IGrid1 with room to write the counted stock beside it.
''' </summary>
Friend Class frmpz05

    Private Sub frmpz05_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The date defaults to today; Aizpildit counts through the end of the chosen day.
            DateTimePicker1.Value = Now
            ' Nothing is passed in the two middle places, and ComboBox1 takes the fourth, the
            ' goods-group place.
            frmpz01.AizpilditAtlasi(Combo1, Nothing, Nothing, ComboBox1)
            Dim projekti As DataTable = DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods + ' (' + Nosaukums + ')' AS Nosaukums FROM Projekts ORDER BY Kods")
            ' The blank first row has no ProjektsID; Aizpildit treats index 0 as all projects by
            ' testing SelectedIndex > 0, never by its value.
            Dim visi As DataRow = projekti.NewRow()
            visi("Nosaukums") = "<visi projekti>"
            projekti.Rows.InsertAt(visi, 0)
            ' DropDownList allows no typed text, so the selection is always one of the table's
            ' rows.
            CB_Projekts.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Projekts.ValueMember = "ProjektsID"
            CB_Projekts.DisplayMember = "Nosaukums"
            CB_Projekts.DataSource = projekti
            ' Agents are the clients of Personal.Tips 4, as in the invoice list.
            Dim agenti As DataTable = DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name + ' ' + Vards AS Nosaukums FROM Personal WHERE Tips = 4 ORDER BY Name, Vards")
            visi = agenti.NewRow()
            visi("Nosaukums") = "<visi aģenti>"
            agenti.Rows.InsertAt(visi, 0)
            CB_Agents.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Agents.ValueMember = "PersonalID"
            CB_Agents.DisplayMember = "Nosaukums"
            CB_Agents.DataSource = agenti
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Named keys; Aizpildit writes cells by these names, not by position.
            IGrid1.Cols.Add("Preceskods", "Preces kods")
            IGrid1.Cols.Add("Svitrkods", "Svītrkods")
            IGrid1.Cols.Add("2", "Preču nosaukums")
            IGrid1.Cols.Add("3", "Mērv.")
            IGrid1.Cols.Add("4", "Daudzums")
            IGrid1.Cols.Add("5", "Cena")
            IGrid1.Cols.Add("6", "Summa, " & Sistēmdati.BilancesValuta)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' The balance of each goods item on the chosen date: debits to the warehouse less credits from
    ''' it, posted documents only. Goods with no quantity left are not listed.
    ''' </summary>
    Private Sub Aizpildit()
        Dim konti As List(Of String) = frmpz01.NoliktavuKonti(Combo1)
        ' For each PreceID a two-slot array: 0 quantity, 1 amount in balance currency.
        Dim atlikumi As New Dictionary(Of String, Decimal())
        Using cmd As New OleDbCommand("", DBcnn)
            ' Posted lines of every document type up to the chosen day, with no lower date, so the
            ' balance builds up from the first record.
            Dim sql As String = "SELECT Hronokont.PreceID AS Kods, DKonts, KKonts, DDaudzums, SummaLVL FROM Hrono, Hronokont"
            ' PZrekviziti is joined only when an agent is chosen, and its join condition is added
            ' with the agent filter below.
            If CB_Agents.SelectedIndex > 0 Then sql &= ", PZrekviziti"
            sql &= " WHERE Hrono.HronoID = Hronokont.HronoID AND Kontets = 1 AND Datums < ?"
            ' Parameters are added in the order their ? marks appear: date, then project, then
            ' agent.
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker1.Value.Date.AddDays(1))
            If CB_Projekts.SelectedIndex > 0 Then
                sql &= " AND Hrono.ProjektsID = ?"
                cmd.Parameters.AddWithValue("@ProjektsID", CInt(CB_Projekts.SelectedValue))
            End If
            If CB_Agents.SelectedIndex > 0 Then
                sql &= " AND Hrono.HronoID = PZrekviziti.HronoID AND AgentsID = ?"
                cmd.Parameters.AddWithValue("@AgentsID", CInt(CB_Agents.SelectedValue))
            End If
            cmd.CommandText = sql
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    Dim kods As String = CStr(r("Kods"))
                    ' New Decimal(1) {} has two elements, both starting at zero.
                    If Not atlikumi.ContainsKey(kods) Then atlikumi(kods) = New Decimal(1) {}
                    ' Both tests may hold: a move between two chosen warehouses adds and subtracts
                    ' the same amounts, netting zero; 5 in and 2 out leaves 3.
                    If konti.Contains(Convert.ToString(r("DKonts")).Trim) Then atlikumi(kods)(0) += CDec(r("DDaudzums")) : atlikumi(kods)(1) += CDec(r("SummaLVL"))
                    If konti.Contains(Convert.ToString(r("KKonts")).Trim) Then atlikumi(kods)(0) -= CDec(r("DDaudzums")) : atlikumi(kods)(1) -= CDec(r("SummaLVL"))
                End While
            End Using
        End Using

        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        ' The goods list sets the row order and the group filter; balances of goods outside the
        ' group are never shown.
        For Each prece As DataRow In frmpz01.AtlasitasPreces(Nothing, ComboBox1).Rows
            Dim kods As String = CStr(prece("PreceID"))
            ' Skipping zero quantity also keeps the price below from dividing by zero; negative
            ' quantities are listed.
            If Not atlikumi.ContainsKey(kods) OrElse atlikumi(kods)(0) = 0 Then Continue For
            Dim n As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(n, "Preceskods").Value = kods
            IGrid1.Cells(n, "Svitrkods").Value = Convert.ToString(prece("Svitrkods"))
            IGrid1.Cells(n, "2").Value = CStr(prece("Nosaukums"))
            IGrid1.Cells(n, "3").Value = Convert.ToString(prece("Mervieniba"))
            IGrid1.Cells(n, "4").Value = atlikumi(kods)(0)
            ' The average price is amount over quantity at four decimals via Apalot: 100 over 3
            ' enters Apalot as 333333.33....
            IGrid1.Cells(n, "5").Value = Apalot(atlikumi(kods)(1) / atlikumi(kods)(0) * 10000) * 0.0001D
            IGrid1.Cells(n, "6").Value = atlikumi(kods)(1)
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
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Krājumu inventarizācijas akts"}
            Dim Atskaite = New arpz05
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
