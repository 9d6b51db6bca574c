Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' Data-entry window for a payment order, stored as one Hrono row of Tips 1 in the currency of the
''' paying bank account (Combo1, an account of Tips 2) with one Hronokont line: debit the
''' counter-account (Combo2), credit the bank account, which is how the bank reports (arbanka2)
''' read payment orders. The number comes from the numbering of "Maksājuma uzdevums kontam"
''' (document type 1 and the bank account, frmdokautonumuracija).
''' </summary>
Friend Class frmmu

    ''' <summary>
    ''' Hrono ID that the next save writes to: 0 for a new payment order.
    ''' </summary>
    Dim hronoidentifikācija As Integer

    ''' <summary>
    ''' Switches the window to editing payment order IDE; uzstādījumi only loads it.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            hronoidentifikācija = IDE
            Label11.Text = CStr(IDE) & ",(Gada nr." & CStr(DatuIegūšana.GadaID_No_HronoID(IDE)) & ")"
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstādītlabojumu; IDE=" & IDE, ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills the window from payment order IDE. Another type closes the window, as in frmkvits.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Try
            Using cmOle As New OleDbCommand("SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID", DBcnn)
                Using DR As OleDbDataReader = cmOle.ExecuteReader()
                    If DR.Read = False Then
                        MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Function
                    End If
                    If CInt(DR("Hrono.Tips")) <> 1 Then
                        MessageBox.Show("Forma 'frmmu' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                        Exit Function
                    End If
                    DateTimePicker1.Value = CDate(DR("Datums"))
                    Combo1.SelectedValue = CStr(DR("KKonts"))
                    Combo2.SelectedValue = CStr(DR("DKonts"))
                    Text1.Text = CStr(DR("Docnr"))
                    cbx_Klients.SelectedValue = CInt(DR("PersonalID"))
                    Text2.Text = CStr(DR("Pamatojums"))
                    Text3.Text = CDec(DR("Summa")).ToString("0.00")
                End Using
            End Using
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstādījumi; IDE=" & IDE, ex)
        End Try
    End Function

    Private Sub frmmu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            hronoidentifikācija = 0
            Label11.Text = "Jauns"
            DateTimePicker1.Value = Date.Now

            Dim Bankas As DataTable = DAL.GetDataTable(Me.Name, "SELECT Konts, Konts + ' - ' + Nosaukums AS Nosaukums FROM Account WHERE Tips = 2 AND Sinan = 1 ORDER BY Konts")
            Combo1.ValueMember = "Konts"
            Combo1.DisplayMember = "Nosaukums"
            Combo1.DataSource = Bankas
            Combo1.SelectedIndex = -1

            Dim Konti As DataTable = DAL.GetDataTable(Me.Name, "SELECT Konts, Konts + ' - ' + Nosaukums AS Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts")
            Combo2.ValueMember = "Konts"
            Combo2.DisplayMember = "Nosaukums"
            Combo2.DataSource = Konti
            Combo2.SelectedIndex = -1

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

            ' Text templates of "Maksājuma uzdevumam - Pamatojums" (frmtekstusagatves).
            Text2.Items.Clear()
            For i As Integer = 0 To Tekstu_Sagatves_Daudzums - 1
                Dim txt As String = Trim(DatuIegūšana.GetAtslega("txtmupamat" & Trim(Str(i))))
                If txt <> "" Then Text2.Items.Add(txt)
            Next

        Catch ex As Exception
            ErrorSystem.KludaEx("frmmu_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Label2 shows the currency of the bank account, the currency of the payment order.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            Label2.Text = ""
            If Combo1.SelectedIndex = -1 Then Exit Sub
            Label2.Text = Convert.ToString(DAL.SelectScalar(Me.Name, "SELECT Valuta FROM Account WHERE Konts = ?", New String() {"@Konts"}, New Object() {CStr(Combo1.SelectedValue)}))
        Catch ex As Exception
            ErrorSystem.KludaEx("Combo1_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the next number of the payment orders of the chosen bank account.
    ''' </summary>
    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        If Combo1.SelectedIndex = -1 Then Exit Sub
        Text1.Text = DatuIegūšana.GetDokumentaNumuru(1, CStr(Combo1.SelectedValue))
    End Sub

    ''' <summary>
    ''' Saves the payment order. Each check shows its message and leaves it unsaved; then the Hrono
    ''' row is written through DatuIevade.AddHrono and its one line through DatuIevade.AddHronoKont,
    ''' the amount in the balance currency at the rate of the payment date.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            If Combo1.SelectedIndex = -1 Then
                MessageBox.Show("Nav izvēlēts konts! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Text1.Text = Trim(Text1.Text)
            If Text1.Text = "" Then
                MessageBox.Show("Nav ievadīts dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If cbx_Klients.SelectedIndex <= 0 Then
                MessageBox.Show("Nav norādīts klients no klientu saraksta!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim Summa As Decimal = If(IsNumeric(Text3.Text), Dažādi.Apalot(CDec(Text3.Text)), 0D)
            If Summa <= 0 Then
                MessageBox.Show("Nav ievadīta maksājuma summa !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Text3.Focus()
                Exit Sub
            End If

            If Combo2.SelectedIndex = -1 OrElse Not DatuPārbaude.KontsEksiste(CStr(Combo2.SelectedValue)) Then
                MessageBox.Show("Nav norādīts debeta konts no kontu plāna!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbCrLf & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim Kurss As Decimal = DatuIegūšana.Valkurss(Label2.Text, DateTimePicker1.Value)
            If Kurss = 0 Then
                MessageBox.Show("Valūtas kurss nav ievadīts! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor
            Dim savahronindeksis As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikācija, 1, DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker1.Value, 1, "Maksājuma uzdevums", Text1.Text, Label2.Text, CInt(cbx_Klients.SelectedValue), Trim(Text2.Text), "", "", "", "", "", -1)
            If savahronindeksis = -1 Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & savahronindeksis, Me.Name)
            DatuIevade.AddHronoKont(-1, savahronindeksis, CStr(Combo2.SelectedValue), 0D, CStr(Combo1.SelectedValue), "0", Dažādi.Apalot(Summa * Kurss), Summa, "", 0, "", "", "", 0.0, "", "", "")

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
    ''' Readies the window for the next new payment order; date, bank account and client stay.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        hronoidentifikācija = 0
        Label11.Text = "Jauns"
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Pārbūvēttabulu()
    End Sub

End Class
