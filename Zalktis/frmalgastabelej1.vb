''' <summary>
''' Darba laika uzskaites saraksti: the working time sheet of a month (DarbaTabelesSaraksts, with
''' its rows in Darbatabele). ComboBox1 lists the saved sheets; TabulaID is the one shown (-1 for a
''' new one), Text1 its number and DateTimePicker1 its month. IGrid1 holds five rows a person, one
''' for each Darbatabele.Numurs (0 all hours, 1 by day, 2 at night, 3 overtime, 4 on holidays), with
''' the columns ardarbatabele1 prints: "Darbinieks", "Postenis", the days "1" to "31", "32" the hours
''' and "33" the days worked (cells above zero); the footer's "Darbinieks" cell counts the people.
''' ardarbatabele prints the saved sheet from the database.
''' </summary>
Friend Class frmalgastabelej1

    ''' <summary>The DarbaTabelesSarakstsID shown, -1 for a sheet not saved yet.</summary>
    Friend TabulaID As Integer = -1

    Private ReadOnly Posteņi As String() = {"Kopā stundas", "Dienā", "Naktī", "Virsstundas", "Svētku dienās"}

    Private Sub frmalgastabelej1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("Darbinieks", "Darbinieks", 160)
            IGrid1.Cols.Add("Postenis", "Postenis", 90)
            For d = 1 To 31
                IGrid1.Cols.Add(CStr(d), CStr(d), 30).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleCenter
            Next
            IGrid1.Cols.Add("32", "Stundas", 60)
            IGrid1.Cols.Add("33", "Dienas", 50)
            IGrid1.Cols.Add("PersonalID", "", 20).Visible = False
            IGrid1.Cols.Add("Numurs", "", 20).Visible = False
            IGrid1.Cols.Add("ID", "", 20).Visible = False
            For Each k In {"Darbinieks", "Postenis", "32", "33"}
                IGrid1.Cols(k).CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            Next
            IGrid1.Footer.Visible = True
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            ParaditSarakstus()
            Jauns()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgastabelej1_Load", ex)
        End Try
    End Sub

    ''' <summary>Fills ComboBox1 with the saved sheets, newest month first.</summary>
    Friend Sub ParaditSarakstus()
        ComboBox1.Items.Clear()
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT DarbaTabelesSarakstsID, Numurs, AprMenesis FROM DarbaTabelesSaraksts ORDER BY AprMenesis DESC, DarbaTabelesSarakstsID DESC").Rows
            ComboBox1.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(r("DarbaTabelesSarakstsID")), CStr(r("Numurs")) & " (" & CDate(r("AprMenesis")).ToString("yyyy.MM") & ")"))
        Next
    End Sub

    ''' <summary>A new sheet for the month in DateTimePicker1: five rows for each active employee.</summary>
    Friend Sub Jauns()
        TabulaID = -1
        Text1.Text = ""
        Text2.Text = ""
        IGrid1.Rows.Clear()
        For Each r As DataRow In DB.GetDarbiniekiAktivs(Name).Rows
            PievienotDarbinieku(CInt(r("PersonalID")), CStr(r("VU")))
        Next
        Parrekinat()
    End Sub

    ''' <summary>
    ''' Adds a person's five rows. On the first row every working day of the month gets "8" and the
    ''' weekends and holidays (AlguLikmes.SarkanaDiena) "0"; the other rows start at "0".
    ''' </summary>
    Private Sub PievienotDarbinieku(PersonalID As Integer, Darbinieks As String)
        For n = 0 To 4
            IGrid1.Rows.Add()
            Dim r = IGrid1.Rows.Count - 1
            IGrid1.Cells(r, "Darbinieks").Value = If(n = 0, Darbinieks, "")
            IGrid1.Cells(r, "Postenis").Value = Posteņi(n)
            IGrid1.Cells(r, "PersonalID").Value = PersonalID
            IGrid1.Cells(r, "Numurs").Value = n
            IGrid1.Cells(r, "ID").Value = -1
            For d = 1 To 31
                Dim darbaDiena = n = 0 AndAlso d <= Date.DaysInMonth(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month) AndAlso Not Zalktis_Citi.AlguLikmes.SarkanaDiena(DateTimePicker1.Value, d)
                IGrid1.Cells(r, CStr(d)).Value = If(darbaDiena, "8", "0")
            Next
        Next
    End Sub

    ''' <summary>Shows a saved sheet: its header and its rows, person by person in Numurs order.</summary>
    Friend Sub uzstadijumi(ID As Integer)
        Try
            Dim s = DatuIevade.IegutDarbaTabelessarakstsNoDB(Name, ID)
            If s Is Nothing Then Exit Sub
            TabulaID = ID
            Text1.Text = s.Numurs
            Text2.Text = s.Komentari
            DateTimePicker1.Value = s.AprMenesis
            IGrid1.Rows.Clear()
            For Each t As DataRow In DAL.GetDataTable(Name, "SELECT Darbatabele.*, Vards + ' ' + Name AS VU FROM Darbatabele, Personal WHERE Darbatabele.PersonalID = Personal.PersonalID AND DarbatabelessarakstsID = ? ORDER BY Name, Vards, Darbatabele.PersonalID, Numurs",
                                                     {"@ID"}, New Object() {ID}).Rows
                IGrid1.Rows.Add()
                Dim r = IGrid1.Rows.Count - 1
                IGrid1.Cells(r, "Darbinieks").Value = If(CInt(t("Numurs")) = 0, CStr(t("VU")), "")
                IGrid1.Cells(r, "Postenis").Value = Posteņi(CInt(t("Numurs")))
                IGrid1.Cells(r, "PersonalID").Value = CInt(t("PersonalID"))
                IGrid1.Cells(r, "Numurs").Value = CInt(t("Numurs"))
                IGrid1.Cells(r, "ID").Value = CInt(t("DarbatabeleID"))
                For d = 1 To 31
                    IGrid1.Cells(r, CStr(d)).Value = CStr(t("D" & d))
                Next
            Next
            Parrekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgastabelej1.uzstadijumi; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>The hours ("32") and the days worked ("33") of every row, and the footer's head count.</summary>
    Friend Sub Parrekinat()
        For r = 0 To IGrid1.Rows.Count - 1
            Dim stundas As Decimal = 0
            Dim dienas As Integer = 0
            For d = 1 To 31
                Dim v = CDec(Val(Convert.ToString(IGrid1.Cells(r, CStr(d)).Value)))
                stundas += v
                If v > 0 Then dienas += 1
            Next
            IGrid1.Cells(r, "32").Value = stundas
            IGrid1.Cells(r, "33").Value = dienas
        Next
        IGrid1.Footer.Cells(0, "Darbinieks").Value = "Kopā: " & (IGrid1.Rows.Count \ 5)
    End Sub

    Private Sub IGrid1_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        ' A day cell holds at most four characters (Darbatabele.D1 to D31); empty means "0". The
        ' culture's decimal comma is kept as the dot that the sheet's readers (Val) take.
        e.NewValue = If(Trim(e.NewText) = "", "0", Strings.Left(Trim(e.NewText).ToUpper().Replace(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator, "."), 4))
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parrekinat()
    End Sub

    ''' <summary>
    ''' Saves the sheet and its rows. An empty number is refused; a month in a locked period is
    ''' refused by DatuIevade.AddDarbatabelessaraksts with its own message. Returns TabulaID, or -1.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            IGrid1.CommitEditCurCell()
            If Trim(Text1.Text) = "" Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nav ievadīts darba laika uzskaites saraksta numurs!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Return -1
            End If
            Dim ID = DatuIevade.AddDarbatabelessaraksts(Name, TabulaID, Trim(Text1.Text), Text2.Text, New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1), 0)
            If ID < 1 Then Return -1
            TabulaID = ID
            For r = 0 To IGrid1.Rows.Count - 1
                Dim d(30) As String
                For i = 0 To 30
                    d(i) = Convert.ToString(IGrid1.Cells(r, CStr(i + 1)).Value)
                Next
                IGrid1.Cells(r, "ID").Value = DatuIevade.AddDarbaTabele(Name, CInt(IGrid1.Cells(r, "ID").Value), ID, CDec(IGrid1.Cells(r, "Numurs").Value), CInt(IGrid1.Cells(r, "PersonalID").Value),
                    d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7), d(8), d(9), d(10), d(11), d(12), d(13), d(14), d(15), d(16), d(17), d(18), d(19), d(20), d(21), d(22), d(23), d(24), d(25), d(26), d(27), d(28), d(29), d(30),
                    0D, 0D)
            Next
            ParaditSarakstus()
            Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(ComboBox1, ID)
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgastabelej1.Saglabat", ex)
            Return -1
        End Try
    End Function

    Private Sub ComboBox1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        uzstadijumi(Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(ComboBox1))
    End Sub

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        ComboBox1.SelectedIndex = -1
        Jauns()
    End Sub

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButtonDzest_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDzest.Click
        Try
            If TabulaID < 1 Then Exit Sub
            If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & Chr(13) & Chr(10) & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Dzēst darba laika uzskaites sarakstu Nr. " & Text1.Text & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            DAL.CRUD(Name, "DELETE FROM Darbatabele WHERE DarbatabelessarakstsID = ?", {"@ID"}, New Object() {TabulaID})
            DAL.CRUD(Name, "DELETE FROM DarbaTabelesSaraksts WHERE DarbaTabelesSarakstsID = ?", {"@ID"}, New Object() {TabulaID})
            ParaditSarakstus()
            Jauns()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmalgastabelej1.ToolStripButtonDzest_Click", ex)
        End Try
    End Sub

    ''' <summary>The sheet as the grid shows it (ardarbatabele1), or as saved (ardarbatabele).</summary>
    Friend Function Izdruka(NoDatubazes As Boolean) As GrapeCity.ActiveReports.SectionReport
        IGrid1.CommitEditCurCell()
        Dim atskaite As GrapeCity.ActiveReports.SectionReport = If(NoDatubazes, CType(New ardarbatabele, GrapeCity.ActiveReports.SectionReport), New ardarbatabele1)
        atskaite.Run()
        Return atskaite
    End Function

    Private Sub ToolStripButtonDrukat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDrukat.Click, ToolStripButtonDrukatSaraksts.Click
        Try
            If sender Is ToolStripButtonDrukatSaraksts AndAlso TabulaID < 1 Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Vispirms saglabājiet darba laika uzskaites sarakstu!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            F.Viewer1.Document = Izdruka(sender Is ToolStripButtonDrukatSaraksts).Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmalgastabelej1.ToolStripButtonDrukat_Click", ex)
        End Try
    End Sub

End Class
