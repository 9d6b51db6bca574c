''' <summary>
''' Kontu plāns (Pamatdati → Kontu plāns): the accounts of Account in IGrid1, whose column keys
''' "1" account, "2" name, "3" account type and "4" currency arkontuplans prints. The account picked
''' is shown below for change; a save goes through DatuIevade.AddAccount, which adds a new number
''' and changes a kept one. An account that postings use is not deleted; "Konta maiņa" and "Kontu
''' apvienošana" (frmkontamaina, frmkontamaina2) move them to another number.
''' </summary>
Friend Class frmkontuplans

    ''' <summary>
    ''' Account.Tips as the program reads it (FrmSakumaatlikjauns knows no other): 0 an account
    ''' whose postings name a client (the own company where none other is meant), 1 cash (the cash
    ''' book), 2 bank (the bank documents), 4 goods (the warehouse documents). Combo2's items follow
    ''' KontaTipuKodi.
    ''' </summary>
    Private ReadOnly KontaTipuKodi As Integer() = {0, 1, 2, 4}
    Private ReadOnly KontaTipi As String() = {"Norēķini ar partneriem", "Kase", "Banka", "Preces"}

    ''' <summary>The picked account's row as loaded, so a save keeps the columns the window does not show.</summary>
    Private Konta As DataRow

    ''' <summary>True while the list is read, when the grid's moving current row shows no account.</summary>
    Private Lasa As Boolean

    Private Sub frmkontuplans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("1", "Konts", 80)
            IGrid1.Cols.Add("2", "Nosaukums", 330)
            IGrid1.Cols.Add("3", "Konta tips", 160)
            IGrid1.Cols.Add("4", "Valūta", 60)
            IGrid1.Cols.Add("5", "Analītisks", 80)
            IGrid1.Cols.Add("6", "Aktīvs", 60)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            Combo2.Items.AddRange(KontaTipi)
            ' The balance currency first, then the other currencies of Nauda.
            Combo1.Items.Add(Sistēmdati.BilancesValuta)
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT Kods FROM Nauda ORDER BY Kods").Rows
                If Not Combo1.Items.Contains(CStr(r("Kods"))) Then Combo1.Items.Add(CStr(r("Kods")))
            Next
            Jauns()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the accounts again (also when the window comes back after an account change, and when
    ''' frmkontamaina or frmkontamaina2 closes), the account shown staying picked.
    ''' </summary>
    Friend Sub ParaditSarakstu() Handles MyBase.Activated
        Try
            If IGrid1.Cols.Count = 0 Then Exit Sub
            Lasa = True
            IGrid1.BeginUpdate()
            IGrid1.Rows.Clear()
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT * FROM Account WHERE Konts <> '0' ORDER BY Konts").Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = CStr(r("Konts"))
                IGrid1.Cells(i, "2").Value = CStr(r("Nosaukums"))
                IGrid1.Cells(i, "3").Value = If(Array.IndexOf(KontaTipuKodi, CInt(r("Tips"))) = -1, CStr(r("Tips")), KontaTipi(Array.IndexOf(KontaTipuKodi, CInt(r("Tips")))))
                IGrid1.Cells(i, "4").Value = CStr(r("Valuta"))
                IGrid1.Cells(i, "5").Value = If(CInt(r("Sinan")) = 1, "jā", "nē")
                IGrid1.Cells(i, "6").Value = If(CInt(r("Aktivs")) = 1, "jā", "nē")
                If Konta IsNot Nothing AndAlso CStr(r("Konts")) = CStr(Konta("Konts")) Then IGrid1.CurRow = IGrid1.Rows(i)
            Next
            IGrid1.EndUpdate()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans.ParaditSarakstu", ex)
        Finally
            Lasa = False
        End Try
    End Sub

    ''' <summary>The account picked in the list is shown for change.</summary>
    Private Sub IGrid1_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid1.CurCellChanged
        Try
            If Lasa OrElse IGrid1.CurRow Is Nothing Then Exit Sub
            Dim dati As DataTable = DAL.GetDataTable(Name, "SELECT * FROM Account WHERE Konts = ?", {"@Konts"}, New Object() {CStr(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value)})
            If dati Is Nothing OrElse dati.Rows.Count = 0 Then Exit Sub
            Konta = dati.Rows(0)
            Text1.Text = CStr(Konta("Konts"))
            Text1.ReadOnly = True
            Text2.Text = CStr(Konta("Nosaukums"))
            If Not Combo1.Items.Contains(CStr(Konta("Valuta"))) Then Combo1.Items.Add(CStr(Konta("Valuta")))
            Combo1.SelectedItem = CStr(Konta("Valuta"))
            Combo2.SelectedIndex = Array.IndexOf(KontaTipuKodi, CInt(Konta("Tips")))
            Check1.Checked = CInt(Konta("Sinan")) = 1
            Check2.Checked = CInt(Konta("Aktivs")) = 1
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans.IGrid1_CurCellChanged", ex)
        End Try
    End Sub

    ''' <summary>Clears the fields for a new account.</summary>
    Friend Sub Jauns()
        Konta = Nothing
        Text1.Text = ""
        Text1.ReadOnly = False
        Text2.Text = ""
        Combo1.SelectedIndex = 0
        Combo2.SelectedIndex = 0
        Check1.Checked = True
        Check2.Checked = True
    End Sub

    ''' <summary>
    ''' Saves the account shown. A new number must pass DatuPārbaude.NewAccountQualityControl (at
    ''' least two digits, not starting with 0) and a name is needed. Returns the account, "" when
    ''' nothing was saved.
    ''' </summary>
    Friend Function Saglabat() As String
        Try
            Dim Konts As String = Trim(Text1.Text)
            If Konta Is Nothing Then
                If Not DatuPārbaude.NewAccountQualityControl(Konts) Then
                    MessageBox.Show("Konta numurs nav pareizs!" & vbNewLine & "Kontam jābūt vismaz no diviem cipariem, un tas nevar sākties ar 0.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ""
                End If
                If CInt(DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Account WHERE Konts = ?", {"@Konts"}, New Object() {Konts})) > 0 Then
                    MessageBox.Show("Konts " & Konts & " jau ir kontu plānā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return ""
                End If
            End If
            If Trim(Text2.Text) = "" Then
                MessageBox.Show("Nav ievadīts konta nosaukums!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ""
            End If
            Dim Saglabats As String = DatuIevade.AddAccount(Konts, Trim(Text2.Text), Combo1.Text, If(Check1.Checked, 1, 0), KontaTipuKodi(Math.Max(Combo2.SelectedIndex, 0)),
                                                          If(Konta Is Nothing, "", Convert.ToString(Konta("Rezerve1"))), If(Konta Is Nothing, "", Convert.ToString(Konta("Rezerve2"))),
                                                          If(Konta Is Nothing, 0, CInt(Konta("KontsSlegums"))), If(Konta Is Nothing, 0, CInt(Konta("KontsTips"))), If(Check2.Checked, 1, 0))
            If Saglabats = "" Then Return ""
            Konta = DAL.GetDataTable(Name, "SELECT * FROM Account WHERE Konts = ?", {"@Konts"}, New Object() {Saglabats}).Rows(0)
            Text1.ReadOnly = True
            ParaditSarakstu()
            Return Saglabats
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans.Saglabat", ex)
            Return ""
        End Try
    End Function

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        Jauns()
        Text1.Focus()
    End Sub

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    ''' <summary>Deletes the account shown, unless a posting uses it.</summary>
    Private Sub ToolStripButtonDzest_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDzest.Click
        Try
            If Konta Is Nothing Then Exit Sub
            Dim Konts As String = CStr(Konta("Konts"))
            If CInt(DAL.SelectScalar(Name, "SELECT COUNT(*) FROM Hronokont WHERE DKonts = ? OR KKonts = ?", {"@DKonts", "@KKonts"}, New Object() {Konts, Konts})) > 0 Then
                MessageBox.Show("Konts " & Konts & " ir izmantots grāmatojumos, to nevar dzēst!" & vbNewLine & "Izmantojiet kontu apvienošanu.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Vai dzēst kontu " & Konts & "?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            DAL.CRUD(Name, "DELETE FROM Account WHERE Konts = ?", {"@Konts"}, New Object() {Konts})
            DatuIevade.AddSistemzurnals(Sistēmdati.LietName, "No kontu plāna dzēsts konts " & Konts)
            Jauns()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans.ToolStripButtonDzest_Click", ex)
        End Try
    End Sub

    ''' <summary>Prints the list as it stands through arkontuplans.</summary>
    Private Sub ToolStripButtonDrukat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDrukat.Click
        Try
            Dim Atskaite As New arkontuplans
            Dim Priekšskatījums As New frmpirmsdruka
            Atskaite.Run()
            Priekšskatījums.Viewer1.Document = Atskaite.Document
            Dažādi.ParaditF(Priekšskatījums)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontuplans.ToolStripButtonDrukat_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButtonMaina_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMaina.Click
        Dažādi.ParaditF(frmkontamaina)
        ' Mono raises no Activated here when frmkontamaina (or frmkontamaina2) closes after the change: the list is read then, if still open.
        AddHandler frmkontamaina.FormClosed, Sub() If Not IsDisposed Then ParaditSarakstu()
    End Sub

    Private Sub ToolStripButtonApvienot_Click(sender As Object, e As EventArgs) Handles ToolStripButtonApvienot.Click
        Dažādi.ParaditF(frmkontamaina2)
        AddHandler frmkontamaina2.FormClosed, Sub() If Not IsDisposed Then ParaditSarakstu()
    End Sub

End Class
