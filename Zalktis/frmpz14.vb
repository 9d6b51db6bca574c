''' <summary>
''' Ienākošā pavadzīme (Hrono.Tips 11): goods received from a supplier into the warehouse chosen in
''' Combo3. Each goods line debits that warehouse account and credits the supplier account
''' (frmpzpar-ienppr-kredkopej) with the quantity, so the stock functions of DatuIegūšana count it;
''' the VAT line (Hronokont.Tips 3) debits the input VAT account of its rate. Built the same way as
''' frmpz15: uzstādījumi loads a saved document, uzstādītlabojumu switches to editing it, and the
''' print arpz14 reads this form's default instance.
''' IGrid1 columns: "1" code, "2" goods (value PreceID, shown by name), "3" unit, "4" quantity,
''' "Cena", "7" amount in the document currency, "BilVal" amount in the balance currency,
''' "Partija"; the accounts "Debets" and "Kredits" show with Command5. IGrid2 rows: 0 net amount,
''' 1 VAT (rate in column "1", -1 for none), 2 total.
''' </summary>
Friend Class frmpz14

    ''' <summary>
    ''' -1 for a new document, else the HronoID saved over.
    ''' </summary>
    Dim hronoidentifikacija As Integer = -1

    ''' <summary>
    ''' Loads the saved document IDE. A document of another type is copied in with the default
    ''' accounts of this one, and saving then makes a new receipt.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Dim tips As Integer
        Try
            ' Reads the header of document IDE. OleDb binds "?" markers by position, so the one
            ' parameter's name does not matter.
            Using cmd As New OleDbCommand("SELECT Hrono.Tips AS HTips, Datums, PersonalID, Valutaskods, Docnr, Pamatojums, Hrono.Rezerve1 AS Serija, Fadr, Kadr, Kontets FROM Hrono WHERE HronoID = ?", DBcnn)
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    ' If there is no such HronoID, the user gets a message and the function
                    ' returns 0 before any grid is touched.
                    If Not r.Read Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "Nepareiza grāmatojuma atvēršana", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    tips = CInt(r("HTips"))
                    ' A document of another type still loads. Only the supplier and the saved
                    ' accounts are skipped, so those fields keep the values this form already
                    ' holds.
                    If tips <> 11 Then
                        MessageBox.Show("Tiek iekopēti dati no cita tipa noliktavas dokumenta !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    DateTimePicker1.Value = CDate(r("Datums"))
                    ComboBox1.Text = CStr(r("Valutaskods"))
                    Combo10.Text = Convert.ToString(r("Serija"))
                    Text2.Text = CStr(r("Docnr"))
                    Text1.Text = Convert.ToString(r("Pamatojums"))
                    ' The supplier is found by matching each item's ItemData to PersonalID. If
                    ' nothing matches, Combo4 keeps its current selection. Selecting an item runs
                    ' Combo4_SelectedIndexChanged, which refills the address lists and picks the
                    ' first entry. That is why Fadr and Kadr are set only after this loop.
                    If tips = 11 Then
                        For i As Integer = 0 To Combo4.Items.Count - 1
                            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Combo4, i) = CInt(r("PersonalID")) Then Combo4.SelectedIndex = i
                        Next
                    End If
                    Combo8.Text = Convert.ToString(r("Fadr"))
                    Combo9.Text = Convert.ToString(r("Kadr"))
                    ' Kontets 1 checks Check1; any other number leaves it unchecked.
                    Check1.Checked = CInt(r("Kontets")) = 1
                End Using

                ' Rate -1 is set before the lines are read. A document saved without VAT has no
                ' type-3 line, so it reloads with no VAT.
                IGrid1.Rows.Clear()
                IGrid2.Cells(1, "1").Value = -1D
                ' The same command is reused for the lines. Its old parameter is removed and added
                ' again so that exactly one value binds to the single "?".
                cmd.Parameters.Clear()
                ' The LEFT JOIN keeps a line even when its goods no longer exist in Prece. ORDER
                ' BY HronokontID restores the lines in the order they were saved.
                cmd.CommandText = "SELECT Hronokont.Tips AS KTips, Hronokont.PreceID AS Kods, Mervieniba, DDaudzums, Cena, Summa, SummaLVL, DKonts, KKonts, Partija, PartijaPazime, [Text] AS Teksts FROM Hronokont LEFT JOIN Prece ON Hronokont.PreceID = Prece.PreceID WHERE HronoID = ? ORDER BY HronokontID"
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' Type 1 is a goods line. Command2_Click appends a row with defaults
                        ' (debit from Combo3, credit from the setting), and the saved values then
                        ' overwrite it.
                        If CInt(r("KTips")) = 1 Then
                            Command2_Click(Command2, EventArgs.Empty)
                            Dim n As Integer = IGrid1.Rows.Count - 1
                            ' Both columns get the PreceID; column "2" shows it as the goods name
                            ' through its drop-down.
                            IGrid1.Cells(n, "1").Value = CStr(r("Kods"))
                            IGrid1.Cells(n, "2").Value = CStr(r("Kods"))
                            IGrid1.Cells(n, "3").Value = Convert.ToString(r("Mervieniba"))
                            IGrid1.Cells(n, "4").Value = CDec(r("DDaudzums"))
                            IGrid1.Cells(n, "Cena").Value = CDec(r("Cena"))
                            IGrid1.Cells(n, "7").Value = CDec(r("Summa"))
                            IGrid1.Cells(n, "BilVal").Value = CDec(r("SummaLVL"))
                            IGrid1.Cells(n, "Partija").Value = Convert.ToString(r("Partija"))
                            ' The saved flag is read as text through Val. Any nonzero number marks
                            ' the goods as kept in batches.
                            IGrid1.Cells(n, "PartijaPazime").Value = Val(Convert.ToString(r("PartijaPazime"))) <> 0
                            ' For a document of another type, the row keeps the default accounts
                            ' Command2_Click gave it.
                            If tips = 11 Then
                                IGrid1.Cells(n, "Debets").Value = CStr(r("DKonts"))
                                IGrid1.Cells(n, "Kredits").Value = CStr(r("KKonts"))
                            End If
                        ElseIf CInt(r("KTips")) = 3 Then
                            ' Type 3 is the VAT line, and its Teksts holds the rate as text. Val
                            ' turns "21" into 21; empty text gives 0.
                            IGrid2.Cells(1, "1").Value = CDec(Val(Convert.ToString(r("Teksts"))))
                            ' For another type, the VAT accounts keep whatever values IGrid2
                            ' already had.
                            If tips = 11 Then
                                IGrid2.Cells(1, "Debets").Value = CStr(r("DKonts"))
                                IGrid2.Cells(1, "Kredits").Value = CStr(r("KKonts"))
                            End If
                        End If
                    End While
                End Using
            End Using
            ' The warehouse is the debit account of the first goods line.
            If IGrid1.Rows.Count > 0 Then
                ' Combo3 items read "konts  nosaukums", and Val keeps the leading number. For
                ' example, "2130  Preces" becomes "2130" and is compared with the first line's
                ' debit. Selecting the item runs Combo3_SelectedIndexChanged, which writes that
                ' account into the debit of every line.
                For i As Integer = 0 To Combo3.Items.Count - 1
                    If CStr(Val(Combo3.Items(i))).Trim = CStr(IGrid1.Cells(0, "Debets").Value) Then Combo3.SelectedIndex = i
                Next
            End If
            ' This recomputes balance-currency amounts with the rate for the current currency and
            ' date. The VAT amount comes from the rate and the net sum, not from the saved VAT
            ' line.
            Parrekinat(-1, -1)
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ' Resets the cursor and logs the error instead of raising it.
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Makes the loaded document the one saving overwrites, and shows its number in Label5.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            ' From here on, btn_Save_Click passes this ID to AddHrono, and the duplicate-number
            ' check leaves this document out.
            hronoidentifikacija = IDE
            Label5.Text = CStr(IDE)
            ' If the document has a GadaID, it is appended. For example, IDE 57 with GadaID 3
            ' shows "57,(Gada nr.3)".
            Using cmd As New OleDbCommand("SELECT GadaID FROM Hrono WHERE HronoID = " & IDE, DBcnn)
                Dim gads As Object = cmd.ExecuteScalar
                If Not IsNothing(gads) AndAlso Not IsDBNull(gads) Then Label5.Text = IDE & ",(Gada nr." & CInt(gads) & ")"
            End Using
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Grid columns must exist before Pārbūvēttabulu, because that method adds the first line
    ''' through Command2_Click and fills cells by column key.
    ''' </summary>
    Private Sub frmpz14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Now

            ' Preču tabula
            IGrid1.Rows.Clear()
            IGrid1.Header.AllowPress = False
            IGrid1.Cols.Add("1", "Kods")
            IGrid1.Cols.Add("2", "Nosaukums", 200)
            IGrid1.Cols.Add("3", "Vienība")
            ' The unit comes from Prece when goods are chosen, so it cannot be typed.
            IGrid1.Cols("3").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols.Add("4", "Daudzums")
            IGrid1.Cols.Add("Cena", "Cena")
            IGrid1.Cols.Add("7", "Summa")
            IGrid1.Cols.Add("BilVal", "Summa, " & Sistēmdati.BilancesValuta)
            ' The balance-currency amount is always produced by Parrekinat, so it is read-only.
            IGrid1.Cols("BilVal").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols.Add("Partija", "Partija")
            IGrid1.Cols.Add("PartijaPazime", "PartijaPazime")
            ' The batch flag is hidden. IGrid1_RequestEdit and btn_Save_Click read it to decide
            ' whether the line takes a batch.
            IGrid1.Cols("PartijaPazime").Visible = False
            IGrid1.Cols.Add("Debets", "Debets")
            IGrid1.Cols.Add("Kredits", "Kredīts")
            IGrid1.Cols("Debets").Visible = False
            IGrid1.Cols("Kredits").Visible = False
            IGrid1.Cols("Debets").CellStyle.BackColor = Color.Lime
            IGrid1.Cols("Kredits").CellStyle.BackColor = Color.Lime
            ' Quantity shows up to 4 decimals, price 2 to 6, and amounts 2.
            IGrid1.Cols("4").CellStyle.FormatString = "{0:0.####}"
            IGrid1.Cols("Cena").CellStyle.FormatString = "{0:0.00####}"
            IGrid1.Cols("7").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("BilVal").CellStyle.FormatString = "{0:0.00}"
            For Each k As String In New String() {"4", "Cena", "7", "BilVal"}
                IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next

            ' Only goods with PakPreGru 2 or 3 are offered. As the user types, the list is
            ' filtered to names that start with the typed text.
            Using cmd As New OleDbCommand("SELECT Nosaukums, PreceID FROM Prece WHERE PakPreGru = 2 Or PakPreGru = 3 ORDER BY Nosaukums", DBcnn)
                Dim Preces As New TenTec.Windows.iGridLib.iGDropDownList
                Preces.FillWithData(cmd, "PreceID", "Nosaukums")
                Preces.MaxVisibleRowCount = 15
                Preces.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                Preces.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                IGrid1.Cols("2").CellStyle.DropDownControl = Preces
                ' ComboPreferValue makes the cell store the PreceID while it displays the name.
                ' That is why a cell value from column "2" can be looked up directly in Prece.
                IGrid1.Cols("2").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
                IGrid1.Cols("2").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

                ' Noliktavas (4. tipa konti) un pārējie konti kontējumiem
                Dim Konti As New TenTec.Windows.iGridLib.iGDropDownList
                ' The command is reused with a new text. Every account with Sinan = 1 goes into
                ' the account drop-down, and those of Tips 4 also go into Combo3 as warehouses.
                cmd.CommandText = "SELECT Konts, Nosaukums, Tips FROM Account WHERE Sinan = 1 ORDER BY Konts"
                Combo3.Items.Clear()
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' The two spaces between number and name let Val recover the account
                        ' number from Combo3.Text.
                        If CInt(r("Tips")) = 4 Then Combo3.Items.Add(CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                        Konti.Items.Add(CStr(r("Konts")), CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                    End While
                End Using
                Konti.MaxVisibleRowCount = 15
                For Each k As String In New String() {"Debets", "Kredits"}
                    IGrid1.Cols(k).CellStyle.DropDownControl = Konti
                    IGrid1.Cols(k).CellStyle.TypeFlags = CType(12, TenTec.Windows.iGridLib.iGCellTypeFlags)
                Next

                ' Piegādātāji: ItemData ir PersonalID (to lasa arī arpz14)
                cmd.CommandText = "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards"
                Combo4.Items.Clear()
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' The ItemData is set on the item just added, so index and PersonalID stay
                        ' paired. Spaces are trimmed in case Vards is empty.
                        Combo4.Items.Add((Convert.ToString(r("Name")) & " " & Convert.ToString(r("Vards"))).Trim)
                        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(Combo4, Combo4.Items.Count - 1, CInt(r("PersonalID")))
                    End While
                End Using

                ' Sērijas
                cmd.CommandText = "SELECT Rezerve1 FROM Hrono GROUP BY Rezerve1 ORDER BY Rezerve1"
                Combo10.Items.Clear()
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Combo10.Items.Add(Convert.ToString(r("Rezerve1")))
                    End While
                End Using

                ' Valūtas: bilances valūta pirmā
                ComboBox1.Items.Clear()
                ' The balance currency from the settings goes first, and the codes from Nauda
                ' follow it.
                ComboBox1.Items.Add(GetAtslega("Bilancesvaluta"))
                cmd.CommandText = "SELECT Kods FROM Nauda ORDER BY Kods"
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ComboBox1.Items.Add(CStr(r("Kods")))
                    End While
                End Using

                ' Summu tabula
                IGrid2.Rows.Clear()
                IGrid2.Cols.Add("1", "Posteņi")
                IGrid2.Cols.Add("Summa", "Valūtā")
                IGrid2.Cols.Add("BilVal", Sistēmdati.BilancesValuta)
                IGrid2.Cols.Add("Debets", "Debets")
                IGrid2.Cols.Add("Kredits", "Kredīts")
                IGrid2.Cols("Debets").Visible = False
                IGrid2.Cols("Kredits").Visible = False
                IGrid2.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
                IGrid2.Cols("BilVal").CellStyle.FormatString = "{0:0.00}"
                IGrid2.Cols("BilVal").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
                ' IGrid2 has exactly three rows: 0 for the net amount, 1 for VAT and 2 for the
                ' total. Other code addresses them by these indexes.
                IGrid2.Rows.Count = 3
                IGrid2.Cells(0, "1").Value = "Neto summa"
                IGrid2.Cells(2, "1").Value = "Kopsumma"
                Dim Likmes As New TenTec.Windows.iGridLib.iGDropDownList
                ' The settings give how many rates exist and each rate in turn. For example, a
                ' count of "2" adds PVNLikmes1 and PVNLikmes2. An empty count gives 0 iterations,
                ' which leaves only the "-" entry.
                For i As Integer = 1 To CInt(Val(GetAtslega("PVNLikmjuSkaits")))
                    Likmes.Items.Add(CDec(Val(GetAtslega("PVNLikmes" & i))), GetAtslega("PVNLikmes" & i) & " % PVN")
                Next
                ' The value -1 is what every VAT check in this form treats as "no VAT".
                Likmes.Items.Add(CDec(-1), " - % PVN")
                IGrid2.Cells(1, "1").DropDownControl = Likmes
                IGrid2.Cells(1, "1").TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
                ' A new document starts with the rate from PVNlikme.
                IGrid2.Cells(1, "1").Value = CDec(Val(GetAtslega("PVNlikme")))
                ' Only the VAT row's account cells get the account drop-down; IGrid2 has no
                ' column-wide drop-down for them.
                IGrid2.Cells(1, "Debets").DropDownControl = Konti
                IGrid2.Cells(1, "Kredits").DropDownControl = Konti
                ' All sums start at zero until Parrekinat runs.
                For i As Integer = 0 To 2
                    IGrid2.Cells(i, "Summa").Value = 0D
                    IGrid2.Cells(i, "BilVal").Value = 0D
                Next
            End Using

            ' The first warehouse is chosen before Pārbūvēttabulu, so the first empty line is
            ' debited to it.
            If Combo3.Items.Count > 0 Then Combo3.SelectedIndex = 0
            ComboBox1.Text = Sistēmdati.BilancesValuta
            Pārbūvēttabulu()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form for a new receipt.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        Try
            ' Clearing the form also sets hronoidentifikacija back to -1, so the next save creates
            ' a new document instead of overwriting one. The steps then add one empty line, set
            ' the VAT accounts for the current rate, and zero the totals.
            Text2.Text = ""
            Text1.Text = ""
            Label5.Text = "Jauns"
            hronoidentifikacija = -1
            IGrid1.Rows.Clear()
            Command2_Click(Command2, EventArgs.Empty)
            Uzstadīt_PVN_kontejumu()
            Parrekinat(-1, -1)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' The VAT line is debited to the input VAT account of its rate (frmpzpar-ienppr-debpvn21 for
    ''' 21 %) and credited to the supplier; with no VAT (-1) both are "0".
    ''' </summary>
    Private Sub Uzstadīt_PVN_kontejumu()
        ' Rate -1 means no VAT, and the accounts become "0". btn_Save_Click then neither checks
        ' nor writes a VAT line.
        If CDec(IGrid2.Cells(1, "1").Value) = -1 Then
            IGrid2.Cells(1, "Debets").Value = "0"
            IGrid2.Cells(1, "Kredits").Value = "0"
        Else
            ' The settings key is built from the rate as an integer. For example, 21 gives
            ' "frmpzpar-ienppr-debpvn21". The credit is the same supplier account the goods lines
            ' use.
            IGrid2.Cells(1, "Debets").Value = GetAtslega("frmpzpar-ienppr-debpvn" & CInt(IGrid2.Cells(1, "1").Value))
            IGrid2.Cells(1, "Kredits").Value = GetAtslega("frmpzpar-ienppr-kredkopej")
        End If
    End Sub

    ''' <summary>
    ''' Recalculates line rowis after an edit of column colins (quantity or price give the amount,
    ''' the amount gives the price), then every line's balance-currency amount and the totals in
    ''' IGrid2. rowis -1 only refreshes the totals.
    ''' </summary>
    Private Sub Parrekinat(rowis As Integer, colins As Integer)
        Try
            ' The rate comes from Valkurss for the chosen currency and the document date.
            Dim kurss As Decimal = Valkurss(ComboBox1.Text, DateTimePicker1.Value)
            ' Row -1, or any index outside the grid, skips the line edit and only refreshes the
            ' amounts and totals below.
            If rowis >= 0 And rowis < IGrid1.Rows.Count Then
                If colins = IGrid1.Cols("4").Index Or colins = IGrid1.Cols("Cena").Index Then
                    ' When quantity or price is edited, the amount is quantity times price through
                    ' Apalot. For example, 3 × 2.50 gives 7.50.
                    IGrid1.Cells(rowis, "7").Value = Apalot(CDec(IGrid1.Cells(rowis, "4").Value) * CDec(IGrid1.Cells(rowis, "Cena").Value))
                ElseIf colins = IGrid1.Cols("7").Index And CDec(IGrid1.Cells(rowis, "4").Value) <> 0 Then
                    ' When the amount is edited, the price is amount divided by quantity. It is
                    ' scaled by 10000 before Apalot and by 0.0001 after, so Apalot's rounding
                    ' falls four decimal places further right. A zero quantity leaves the price
                    ' unchanged.
                    IGrid1.Cells(rowis, "Cena").Value = Apalot(CDec(IGrid1.Cells(rowis, "7").Value) / CDec(IGrid1.Cells(rowis, "4").Value) * 10000) * 0.0001D
                End If
            End If
            Dim summa, summaBIL As Decimal
            For k As Integer = 0 To IGrid1.Rows.Count - 1
                ' Each line is converted separately. The net balance-currency total is therefore
                ' the sum of rounded line amounts, not one conversion of the whole sum.
                IGrid1.Cells(k, "BilVal").Value = Apalot(CDec(IGrid1.Cells(k, "7").Value) * kurss)
                summa += CDec(IGrid1.Cells(k, "7").Value)
                summaBIL += CDec(IGrid1.Cells(k, "BilVal").Value)
            Next
            IGrid2.Cells(0, "Summa").Value = summa
            IGrid2.Cells(0, "BilVal").Value = summaBIL
            ' This replaces any VAT amount typed in IGrid2. For example, rate 21 on a net of
            ' 100.00 gives 21.00, and rate -1 gives 0.
            If CDec(IGrid2.Cells(1, "1").Value) = -1 Then
                IGrid2.Cells(1, "Summa").Value = 0D
            Else
                IGrid2.Cells(1, "Summa").Value = Apalot(CDec(IGrid2.Cells(1, "1").Value) / 100 * summa)
            End If
            ' VAT is converted on its own amount, so the balance-currency total is the converted
            ' net plus the converted VAT.
            IGrid2.Cells(1, "BilVal").Value = Apalot(CDec(IGrid2.Cells(1, "Summa").Value) * kurss)
            IGrid2.Cells(2, "Summa").Value = summa + CDec(IGrid2.Cells(1, "Summa").Value)
            IGrid2.Cells(2, "BilVal").Value = summaBIL + CDec(IGrid2.Cells(1, "BilVal").Value)
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            ' Kods or Nosaukums picks the goods: both cells get its PreceID, and the unit and the
            ' batch flag come from Prece. A code that matches no goods clears the line's goods.
            If e.ColIndex = IGrid1.Cols("1").Index Or e.ColIndex = IGrid1.Cols("2").Index Then
                ' Both columns yield a PreceID: column "1" holds the typed code, and column "2"
                ' stores its value instead of the name shown.
                Dim kods As String = Convert.ToString(IGrid1.Cells(e.RowIndex, e.ColIndex).Value)
                Using cmd As New OleDbCommand("SELECT PreceID, Mervieniba, PartijaPazime FROM Prece WHERE PreceID = ?", DBcnn)
                    cmd.Parameters.AddWithValue("@PreceID", kods)
                    Using r As OleDbDataReader = cmd.ExecuteReader
                        If r.Read Then
                            IGrid1.Cells(e.RowIndex, "1").Value = CStr(r("PreceID"))
                            IGrid1.Cells(e.RowIndex, "2").Value = CStr(r("PreceID"))
                            IGrid1.Cells(e.RowIndex, "3").Value = Convert.ToString(r("Mervieniba"))
                            IGrid1.Cells(e.RowIndex, "PartijaPazime").Value = CInt(r("PartijaPazime")) <> 0
                        Else
                            ' If the code is not found, the goods are blanked. btn_Save_Click then
                            ' refuses to save and points at this line.
                            IGrid1.Cells(e.RowIndex, "1").Value = ""
                            IGrid1.Cells(e.RowIndex, "2").Value = ""
                            IGrid1.Cells(e.RowIndex, "3").Value = ""
                            IGrid1.Cells(e.RowIndex, "PartijaPazime").Value = False
                        End If
                    End Using
                End Using
            End If
            ' This runs after any committed edit in the row. A quantity of 0, even typed on
            ' purpose, becomes 1 before the recalculation.
            If CDec(IGrid1.Cells(e.RowIndex, "4").Value) = 0 Then IGrid1.Cells(e.RowIndex, "4").Value = 1D
            ' The edited column is passed on, so Parrekinat knows whether to derive the amount or
            ' the price.
            Parrekinat(e.RowIndex, e.ColIndex)
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' A batch is entered only on lines whose goods keep batches.
        If e.ColIndex = IGrid1.Cols("Partija").Index AndAlso Not CBool(IGrid1.Cells(e.RowIndex, "PartijaPazime").Value) Then e.DoDefault = False
    End Sub

    Private Sub IGrid2_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid2.RequestEdit
        ' Only the VAT line is edited: its rate, amount and accounts.
        e.DoDefault = e.RowIndex = 1
    End Sub

    Private Sub IGrid2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
        Try
            ' A new rate first sets the VAT accounts for that rate. Parrekinat then recalculates
            ' the VAT amount from it.
            If e.ColIndex = IGrid2.Cols("1").Index Then
                Uzstadīt_PVN_kontejumu()
                Parrekinat(-1, -1)
            ElseIf e.ColIndex = IGrid2.Cols("Summa").Index Then
                ' A VAT amount typed by hand stays; only its balance-currency amount and the total
                ' follow.
                Dim kurss As Decimal = Valkurss(ComboBox1.Text, DateTimePicker1.Value)
                IGrid2.Cells(1, "BilVal").Value = Apalot(CDec(IGrid2.Cells(1, "Summa").Value) * kurss)
                ' The total is the net of row 0 plus the VAT of row 1, worked out separately for
                ' each currency column.
                IGrid2.Cells(2, "Summa").Value = CDec(IGrid2.Cells(0, "Summa").Value) + CDec(IGrid2.Cells(1, "Summa").Value)
                IGrid2.Cells(2, "BilVal").Value = CDec(IGrid2.Cells(0, "BilVal").Value) + CDec(IGrid2.Cells(1, "BilVal").Value)
            End If
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Combo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo3.SelectedIndexChanged
        ' Every goods line is debited to the chosen warehouse.
        If Combo3.SelectedIndex = -1 Then Exit Sub
        ' This overwrites the debit of every line, including accounts edited by hand or loaded by
        ' uzstādījumi. Val keeps the leading number of the item text.
        For j As Integer = 0 To IGrid1.Rows.Count - 1
            IGrid1.Cells(j, "Debets").Value = CStr(Val(Combo3.Text)).Trim
        Next
    End Sub

    Private Sub Combo4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo4.SelectedIndexChanged
        ' The supplier's addresses are offered as the issue address, the own company's as the
        ' receiving address.
        Try
            If Combo4.SelectedIndex = -1 Then Exit Sub
            Combo8.Items.Clear()
            Combo9.Items.Clear()
            ' Issue addresses are the supplier's own row plus every Tips 10 row whose Tips1 is
            ' that supplier's PersonalID. The ID is added twice because each "?" needs its own
            ' positional parameter.
            Using cmd As New OleDbCommand("SELECT Adresscity, Adressstreet, Pastaindekss FROM Personal WHERE PersonalID = ? OR (Tips = 10 AND Tips1 = ?)", DBcnn)
                cmd.Parameters.AddWithValue("@PersonalID", Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Combo4, Combo4.SelectedIndex))
                cmd.Parameters.AddWithValue("@Tips1", Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Combo4, Combo4.SelectedIndex))
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Combo8.Items.Add(Convert.ToString(r("Adressstreet")) & ", " & Convert.ToString(r("Adresscity")) & ", " & Convert.ToString(r("Pastaindekss")))
                    End While
                End Using
                cmd.Parameters.Clear()
                ' Receiving addresses are every Tips 2 row plus the Tips 10 rows tied to
                ' PasuPersonalID. Each address is built as street, city, postcode.
                cmd.CommandText = "SELECT Adresscity, Adressstreet, Pastaindekss FROM Personal WHERE Tips = 2 OR (Tips = 10 AND Tips1 = ?)"
                cmd.Parameters.AddWithValue("@Tips1", DatuIegūšana.PasuPersonalID())
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Combo9.Items.Add(Convert.ToString(r("Adressstreet")) & ", " & Convert.ToString(r("Adresscity")) & ", " & Convert.ToString(r("Pastaindekss")))
                    End While
                End Using
            End Using
            ' The first address is preselected. uzstādījumi sets its saved text afterwards, which
            ' replaces this choice.
            If Combo8.Items.Count > 0 Then Combo8.SelectedIndex = 0
            If Combo9.Items.Count > 0 Then Combo9.SelectedIndex = 0
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Label22 shows the new currency's rate, and every amount is converted again with it.
        Label22.Text = CStr(Valkurss(ComboBox1.Text, DateTimePicker1.Value))
        Parrekinat(-1, -1)
    End Sub

    ''' <summary>
    ''' Adds a goods line with quantity 1, debited to the chosen warehouse and credited to the
    ''' supplier account from the account schemes.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            ' Command2_Click also adds the lines in uzstādījumi and Pārbūvēttabulu. If no
            ' warehouse is selected, Val("") gives a debit of "0".
            IGrid1.Rows.Add()
            Dim n As Integer = IGrid1.Rows.Count - 1
            IGrid1.Cells(n, "1").Value = ""
            IGrid1.Cells(n, "2").Value = ""
            IGrid1.Cells(n, "4").Value = 1D
            IGrid1.Cells(n, "Cena").Value = 0D
            IGrid1.Cells(n, "7").Value = 0D
            IGrid1.Cells(n, "BilVal").Value = 0D
            IGrid1.Cells(n, "Partija").Value = ""
            IGrid1.Cells(n, "PartijaPazime").Value = False
            IGrid1.Cells(n, "Debets").Value = CStr(Val(Combo3.Text)).Trim
            IGrid1.Cells(n, "Kredits").Value = GetAtslega("frmpzpar-ienppr-kredkopej")
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' At least one line is always kept: the only remaining line cannot be removed.
        If Not IsNothing(IGrid1.CurRow) And IGrid1.Rows.Count > 1 Then
            IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
            Parrekinat(-1, -1)
        End If
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        ' The next number for document type 11 is put into the number field.
        Text2.Text = GetDokumentaNumuru(11, "")
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        ' Shows or hides the accounts of the lines and of the VAT.
        Dim radit As Boolean = Not IGrid1.Cols("Debets").Visible
        IGrid1.Cols("Debets").Visible = radit
        IGrid1.Cols("Kredits").Visible = radit
        IGrid2.Cols("Debets").Visible = radit
        IGrid2.Cols("Kredits").Visible = radit
        Command5.Text = IIf(radit, "Nerādīt kontējumus", "Rādīt kontējumus")
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' The trimmed number is written back, so the duplicate check and the saved document
            ' both use it.
            Text2.Text = Trim(Text2.Text)
            If Text2.Text = "" Then
                MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Each check below stops the save with a message and leaves the form as it is.
            If Combo3.SelectedIndex = -1 Then
                MessageBox.Show("Nav norādīta noliktava no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Combo4.SelectedIndex = -1 Then
                MessageBox.Show("Nav norādīts piegādātājs no klientu saraksta!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' A line needs goods, and a batch if its goods keep batches. Spaces are removed from
            ' the batch, and lines without batches have any batch text cleared. Both accounts must
            ' be filled in.
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If CStr(IGrid1.Cells(i, "2").Value) = "" Then
                    IGrid1.SetCurCell(i, "2")
                    MessageBox.Show("Norādīta neeksistējošās preces nosaukums vai nav ievadīts !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If CBool(IGrid1.Cells(i, "PartijaPazime").Value) Then
                    IGrid1.Cells(i, "Partija").Value = Convert.ToString(IGrid1.Cells(i, "Partija").Value).Replace(" ", "")
                    If CStr(IGrid1.Cells(i, "Partija").Value) = "" Then
                        IGrid1.SetCurCell(i, "Partija")
                        MessageBox.Show("Nav norādīta partija!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    IGrid1.Cells(i, "Partija").Value = ""
                End If
                If IGrid1.Cells(i, "Debets").Text = "" Or IGrid1.Cells(i, "Kredits").Text = "" Then
                    MessageBox.Show("Nav norādīts debeta vai kredīta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            ' VAT accounts are required only when a rate other than -1 is chosen.
            If CDec(IGrid2.Cells(1, "1").Value) <> -1 And (IGrid2.Cells(1, "Debets").Text = "" Or IGrid2.Cells(1, "Kredits").Text = "") Then
                MessageBox.Show("Nav norādīts debeta vai kredīta konts PVN summas kontējumā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' This looks for a booked document (Kontets = 1) with the same series, number and
            ' year, leaving out the one being edited. For a new document, the excluded ID is -1.
            Using cmd As New OleDbCommand("SELECT Datums FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND YEAR(Datums) = ? AND HronoID <> ?", DBcnn)
                cmd.Parameters.AddWithValue("@Rezerve1", Trim(Combo10.Text))
                cmd.Parameters.AddWithValue("@Docnr", Text2.Text)
                cmd.Parameters.AddWithValue("@Gads", DateTimePicker1.Value.Year)
                cmd.Parameters.AddWithValue("@HronoID", hronoidentifikacija)
                ' The check runs only when frmgrama-nr-kontrole is 1. Answering No cancels the
                ' save; the found date is shown as dd.MM.yyyy.
                If Val(GetAtslega("frmgrama-nr-kontrole")) = 1 Then
                    Dim bija As Object = cmd.ExecuteScalar
                    If Not IsNothing(bija) AndAlso Not IsDBNull(bija) Then
                        If MessageBox.Show("Datubāzē ir grāmatojums ar tādu pašu sēriju un numuru datumā: " & CDate(bija).ToString("dd.MM.yyyy") & vbNewLine & "Vai tomēr grāmatot šo pavadzīmi?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
                    End If
                End If
            End Using

            ' Amounts are recalculated at the current rate before saving. This also replaces a VAT
            ' amount typed by hand with the one from the rate.
            Parrekinat(-1, -1)
            ' hronoidentifikacija -1 makes a new header; otherwise that ID is passed. A returned
            ' -1 stops the save before any lines are written.
            Dim hronoID As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikacija, IIf(Check1.Checked, 1, 0), DateTimePicker1.Value, DateTimePicker1.Value, New Date(1900, 1, 1), 11, "Ienākošā pavadzīme", Text2.Text, ComboBox1.Text, Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Combo4, Combo4.SelectedIndex), Trim(Text1.Text), Trim(Combo10.Text), "", "", Trim(Combo8.Text), Trim(Combo9.Text), -1)
            If hronoID = -1 Then Exit Sub
            ' All lines of the document are deleted and written again, so an edit replaces the old
            ' lines completely.
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & hronoID, Me.Name)
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                ' Each goods line carries debit, quantity, credit, the PreceID from column "2",
                ' both amounts, type 1, the price as Double and the batch.
                DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid1.Cells(i, "Debets").Value), CDec(IGrid1.Cells(i, "4").Value), CStr(IGrid1.Cells(i, "Kredits").Value), CStr(IGrid1.Cells(i, "2").Value), CDec(IGrid1.Cells(i, "BilVal").Value), CDec(IGrid1.Cells(i, "7").Value), "", 1, "", "", "", CDbl(CDec(IGrid1.Cells(i, "Cena").Value)), "", CStr(IGrid1.Cells(i, "Partija").Value), "")
            Next
            If CDec(IGrid2.Cells(1, "1").Value) <> -1 Then
                ' The VAT line has type 3, quantity 0 and goods "0", and carries its rate as text.
                ' For example, 21 is written as "21", and uzstādījumi reads the rate back from
                ' Teksts.
                DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid2.Cells(1, "Debets").Value), 0, CStr(IGrid2.Cells(1, "Kredits").Value), "0", CDec(IGrid2.Cells(1, "BilVal").Value), CDec(IGrid2.Cells(1, "Summa").Value), CStr(Val(IGrid2.Cells(1, "1").Value)), 3, "", "", "", 0, "", "", "")
            End If
            ' The confirmation with the new HronoID appears only when frmgrama-karta-radit is 1.
            If Val(GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & hronoID, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' After saving, the form is cleared for the next receipt, so saving again makes a new
            ' document.
            Pārbūvēttabulu()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Ienākošā pavadzīme"}
            ' The report is run before its document is handed to the viewer form.
            Dim Atskaite = New arpz14
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
