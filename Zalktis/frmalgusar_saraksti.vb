''' <summary>
''' Algu aprēķinu saraksti. DataGridView1 lists the payroll lists (Algassaraksts) with the columns
''' aralgusar_saraksti prints ("Numurs", "AprMenesis", "IzmMenesis", "Sknauda", "Piezimes"). The list
''' picked is shown below: its header (Text1 number, DateTimePicker1 month of the calculation,
''' DateTimePicker2 payout date, CheckBox1 paid in cash, Text2 comments) and in IGrid1 one row an
''' employee with the columns of table Alga. Aprekinat fills the rows whose "Automatisks" is ticked
''' from the employee's card, the month's working time sheet and the rates AlguLikmes gives for the
''' month, then works out each row's taxes the way the payroll reports add them up.
''' </summary>
Friend Class frmalgusar_saraksti

    ''' <summary>The AlgassarakstsID shown, -1 for a list not saved yet.</summary>
    Friend SarakstsID As Integer = -1

    ''' <summary>The amount columns of Alga, in the order IGrid1 shows them, with their captions.</summary>
    Private Shared ReadOnly Kolonnas As String(,) = {
        {"Faktdiena", "Nostr. dienas"}, {"Plandiena", "Darba dienas"}, {"Faktstunda", "Nostr. stundas"},
        {"Faktalgasdiena", "Alga par dienām"}, {"Faktalgasstunda", "Alga par stundām"}, {"Piemaksa", "Piemaksa"},
        {"PiemaksaNakts", "Nakts darbs"}, {"PiemaksaVirsSt", "Virsstundas"}, {"Atvalin", "Atvaļinājums"}, {"Slimiba", "Slimība"},
        {"Citiienakumi", "Citi ienākumi"}, {"NeapliekIen", "Neapliek. ienākumi"}, {"Iempensijuf", "Iemaksas pens. f."},
        {"Neapliekiempensijuf", "Neapliek. iem. pens. f."}, {"Bruto", "Bruto"}, {"Socnemlikme", "VSAOI ņēm. %"},
        {"Socdevlikme", "VSAOI dev. %"}, {"Socnem", "VSAOI ņēmēja"}, {"Socdev", "VSAOI devēja"}, {"Neapliekmin", "Neapliek. minimums"},
        {"ApgSk", "Apgādājamie"}, {"Neapliekapg", "Atv. par apgādāj."}, {"Neapliekinval", "Atv. invaliditāte"},
        {"Neapliekpolrep", "Atv. pol. repr."}, {"Neaplieknacpretkd", "Atv. nac. pret. k."}, {"Attaisnotieizdev", "Attaisnotie izdev."},
        {"IINLikme", "IIN %"}, {"IIN", "IIN"}, {"Atvilkumi", "Atvilkumi"}, {"Avanss", "Avanss"}, {"Izmaksa", "Izmaksa"}}

    Private Sub frmalgusar_saraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.Columns.Add("ID", "ID")
            DataGridView1.Columns.Add("Numurs", "Numurs")
            DataGridView1.Columns.Add("AprMenesis", "Aprēķina mēnesis")
            DataGridView1.Columns.Add("IzmMenesis", "Izmaksas datums")
            DataGridView1.Columns.Add("Sknauda", "Sk.n.")
            DataGridView1.Columns.Add("Piezimes", "Piezīmes")
            DataGridView1.Columns("ID").Visible = False
            DataGridView1.Columns("AprMenesis").DefaultCellStyle.Format = "yyyy.MM"
            DataGridView1.Columns("IzmMenesis").DefaultCellStyle.Format = "dd.MM.yyyy"
            DataGridView1.Columns("Piezimes").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            IGrid1.Cols.Add("AlgaID", "", 20).Visible = False
            IGrid1.Cols.Add("PersonalID", "", 20).Visible = False
            IGrid1.Cols.Add("IrIesniegtaAlgasGramatina", "", 20).Visible = False
            IGrid1.Cols.Add("RezidentaStatuss", "", 20).Visible = False
            IGrid1.Cols.Add("Darbinieks", "Darbinieks", 160).CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols.Add("Automatisks", "Autom.", 50).CellStyle.Type = TenTec.Windows.iGridLib.iGCellType.Check
            For k = 0 To Kolonnas.GetLength(0) - 1
                Dim kol = IGrid1.Cols.Add(Kolonnas(k, 0), Kolonnas(k, 1), 80)
                kol.CellStyle.FormatString = "{0:0.00}"
                kol.CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
                kol.CellStyle.ValueType = GetType(Decimal)
            Next
            IGrid1.Cols("ApgSk").CellStyle.FormatString = "{0:0}"
            IGrid1.Cols("Bruto").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("Izmaksa").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Footer.Visible = True
            For Each k In {"Bruto", "Socnem", "Socdev", "IIN", "Izmaksa"}
                IGrid1.Footer.Cells(0, k).AggregateFunction = TenTec.Windows.iGridLib.iGAggregateFunction.Sum
            Next
            ParaditSarakstu()
            Jauns()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgusar_saraksti_Load", ex)
        End Try
    End Sub

    ''' <summary>Fills DataGridView1 with the payroll lists, newest month first.</summary>
    Friend Sub ParaditSarakstu()
        DataGridView1.Rows.Clear()
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT * FROM Algassaraksts ORDER BY AprMenesis DESC, AlgassarakstsID DESC").Rows
            DataGridView1.Rows.Add(CInt(r("AlgassarakstsID")), CStr(r("Numurs")), CDate(r("AprMenesis")), CDate(r("IzmMenesis")),
                                   If(CInt(r("Sknauda")) = 1, "Jā", ""), CStr(r("Komentari")))
        Next
    End Sub

    ''' <summary>A new list for the month in DateTimePicker1: a row for each active employee, to be worked out automatically.</summary>
    Friend Sub Jauns()
        SarakstsID = -1
        Text1.Text = ""
        Text2.Text = ""
        CheckBox1.Checked = False
        IGrid1.Rows.Clear()
        For Each r As DataRow In DB.GetDarbiniekiAktivs(Name).Rows
            IGrid1.Rows.Add()
            Dim i = IGrid1.Rows.Count - 1
            IGrid1.Cells(i, "AlgaID").Value = -1
            IGrid1.Cells(i, "PersonalID").Value = CInt(r("PersonalID"))
            IGrid1.Cells(i, "Darbinieks").Value = CStr(r("VU"))
            IGrid1.Cells(i, "Automatisks").Value = True
            IGrid1.Cells(i, "IrIesniegtaAlgasGramatina").Value = False
            IGrid1.Cells(i, "RezidentaStatuss").Value = 0
            For k = 0 To Kolonnas.GetLength(0) - 1
                IGrid1.Cells(i, Kolonnas(k, 0)).Value = 0D
            Next
        Next
    End Sub

    ''' <summary>Shows a saved list: its header and its Alga rows.</summary>
    Friend Sub uzstadijumi(ID As Integer)
        Try
            Dim galva = DAL.GetDataTable(Name, "SELECT * FROM Algassaraksts WHERE AlgassarakstsID = ?", {"@ID"}, New Object() {ID})
            If galva.Rows.Count = 0 Then Exit Sub
            SarakstsID = ID
            Text1.Text = CStr(galva.Rows(0)("Numurs"))
            Text2.Text = CStr(galva.Rows(0)("Komentari"))
            DateTimePicker1.Value = CDate(galva.Rows(0)("AprMenesis"))
            DateTimePicker2.Value = CDate(galva.Rows(0)("IzmMenesis"))
            CheckBox1.Checked = CInt(galva.Rows(0)("Sknauda")) = 1
            IGrid1.Rows.Clear()
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT Alga.*, Vards + ' ' + Name AS VU FROM Alga, Personal WHERE Alga.PersonalID = Personal.PersonalID AND AlgassarakstsID = ? ORDER BY AlgaID",
                                                     {"@ID"}, New Object() {ID}).Rows
                IGrid1.Rows.Add()
                Dim i = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "AlgaID").Value = CInt(r("AlgaID"))
                IGrid1.Cells(i, "PersonalID").Value = CInt(r("PersonalID"))
                IGrid1.Cells(i, "Darbinieks").Value = CStr(r("VU"))
                IGrid1.Cells(i, "Automatisks").Value = CInt(r("AutomatisksAlguNodAprekins")) = 1
                IGrid1.Cells(i, "IrIesniegtaAlgasGramatina").Value = CInt(r("IrIesniegtaAlgasGramatina")) = 1
                IGrid1.Cells(i, "RezidentaStatuss").Value = CInt(r("RezidentaStatuss"))
                For k = 0 To Kolonnas.GetLength(0) - 1
                    If r.Table.Columns.Contains(Kolonnas(k, 0)) Then IGrid1.Cells(i, Kolonnas(k, 0)).Value = CDec(r(Kolonnas(k, 0)))
                Next
                Dim apg = Zalktis_Citi.AlguLikmes.IegūtNeapliekapg(CDate(galva.Rows(0)("AprMenesis")))
                IGrid1.Cells(i, "ApgSk").Value = If(apg > 0, Math.Round(CDec(r("Neapliekapg")) / apg), 0D)
                Summas(i)
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgusar_saraksti.uzstadijumi; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>A cell's amount: 0 when empty, text read as Val reads it.</summary>
    Private Function D(rinda As Integer, kolonna As String) As Decimal
        Dim v = IGrid1.Cells(rinda, kolonna).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return 0D
        If TypeOf v Is String Then Return CDec(Val(v))
        Return CDec(v)
    End Function

    ''' <summary>
    ''' Works out every row. A row marked "Automatisks" first takes from the employee's card the
    ''' monthly salary (PersNotik 10011) or the hourly rate (10012), the days and hours from the
    ''' month's working time sheet (Darbatabele row Numurs 0; a full month when there is none), and
    ''' from AlguLikmes the social insurance rates of the employee's status, the income tax rate,
    ''' the resident status and, when the salary tax book is submitted, the non-taxable minimum and
    ''' the relief for each dependant. Then each row's contributions and income tax follow from its
    ''' amounts (Summas).
    ''' </summary>
    Friend Sub Aprekinat()
        Try
            IGrid1.CommitEditCurCell()
            Dim menesis = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
            Dim darbaDienas As Integer = 0
            For diena = 1 To Date.DaysInMonth(menesis.Year, menesis.Month)
                If Not Zalktis_Citi.AlguLikmes.SarkanaDiena(menesis, diena) Then darbaDienas += 1
            Next
            For i = 0 To IGrid1.Rows.Count - 1
                If Not CBool(IGrid1.Cells(i, "Automatisks").Value) Then Summas(i) : Continue For
                Dim ID = CInt(IGrid1.Cells(i, "PersonalID").Value)
                Dim alga = CDec(Val(Convert.ToString(GetTekstsnoTabulasKlientaNotikums(ID, "10011"))) * 0.01)
                Dim stundasLikme = CDec(Val(Convert.ToString(GetTekstsnoTabulasKlientaNotikums(ID, "10012"))) * 0.0001)
                Dim dienas As Decimal = darbaDienas
                Dim stundas As Decimal = darbaDienas * 8
                Dim tabele = DAL.GetDataTable(Name, "SELECT D1, D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31 " &
                                              "FROM Darbatabele, DarbaTabelesSaraksts WHERE Darbatabele.DarbatabelessarakstsID = DarbaTabelesSaraksts.DarbaTabelesSarakstsID " &
                                              "AND Darbatabele.Numurs = 0 AND Darbatabele.PersonalID = ? AND YEAR(AprMenesis) = ? AND MONTH(AprMenesis) = ?",
                                              {"@PersonalID", "@Gads", "@Menesis"}, New Object() {ID, menesis.Year, menesis.Month})
                If tabele.Rows.Count > 0 Then
                    dienas = 0 : stundas = 0
                    For Each t As DataRow In tabele.Rows
                        For diena = 0 To 30
                            Dim v = CDec(Val(CStr(t(diena))))
                            stundas += v
                            If v > 0 Then dienas += 1
                        Next
                    Next
                End If
                IGrid1.Cells(i, "Plandiena").Value = CDec(darbaDienas)
                If stundasLikme > 0 Then
                    IGrid1.Cells(i, "Faktdiena").Value = 0D
                    IGrid1.Cells(i, "Faktstunda").Value = stundas
                    IGrid1.Cells(i, "Faktalgasdiena").Value = 0D
                    IGrid1.Cells(i, "Faktalgasstunda").Value = Dažādi.Apalot(stundas * stundasLikme)
                Else
                    IGrid1.Cells(i, "Faktdiena").Value = dienas
                    IGrid1.Cells(i, "Faktstunda").Value = 0D
                    IGrid1.Cells(i, "Faktalgasdiena").Value = If(darbaDienas > 0, Dažādi.Apalot(alga * dienas / darbaDienas), 0D)
                    IGrid1.Cells(i, "Faktalgasstunda").Value = 0D
                End If
                Dim likmes = Zalktis_Citi.AlguLikmes.IegūtVSAOIlikmes(menesis, ID)
                IGrid1.Cells(i, "Socnemlikme").Value = likmes.VSAOIDarbaŅēmējaAktuālāLikme
                IGrid1.Cells(i, "Socdevlikme").Value = likmes.VSAOIDarbaDevējaAktuālāLikme
                IGrid1.Cells(i, "IINLikme").Value = Zalktis_Citi.AlguLikmes.IegūtIINlikmi(menesis)
                Dim rezidents = Zalktis_Citi.AlguLikmes.RezidentaStatuss(menesis, ID)
                Dim gramatina = Zalktis_Citi.AlguLikmes.IrIesniegtaAlgasNodGrāmatiņa(menesis, ID)
                IGrid1.Cells(i, "RezidentaStatuss").Value = rezidents
                IGrid1.Cells(i, "IrIesniegtaAlgasGramatina").Value = gramatina
                If rezidents <> 0 Then
                    IGrid1.Cells(i, "Neapliekmin").Value = Zalktis_Citi.AlguLikmes.RezidentaStatussNeApliekMin(menesis, ID)
                    IGrid1.Cells(i, "Neapliekapg").Value = Zalktis_Citi.AlguLikmes.RezidentaStatussNeApliekApgad(menesis, ID)
                ElseIf gramatina Then
                    IGrid1.Cells(i, "Neapliekmin").Value = Zalktis_Citi.AlguLikmes.IegūtNeapliekmin(menesis, ID)
                    IGrid1.Cells(i, "Neapliekapg").Value = D(i, "ApgSk") * Zalktis_Citi.AlguLikmes.IegūtNeapliekapg(menesis)
                Else
                    IGrid1.Cells(i, "Neapliekmin").Value = 0D
                    IGrid1.Cells(i, "Neapliekapg").Value = 0D
                End If
                Summas(i)
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgusar_saraksti.Aprekinat", ex)
        End Try
    End Sub

    ''' <summary>
    ''' One row's sums, by the formulas of the payroll reports: the contributions are the rates of
    ''' the income the VSAOI report takes (earnings and pension fund payments, less the non-taxable
    ''' part of them), the income tax the rate of what remains after the contributions and reliefs
    ''' (never below zero), Bruto adds the non-taxable income and Izmaksa is Bruto less what is
    ''' withheld. A row not worked out automatically keeps the contributions and tax entered.
    ''' </summary>
    Friend Sub Summas(i As Integer)
        Dim ienakumi = D(i, "Faktalgasdiena") + D(i, "Faktalgasstunda") + D(i, "Piemaksa") + D(i, "PiemaksaNakts") + D(i, "PiemaksaVirsSt") +
                       D(i, "Atvalin") + D(i, "Slimiba") + D(i, "Iempensijuf") + D(i, "Citiienakumi")
        If CBool(IGrid1.Cells(i, "Automatisks").Value) Then
            Dim vsaoi = ienakumi - D(i, "Neapliekiempensijuf")
            IGrid1.Cells(i, "Socnem").Value = Dažādi.Apalot(vsaoi * D(i, "Socnemlikme") / 100)
            IGrid1.Cells(i, "Socdev").Value = Dažādi.Apalot(vsaoi * D(i, "Socdevlikme") / 100)
            Dim pirmsIIN = ienakumi - D(i, "Socnem") - D(i, "Neapliekmin") - D(i, "Neapliekinval") - D(i, "Neapliekapg") - D(i, "Neapliekpolrep") -
                           D(i, "Neaplieknacpretkd") - D(i, "Neapliekiempensijuf") - D(i, "Attaisnotieizdev")
            IGrid1.Cells(i, "IIN").Value = Dažādi.Apalot(Math.Max(pirmsIIN, 0D) * D(i, "IINLikme") / 100)
        End If
        IGrid1.Cells(i, "Bruto").Value = ienakumi + D(i, "NeapliekIen")
        IGrid1.Cells(i, "Izmaksa").Value = ienakumi + D(i, "NeapliekIen") - D(i, "Socnem") - D(i, "IIN") - D(i, "Iempensijuf") - D(i, "Atvilkumi") - D(i, "Avanss")
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Summas(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Saves the list and its rows and removes the rows taken off it. An empty number, a list with
    ''' no rows and a month in a locked period are refused with a message. Returns SarakstsID, or -1.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            IGrid1.CommitEditCurCell()
            If Trim(Text1.Text) = "" Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nav ievadīts algu saraksta numurs!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Return -1
            End If
            If IGrid1.Rows.Count = 0 Then
                MessageBox.Show("Tam algu sarakstam nav neviena ieraksta !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim menesis = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
            If DatuPārbaude.IrBloketsDatums(menesis) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim ID = DatuIevade.AddAlgassaraksts(SarakstsID, Text1.Text, CInt(D0("Plandiena")), Text2.Text, menesis, DateTimePicker2.Value, CheckBox1.Checked)
            If ID < 1 Then Return -1
            SarakstsID = ID
            Dim paliek As New List(Of Integer)
            For i = 0 To IGrid1.Rows.Count - 1
                Summas(i)
                Dim AlgaID = DatuIevade.AddAlga(Name, CInt(IGrid1.Cells(i, "AlgaID").Value), ID, CInt(IGrid1.Cells(i, "PersonalID").Value), D(i, "Faktdiena"), D(i, "Plandiena"),
                    D(i, "Faktalgasdiena"), 0D, D(i, "Faktstunda"), D(i, "Faktalgasstunda"), 0D, D(i, "Piemaksa"), D(i, "PiemaksaNakts"), D(i, "PiemaksaVirsSt"),
                    D(i, "Atvalin"), D(i, "Slimiba"), D(i, "Neapliekmin"), D(i, "Neapliekinval"), D(i, "Neapliekapg"), D(i, "Socnemlikme"), D(i, "Socdevlikme"),
                    D(i, "Socnem"), D(i, "Socdev"), D(i, "IIN"), D(i, "Atvilkumi"), D(i, "Avanss"), D(i, "NeapliekIen"), D(i, "IINLikme"), D(i, "Neapliekpolrep"),
                    D(i, "Neaplieknacpretkd"), D(i, "Attaisnotieizdev"), D(i, "Iempensijuf"), D(i, "Neapliekiempensijuf"), D(i, "Citiienakumi"),
                    CBool(IGrid1.Cells(i, "IrIesniegtaAlgasGramatina").Value), False, CBool(IGrid1.Cells(i, "Automatisks").Value), CInt(IGrid1.Cells(i, "RezidentaStatuss").Value))
                IGrid1.Cells(i, "AlgaID").Value = AlgaID
                paliek.Add(AlgaID)
            Next
            For Each r As DataRow In DAL.GetDataTable(Name, "SELECT AlgaID FROM Alga WHERE AlgassarakstsID = ?", {"@ID"}, New Object() {ID}).Rows
                If Not paliek.Contains(CInt(r("AlgaID"))) Then DAL.CRUD(Name, "DELETE FROM Alga WHERE AlgaID = ?", {"@AlgaID"}, New Object() {CInt(r("AlgaID"))})
            Next
            ParaditSarakstu()
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgusar_saraksti.Saglabat", ex)
            Return -1
        End Try
    End Function

    ''' <summary>The working days of the first row, which all rows of a month share.</summary>
    Private Function D0(kolonna As String) As Decimal
        Return If(IGrid1.Rows.Count = 0, 0D, D(0, kolonna))
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 Then uzstadijumi(CInt(DataGridView1.Rows(e.RowIndex).Cells("ID").Value))
    End Sub

    Private Sub ToolStripButtonAtvert_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAtvert.Click
        If DataGridView1.CurrentRow IsNot Nothing Then uzstadijumi(CInt(DataGridView1.CurrentRow.Cells("ID").Value))
    End Sub

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        Jauns()
    End Sub

    Private Sub ToolStripButtonAprekinat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAprekinat.Click
        Aprekinat()
    End Sub

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButtonDzestRindu_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDzestRindu.Click
        If IGrid1.CurRow IsNot Nothing Then IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    ''' <summary>Deletes the list picked in DataGridView1 with its rows, unless its month is locked.</summary>
    Private Sub ToolStripButtonDzest_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDzest.Click
        Try
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim ID = CInt(DataGridView1.CurrentRow.Cells("ID").Value)
            If DatuPārbaude.IrBloketsDatums(CDate(DataGridView1.CurrentRow.Cells("AprMenesis").Value)) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Dzēst algu sarakstu Nr. " & CStr(DataGridView1.CurrentRow.Cells("Numurs").Value) & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            DAL.CRUD(Name, "DELETE FROM Alga WHERE AlgassarakstsID = ?", {"@ID"}, New Object() {ID})
            DAL.CRUD(Name, "DELETE FROM Algassaraksts WHERE AlgassarakstsID = ?", {"@ID"}, New Object() {ID})
            ParaditSarakstu()
            If ID = SarakstsID Then Jauns()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgusar_saraksti.ToolStripButtonDzest_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButtonDrukat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDrukat.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            Dim atskaite As New aralgusar_saraksti
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmalgusar_saraksti.ToolStripButtonDrukat_Click", ex)
        End Try
    End Sub

End Class
