''' <summary>
''' Ražošanas akts (Hrono.Tips 15): a finished product made from materials. IGrid1 row 1 holds the
''' product, rows 3 on the materials (rows 0 and 2 are headings), the way arpz16 prints them.
''' Choosing the product fills the materials from its recipe (RcpSaraksts/Rcp): their norms per
''' unit, and the recipe's additional costs in percent of the materials. The materials leave the
''' warehouse of Combo1 at their average price through the intermediate account cbStarpkonts, the
''' additional costs come from cbPapaildIzmaksuKonts into it, and the product enters the warehouse
''' of Combo3 at the sum of both. Columns: "Kods", "1" goods (value PreceID, shown by name), "2"
''' unit, "3" quantity, "4" price, "5" amount, "6" additional costs (product row), "7" norm.
''' </summary>
Friend Class frmpz16

    ''' <summary>
    ''' -1 for a new document, else the HronoID saved over.
    ''' </summary>
    Dim hronoidentifikacija As Integer = -1
    ''' <summary>
    ''' The recipe's additional costs in percent of the materials; 0 without a recipe.
    ''' </summary>
    Dim PapildizmaksasProc As Decimal

    ''' <summary>
    ''' Loads a saved production act into the grid. It first calls Pārbūvēttabulu, which resets
    ''' hronoidentifikacija to -1, so Uzstādītlabojumu has to be called after this method if the
    ''' document is to be saved over. The saved prices and amounts are shown as stored, because
    ''' Parrekinat is not called here. It runs only when a cell is edited, a material row is
    ''' removed, the materials warehouse changes or the document is saved.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Try
            Pārbūvēttabulu()
            ' OleDb parameters are matched by position to the ? placeholders, so the parameter
            ' name is only a label.
            Using cmd As New OleDbCommand("SELECT Hrono.Tips AS HTips, Datums, DocName, Docnr, Pamatojums, Kontets FROM Hrono WHERE HronoID = ?", DBcnn)
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    ' If the HronoID is not found, the grid stays in the empty state that
                    ' Pārbūvēttabulu has just set up.
                    If Not r.Read Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "Nepareiza grāmatojuma atvēršana", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    If CInt(r("HTips")) <> 15 Then
                        MessageBox.Show("Ražošanas aktā var atvērt tikai ražošanas aktu !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    DateTimePicker1.Value = CDate(r("Datums"))
                    Combo2.Text = CStr(r("DocName"))
                    text2.Text = CStr(r("Docnr"))
                    ' Convert.ToString gives an empty text for a null Pamatojums, where CStr would
                    ' throw.
                    Text1.Text = Convert.ToString(r("Pamatojums"))
                    Check1.Checked = CInt(r("Kontets")) = 1
                End Using
                ' The command is reused for the second query. Without clearing, it would carry two
                ' parameters for a single placeholder.
                cmd.Parameters.Clear()
                ' The product line (Tips 1) is saved first, then the materials and the additional costs
                ' (Tips 4, leaving their accounts at cost as the write-off lines of frmpz15 do).
                cmd.CommandText = "SELECT Hronokont.Tips AS KTips, Hronokont.PreceID AS Kods, Mervieniba, DDaudzums, Cena, SummaLVL, DKonts, KKonts FROM Hronokont LEFT JOIN Prece ON Hronokont.PreceID = Prece.PreceID WHERE HronoID = ? ORDER BY HronokontID"
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                ' The LEFT JOIN still returns the additional-cost line, whose PreceID "0" has no
                ' Prece row. It also returns rows whose goods were deleted, with a null unit.
                Using r As OleDbDataReader = cmd.ExecuteReader
                    ' Lines come back in HronokontID order, and btn_Save_Click writes the product
                    ' line first. So the first line that is not additional costs is treated as the
                    ' product.
                    Dim pirma As Boolean = True
                    While r.Read
                        ' The additional-cost line is the one saved with Tips 4 and code "0". Its
                        ' amount goes to the product row's column 6, and its credit account
                        ' selects cbPapaildIzmaksuKonts.
                        If CInt(r("KTips")) = 4 And CStr(r("Kods")) = "0" Then
                            IGrid1.Cells(1, "6").Value = CDec(r("SummaLVL"))
                            IzveletiesKontu(cbPapaildIzmaksuKonts, CStr(r("KKonts")))
                            Continue While
                        End If
                        Dim n As Integer = 1
                        If pirma Then
                            ' On the product line, the debit is the product warehouse and the
                            ' credit is the intermediate account.
                            IzveletiesKontu(Combo3, CStr(r("DKonts")))
                            IzveletiesKontu(cbStarpkonts, CStr(r("KKonts")))
                            pirma = False
                        Else
                            ' Each material line is credited to the materials warehouse, so Combo1
                            ' ends up on the last material's account. The material debit is the
                            ' intermediate account, which is already set from the product line.
                            IzveletiesKontu(Combo1, CStr(r("KKonts")))
                            n = IGrid1.Rows.Add().Index
                        End If
                        ' Both columns get the PreceID. Column "1" shows it as the goods name
                        ' through its dropdown.
                        IGrid1.Cells(n, "Kods").Value = CStr(r("Kods"))
                        IGrid1.Cells(n, "1").Value = CStr(r("Kods"))
                        IGrid1.Cells(n, "2").Value = Convert.ToString(r("Mervieniba"))
                        IGrid1.Cells(n, "3").Value = CDec(r("DDaudzums"))
                        IGrid1.Cells(n, "4").Value = CDec(r("Cena"))
                        IGrid1.Cells(n, "5").Value = CDec(r("SummaLVL"))
                    End While
                End Using
            End Using
            ' Norms are derived back from the saved quantities. For example, a product quantity of
            ' 4 and a material quantity of 10 give a norm of 2.5. A product quantity of 0 gives
            ' norms of 0.
            Dim daudzums As Decimal = CDec(IGrid1.Cells(1, "3").Value)
            For i As Integer = 3 To IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "7").Value = If(daudzums = 0, 0D, CDec(IGrid1.Cells(i, "3").Value) / daudzums)
            Next
            Dim izejvielas As Decimal = IzejvieluSumma()
            ' The percent is derived back from the saved amounts. For example, costs of 15 on
            ' materials of 300 give 5, so a later Parrekinat reproduces 15 as long as the
            ' materials stay the same.
            PapildizmaksasProc = If(izejvielas = 0, 0D, CDec(IGrid1.Cells(1, "6").Value) / izejvielas * 100)
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Sets the HronoID that btn_Save_Click passes to AddHrono, so the save replaces that document
    ''' instead of adding a new one.
    ''' </summary>
    Public Function Uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            hronoidentifikacija = IDE
            Label5.Text = CStr(IDE)
            Using cmd As New OleDbCommand("SELECT GadaID FROM Hrono WHERE HronoID = " & IDE, DBcnn)
                Dim gads As Object = cmd.ExecuteScalar
                ' ExecuteScalar returns Nothing when there is no row and DBNull when GadaID is
                ' empty. In both cases the label keeps only the ID.
                If Not IsNothing(gads) AndAlso Not IsDBNull(gads) Then Label5.Text = IDE & ",(Gada nr." & CInt(gads) & ")"
            End Using
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Selects the item whose leading number equals the account. For example, the item "2610  name"
    ''' gives "2610" through Val. If several items match, the last one wins. If none match, the
    ''' current selection stays.
    ''' </summary>
    Private Shared Sub IzveletiesKontu(Saraksts As ComboBox, konts As String)
        For i As Integer = 0 To Saraksts.Items.Count - 1
            If CStr(Val(Saraksts.Items(i))).Trim = konts Then Saraksts.SelectedIndex = i
        Next
    End Sub

    Private Sub frmpz16_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Now
            IGrid1.Header.AllowPress = False
            IGrid1.Cols.Add("Kods", "Kods")
            IGrid1.Cols.Add("1", "Nosaukums", 200)
            IGrid1.Cols.Add("2", "Vienība")
            IGrid1.Cols.Add("3", "Daudzums")
            IGrid1.Cols.Add("4", "Cena")
            IGrid1.Cols.Add("5", "Summa")
            IGrid1.Cols.Add("6", "Papildizmaksas")
            IGrid1.Cols.Add("7", "Norma")
            ' The unit column is read-only because AfterCommitEdit fills it from Prece.
            IGrid1.Cols("2").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("3").CellStyle.FormatString = "{0:0.####}"
            IGrid1.Cols("4").CellStyle.FormatString = "{0:0.00####}"
            IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("6").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("7").CellStyle.FormatString = "{0:0.######}"
            Using cmd As New OleDbCommand("SELECT Nosaukums, PreceID FROM Prece WHERE PakPreGru = 2 Or PakPreGru = 3 ORDER BY Nosaukums", DBcnn)
                Dim Preces As New TenTec.Windows.iGridLib.iGDropDownList
                Preces.FillWithData(cmd, "PreceID", "Nosaukums")
                Preces.MaxVisibleRowCount = 15
                Preces.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                Preces.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                IGrid1.Cols("1").CellStyle.DropDownControl = Preces
                ' The cell stores the dropdown value, PreceID, and shows the matching name. This
                ' is why columns "Kods" and "1" can hold the same value.
                IGrid1.Cols("1").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
                ' The command is reused with new text. This query has no parameters.
                cmd.CommandText = "SELECT Konts, Nosaukums, Tips FROM Account WHERE Sinan = 1 ORDER BY Konts"
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Dim teksts As String = CStr(r("Konts")) & "  " & CStr(r("Nosaukums"))
                        ' Both statements after Then are conditional, so only Tips 4 accounts
                        ' become warehouse choices. Every Sinan = 1 account goes to the
                        ' intermediate and additional-cost lists.
                        If CInt(r("Tips")) = 4 Then Combo1.Items.Add(teksts) : Combo3.Items.Add(teksts)
                        cbStarpkonts.Items.Add(teksts)
                        cbPapaildIzmaksuKonts.Items.Add(teksts)
                    End While
                End Using
            End Using
            Combo2.Items.Add("Ražošanas akts")
            Combo2.Text = "Ražošanas akts"
            ' Selecting the first warehouse raises Combo1_SelectedIndexChanged before the grid has
            ' rows. The row-count guard there skips the recalculation.
            If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = 0
            If Combo3.Items.Count > 0 Then Combo3.SelectedIndex = 0
            ' This has to come after the columns are added, because Pārbūvēttabulu addresses cells
            ' by column key.
            Pārbūvēttabulu()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the headings and an empty product line.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        text2.Text = ""
        Text1.Text = ""
        Label5.Text = "Jauns"
        hronoidentifikacija = -1
        PapildizmaksasProc = 0
        IGrid1.Rows.Clear()
        ' Setting the row count creates rows 0 to 2: the product heading, the product line and the
        ' materials heading. Materials are appended from index 3.
        IGrid1.Rows.Count = 3
        IGrid1.Cells(0, "1").Value = "Gatavā produkcija"
        IGrid1.Cells(2, "1").Value = "Izejvielas"
        IGrid1.Cells(1, "Kods").Value = ""
        IGrid1.Cells(1, "1").Value = ""
        ' The product starts at quantity 1 with norm 1, so the material norms equal their
        ' quantities until the product quantity changes.
        IGrid1.Cells(1, "3").Value = 1D
        For Each k As String In New String() {"4", "5", "6"}
            IGrid1.Cells(1, k).Value = 0D
        Next
        IGrid1.Cells(1, "7").Value = 1D
        For Each r As Integer In New Integer() {0, 2}
            For c As Integer = 0 To IGrid1.Cols.Count - 1
                IGrid1.Cells(r, c).BackColor = Color.LightGray
            Next
        Next
    End Sub

    Private Function IzejvieluSumma() As Decimal
        Dim summa As Decimal
        ' Row 1 is skipped, so the product's own amount is not counted into the materials.
        For i As Integer = 3 To IGrid1.Rows.Count - 1
            summa += CDec(IGrid1.Cells(i, "5").Value)
        Next
        Return summa
    End Function

    ''' <summary>
    ''' Material quantities follow the product quantity by their norms, their prices the average
    ''' price in the materials warehouse; the product costs the materials plus the additional costs.
    ''' </summary>
    Private Sub Parrekinat()
        Dim daudzums As Decimal = CDec(IGrid1.Cells(1, "3").Value)
        ' The leading number of the warehouse item is the account code that is passed as the
        ' warehouse for the average price.
        Dim noliktava As String = CStr(Val(Combo1.Text)).Trim
        For i As Integer = 3 To IGrid1.Rows.Count - 1
            ' A norm of 0, as on a row added by Command2_Click, keeps the quantity that was typed
            ' in. Otherwise the quantity is the norm times the product quantity, for example 2.5 ×
            ' 4 = 10.
            If CDec(IGrid1.Cells(i, "7").Value) <> 0 Then IGrid1.Cells(i, "3").Value = CDec(IGrid1.Cells(i, "7").Value) * daudzums
            ' The price is scaled by 10000 before Apalot and scaled back afterwards, so it is
            ' rounded more finely than the amounts.
            IGrid1.Cells(i, "4").Value = Apalot(DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, noliktava, CStr(IGrid1.Cells(i, "1").Value)) * 10000) * 0.0001D
            IGrid1.Cells(i, "5").Value = Apalot(CDec(IGrid1.Cells(i, "3").Value) * CDec(IGrid1.Cells(i, "4").Value))
        Next
        Dim izejvielas As Decimal = IzejvieluSumma()
        ' For example, materials of 300 at 5% give costs of 15, a product amount of 315 and, with
        ' a quantity of 4, a product price of 78.75.
        IGrid1.Cells(1, "6").Value = Apalot(izejvielas * PapildizmaksasProc / 100)
        IGrid1.Cells(1, "5").Value = izejvielas + CDec(IGrid1.Cells(1, "6").Value)
        ' A product quantity of 0 gives a price of 0 instead of a division error.
        IGrid1.Cells(1, "4").Value = If(daudzums = 0, 0D, Apalot(CDec(IGrid1.Cells(1, "5").Value) / daudzums * 10000) * 0.0001D)
    End Sub

    ''' <summary>
    ''' Fills the materials from the latest recipe of the product, norms per one unit of it.
    ''' </summary>
    Private Sub IelasitRecepti(prece As String)
        ' Removes all material rows and keeps the headings and the product line.
        While IGrid1.Rows.Count > 3
            IGrid1.Rows.RemoveAt(3)
        End While
        ' Reset first, so a product without a recipe carries no additional costs.
        PapildizmaksasProc = 0
        ' The newest recipe is taken, by date and then by ID.
        Dim receptes As DataTable = DAL.GetDataTable(Me.Name, "SELECT RcpSarakstsID, RcpDaudzums, RcpPapildizmaksas FROM RcpSaraksts WHERE PreceID = ? ORDER BY RcpDatums DESC, RcpSarakstsID DESC", {"@PreceID"}, {prece})
        If receptes.Rows.Count = 0 Then Exit Sub
        Dim iznakums As Decimal = CDec(receptes.Rows(0)("RcpDaudzums"))
        ' A recipe yield of 0 is treated as 1, which avoids division by zero.
        If iznakums = 0 Then iznakums = 1
        PapildizmaksasProc = CDec(receptes.Rows(0)("RcpPapildizmaksas"))
        Dim sastavs As DataTable = DAL.GetDataTable(Me.Name, "SELECT Rcp.PreceID AS Kods, Mervieniba, Daudzums FROM Rcp LEFT JOIN Prece ON Rcp.PreceID = Prece.PreceID WHERE RcpSarakstsID = ? ORDER BY RcpID", {"@RcpSarakstsID"}, {CInt(receptes.Rows(0)("RcpSarakstsID"))})
        For Each s As DataRow In sastavs.Rows
            Dim n As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(n, "Kods").Value = CStr(s("Kods"))
            IGrid1.Cells(n, "1").Value = CStr(s("Kods"))
            IGrid1.Cells(n, "2").Value = Convert.ToString(s("Mervieniba"))
            ' The norm is per unit of product. For example, a recipe that yields 2 units from 5 of
            ' a material gives a norm of 2.5. Quantities and prices are filled by the Parrekinat
            ' call in AfterCommitEdit.
            IGrid1.Cells(n, "7").Value = CDec(s("Daudzums")) / iznakums
        Next
    End Sub

    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' Headings are not edited, nor the computed prices and amounts of the product line.
        If e.RowIndex = 0 Or e.RowIndex = 2 Then e.DoDefault = False
        ' Product columns 4, 5 and 7 are computed. The product quantity and additional costs
        ' (column 6) can still be edited.
        If e.RowIndex = 1 And (e.ColIndex = IGrid1.Cols("4").Index Or e.ColIndex = IGrid1.Cols("5").Index Or e.ColIndex = IGrid1.Cols("7").Index) Then e.DoDefault = False
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            Dim r As Integer = e.RowIndex
            ' Both the code column and the name column hold the PreceID. A code that is not found
            ' clears both columns and the unit.
            If e.ColIndex = IGrid1.Cols("Kods").Index Or e.ColIndex = IGrid1.Cols("1").Index Then
                Dim kods As String = Convert.ToString(IGrid1.Cells(r, e.ColIndex).Value)
                Using cmd As New OleDbCommand("SELECT PreceID, Mervieniba FROM Prece WHERE PreceID = ?", DBcnn)
                    cmd.Parameters.AddWithValue("@PreceID", kods)
                    Using rd As OleDbDataReader = cmd.ExecuteReader
                        If rd.Read Then
                            kods = CStr(rd("PreceID"))
                            IGrid1.Cells(r, "2").Value = Convert.ToString(rd("Mervieniba"))
                        Else
                            kods = ""
                            IGrid1.Cells(r, "2").Value = ""
                        End If
                    End Using
                End Using
                IGrid1.Cells(r, "Kods").Value = kods
                IGrid1.Cells(r, "1").Value = kods
                ' Changing the product reloads its recipe, and this discards any materials entered
                ' by hand.
                If r = 1 Then IelasitRecepti(kods)
            End If
            ' A material quantity typed by hand becomes its norm.
            If r > 2 And e.ColIndex = IGrid1.Cols("3").Index And CDec(IGrid1.Cells(1, "3").Value) <> 0 Then
                IGrid1.Cells(r, "7").Value = CDec(IGrid1.Cells(r, "3").Value) / CDec(IGrid1.Cells(1, "3").Value)
            End If
            ' A typed amount of additional costs is turned into a percent so that Parrekinat keeps
            ' it. If the materials sum is 0, the percent is 0 and Parrekinat sets the costs back
            ' to 0.
            If r = 1 And e.ColIndex = IGrid1.Cols("6").Index Then
                Dim izejvielas As Decimal = IzejvieluSumma()
                PapildizmaksasProc = If(izejvielas = 0, 0D, CDec(IGrid1.Cells(1, "6").Value) / izejvielas * 100)
            End If
            ' The norm is updated before this call, so a material quantity typed by hand survives
            ' the recalculation.
            Parrekinat()
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        ' The guard keeps the recalculation from running while Load selects a warehouse before the
        ' grid has rows.
        If IGrid1.Rows.Count > 1 Then Parrekinat()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            ' A new material row starts with norm 0, so Parrekinat leaves its quantity alone until
            ' one is typed.
            Dim n As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(n, "Kods").Value = ""
            IGrid1.Cells(n, "1").Value = ""
            For Each k As String In New String() {"3", "4", "5", "7"}
                IGrid1.Cells(n, k).Value = 0D
            Next
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' Only material rows, index 3 and above, can be removed. The headings and the product line
        ' stay.
        If Not IsNothing(IGrid1.CurRow) AndAlso IGrid1.CurRow.Index > 2 Then
            IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
            Parrekinat()
        End If
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        text2.Text = GetDokumentaNumuru(15, "")
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            text2.Text = Trim(text2.Text)
            If text2.Text = "" Then
                MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Combo1.SelectedIndex = -1 Or Combo3.SelectedIndex = -1 Then
                MessageBox.Show("Nav norādīta noliktava no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The intermediate account is always required. The additional-cost account is required
            ' only when there are additional costs.
            If cbStarpkonts.SelectedIndex = -1 Or (CDec(IGrid1.Cells(1, "6").Value) <> 0 And cbPapaildIzmaksuKonts.SelectedIndex = -1) Then
                MessageBox.Show("Nav norādīts starpkonts vai papildizmaksu konts no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The check covers the product line and every material row. Row 0 is skipped by
            ' starting at 1, and the heading row 2 is skipped explicitly.
            For i As Integer = 1 To IGrid1.Rows.Count - 1
                If i = 2 Then Continue For
                If CStr(IGrid1.Cells(i, "1").Value) = "" Or CDec(IGrid1.Cells(i, "3").Value) <= 0 Then
                    IGrid1.SetCurCell(i, "1")
                    MessageBox.Show("Norādīta neeksistējošās preces nosaukums vai nav ievadīts !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            If IGrid1.Rows.Count < 4 Then
                MessageBox.Show("Nav norādītas izejvielas!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Prices are recomputed from the current average prices on the document date before
            ' anything is written.
            Parrekinat()
            Dim starpkonts As String = CStr(Val(cbStarpkonts.Text)).Trim
            ' hronoidentifikacija is -1 for a new document; otherwise the given document is
            ' overwritten. A return of -1 stops the save before any lines are written.
            Dim hronoID As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikacija, IIf(Check1.Checked, 1, 0), DateTimePicker1.Value, DateTimePicker1.Value, New Date(1900, 1, 1), 15, Trim(Combo2.Text), text2.Text, Sistēmdati.BilancesValuta, DatuIegūšana.PasuPersonalID(), Trim(Text1.Text), "", "", "", "", "", -1)
            If hronoID = -1 Then Exit Sub
            ' All old lines are deleted and then written again, so the lines always match the
            ' grid.
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & hronoID, Me.Name)
            ' The product line is written first, as Tips 1, debiting the product warehouse and
            ' crediting the intermediate account. uzstādījumi relies on this order.
            DatuIevade.AddHronoKont(-1, hronoID, CStr(Val(Combo3.Text)).Trim, CDec(IGrid1.Cells(1, "3").Value), starpkonts, CStr(IGrid1.Cells(1, "1").Value), CDec(IGrid1.Cells(1, "5").Value), CDec(IGrid1.Cells(1, "5").Value), "", 1, "", "", "", CDbl(CDec(IGrid1.Cells(1, "4").Value)), "", "", "")
            For i As Integer = 3 To IGrid1.Rows.Count - 1
                ' Each material is written as Tips 4, debiting the intermediate account and
                ' crediting the materials warehouse, with the same amount in both currency
                ' columns.
                DatuIevade.AddHronoKont(-1, hronoID, starpkonts, CDec(IGrid1.Cells(i, "3").Value), CStr(Val(Combo1.Text)).Trim, CStr(IGrid1.Cells(i, "1").Value), CDec(IGrid1.Cells(i, "5").Value), CDec(IGrid1.Cells(i, "5").Value), "", 4, "", "", "", CDbl(CDec(IGrid1.Cells(i, "4").Value)), "", "", "")
            Next
            If CDec(IGrid1.Cells(1, "6").Value) <> 0 Then
                ' The code "0" and Tips 4 mark the cost line for uzstādījumi. With materials of
                ' 300 and costs of 15, the intermediate account receives debits of 315 against the
                ' product credit of 315.
                DatuIevade.AddHronoKont(-1, hronoID, starpkonts, 0, CStr(Val(cbPapaildIzmaksuKonts.Text)).Trim, "0", CDec(IGrid1.Cells(1, "6").Value), CDec(IGrid1.Cells(1, "6").Value), "Papildizmaksas", 4, "", "", "", 0, "", "", "")
            End If
            ' The confirmation with the new HronoID appears only when this setting is 1.
            If Val(GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & hronoID, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Resetting sets hronoidentifikacija back to -1, so the next save creates a new
            ' document.
            Pārbūvēttabulu()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Ražošanas akts"}
            Dim Atskaite = New arpz16
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
