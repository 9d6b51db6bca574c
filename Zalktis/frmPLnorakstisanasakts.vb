''' <summary>
''' Pamatlīdzekļa norakstīšanas akts of one asset, opened from the asset card (frmpl) through
''' Atvert: the labels show the asset's name, inventory number, the date it came into use, its
''' value when received (code 1), the financial depreciation charged (code 10) and the act's date
''' (that of the write-off entry, code 3, or today while there is none); the act's number, the
''' order that appointed the commission, the texts and the people who sign are typed or chosen.
''' Command1 keeps them (PLakts, kind 2) and prints arplnorakstisanasakts, which reads these
''' controls.
''' </summary>
Friend Class frmPLnorakstisanasakts

    Private PLsarakstsID As Integer = -1

    Friend Sub Atvert(ByVal ID As Integer)
        Try
            PLsarakstsID = ID
            Dim pl As DataRow = DAL.GetDataTable(Me.Name, "SELECT * FROM PLsaraksts WHERE PLsarakstsID = ?", {"@PLsarakstsID"}, {ID}).Rows(0)
            Label5.Text = CStr(pl("PLnosaukums"))
            Label7.Text = CStr(pl("PLinvnr"))
            Label19.Text = CDate(pl("PLsakdatums")).ToString("dd.MM.yyyy")
            Label22.Text = frmPLsanemsanasakts.Summa(ID, 1).ToString("0.00")
            Dim nolietojums As Object = DAL.SelectScalar(Me.Name, "SELECT SUM(PLsumminus) FROM PLdati WHERE PLsarakstsID = ? AND PLdatikods = 10", {"@PLsarakstsID"}, {ID})
            Label20.Text = If(IsNothing(nolietojums) OrElse IsDBNull(nolietojums), 0D, CDec(nolietojums)).ToString("0.00")
            Dim datums As Object = DAL.SelectScalar(Me.Name, "SELECT MAX(PLdatidatums) FROM PLdati WHERE PLsarakstsID = ? AND PLdatikods = 3", {"@PLsarakstsID"}, {ID})
            Label9.Text = If(IsNothing(datums) OrElse IsDBNull(datums), Today, CDate(datums)).ToString("dd.MM.yyyy")

            For Each izvele As ComboBox In New ComboBox() {ComboBox1, ComboBox2, ComboBox3, ComboBox4}
                izvele.Items.Clear()
                For Each d As DataRow In DB.GetDarbiniekiAktivs(Me.Name).Rows
                    izvele.Items.Add(Convert.ToString(d("VU")))
                Next
                izvele.Text = ""
            Next
            For Each t As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5}
                t.Text = ""
            Next
            DateTimePicker1.Value = Today
            Dim akts As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM PLakts WHERE PLsarakstsID = ? AND PLaktsveids = 2", {"@PLsarakstsID"}, {ID})
            If akts.Rows.Count > 0 Then
                Dim a As DataRow = akts.Rows(0)
                TextBox1.Text = CStr(a("PLaktsnr"))
                TextBox2.Text = CStr(a("PLaktspiezime1"))
                TextBox3.Text = CStr(a("PLaktspiezime2"))
                TextBox5.Text = CStr(a("PLaktspiezime3"))
                DateTimePicker1.Value = CDate(a("PLaktskomisijasdatums"))
                TextBox4.Text = CStr(a("PLaktskomisijasdok"))
                ComboBox1.Text = CStr(a("PLaktskomisija1"))
                ComboBox2.Text = CStr(a("PLaktskomisija2"))
                ComboBox3.Text = CStr(a("PLaktskomisija3"))
                ComboBox4.Text = CStr(a("PLaktskomisija4"))
            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("frmPLnorakstisanasakts Atvert; ID=" & ID, ex)
        End Try
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            DatuIevade.AddPLakts(PLsarakstsID, 2, TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox5.Text, DateTimePicker1.Value, TextBox4.Text,
                                 ComboBox1.Text, ComboBox2.Text, ComboBox3.Text, ComboBox4.Text)
            Cursor.Current = Cursors.WaitCursor
            Dim frma As New frmpirmsdruka
            Dim rpt As New arplnorakstisanasakts
            rpt.Run()
            frma.Viewer1.Document = rpt.Document
            Cursor.Current = Cursors.Default
            Dažādi.ParaditF(frma)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ErrorSystem.KludaEx("frmPLnorakstisanasakts Command1_Click", ex)
        End Try
    End Sub

End Class
