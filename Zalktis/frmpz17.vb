''' <summary>
''' Pārcenošanas akts (Hrono.Tips 16): goods moved from the warehouse of Combo1 to the one of Combo3
''' at a new price, their average price raised by a markup and VAT. The goods pass through the
''' intermediate account in Text3 at their old value (the move out saved as Hronokont.Tips 4,
''' as frmpz15 saves its write-off lines); the markup is credited to the account in
''' Text4 and the VAT to the one in Text5, both debited to the receiving warehouse with the goods'
''' code, so its average price becomes the new one. Columns: "1" code, "2" goods (value PreceID,
''' shown by name), "3" unit, "4" quantity, "5" price, "6" amount, "7" markup %, "8" markup,
''' "9" VAT, "10" amount with both, "11" new price; the last row holds the totals, which arpz17
''' leaves out of the lines it prints.
''' </summary>
Friend Class frmpz17

    ''' <summary>
    ''' -1 for a new document, else the HronoID saved over.
    ''' </summary>
    Dim hronoidentifikacija As Integer = -1

    ''' <summary>
    ''' Loads the saved document IDE into the form and returns 0 if it is missing or is not of
    ''' Hrono.Tips 16. Pārbūvēttabulu runs first and resets hronoidentifikacija to -1, so
    ''' uzstādītlabojumu has to be called after this to save over the same HronoID.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Try
            Pārbūvēttabulu()
            Using cmd As New OleDbCommand("SELECT Hrono.Tips AS HTips, Datums, DocName, Docnr, Pamatojums FROM Hrono WHERE HronoID = ?", DBcnn)
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    If Not r.Read Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "Nepareiza grāmatojuma atvēršana", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    If CInt(r("HTips")) <> 16 Then
                        MessageBox.Show("Pārcenošanas aktā var atvērt tikai pārcenošanas aktu !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    DateTimePicker1.Value = CDate(r("Datums"))
                    Combo2.Text = CStr(r("DocName"))
                    text2.Text = CStr(r("Docnr"))
                    Text1.Text = Convert.ToString(r("Pamatojums"))
                End Using
                ' Clears the empty line that Pārbūvēttabulu added, totals row included. The totals
                ' row is added again only after all goods rows are read.
                IGrid1.Rows.Clear()
                cmd.Parameters.Clear()
                ' Per goods line: the move out of the warehouse at its price (Tips 4, like the write-off
                ' lines of frmpz15), the move in (Tips 1), the markup (Tips 2) and the VAT (Tips 3).
                cmd.CommandText = "SELECT Hronokont.Tips AS KTips, Hronokont.PreceID AS Kods, Mervieniba, DDaudzums, Cena, SummaLVL, DKonts, KKonts FROM Hronokont LEFT JOIN Prece ON Hronokont.PreceID = Prece.PreceID WHERE HronoID = ? ORDER BY HronokontID"
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                ' n is the grid row of the last Tips 4 line read. The markup and VAT lines that
                ' follow it are written into that row.
                Dim n As Integer = -1
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' Each goods row is rebuilt from the Hronokont order that btn_Save_Click
                        ' writes: Tips 4 first, then Tips 1, and then Tips 2 and 3 if they were
                        ' saved. A Tips 2 or 3 line therefore always lands on the goods row saved
                        ' just before it.
                        Select Case CInt(r("KTips"))
                            Case 1
                                IzveletiesKontu(Combo3, CStr(r("DKonts")))
                            ' The Tips 4 line debits the intermediate account and credits the
                            ' sending warehouse, so its DKonts fills Text3 and its KKonts selects
                            ' Combo1. Columns 1 and 2 both get the code, because column 2 stores
                            ' PreceID and shows the name.
                            Case 4
                                Text3.Text = CStr(r("DKonts"))
                                IzveletiesKontu(Combo1, CStr(r("KKonts")))
                                n = IGrid1.Rows.Add().Index
                                IGrid1.Cells(n, "1").Value = CStr(r("Kods"))
                                IGrid1.Cells(n, "2").Value = CStr(r("Kods"))
                                IGrid1.Cells(n, "3").Value = Convert.ToString(r("Mervieniba"))
                                IGrid1.Cells(n, "4").Value = CDec(r("DDaudzums"))
                                IGrid1.Cells(n, "5").Value = CDec(r("Cena"))
                                IGrid1.Cells(n, "6").Value = CDec(r("SummaLVL"))
                                ' Markup and VAT start at 0 because btn_Save_Click writes no Tips
                                ' 2 or 3 line when either is zero.
                                IGrid1.Cells(n, "8").Value = 0D
                                IGrid1.Cells(n, "9").Value = 0D
                            Case 2
                                Text4.Text = CStr(r("KKonts"))
                                IGrid1.Cells(n, "8").Value = CDec(r("SummaLVL"))
                            Case 3
                                Text5.Text = CStr(r("KKonts"))
                                IGrid1.Cells(n, "9").Value = CDec(r("SummaLVL"))
                        End Select
                    End While
                End Using
            End Using
            ' The markup % is not saved, so it is worked back from the saved markup and amount.
            ' For example, a markup of 5 on an amount of 25 gives 20. This loop covers goods rows
            ' only, because the totals row is not added yet.
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim summa As Decimal = CDec(IGrid1.Cells(i, "6").Value)
                IGrid1.Cells(i, "7").Value = If(summa = 0, 0D, Apalot(CDec(IGrid1.Cells(i, "8").Value) / summa * 100))
            Next
            PievienotKopaRindu()
            Parrekinat(-1, -1)
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Marks the loaded document as the one btn_Save_Click saves over. The label shows the HronoID
    ''' and, when Hrono has a GadaID for it, the year number as well.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            hronoidentifikacija = IDE
            Label5.Text = CStr(IDE)
            Using cmd As New OleDbCommand("SELECT GadaID FROM Hrono WHERE HronoID = " & IDE, DBcnn)
                Dim gads As Object = cmd.ExecuteScalar
                If Not IsNothing(gads) AndAlso Not IsDBNull(gads) Then Label5.Text = IDE & ",(Gada nr." & CInt(gads) & ")"
            End Using
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Selects the item whose leading number equals konts. Items read "Konts  Nosaukums", and Val
    ''' keeps only the leading number, so "2310  Preces" matches "2310". If several items match, the
    ''' last one wins.
    ''' </summary>
    Private Shared Sub IzveletiesKontu(Saraksts As ComboBox, konts As String)
        For i As Integer = 0 To Saraksts.Items.Count - 1
            If CStr(Val(Saraksts.Items(i))).Trim = konts Then Saraksts.SelectedIndex = i
        Next
    End Sub

    ''' <summary>
    ''' Builds the grid once per form. The columns are keyed "1" to "11", and every other method
    ''' addresses them by these keys.
    ''' </summary>
    Private Sub frmpz17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Now
            IGrid1.Header.AllowPress = False
            Dim virsraksti As String() = {"Kods", "Nosaukums", "Vienība", "Daudzums", "Cena", "Summa", "Uzcen. %", "Uzcenojums", "PVN", "Summa ar uzcen. un PVN", "Jaunā cena"}
            For i As Integer = 0 To virsraksti.Length - 1
                ' Column "2" (goods name) is 200 wide and the rest are 60.
                IGrid1.Cols.Add(CStr(i + 1), virsraksti(i), IIf(i = 1, 200, 60))
            Next
            IGrid1.Cols("3").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            For Each k As String In New String() {"5", "11"}
                IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00####}"
            Next
            For Each k As String In New String() {"6", "8", "9", "10"}
                IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00}"
            Next
            ' The goods list for column 2 holds Prece rows with PakPreGru 2 or 3. Its value is
            ' PreceID and its text is Nosaukums, filtered by what is typed.
            Using cmd As New OleDbCommand("SELECT Nosaukums, PreceID FROM Prece WHERE PakPreGru = 2 Or PakPreGru = 3 ORDER BY Nosaukums", DBcnn)
                Dim Preces As New TenTec.Windows.iGridLib.iGDropDownList
                Preces.FillWithData(cmd, "PreceID", "Nosaukums")
                Preces.MaxVisibleRowCount = 15
                Preces.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                Preces.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                IGrid1.Cols("2").CellStyle.DropDownControl = Preces
                ' ComboPreferValue keeps the PreceID as the cell value, which AfterCommitEdit and
                ' btn_Save_Click read as the goods code.
                IGrid1.Cols("2").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
                ' Both warehouse lists are filled from the same synthetic accounts of Tips 4, in
                ' account order.
                cmd.CommandText = "SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 AND Tips = 4 ORDER BY Konts"
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Combo1.Items.Add(CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                        Combo3.Items.Add(CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                    End While
                End Using
            End Using
            Combo2.Items.Add("Pārcenošanas akts")
            Combo2.Text = "Pārcenošanas akts"
            If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = 0
            ' The receiving warehouse defaults to the second account so that it differs from the
            ' sending one whenever two or more accounts exist.
            If Combo3.Items.Count > 1 Then Combo3.SelectedIndex = 1
            Pārbūvēttabulu()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to an empty new document: one blank goods line above the totals row. The
    ''' form's Load handler, uzstādījumi and a successful save all run this.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        text2.Text = ""
        Text1.Text = ""
        Label5.Text = "Jauns"
        hronoidentifikacija = -1
        IGrid1.Rows.Clear()
        ' The totals row must exist before Command2_Click, which takes it off by its key and puts
        ' it back below the new line.
        PievienotKopaRindu()
        Command2_Click(Command2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The totals row is found everywhere by its key "Kopa", not by its position. Callers add it
    ''' last, so every row above it is a goods row.
    ''' </summary>
    Private Sub PievienotKopaRindu()
        Dim n As Integer = IGrid1.Rows.Add().Index
        IGrid1.Rows(n).Key = "Kopa"
        IGrid1.Cells(n, "2").Value = "Kopā"
        For c As Integer = 0 To IGrid1.Cols.Count - 1
            IGrid1.Cells(n, c).BackColor = Color.LightGray
        Next
    End Sub

    ''' <summary>
    ''' Line rowis after an edit of column colins: the quantity or the goods give the amount at the
    ''' average price of the sending warehouse, the markup % the markup (and back), then VAT at the
    ''' standard rate (PVNlikme) on amount and markup, unless VAT itself was typed. rowis -1 only
    ''' refreshes the totals row.
    ''' </summary>
    Private Sub Parrekinat(rowis As Integer, colins As Integer)
        ' Any row index below kopa is a goods row, because the totals row is always last.
        Dim kopa As Integer = IGrid1.Rows("Kopa").Index
        If rowis >= 0 And rowis < kopa Then
            ' The amount is always recomputed from quantity × price, whichever column was edited.
            ' A typed amount is not editable anyway.
            Dim summa As Decimal = Apalot(CDec(IGrid1.Cells(rowis, "4").Value) * CDec(IGrid1.Cells(rowis, "5").Value))
            IGrid1.Cells(rowis, "6").Value = summa
            ' A typed markup (column 8) gives the %. Any other edit turns the % into the markup.
            ' For example, an amount of 25 at 20 % gives a markup of 5.
            If colins = IGrid1.Cols("8").Index Then
                IGrid1.Cells(rowis, "7").Value = If(summa = 0, 0D, Apalot(CDec(IGrid1.Cells(rowis, "8").Value) / summa * 100))
            Else
                IGrid1.Cells(rowis, "8").Value = Apalot(summa * CDec(IGrid1.Cells(rowis, "7").Value) / 100)
            End If
            ' VAT is recomputed from amount plus markup unless VAT itself was typed, so a typed
            ' VAT stays until another column of the row is edited. For example, with PVNlikme 21:
            ' (25 + 5) × 21 / 100 = 6.3.
            If colins <> IGrid1.Cols("9").Index Then
                IGrid1.Cells(rowis, "9").Value = Apalot((summa + CDec(IGrid1.Cells(rowis, "8").Value)) * CDec(Val(GetAtslega("PVNlikme"))) / 100)
            End If
        End If
        ' kopsummas has four elements, 0 to 3: the totals of columns 6, 8, 9 and 10.
        Dim kopsummas(3) As Decimal
        For i As Integer = 0 To kopa - 1
            ' Columns 10 and 11 are refreshed for every goods row, not only for rowis, so rowis -1
            ' still keeps them current.
            IGrid1.Cells(i, "10").Value = CDec(IGrid1.Cells(i, "6").Value) + CDec(IGrid1.Cells(i, "8").Value) + CDec(IGrid1.Cells(i, "9").Value)
            Dim daudzums As Decimal = CDec(IGrid1.Cells(i, "4").Value)
            ' The new price is the full amount divided by the quantity, scaled by 10000 before
            ' Apalot and back after. For example, 36.3 over a quantity of 10 gives 3.63. A zero
            ' quantity gives 0 instead of dividing.
            IGrid1.Cells(i, "11").Value = If(daudzums = 0, 0D, Apalot(CDec(IGrid1.Cells(i, "10").Value) / daudzums * 10000) * 0.0001D)
            kopsummas(0) += CDec(IGrid1.Cells(i, "6").Value)
            kopsummas(1) += CDec(IGrid1.Cells(i, "8").Value)
            kopsummas(2) += CDec(IGrid1.Cells(i, "9").Value)
            kopsummas(3) += CDec(IGrid1.Cells(i, "10").Value)
        Next
        IGrid1.Cells(kopa, "6").Value = kopsummas(0)
        IGrid1.Cells(kopa, "8").Value = kopsummas(1)
        IGrid1.Cells(kopa, "9").Value = kopsummas(2)
        IGrid1.Cells(kopa, "10").Value = kopsummas(3)
    End Sub

    ''' <summary>
    ''' Price (5) comes from the warehouse lookup, while amount (6), total (10) and new price (11)
    ''' come from Parrekinat, so none of them is typed. Column 3 is already read-only through its
    ''' cell style.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' The totals row and the computed columns are not edited.
        If IGrid1.Rows(e.RowIndex).Key = "Kopa" Then e.DoDefault = False
        If e.ColIndex = IGrid1.Cols("5").Index Or e.ColIndex = IGrid1.Cols("6").Index Or e.ColIndex = IGrid1.Cols("10").Index Or e.ColIndex = IGrid1.Cols("11").Index Then e.DoDefault = False
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            Dim r As Integer = e.RowIndex
            ' Either the code column or the name column may be edited. Both resolve to one
            ' PreceID, and both cells are set to it so they stay in step.
            If e.ColIndex = IGrid1.Cols("1").Index Or e.ColIndex = IGrid1.Cols("2").Index Then
                Dim kods As String = Convert.ToString(IGrid1.Cells(r, e.ColIndex).Value)
                Using cmd As New OleDbCommand("SELECT PreceID, Mervieniba FROM Prece WHERE PreceID = ?", DBcnn)
                    cmd.Parameters.AddWithValue("@PreceID", kods)
                    Using rd As OleDbDataReader = cmd.ExecuteReader
                        If rd.Read Then
                            kods = CStr(rd("PreceID"))
                            IGrid1.Cells(r, "3").Value = Convert.ToString(rd("Mervieniba"))
                        Else
                            ' An unknown code leaves both cells empty, and btn_Save_Click then
                            ' refuses to save until the row gets valid goods.
                            kods = ""
                            IGrid1.Cells(r, "3").Value = ""
                        End If
                    End Using
                End Using
                IGrid1.Cells(r, "1").Value = kods
                IGrid1.Cells(r, "2").Value = kods
                ' The price is the average price of the goods in the sending warehouse (Combo1) on
                ' the document date. It is fetched only when the goods change.
                IGrid1.Cells(r, "5").Value = Apalot(DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, CStr(Val(Combo1.Text)).Trim, kods) * 10000) * 0.0001D
            End If
            Parrekinat(r, e.ColIndex)
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            ' The totals row stays last: it is taken off and put back after the new line.
            IGrid1.Rows.RemoveAt(IGrid1.Rows("Kopa").Index)
            Dim n As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(n, "1").Value = ""
            IGrid1.Cells(n, "2").Value = ""
            IGrid1.Cells(n, "4").Value = 1D
            For Each k As String In New String() {"5", "6", "7", "8", "9", "10", "11"}
                IGrid1.Cells(n, k).Value = 0D
            Next
            PievienotKopaRindu()
            Parrekinat(-1, -1)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' Deletes the current goods row but never the totals row. With fewer than three rows only
        ' one goods line is left, and it stays.
        If IsNothing(IGrid1.CurRow) OrElse IGrid1.CurRow.Key = "Kopa" OrElse IGrid1.Rows.Count < 3 Then Exit Sub
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
        Parrekinat(-1, -1)
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        ' The next document number for document type 16.
        text2.Text = GetDokumentaNumuru(16, "")
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            text2.Text = Trim(text2.Text)
            Text3.Text = Trim(Text3.Text) : Text4.Text = Trim(Text4.Text) : Text5.Text = Trim(Text5.Text)
            ' Checks run in this order: document number, both warehouses, the three accounts in
            ' Text3 to Text5, and the blocked period. Only then are the goods rows checked, the
            ' first row without goods getting focus.
            If text2.Text = "" Then
                MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Combo1.SelectedIndex = -1 Or Combo3.SelectedIndex = -1 Then
                MessageBox.Show("Nav norādīta noliktava no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not DatuPārbaude.KontsEksiste(Text3.Text) Or Not DatuPārbaude.KontsEksiste(Text4.Text) Or Not DatuPārbaude.KontsEksiste(Text5.Text) Then
                MessageBox.Show("Nav norādīts starpkonts, uzcenojuma vai PVN konts no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim kopa As Integer = IGrid1.Rows("Kopa").Index
            For i As Integer = 0 To kopa - 1
                If CStr(IGrid1.Cells(i, "2").Value) = "" Then
                    IGrid1.SetCurCell(i, "2")
                    MessageBox.Show("Norādīta neeksistējošās preces nosaukums vai nav ievadīts !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            ' Brings columns 10 and 11 and the totals in line with the cells before anything is
            ' written.
            Parrekinat(-1, -1)
            ' Account numbers are taken from the leading number of the combo text, as
            ' IzveletiesKontu matches them.
            Dim no As String = CStr(Val(Combo1.Text)).Trim, uz As String = CStr(Val(Combo3.Text)).Trim
            ' hronoidentifikacija is -1 for a new document or the HronoID to save over. A result
            ' of -1 stops the save before any Hronokont line is touched.
            Dim hronoID As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikacija, 1, DateTimePicker1.Value, DateTimePicker1.Value, New Date(1900, 1, 1), 16, Trim(Combo2.Text), text2.Text, Sistēmdati.BilancesValuta, DatuIegūšana.PasuPersonalID(), Trim(Text1.Text), "", "", "", "", "", -1)
            If hronoID = -1 Then Exit Sub
            ' All lines of the document are deleted and then rewritten, so a saved-over document
            ' keeps no lines left over from before.
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & hronoID, Me.Name)
            For i As Integer = 0 To kopa - 1
                Dim kods As String = CStr(IGrid1.Cells(i, "2").Value)
                Dim daudzums As Decimal = CDec(IGrid1.Cells(i, "4").Value)
                Dim summa As Decimal = CDec(IGrid1.Cells(i, "6").Value)
                Dim cena As Double = CDbl(CDec(IGrid1.Cells(i, "5").Value))
                ' Per goods line, in the order that uzstādījumi reads back: Tips 4 debits the
                ' intermediate account and credits the sending warehouse; Tips 1 moves the same
                ' amount from it into the receiving warehouse.
                DatuIevade.AddHronoKont(-1, hronoID, Text3.Text, daudzums, no, kods, summa, summa, "", 4, "", "", "", cena, "", "", "")
                DatuIevade.AddHronoKont(-1, hronoID, uz, daudzums, Text3.Text, kods, summa, summa, "", 1, "", "", "", cena, "", "", "")
                ' Markup (Tips 2) and VAT (Tips 3) carry quantity 0 but the goods code, so they
                ' raise the value and not the quantity of the goods in the receiving warehouse.
                ' Zero amounts write no line.
                If CDec(IGrid1.Cells(i, "8").Value) <> 0 Then DatuIevade.AddHronoKont(-1, hronoID, uz, 0, Text4.Text, kods, CDec(IGrid1.Cells(i, "8").Value), CDec(IGrid1.Cells(i, "8").Value), "Uzcenojums", 2, "", "", "", 0, "", "", "")
                If CDec(IGrid1.Cells(i, "9").Value) <> 0 Then DatuIevade.AddHronoKont(-1, hronoID, uz, 0, Text5.Text, kods, CDec(IGrid1.Cells(i, "9").Value), CDec(IGrid1.Cells(i, "9").Value), "PVN", 3, "", "", "", 0, "", "", "")
            Next
            ' The confirmation with the saved HronoID is shown only when the setting
            ' frmgrama-karta-radit is 1.
            If Val(GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & hronoID, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' After a save the form starts a new document, so a second save cannot overwrite the
            ' same HronoID.
            Pārbūvēttabulu()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Try
            ' The report is run before it is handed to the preview form, which is then shown.
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Pārcenošanas akts"}
            Dim Atskaite = New arpz17
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
