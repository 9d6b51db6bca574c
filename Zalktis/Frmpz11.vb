''' <summary>
''' Pieņemšanas akts (Hrono.Tips 13): goods taken into the warehouse of Combo3 without a supplier
''' (surplus found, own goods). Each line debits the warehouse and credits the income account of the
''' account schemes (frmpzpar-pienakts-kredienem); the price is entered. Combo1 holds the title
''' printed by arpz11.
''' Built as frmpz15: Uzstādījumi loads a saved document (or copies another kind in), and
''' uzstādītlabojumu makes saving overwrite it. IGrid1 columns: "1" goods (value PreceID, shown by name), "2" unit, "3" quantity, "4" price, "5" amount, "Partija".
''' </summary>
Friend Class Frmpz11

    ''' <summary>
    ''' -1 for a new document, else the HronoID saved over.
    ''' </summary>
    Dim hronoidentifikacija As Integer = -1

    ''' <summary>
    ''' Reads the header first, then the goods lines. When the source is another kind of document,
    ''' its title (DocName) and its line accounts are not taken. Its rows keep the defaults set by
    ''' Command2_Click: the warehouse number from Combo3 as debit and the configured income account
    ''' as credit. Returns 0 when the HronoID does not exist.
    ''' </summary>
    Public Function Uzstādījumi(ByRef IDE As Integer) As Integer
        Dim tips As Integer
        Try
            Using cmd As New OleDbCommand("SELECT Hrono.Tips AS HTips, Datums, DocName, Docnr, Pamatojums, Hrono.Rezerve1 AS Serija, Kontets FROM Hrono WHERE HronoID = ?", DBcnn)
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    If Not r.Read Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "Nepareiza grāmatojuma atvēršana", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return 0
                    End If
                    tips = CInt(r("HTips"))
                    If tips <> 13 Then
                        MessageBox.Show("Tiek iekopēti dati no cita tipa noliktavas dokumenta !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    DateTimePicker1.Value = CDate(r("Datums"))
                    If tips = 13 Then Combo1.Text = CStr(r("DocName"))
                    Combo10.Text = Convert.ToString(r("Serija"))
                    Text2.Text = CStr(r("Docnr"))
                    Text1.Text = Convert.ToString(r("Pamatojums"))
                    Check1.Checked = CInt(r("Kontets")) = 1
                End Using
                IGrid1.Rows.Clear()
                ' The same command object is reused for the line query, so the old @HronoID
                ' parameter is removed before the new one is added.
                cmd.Parameters.Clear()
                ' Only goods lines come in; from an outgoing waybill these are its sales lines.
                cmd.CommandText = "SELECT Hronokont.PreceID AS Kods, Mervieniba, DDaudzums, Cena, SummaLVL, DKonts, KKonts, Partija, PartijaPazime FROM Hronokont LEFT JOIN Prece ON Hronokont.PreceID = Prece.PreceID WHERE HronoID = ? AND Hronokont.Tips = 1 ORDER BY HronokontID"
                cmd.Parameters.AddWithValue("@HronoID", IDE)
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' Adding the row through Command2_Click gives it every default, including
                        ' Debets and Kredits. The fields read below then overwrite those defaults.
                        Command2_Click(Command2, EventArgs.Empty)
                        Dim n As Integer = IGrid1.Rows.Count - 1
                        IGrid1.Cells(n, "1").Value = CStr(r("Kods"))
                        IGrid1.Cells(n, "2").Value = Convert.ToString(r("Mervieniba"))
                        IGrid1.Cells(n, "3").Value = CDec(r("DDaudzums"))
                        IGrid1.Cells(n, "4").Value = CDec(r("Cena"))
                        IGrid1.Cells(n, "5").Value = CDec(r("SummaLVL"))
                        IGrid1.Cells(n, "Partija").Value = Convert.ToString(r("Partija"))
                        ' Val yields 0 for an empty or non-numeric flag, so such goods are treated
                        ' as not batch-tracked.
                        IGrid1.Cells(n, "PartijaPazime").Value = Val(Convert.ToString(r("PartijaPazime"))) <> 0
                        If tips = 13 Then
                            IGrid1.Cells(n, "Debets").Value = CStr(r("DKonts"))
                            IGrid1.Cells(n, "Kredits").Value = CStr(r("KKonts"))
                        End If
                    End While
                End Using
            End Using
            ' Selecting the warehouse raises Combo3_SelectedIndexChanged, which writes that
            ' account into Debets on every row. Loaded lines with differing debit accounts
            ' therefore all end up with the first row's account. When no list entry matches, the
            ' selection stays unchanged.
            If tips = 13 And IGrid1.Rows.Count > 0 Then
                IzveletiesKontu(Combo3, CStr(IGrid1.Cells(0, "Debets").Value))
            End If
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Sets the HronoID that btn_Save_Click writes over and shows it. For HronoID 123 with GadaID 5
    ''' the label reads "123,(Gada nr.5)"; when GadaID is null the label shows just "123".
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
    ''' Selects in the list the entry whose account number (the number its text starts with) is
    ''' konts.
    ''' </summary>
    Private Shared Sub IzveletiesKontu(Saraksts As ComboBox, konts As String)
        ' Val reads the leading number of the entry text: "2110  Preces" gives 2110, then "2110".
        ' The loop does not stop at the first match, so the last matching entry wins.
        For i As Integer = 0 To Saraksts.Items.Count - 1
            If CStr(Val(Saraksts.Items(i))).Trim = konts Then Saraksts.SelectedIndex = i
        Next
    End Sub

    ''' <summary>
    ''' The Debets and Kredits columns exist from the start but stay hidden until Command5 shows
    ''' them. Every row still carries its accounts.
    ''' </summary>
    Private Sub Frmpz11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Now
            IGrid1.Rows.Clear()
            IGrid1.Header.AllowPress = False
            IGrid1.Cols.Add("1", "Nosaukums", 200)
            IGrid1.Cols.Add("2", "Vienība")
            IGrid1.Cols.Add("3", "Daudzums")
            IGrid1.Cols.Add("4", "Cena")
            IGrid1.Cols.Add("5", "Summa")
            IGrid1.Cols.Add("Partija", "Partija")
            IGrid1.Cols.Add("PartijaPazime", "PartijaPazime")
            IGrid1.Cols("PartijaPazime").Visible = False
            IGrid1.Cols.Add("Debets", "Debets")
            IGrid1.Cols.Add("Kredits", "Kredīts")
            IGrid1.Cols("Debets").Visible = False
            IGrid1.Cols("Kredits").Visible = False
            IGrid1.Cols("Debets").CellStyle.BackColor = Color.Lime
            IGrid1.Cols("Kredits").CellStyle.BackColor = Color.Lime
            IGrid1.Cols("2").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("3").CellStyle.FormatString = "{0:0.####}"
            IGrid1.Cols("4").CellStyle.FormatString = "{0:0.00####}"
            IGrid1.Cols("5").CellStyle.FormatString = "{0:0.00}"
            For Each k As String In New String() {"3", "4", "5"}
                IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next
            ' Only goods of groups 2 and 3 can be chosen. ComboPreferValue stores PreceID in the
            ' cell while the name is shown, which is why column "1" holds a code.
            Using cmd As New OleDbCommand("SELECT Nosaukums, PreceID FROM Prece WHERE PakPreGru = 2 Or PakPreGru = 3 ORDER BY Nosaukums", DBcnn)
                Dim Preces As New TenTec.Windows.iGridLib.iGDropDownList
                Preces.FillWithData(cmd, "PreceID", "Nosaukums")
                Preces.MaxVisibleRowCount = 15
                Preces.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                Preces.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                IGrid1.Cols("1").CellStyle.DropDownControl = Preces
                IGrid1.Cols("1").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
                IGrid1.Cols("1").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

                Dim Konti As New TenTec.Windows.iGridLib.iGDropDownList
                cmd.CommandText = "SELECT Konts, Nosaukums, Tips FROM Account WHERE Sinan = 1 ORDER BY Konts"
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        ' Only accounts of Tips 4 become warehouses in Combo3. The account
                        ' drop-down lists every synthetic account, with the account number as the
                        ' stored value.
                        If CInt(r("Tips")) = 4 Then Combo3.Items.Add(CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                        Konti.Items.Add(CStr(r("Konts")), CStr(r("Konts")) & "  " & CStr(r("Nosaukums")))
                    End While
                End Using
                Konti.MaxVisibleRowCount = 15
                For Each k As String In New String() {"Debets", "Kredits"}
                    IGrid1.Cols(k).CellStyle.DropDownControl = Konti
                    IGrid1.Cols(k).CellStyle.TypeFlags = CType(12, TenTec.Windows.iGridLib.iGCellTypeFlags)
                Next

                ' The series list holds each distinct Rezerve1 value found in Hrono.
                cmd.CommandText = "SELECT Rezerve1 FROM Hrono GROUP BY Rezerve1 ORDER BY Rezerve1"
                Using r As OleDbDataReader = cmd.ExecuteReader
                    While r.Read
                        Combo10.Items.Add(Convert.ToString(r("Rezerve1")))
                    End While
                End Using
            End Using
            Combo1.Items.Add("Pieņemšanas akts")
            Combo1.Text = "Pieņemšanas akts"
            ' The first warehouse is selected before Pārbūvēttabulu, so the empty row it adds
            ' already gets that warehouse as debit.
            If Combo3.Items.Count > 0 Then Combo3.SelectedIndex = 0
            Pārbūvēttabulu()
        Catch ex As Exception
            Cursor = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to a new document with one empty row. The date, title, warehouse, series and
    ''' Check1 keep their values, so several documents can be entered in a row.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        Text2.Text = ""
        Text1.Text = ""
        Label5.Text = "Jauns"
        hronoidentifikacija = -1
        IGrid1.Rows.Clear()
        Command2_Click(Command2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Picking goods looks up the unit and batch flag. Unknown goods leave the code empty, which
    ''' btn_Save_Click then refuses.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            Dim r As Integer = e.RowIndex
            If e.ColIndex = IGrid1.Cols("1").Index Then
                Dim kods As String = Convert.ToString(IGrid1.Cells(r, e.ColIndex).Value)
                Using cmd As New OleDbCommand("SELECT PreceID, Mervieniba, PartijaPazime FROM Prece WHERE PreceID = ?", DBcnn)
                    cmd.Parameters.AddWithValue("@PreceID", kods)
                    Using rd As OleDbDataReader = cmd.ExecuteReader
                        If rd.Read Then
                            kods = CStr(rd("PreceID"))
                            IGrid1.Cells(r, "2").Value = Convert.ToString(rd("Mervieniba"))
                            IGrid1.Cells(r, "PartijaPazime").Value = CInt(rd("PartijaPazime")) <> 0
                        Else
                            kods = ""
                            IGrid1.Cells(r, "2").Value = ""
                            IGrid1.Cells(r, "PartijaPazime").Value = False
                        End If
                    End Using
                End Using
                IGrid1.Cells(r, "1").Value = kods
            End If
            ' An empty or zero quantity becomes 1, which also keeps the division below from
            ' dividing by zero.
            If CDec(IGrid1.Cells(r, "3").Value) = 0 Then IGrid1.Cells(r, "3").Value = 1D
            ' Only an edit of the amount works the price back from it: amount 10 and quantity 4
            ' give 10/4×10000 = 25000, times 0.0001 = 2.5. Any other edit, including the goods or
            ' Partija, recomputes the amount as quantity × price.
            If e.ColIndex = IGrid1.Cols("5").Index Then
                IGrid1.Cells(r, "4").Value = Apalot(CDec(IGrid1.Cells(r, "5").Value) / CDec(IGrid1.Cells(r, "3").Value) * 10000) * 0.0001D
            Else
                IGrid1.Cells(r, "5").Value = Apalot(CDec(IGrid1.Cells(r, "3").Value) * CDec(IGrid1.Cells(r, "4").Value))
            End If
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        ' The batch cell opens for editing only when the goods are flagged as batch-tracked.
        ' btn_Save_Click clears Partija on the other rows.
        If e.ColIndex = IGrid1.Cols("Partija").Index AndAlso Not CBool(IGrid1.Cells(e.RowIndex, "PartijaPazime").Value) Then e.DoDefault = False
    End Sub

    ''' <summary>
    ''' Changing the warehouse overwrites the debit account on every row, including accounts edited
    ''' by hand.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo3.SelectedIndexChanged
        If Combo3.SelectedIndex = -1 Then Exit Sub
        For j As Integer = 0 To IGrid1.Rows.Count - 1
            IGrid1.Cells(j, "Debets").Value = CStr(Val(Combo3.Text)).Trim
        Next
    End Sub

    ''' <summary>
    ''' A new row gets quantity 1, price and amount 0, and the warehouse number as debit: "2110
    ''' Preces" in Combo3 gives "2110". Its credit comes from the setting
    ''' frmpzpar-pienakts-kredienem.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            IGrid1.Rows.Add()
            Dim n As Integer = IGrid1.Rows.Count - 1
            IGrid1.Cells(n, "1").Value = ""
            IGrid1.Cells(n, "3").Value = 1D
            IGrid1.Cells(n, "4").Value = 0D
            IGrid1.Cells(n, "5").Value = 0D
            IGrid1.Cells(n, "Partija").Value = ""
            IGrid1.Cells(n, "PartijaPazime").Value = False
            IGrid1.Cells(n, "Debets").Value = CStr(Val(Combo3.Text)).Trim
            IGrid1.Cells(n, "Kredits").Value = GetAtslega("frmpzpar-pienakts-kredienem")
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' At least one row is always kept.
        If Not IsNothing(IGrid1.CurRow) And IGrid1.Rows.Count > 1 Then IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        ' Fetches the next number for document type 13.
        Text2.Text = GetDokumentaNumuru(13, "")
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        Dim radit As Boolean = Not IGrid1.Cols("Debets").Visible
        IGrid1.Cols("Debets").Visible = radit
        IGrid1.Cols("Kredits").Visible = radit
        Command5.Text = IIf(radit, "Nerādīt kontējumus", "Rādīt kontējumus")
    End Sub

    ''' <summary>
    ''' Checks the document as frmpz15 does, then writes it as Hrono.Tips 13 of the own company
    ''' with one goods line (Hronokont.Tips 1) per row, in the balance currency.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        ' The checks run in order, and the first failure stops the save before anything is
        ' written. A grid row check also moves the current cell to the offending cell.
        Try
            Text2.Text = Trim(Text2.Text)
            If Text2.Text = "" Then
                MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Combo3.SelectedIndex = -1 Then
                MessageBox.Show("Nav norādīta noliktava no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If CStr(IGrid1.Cells(i, "1").Value) = "" Then
                    IGrid1.SetCurCell(i, "1")
                    MessageBox.Show("Norādīta neeksistējošās preces nosaukums vai nav ievadīts !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If CBool(IGrid1.Cells(i, "PartijaPazime").Value) Then
                    ' Spaces are removed from batch numbers before the empty check, so a batch of
                    ' only spaces is refused.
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
            ' With hronoidentifikacija -1 a new header is written; otherwise the saved document is
            ' overwritten. -1 returned means nothing was written, and the lines are left alone.
            Dim hronoID As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikacija, IIf(Check1.Checked, 1, 0), DateTimePicker1.Value, DateTimePicker1.Value, New Date(1900, 1, 1), 13, Trim(Combo1.Text), Text2.Text, Sistēmdati.BilancesValuta, DatuIegūšana.PasuPersonalID(), Trim(Text1.Text), Trim(Combo10.Text), "", "", "", "", -1)
            If hronoID = -1 Then Exit Sub
            ' Old lines are deleted before the rows are written again, so an overwrite replaces
            ' every line. For a new document the delete finds nothing.
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & hronoID, Me.Name)
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                ' The row amount goes into both amount arguments, and the price is passed as
                ' Double.
                DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid1.Cells(i, "Debets").Value), CDec(IGrid1.Cells(i, "3").Value), CStr(IGrid1.Cells(i, "Kredits").Value), CStr(IGrid1.Cells(i, "1").Value), CDec(IGrid1.Cells(i, "5").Value), CDec(IGrid1.Cells(i, "5").Value), "", 1, "", "", "", CDbl(CDec(IGrid1.Cells(i, "4").Value)), "", CStr(IGrid1.Cells(i, "Partija").Value), "")
            Next
            If Val(GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & hronoID, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' After a save the form returns to a new document. A second save therefore creates
            ' another document rather than overwriting this one.
            Pārbūvēttabulu()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub btn_Print_Click(sender As Object, e As EventArgs) Handles btn_Print.Click
        Try
            ' The viewer gets the document title as its kind before the arpz11 report is run into
            ' it.
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = Trim(Combo1.Text)}
            Dim Atskaite = New arpz11
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
