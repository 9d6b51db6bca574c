Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Data-entry window for an ordinary posting, stored as one Hrono row of Tips 0 with one Hronokont
''' line per IGrid1 row. IGrid1 column keys: "1" the amount in the document currency (Combo5),
''' "2" the amount in the balance currency, "3" the debit account, "4" the credit account, "5" the
''' note; argrama prints them with the header fields Combo3 (document), TextBox1 and Text1 (series
''' and number), DateTimePicker1, cbx_Klients and Text2 (the reason).
''' </summary>
Friend Class frmgrama

    ''' <summary>
    ''' Hrono ID that the next save writes to: 0 for a new posting. Uzstādītlabojumu sets it to the
    ''' posting opened for editing, and Pārbūvēttabulu resets it after every save.
    ''' </summary>
    Dim hronoidentifikācija As Integer

    ''' <summary>
    ''' Switches the window to editing posting IDE. uzstādījumi only loads the data; without this
    ''' a save writes a new posting.
    ''' </summary>
    Public Function Uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            hronoidentifikācija = IDE
            Label5.Text = CStr(IDE) & ",(Gada nr." & CStr(DatuIegūšana.GadaID_No_HronoID(IDE)) & ")"
        Catch ex As Exception
            ErrorSystem.KludaEx("Uzstādītlabojumu; IDE=" & IDE, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills the window from posting IDE. A posting of another type closes the window, as in
    ''' frmkvits.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Try
            Using cmOle As New OleDbCommand("SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID", DBcnn)
                Using DR As OleDbDataReader = cmOle.ExecuteReader()
                    If DR.Read = False Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    End If
                    If CInt(DR("Hrono.Tips")) <> 0 Then
                        MessageBox.Show("Forma 'frmgrama' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                        Exit Function
                    End If

                    DateTimePicker1.Value = CDate(DR("Datums"))
                    Combo3.Text = CStr(DR("DocName"))
                    TextBox1.Text = Convert.ToString(DR("Hrono.Rezerve1"))
                    Text1.Text = CStr(DR("Docnr"))
                    Combo5.Text = CStr(DR("Valutaskods"))
                    cbx_Klients.SelectedValue = CInt(DR("PersonalID"))
                    Text2.Text = CStr(DR("Pamatojums"))

                    IGrid1.Rows.Clear()
                    Do
                        Dim r As Integer = IGrid1.Rows.Count
                        IGrid1.Rows.Add()
                        IGrid1.Cells(r, "1").Value = CDec(DR("Summa"))
                        IGrid1.Cells(r, "2").Value = CDec(DR("SummaLVL"))
                        IGrid1.Cells(r, "3").Value = CStr(DR("DKonts"))
                        IGrid1.Cells(r, "4").Value = CStr(DR("KKonts"))
                        IGrid1.Cells(r, "5").Value = CStr(DR("Text"))
                    Loop While DR.Read
                End Using
            End Using
            IGrid1.Rows.AutoHeight()

        Catch ex As Exception
            ErrorSystem.KludaEx("uzstādījumi; IDE=" & IDE, ex)
        End Try
    End Function

    Private Sub frmgrama_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            hronoidentifikācija = 0
            Label5.Text = "Jauns"
            DateTimePicker1.Value = Date.Now

            IGrid1.Rows.Clear()
            IGrid1.Header.AllowPress = False
            IGrid1.Cols.Add("1", "Summa")
            IGrid1.Cols.Add("2", "Summa," & Sistēmdati.BilancesValuta)
            IGrid1.Cols.Add("3", "Debets")
            IGrid1.Cols.Add("4", "Kredīts")
            IGrid1.Cols.Add("5", "Piezīmes")
            IGrid1.Cols("1").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("1").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            IGrid1.Cols("1").CellStyle.ValueType = GetType(Decimal)
            IGrid1.Cols("2").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("2").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            IGrid1.Cols("2").CellStyle.ReadOnly = iGBool.True
            IGrid1.Cols("3").CellStyle.BackColor = System.Drawing.Color.Lime
            IGrid1.Cols("4").CellStyle.BackColor = System.Drawing.Color.Lime

            Dim Konti As New iGDropDownList
            Using komanda As New OleDbCommand("SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts", DBcnn)
                Using DR As OleDbDataReader = komanda.ExecuteReader
                    Do While DR.Read
                        Konti.Items.Add(CStr(DR("Konts")), CStr(DR("Konts")) & " - " & CStr(DR("Nosaukums")))
                    Loop
                End Using

                ' Suggests up to 10 document names already used on postings.
                komanda.CommandText = "SELECT TOP 10 DocName FROM Hrono WHERE Tips = 0 GROUP BY DocName ORDER BY DocName"
                Using DR As OleDbDataReader = komanda.ExecuteReader
                    Do While DR.Read
                        Combo3.Items.Add(CStr(DR("DocName")))
                    Loop
                End Using
            End Using
            Konti.AutoWidth = True
            Konti.MaxVisibleRowCount = 15
            Konti.SearchAsType.DropDownMode = iGSearchAsTypeMode.AutoDropDown
            Konti.SearchAsType.MatchRule = iGMatchRule.StartsWith
            For Each k As String In {"3", "4"}
                IGrid1.Cols(k).CellStyle.DropDownControl = Konti
                IGrid1.Cols(k).CellStyle.TypeFlags = iGCellTypeFlags.DropDownList
                IGrid1.Cols(k).CellStyle.SingleClickEdit = iGBool.True
            Next
            IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
            Combo3.Text = "Grāmatojums"

            ' The client list with a blank first row (-1), as the customer list of frmpz15.
            Dim Klienti As DataTable = DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name + ' ' + Vards AS CustomerName FROM Personal WHERE Tips < 5 ORDER BY Name, Vards")
            Dim Tuksa As DataRow = Klienti.NewRow()
            Tuksa("PersonalID") = -1
            Tuksa("CustomerName") = ""
            Klienti.Rows.InsertAt(Tuksa, 0)
            cbx_Klients.ValueMember = "PersonalID"
            cbx_Klients.DisplayMember = "CustomerName"
            cbx_Klients.DataSource = Klienti
            cbx_Klients.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            cbx_Klients.AutoCompleteSource = AutoCompleteSource.ListItems
            cbx_Klients.SelectedIndex = 0

            ' Text templates of "Grāmatojumam - Pamatojums" (frmtekstusagatves).
            Text2.Items.Clear()
            For i As Integer = 0 To Tekstu_Sagatves_Daudzums - 1
                Dim txt As String = Trim(DatuIegūšana.GetAtslega("txtgrampamat" & Trim(Str(i))))
                If txt <> "" Then Text2.Items.Add(txt)
            Next

            ' The balance currency must stay item 0.
            Combo5.Items.Add(Sistēmdati.BilancesValuta)
            Using komanda As New OleDbCommand("SELECT Kods FROM Nauda ORDER BY Kods", DBcnn)
                Using DR As OleDbDataReader = komanda.ExecuteReader
                    Do While DR.Read
                        If CStr(DR("Kods")) <> Sistēmdati.BilancesValuta Then Combo5.Items.Add(CStr(DR("Kods")))
                    Loop
                End Using
            End Using
            Combo5.SelectedIndex = 0

        Catch ex As Exception
            ErrorSystem.KludaEx("frmgrama_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The balance-currency amount of every row: the amount times the rate of Combo5 on the
    ''' posting date (1 for the balance currency), rounded to cents.
    ''' </summary>
    Private Sub Aprekinat()
        Dim Kurss As Decimal = DatuIegūšana.Valkurss(Combo5.Text, DateTimePicker1.Value)
        Label6.Text = CStr(Kurss)
        For r As Integer = 0 To IGrid1.Rows.Count - 1
            If Not IsNumeric(IGrid1.Cells(r, "1").Value) Then IGrid1.Cells(r, "1").Value = 0D
            IGrid1.Cells(r, "1").Value = Dažādi.Apalot(CDec(IGrid1.Cells(r, "1").Value))
            IGrid1.Cells(r, "2").Value = Dažādi.Apalot(CDec(IGrid1.Cells(r, "1").Value) * Kurss)
        Next
    End Sub

    ''' <summary>
    ''' A currency without a rate on the date opens frmValuta to enter one, as frmkvits does.
    ''' </summary>
    Private Sub Combo5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo5.SelectedIndexChanged
        Try
            IGrid1.Cols("1").Text = "Summa," & Combo5.Text
            IGrid1.Cols("2").Visible = Combo5.Text <> Sistēmdati.BilancesValuta
            If DatuIegūšana.Valkurss(Combo5.Text, DateTimePicker1.Value) = 0 Then
                MessageBox.Show("Nav noteikts valūtas kurss uz " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & vbCrLf & "Lūdzu ievadiet !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dažādi.ParaditF(frmValuta)
                ' Mono raises no Activated here when frmValuta saves or closes: the amounts are worked out when it saves, if this window is open.
                AddHandler frmValuta.Command1.Click, Sub() If Not IsDisposed Then frmgrama_Activated(Me, EventArgs.Empty)
                Application.DoEvents()
                frmValuta.Option2.Checked = True
                frmValuta.uzstadijumi(Combo5.Text)
                frmValuta.DateTimePicker1.Value = DateTimePicker1.Value
                Application.DoEvents()
                frmValuta.txtkurss.Focus()
            End If
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("Combo5_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A rate entered in frmValuta is picked up when the user comes back, and when frmValuta saves
    ''' it (Combo5_SelectedIndexChanged).
    ''' </summary>
    Private Sub frmgrama_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated, DateTimePicker1.ValueChanged
        Try
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmgrama_Activated", ex)
        End Try
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Try
            If e.ColIndex = 0 Then Aprekinat()
            IGrid1.Cols(e.ColIndex).AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("IGrid1_AfterCommitEdit", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a posting line with a zero amount and no accounts.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Dim r As Integer = IGrid1.Rows.Count
        IGrid1.Rows.Add()
        IGrid1.Cells(r, "1").Value = 0D
        IGrid1.Cells(r, "2").Value = 0D
        IGrid1.Cells(r, "3").Value = ""
        IGrid1.Cells(r, "4").Value = ""
        IGrid1.Cells(r, "5").Value = ""
        IGrid1.Rows.AutoHeight()
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    ''' <summary>
    ''' Fetches the next number of the ordinary posting (document type 0).
    ''' </summary>
    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        Text1.Text = DatuIegūšana.GetDokumentaNumuru(0, "")
    End Sub

    ''' <summary>
    ''' Saves the posting. Each check shows its message and leaves the posting unsaved, in the order
    ''' frmkvits checks a receipt; then the Hrono row is written through DatuIevade.AddHrono (a new
    ''' one, or the one opened for editing), its old lines are deleted and every row is written
    ''' through DatuIevade.AddHronoKont.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Text1.Text = Trim(Text1.Text)
            If Text1.Text = "" Then
                MessageBox.Show("Nav ievadīts dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The duplicate check covers only posted records with the same series and number in
            ' the same calendar year, other than the one being edited.
            If Val(DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then
                Using komanda As New OleDbCommand("SELECT * FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND HronoID <> ? AND YEAR(Datums) = '" & DateTimePicker1.Value.ToString("yyyy") & "'", DBcnn)
                    komanda.Parameters.AddWithValue("@Rezerve1", Trim(TextBox1.Text))
                    komanda.Parameters.AddWithValue("@Docnr", Text1.Text)
                    komanda.Parameters.AddWithValue("@HronoID", hronoidentifikācija)
                    Using DR As OleDbDataReader = komanda.ExecuteReader
                        If DR.Read Then
                            If MessageBox.Show("Datubāzē ir grāmatojums ar tādu pašu sēriju un numuru datumā:" & CDate(DR("Datums")).ToString("dd.MM.yyyy") & vbCrLf & "Vai tomēr grāmatot šo jauno grāmatojumu?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                                Exit Sub
                            End If
                        End If
                    End Using
                End Using
            End If

            If cbx_Klients.SelectedIndex <= 0 Then
                MessageBox.Show("Nav norādīts klients no klientu saraksta!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If IGrid1.Rows.Count = 0 Then
                MessageBox.Show("Nav ievadīta neviena grāmatojuma rinda !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbCrLf & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If DatuIegūšana.Valkurss(Combo5.Text, DateTimePicker1.Value) = 0 Then
                MessageBox.Show("Valūtas kurss nav ievadīts! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For r As Integer = 0 To IGrid1.Rows.Count - 1
                If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(r, "3").Value)) Then
                    MessageBox.Show("Nav norādīts debeta konts no kontu plāna!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    IGrid1.SetCurCell(r, 2)
                    Exit Sub
                End If
                If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(r, "4").Value)) Then
                    MessageBox.Show("Nav norādīts kredīta konts no kontu plāna!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    IGrid1.SetCurCell(r, 3)
                    Exit Sub
                End If
            Next

            Cursor = Cursors.WaitCursor
            Aprekinat()

            Dim savahronindeksis As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikācija, 1, DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker1.Value, 0, Trim(Combo3.Text), Text1.Text, Combo5.Text, CInt(cbx_Klients.SelectedValue), Trim(Text2.Text), Trim(TextBox1.Text), "", "", "", "", -1)
            If savahronindeksis = -1 Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' All lines are deleted and written again, so editing replaces every line.
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & savahronindeksis, Me.Name)
            For r As Integer = 0 To IGrid1.Rows.Count - 1
                DatuIevade.AddHronoKont(-1, savahronindeksis, CStr(IGrid1.Cells(r, "3").Value), 0D, CStr(IGrid1.Cells(r, "4").Value), "0",
                                        CDec(IGrid1.Cells(r, "2").Value), CDec(IGrid1.Cells(r, "1").Value), CStr(IGrid1.Cells(r, "5").Value), 0, "", "", "", 0.0, "", "", "")
            Next

            Cursor = Cursors.Default
            If Val(DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbCrLf & "Reģistrēts ar unik. kārtas nr. " & savahronindeksis & vbCrLf & "Reģistrēts ar gada kārtas nr. " & DatuIegūšana.GadaID_No_HronoID(savahronindeksis), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Pārbūvēttabulu()

        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("ToolStripButton1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Readies the window for the next new posting; date, document name, currency and client stay.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        hronoidentifikācija = 0
        Label5.Text = "Jauns"
        Text1.Text = ""
        Text2.Text = ""
        IGrid1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Prints the posting as the window shows it through argrama in the preview form.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim viewer As New frmpirmsdruka
            Dim rep As New argrama
            rep.Uzstadijumi(Me)
            rep.Run()
            viewer.Viewer1.Document = rep.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(viewer)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("ToolStripButton2_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Pārbūvēttabulu()
    End Sub

End Class
