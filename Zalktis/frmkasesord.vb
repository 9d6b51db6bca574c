''' <summary>
''' Cash and bank order: one Hrono row of Tips 4 (kases ieņēmumu orderis), 5 (kases izdevumu
''' orderis), 2 (ienākošais bankas dokuments) or 3 (izejošais bankas dokuments) with one Hronokont
''' line per IGrid1 row. For Tips 2 and 4 the Combo6 account is debited and the row account
''' credited; for 3 and 5 the other way round, as arkasesord prints them. The reports arkieo,
''' arkieo1, arkizo and arkasesord read this window while they run.
''' </summary>
Friend Class frmkasesord

    ''' <summary>
    ''' Hrono.Tips of the document in the window; Combo3 sets it.
    ''' </summary>
    Friend gramatojtips As Integer = 4
    ''' <summary>
    ''' Hrono ID the next save writes to: 0 for a new document, set by uzstādītlabojumu for editing
    ''' and by a save, so saving again updates the same document.
    ''' </summary>
    Dim hronoidentifikācija As Integer
    ''' <summary>
    ''' Combo3 item order: the Hrono.Tips and the document name of each.
    ''' </summary>
    Private ReadOnly DokumentuTipi() As Integer = {4, 5, 2, 3}
    Private ReadOnly DokumentuNosaukumi() As String = {"Kases ieņēmumu orderis", "Kases izdevumu orderis", "Ienākošais bankas dokuments", "Izejošais bankas dokuments"}
    ''' <summary>
    ''' Account number and currency of each Combo6 item, by index.
    ''' </summary>
    Private ReadOnly Combo6Konti As New List(Of String)
    Private ReadOnly Combo6Valutas As New List(Of String)

    Private Sub frmkasesord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Me.WindowState = FormWindowState.Normal Then Me.SetBounds(0, 0, 760, 560)
            DateTimePicker1.Value = Date.Now
            Label5.Text = "Jauns"

            IGrid1.Rows.Clear()
            IGrid1.Header.AllowPress = False
            IGrid1.Cols.Add("1", "Summa", 100)
            IGrid1.Cols.Add("2", "Summa," & Sistēmdati.BilancesValuta, 100)
            IGrid1.Cols.Add("3", "Konts", 200)
            IGrid1.Cols.Add("4", "Piezīmes", 250)
            IGrid1.Cols("1").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("2").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("2").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("3").CellStyle.BackColor = System.Drawing.Color.Lime

            Dim konti As New TenTec.Windows.iGridLib.iGDropDownList
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts").Rows
                konti.Items.Add(CStr(rinda("Konts")), CStr(rinda("Konts")) & " " & CStr(rinda("Nosaukums")))
            Next
            konti.AutoWidth = True
            konti.MaxVisibleRowCount = 15
            konti.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.AutoDropDown
            konti.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
            IGrid1.Cols("3").CellStyle.DropDownControl = konti
            IGrid1.Cols("3").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue

            ' The client picker, as in frmvalkurss: one cell whose value is the PersonalID and -1 for
            ' none.
            IGrid2.Cols.Add("0", "0")
            IGrid2.Rows.Add()
            IGrid2.Header.Visible = False
            Dim klienti As New TenTec.Windows.iGridLib.iGDropDownList
            klienti.Items.Add(-1, "")
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards").Rows
                klienti.Items.Add(CInt(rinda("PersonalID")), CStr(rinda("Name")) & " " & CStr(rinda("Vards")))
            Next
            klienti.AutoWidth = True
            klienti.MaxVisibleRowCount = 15
            klienti.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
            klienti.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
            IGrid2.Cols("0").CellStyle.DropDownControl = klienti
            IGrid2.Cols("0").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
            IGrid2.Cols("0").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
            IGrid2.Cols("0").Width = IGrid2.Width - 1
            IGrid2.Cells(0, 0).Value = -1

            Combo3.Items.Clear()
            Combo3.Items.AddRange(DokumentuNosaukumi)
            ' Selecting the type fills the account and text lists through Combo3_SelectedIndexChanged.
            Combo3.SelectedIndex = Array.IndexOf(DokumentuTipi, gramatojtips)
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the window for a new document of the given Hrono.Tips (2 to 5).
    ''' </summary>
    Friend Sub JaunsDokuments(tips As Integer)
        Pārbūvēttabulu()
        Combo3.SelectedIndex = Array.IndexOf(DokumentuTipi, tips)
    End Sub

    ''' <summary>
    ''' Switches the window to editing the document IDE; without it a save of a loaded document
    ''' writes a new one.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
            hronoidentifikācija = IDE
            Label5.Text = CStr(IDE) & ",(Gada nr." & CStr(DatuIegūšana.GadaID_No_HronoID(IDE)) & ")"
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstādītlabojumu", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills the window from the document IDE. Only Tips 2 to 5 are accepted.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
        Try
            Dim dok As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID")
            If dok.Rows.Count = 0 Then
                MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Dim pirmā As DataRow = dok.Rows(0)
            Dim tips As Integer = CInt(pirmā("Hrono.Tips"))
            If Array.IndexOf(DokumentuTipi, tips) = -1 Then
                MessageBox.Show("Forma 'frmkasesord' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Function
            End If

            JaunsDokuments(tips)
            DateTimePicker1.Value = CDate(pirmā("Datums"))
            Text1.Text = CStr(pirmā("DocNr"))
            IGrid2.Cells(0, 0).Value = CInt(pirmā("PersonalID"))
            Combo1.Text = CStr(pirmā("Pamatojums"))
            Combo2.Text = Convert.ToString(pirmā("Hrono.Rezerve2"))

            ' The cash or bank account is the debit side for Tips 2 and 4 and the credit side for 3
            ' and 5; the other side of each line goes to the row.
            Dim naudasPuse As String = IIf(tips = 2 Or tips = 4, "DKonts", "KKonts")
            Dim otraPuse As String = IIf(tips = 2 Or tips = 4, "KKonts", "DKonts")
            Dim konts As String = CStr(pirmā(naudasPuse))
            If Combo6Konti.IndexOf(konts) = -1 Then
                ' An account no longer of the cash or bank kind is still shown, so the document
                ' opens as it was saved.
                Combo6Konti.Add(konts)
                Combo6Valutas.Add(CStr(pirmā("Valutaskods")))
                Combo6.Items.Add(konts)
            End If
            Combo6.SelectedIndex = Combo6Konti.IndexOf(konts)
            Label18.Text = CStr(pirmā("Valutaskods"))

            IGrid1.Rows.Clear()
            For Each rinda As DataRow In dok.Rows
                IGrid1.Rows.Add()
                IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CDec(rinda("Summa"))
                IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDec(rinda("SummaLVL"))
                IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(rinda(otraPuse))
                IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = CStr(rinda("Text"))
            Next
            Aprekinat(False)
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstādījumi; ide=" & IDE.ToString, ex)
        End Try
    End Function

    ''' <summary>
    ''' Resets the window for a new document of the same type; the date and account stay.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
        hronoidentifikācija = 0
        Label5.Text = "Jauns"
        Text1.Text = ""
        Combo1.Text = ""
        Combo2.Text = ""
        IGrid2.Cells(0, 0).Value = -1
        IGrid1.Rows.Clear()
        Aprekinat(False)
    End Sub

    ''' <summary>
    ''' A new type changes the caption the reports print, the accounts offered (Account.Tips 1 for
    ''' cash orders, 2 for bank documents) and the text templates of frmtekstusagatves.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo3.SelectedIndexChanged
        Try
            If Combo3.SelectedIndex = -1 Then Exit Sub
            gramatojtips = DokumentuTipi(Combo3.SelectedIndex)
            Me.Text = DokumentuNosaukumi(Combo3.SelectedIndex)
            Combo2.Enabled = gramatojtips = 4 Or gramatojtips = 5
            ToolStripButton3.Enabled = gramatojtips = 4

            Combo6Konti.Clear()
            Combo6Valutas.Clear()
            Combo6.Items.Clear()
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Valuta FROM Account WHERE Sinan = 1 AND Tips = " & IIf(gramatojtips >= 4, 1, 2) & " ORDER BY Konts").Rows
                Combo6Konti.Add(CStr(rinda("Konts")))
                Combo6Valutas.Add(CStr(rinda("Valuta")))
                Combo6.Items.Add(CStr(rinda("Konts")) & " " & CStr(rinda("Nosaukums")))
            Next
            If Combo6.Items.Count > 0 Then Combo6.SelectedIndex = 0 Else Combo6_SelectedIndexChanged(Combo6, EventArgs.Empty)

            Dim pamats As String = Choose(Array.IndexOf(DokumentuTipi, gramatojtips) + 1, "txtkieopamat", "txtkizopamat", "txtiebdpamat", "txtizbdpamat")
            Dim pielikums As String = Choose(Array.IndexOf(DokumentuTipi, gramatojtips) + 1, "txtkieopielik", "txtkizopielik", "", "")
            Sagataves(Combo1, pamats)
            Sagataves(Combo2, pielikums)
        Catch ex As Exception
            ErrorSystem.KludaEx("Combo3_SelectedIndexChanged", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the list of a text box from the templates saved under the key prefix, keeping the
    ''' typed text.
    ''' </summary>
    Private Sub Sagataves(combo As ComboBox, prefikss As String)
        Dim teksts As String = combo.Text
        combo.Items.Clear()
        If prefikss <> "" Then
            For i As Integer = 0 To Tekstu_Sagatves_Daudzums - 1
                Dim sagatave As String = Trim(DatuIegūšana.GetAtslega(prefikss & Trim(Str(i))))
                If sagatave <> "" Then combo.Items.Add(sagatave)
            Next
        End If
        combo.Text = teksts
    End Sub

    ''' <summary>
    ''' The document currency is the account's currency; the rate is taken for the date.
    ''' </summary>
    Private Sub Combo6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo6.SelectedIndexChanged
        If Combo6.SelectedIndex = -1 Then
            Label18.Text = Sistēmdati.BilancesValuta
        Else
            Label18.Text = Combo6Valutas(Combo6.SelectedIndex)
        End If
        Aprekinat(True)
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Aprekinat(True)
    End Sub

    ''' <summary>
    ''' Takes the rate of Label18's currency on the date into Label3, recomputes each row's amount
    ''' in the balance currency as Apalot(Summa × rate) and the total. With paziņot, a missing rate
    ''' is reported.
    ''' </summary>
    Private Sub Aprekinat(paziņot As Boolean)
        ' The date and account change while Load is still building the grid.
        If IGrid1.Cols.Count = 0 Then Exit Sub
        Try
            Dim kurss As Decimal = DatuIegūšana.Valkurss(Label18.Text, DateTimePicker1.Value)
            Label3.Text = CStr(kurss)
            IGrid1.Cols("2").Text = "Summa," & Sistēmdati.BilancesValuta
            IGrid1.Cols("1").Text = "Summa," & Label18.Text
            Dim kopā As Decimal = 0
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim summa As Decimal = Dažādi.CipObjToDec(IGrid1.Cells(i, "1").Value)
                IGrid1.Cells(i, "1").Value = summa
                IGrid1.Cells(i, "2").Value = Dažādi.Apalot(summa * kurss)
                kopā += summa
            Next
            Label14.Text = kopā.ToString("0.00") & " " & Label18.Text
            If paziņot And kurss = 0 And Label18.Text <> "" And Me.Visible Then
                MessageBox.Show("Nav noteikts valūtas kurss uz " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & vbCrLf & "Lūdzu ievadiet !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("Aprekinat", ex)
        End Try
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        If e.ColIndex = IGrid1.Cols("1").Index Then Aprekinat(False)
    End Sub

    ''' <summary>
    ''' A new row gets the amount still missing to 0 and no account.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        IGrid1.Rows.Add()
        IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = 0D
        IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = 0D
        IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = ""
        IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = ""
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
        Aprekinat(False)
    End Sub

    ''' <summary>
    ''' The next number of the automatic numbering for this type and account (frmdokautonumuracija).
    ''' </summary>
    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        If Combo6.SelectedIndex = -1 Then Exit Sub
        Text1.Text = DatuIegūšana.GetDokumentaNumuru(gramatojtips, Combo6Konti(Combo6.SelectedIndex))
    End Sub

    ''' <summary>
    ''' What stops the document from being saved, in the words shown to the user; "" when it may be
    ''' saved.
    ''' </summary>
    Friend Function PārbaudītDatus() As String
        If Combo6.SelectedIndex = -1 Then Return "Nav izvēlēts " & IIf(gramatojtips >= 4, "kases", "bankas") & " konts!"
        If Trim(Text1.Text) = "" Then Return "Nav ievadīts dokumenta numurs"
        If CInt(IGrid2.Cells(0, 0).Value) = -1 Then Return "Nav norādīts klients no klientu saraksta!"
        If IGrid1.Rows.Count = 0 Then Return "Nav ievadīta neviena summas rinda !"
        For i As Integer = 0 To IGrid1.Rows.Count - 1
            If Dažādi.CipObjToDec(IGrid1.Cells(i, "1").Value) = 0 Then
                IGrid1.SetCurCell(i, "1")
                Return "Summas rindā " & CStr(i + 1) & " nav ievadīta summa!"
            End If
            If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(i, "3").Value)) Then
                IGrid1.SetCurCell(i, "3")
                Return "Nav norādīts konts no kontu plāna summas rindā " & CStr(i + 1) & "!"
            End If
        Next
        If DatuIegūšana.Valkurss(Label18.Text, DateTimePicker1.Value) = 0 Then Return "Nav noteikts valūtas kurss uz " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & " !"
        If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then Return "Nav iespējams iegrāmatojums noblokētā laika periodā." & vbCrLf & "Parametru izmainīšanai skatieties Administratora rīkos !"
        Return ""
    End Function

    ''' <summary>
    ''' Writes the document and returns its HronoID, or -1 when a check refuses it or the write
    ''' fails. The lines are deleted and written again, as frmkvits does.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            Aprekinat(False)
            Dim kļūda As String = PārbaudītDatus()
            If kļūda <> "" Then
                MessageBox.Show(kļūda, "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim konts As String = Combo6Konti(Combo6.SelectedIndex)
            Dim ID As Integer = DatuIevade.AddHrono(Me.Name, hronoidentifikācija, 1, DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker1.Value, gramatojtips, Me.Text, Trim(Text1.Text), Label18.Text, CInt(IGrid2.Cells(0, 0).Value), Trim(Combo1.Text), "", Trim(Combo2.Text), "", "", "", -1)
            If ID = -1 Then Return -1
            Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & ID, Me.Name)
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim rindasKonts As String = CStr(IGrid1.Cells(i, "3").Value)
                Dim debets As String = IIf(gramatojtips = 2 Or gramatojtips = 4, konts, rindasKonts)
                Dim kredīts As String = IIf(gramatojtips = 2 Or gramatojtips = 4, rindasKonts, konts)
                DatuIevade.AddHronoKont(-1, ID, debets, 0D, kredīts, "0", CDec(IGrid1.Cells(i, "2").Value), CDec(IGrid1.Cells(i, "1").Value), CStr(IGrid1.Cells(i, "4").Value), 0D, "", "", "", 0.0, "", "", "")
            Next
            hronoidentifikācija = ID
            uzstādītlabojumu(ID)
            If Val(DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
                MessageBox.Show("Grāmatojums saglabāts !" & vbCrLf & "Reģistrēts ar unik. kārtas nr. " & ID & vbCrLf & "Reģistrēts ar gada kārtas nr. " & DatuIegūšana.GadaID_No_HronoID(ID), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("Saglabat", ex)
            Return -1
        End Try
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Cursor = Cursors.WaitCursor
        Saglabat()
        Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        JaunsDokuments(gramatojtips)
    End Sub

    ''' <summary>
    ''' Builds the printed form of the document in the window: arkieo1 for a cash receipt order,
    ''' arkieo when arKvīti asks for the one with the tear-off receipt, arkizo for a cash payment
    ''' order and arkasesord for the bank documents.
    ''' </summary>
    Friend Function Izdruka(arKvīti As Boolean) As GrapeCity.ActiveReports.SectionReport
        Dim atskaite As GrapeCity.ActiveReports.SectionReport
        If gramatojtips = 4 Then
            If arKvīti Then atskaite = New arkieo Else atskaite = New arkieo1
        ElseIf gramatojtips = 5 Then
            atskaite = New arkizo
        Else
            atskaite = New arkasesord
        End If
        atskaite.Run()
        Return atskaite
    End Function

    Private Sub Drukāt(arKvīti As Boolean)
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            F.Viewer1.Document = Izdruka(arKvīti).Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("Drukāt", ex)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Drukāt(False)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Drukāt(True)
    End Sub

End Class
