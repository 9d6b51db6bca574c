''' <summary>
''' Pamatlīdzekļa saņemšanas akts of one asset, opened from the asset card (frmpl) through Atvert:
''' the labels show the asset's name, inventory number, the date it came into use, its document,
''' initial value (code 1), residual value (code 5) and department; the act's number, the
''' employee who received the asset and the manager are typed or chosen. Command1 keeps them
''' (PLakts, kind 1) and prints arplsanemsanasakts, which reads these controls.
''' </summary>
Friend Class frmPLsanemsanasakts

    Private PLsarakstsID As Integer = -1

    Friend Sub Atvert(ByVal ID As Integer)
        Try
            PLsarakstsID = ID
            Dim pl As DataRow = DAL.GetDataTable(Me.Name, "SELECT * FROM PLsaraksts WHERE PLsarakstsID = ?", {"@PLsarakstsID"}, {ID}).Rows(0)
            Label5.Text = CStr(pl("PLnosaukums"))
            Label7.Text = CStr(pl("PLinvnr"))
            Label9.Text = CDate(pl("PLsakdatums")).ToString("dd.MM.yyyy")
            Label11.Text = CStr(pl("PLsakdokuments"))
            Label22.Text = Summa(ID, 1).ToString("0.00")
            Label8.Text = Summa(ID, 5).ToString("0.00")
            Dim vieta As DataTable = DAL.GetDataTable(Me.Name, "SELECT Name, Vards FROM Personal WHERE PersonalID = ?", {"@PersonalID"}, {CInt(pl("PLstrukturvienibaID"))})
            Label24.Text = If(vieta.Rows.Count = 0, "", Trim(CStr(vieta.Rows(0)("Name")) & " " & Convert.ToString(vieta.Rows(0)("Vards"))))

            For Each izvele As ComboBox In New ComboBox() {ComboBox1, ComboBox4}
                izvele.Items.Clear()
                For Each d As DataRow In DB.GetDarbiniekiAktivs(Me.Name).Rows
                    izvele.Items.Add(Convert.ToString(d("VU")))
                Next
                izvele.Text = ""
            Next
            TextBox1.Text = ""
            Dim akts As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM PLakts WHERE PLsarakstsID = ? AND PLaktsveids = 1", {"@PLsarakstsID"}, {ID})
            If akts.Rows.Count > 0 Then
                TextBox1.Text = CStr(akts.Rows(0)("PLaktsnr"))
                ComboBox1.Text = CStr(akts.Rows(0)("PLaktskomisija1"))
                ComboBox4.Text = CStr(akts.Rows(0)("PLaktskomisija4"))
            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("frmPLsanemsanasakts Atvert; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The increases (PLsumplus) of the asset's entries of one kind.
    ''' </summary>
    Friend Shared Function Summa(ByVal ID As Integer, ByVal Kods As Integer) As Decimal
        Dim s As Object = DAL.SelectScalar("frmPLsanemsanasakts", "SELECT SUM(PLsumplus) FROM PLdati WHERE PLsarakstsID = ? AND PLdatikods = ?", {"@PLsarakstsID", "@PLdatikods"}, {ID, Kods})
        Return If(IsNothing(s) OrElse IsDBNull(s), 0D, CDec(s))
    End Function

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            DatuIevade.AddPLakts(PLsarakstsID, 1, TextBox1.Text, "", "", "", Today, "", ComboBox1.Text, "", "", ComboBox4.Text)
            Cursor.Current = Cursors.WaitCursor
            Dim frma As New frmpirmsdruka
            Dim rpt As New arplsanemsanasakts
            rpt.Run()
            frma.Viewer1.Document = rpt.Document
            Cursor.Current = Cursors.Default
            Dažādi.ParaditF(frma)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ErrorSystem.KludaEx("frmPLsanemsanasakts Command1_Click", ex)
        End Try
    End Sub

End Class
