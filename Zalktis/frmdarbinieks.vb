''' <summary>
''' Darbinieku kartītes. List1 lists the employees (Personal rows of Tips 4) and the card shows the
''' one picked (KlientsID): the personal data from Personal, the salary data kept as events in
''' PersNotik the way aralgusaraksts5 reads them (10011 monthly salary in cents, 10012 hourly rate
''' in ten-thousandths, 10013 post, 10014 profession code, 10021 tax book number, 10023 its
''' registration number and date, 10024 territory code), and three period grids that paradit
''' fills: the salary tax book (AlgaGramatina), the forecast non-taxable minimum (AlgaNeapliekMin)
''' and the social insurance status (AlgaVSAOIStatuss). A grid's Tag holds the ID of the row its
''' window (frmAlgaNodGramatinaJauns, frmAlgaPrognNeaapliekMinJauns, frmAlgaVSAOIStatussJauns)
''' opens, -1 for a new one; the window saves it and calls paradit.
''' </summary>
Friend Class frmdarbinieks

    ''' <summary>The PersonalID on the card, -1 for a new employee not saved yet.</summary>
    Friend KlientsID As Integer = -1

    ''' <summary>The card's Personal row as loaded, so a save keeps the columns the card does not show.</summary>
    Private Personals As DataRow

    Private ReadOnly Notikumi As String() = {"10011", "10012", "10013", "10014", "10021", "10023", "10024"}

    Private Sub frmdarbinieks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGridAlgaNodGramatina.Cols.Add("ID", "ID", 40)
            IGridPrognNeapliekMinimums.Cols.Add("ID", "ID", 40)
            IGridVSAOIStatuss.Cols.Add("ID", "ID", 40)
            For Each g In {IGridAlgaNodGramatina, IGridPrognNeapliekMinimums, IGridVSAOIStatuss}
                g.Cols.Add("No", "No", 80).CellStyle.FormatString = "{0:dd.MM.yyyy}"
                g.Cols.Add("Lidz", "Līdz", 80).CellStyle.FormatString = "{0:dd.MM.yyyy}"
                g.ReadOnly = True
                g.RowMode = True
                g.Tag = -1
            Next
            IGridPrognNeapliekMinimums.Cols.Add("Summa", "Neapliek. minimums", 110).CellStyle.FormatString = "{0:0.00}"
            IGridVSAOIStatuss.Cols.Add("Statuss", "VSAOI statuss", 220)
            ParaditSarakstu()
            Jauns()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmdarbinieks_Load", ex)
        End Try
    End Sub

    ''' <summary>Fills List1 with the employees, the inactive ones too, and selects ID when it is there.</summary>
    Friend Sub ParaditSarakstu(Optional ID As Integer = -1)
        List1.Items.Clear()
        For Each r As DataRow In DAL.GetDataTable(Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips = 4 ORDER BY Name, Vards").Rows
            Dim i = List1.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(r("PersonalID")), Trim(CStr(r("Vards")) & " " & CStr(r("Name")))))
            If CInt(r("PersonalID")) = ID Then List1.SelectedIndex = i
        Next
    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged
        If List1.SelectedIndex < 0 Then Exit Sub
        KlientsID = CType(List1.SelectedItem, Zalktis_Citi.ComboIeraksts).ItemData
        paradit()
    End Sub

    ''' <summary>Shows the card of KlientsID with its PersNotik values and its three period grids.</summary>
    Friend Sub paradit()
        Try
            Dim dati = DAL.GetDataTable(Name, "SELECT * FROM Personal WHERE PersonalID = ?", {"@PersonalID"}, New Object() {KlientsID})
            Personals = If(dati.Rows.Count > 0, dati.Rows(0), Nothing)
            If Personals IsNot Nothing Then
                txtVards.Text = CStr(Personals("Vards"))
                txtUzvards.Text = CStr(Personals("Name"))
                txtPK.Text = Convert.ToString(Personals("NmrNr"))
                txtIela.Text = Convert.ToString(Personals("Adressstreet"))
                txtPilseta.Text = Convert.ToString(Personals("Adresscity"))
                txtIndekss.Text = CStr(Personals("Pastaindekss"))
                txtEpasts.Text = CStr(Personals("AccessID"))
                txtTelefons.Text = Convert.ToString(Personals("Telefons"))
                txtBanka.Text = Convert.ToString(Personals("Bankname"))
                txtKonts.Text = Convert.ToString(Personals("Konts1"))
                chkAktivs.Checked = CInt(Personals("Aktivs")) = 1
            End If
            numAlga.Value = Val(Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10011"))) * 0.01
            numStundasLikme.Value = Val(Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10012"))) * 0.0001
            txtAmats.Text = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10013"))
            txtProfKods.Text = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10014"))
            txtGramatinasNr.Text = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10021"))
            txtGramatinasReg.Text = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10023"))
            txtTeritorija.Text = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(KlientsID, "10024"))

            Periodi(IGridAlgaNodGramatina, "SELECT AlgaGramatinaID AS ID, DatumsNo, DatumsLidz FROM AlgaGramatina WHERE PersonalID = ? ORDER BY DatumsNo")
            Periodi(IGridPrognNeapliekMinimums, "SELECT AlgaNeapliekMinID AS ID, DatumsNo, DatumsLidz, AlgaNeapliekMinimums AS Summa FROM AlgaNeapliekMin WHERE PersonalID = ? ORDER BY DatumsNo")
            Periodi(IGridVSAOIStatuss, "SELECT AlgaVSAOIStatussID AS ID, DatumsNo, DatumsLidz, StatussID AS Statuss FROM AlgaVSAOIStatuss WHERE PersonalID = ? ORDER BY DatumsNo")
            For r = 0 To IGridVSAOIStatuss.Rows.Count - 1
                IGridVSAOIStatuss.Cells(r, "Statuss").Value = CType(CInt(IGridVSAOIStatuss.Cells(r, "Statuss").Value), Zalktis_Citi.AlguLikmes.VSAOIpersona).ToString().Replace("_", " ")
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmdarbinieks.paradit; KlientsID=" & KlientsID, ex)
        End Try
    End Sub

    ''' <summary>One period grid: its rows from the query, an open end (year 9999) shown empty.</summary>
    Private Sub Periodi(grid As TenTec.Windows.iGridLib.iGrid, sql As String)
        grid.Rows.Clear()
        For Each r As DataRow In DAL.GetDataTable(Name, sql, {"@PersonalID"}, New Object() {KlientsID}).Rows
            grid.Rows.Add()
            Dim i = grid.Rows.Count - 1
            For Each k As DataColumn In r.Table.Columns
                Dim v = r(k)
                If k.ColumnName = "DatumsNo" Then grid.Cells(i, "No").Value = v
                If k.ColumnName = "DatumsLidz" Then grid.Cells(i, "Lidz").Value = If(CDate(v).Year = 9999, Nothing, v)
                If k.ColumnName = "ID" OrElse k.ColumnName = "Summa" OrElse k.ColumnName = "Statuss" Then grid.Cells(i, k.ColumnName).Value = v
            Next
        Next
    End Sub

    ''' <summary>Clears the card for a new employee.</summary>
    Friend Sub Jauns()
        KlientsID = -1
        Personals = Nothing
        List1.SelectedIndex = -1
        For Each t In {txtVards, txtUzvards, txtPK, txtIela, txtPilseta, txtIndekss, txtEpasts, txtTelefons, txtBanka, txtKonts, txtAmats, txtProfKods, txtGramatinasNr, txtGramatinasReg, txtTeritorija}
            t.Text = ""
        Next
        chkAktivs.Checked = True
        numAlga.Value = 0
        numStundasLikme.Value = 0
        For Each g In {IGridAlgaNodGramatina, IGridPrognNeapliekMinimums, IGridVSAOIStatuss}
            g.Rows.Clear()
        Next
    End Sub

    ''' <summary>
    ''' Saves the card: Personal through DatuIevade.AddPersonal (which refuses an empty surname with
    ''' its own message) and the salary data as PersNotik events. A personal code that does not pass
    ''' its check digit is refused first. Returns KlientsID, or -1 when nothing was saved.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            If Trim(txtPK.Text) <> "" AndAlso Not Dažādi.DerigsPersonasKods(txtPK.Text) Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nederīgs personas kods!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Return -1
            End If
            Dim p = Personals
            Dim ID = DatuIevade.AddPersonal(KlientsID, Trim(txtUzvards.Text), Trim(txtPilseta.Text), Trim(txtIela.Text), Trim(txtBanka.Text),
                                            If(p Is Nothing, "", Convert.ToString(p("Bankcode"))), Trim(txtKonts.Text), If(p Is Nothing, "", Convert.ToString(p("Konts2"))),
                                            If(p Is Nothing, "", Convert.ToString(p("PaseID"))), Trim(txtPK.Text), If(p Is Nothing, "", Convert.ToString(p("PvnNr"))),
                                            If(p Is Nothing, "", CStr(p("IlnNr"))), 4, If(p Is Nothing, 0, CInt(p("Tips1"))), Trim(txtEpasts.Text),
                                            If(p Is Nothing, "", CStr(p("Piezimes"))), If(p Is Nothing, 0, CInt(p("Numurators"))), Trim(txtVards.Text), Trim(txtIndekss.Text),
                                            If(p Is Nothing, 0, CInt(p("ValstsID"))), Trim(txtTelefons.Text), If(p Is Nothing, "", Convert.ToString(p("Fakss"))),
                                            If(chkAktivs.Checked, 1, 0), If(p Is Nothing, 0, CInt(p("Autor_atl_sanemejs"))), If(p Is Nothing, 0, CInt(p("RaditPKrekinos"))))
            If ID < 1 Then Return -1
            Dim vērtības As String() = {CStr(CLng(numAlga.Value * 100)), CStr(CLng(numStundasLikme.Value * 10000)), Trim(txtAmats.Text), Trim(txtProfKods.Text),
                                       Trim(txtGramatinasNr.Text), Trim(txtGramatinasReg.Text), Trim(txtTeritorija.Text)}
            For i = 0 To Notikumi.Length - 1
                If vērtības(i) = Convert.ToString(GetTekstsnoTabulasKlientaNotikums(ID, Notikumi(i))) Then Continue For
                DatuIevade.AddKlientaNotikumsUniKlientsIDunTips(Name, ID, Date.Today, Notikumi(i), vērtības(i), Date.Today, 0D, "", "", "", "")
            Next
            KlientsID = ID
            ParaditSarakstu(ID)
            paradit()
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmdarbinieks.Saglabat; KlientsID=" & KlientsID, ex)
            Return -1
        End Try
    End Function

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        Jauns()
        txtVards.Focus()
    End Sub

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    ''' <summary>
    ''' Opens the window of a period grid for its row ID (-1 for a new row). The employee must be
    ''' saved first, since the window stores the row under KlientsID.
    ''' </summary>
    Friend Sub AtvertPeriodu(grid As TenTec.Windows.iGridLib.iGrid, ID As Integer)
        If KlientsID < 1 OrElse List1.SelectedIndex < 0 Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Vispirms saglabājiet darbinieka kartīti!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
            Exit Sub
        End If
        grid.Tag = ID
        Dim f As Form
        If grid Is IGridAlgaNodGramatina Then
            f = New frmAlgaNodGramatinaJauns
        ElseIf grid Is IGridPrognNeapliekMinimums Then
            f = New frmAlgaPrognNeaapliekMinJauns
        Else
            f = New frmAlgaVSAOIStatussJauns
        End If
        f.ShowDialog(Me)
    End Sub

    Private Function Grids(sender As Object) As TenTec.Windows.iGridLib.iGrid
        Dim n = CType(sender, Control).Name
        If n.EndsWith("1") Then Return IGridAlgaNodGramatina
        If n.EndsWith("2") Then Return IGridPrognNeapliekMinimums
        Return IGridVSAOIStatuss
    End Function

    Private Sub btnJauns_Click(sender As Object, e As EventArgs) Handles btnJauns1.Click, btnJauns2.Click, btnJauns3.Click
        AtvertPeriodu(Grids(sender), -1)
    End Sub

    Private Sub btnLabot_Click(sender As Object, e As EventArgs) Handles btnLabot1.Click, btnLabot2.Click, btnLabot3.Click
        Dim g = Grids(sender)
        If g.CurRow Is Nothing Then Exit Sub
        AtvertPeriodu(g, CInt(g.Cells(g.CurRow.Index, "ID").Value))
    End Sub

    ''' <summary>Deletes the period row picked in a grid, unless its start lies in a locked period.</summary>
    Private Sub btnDzest_Click(sender As Object, e As EventArgs) Handles btnDzest1.Click, btnDzest2.Click, btnDzest3.Click
        Try
            Dim g = Grids(sender)
            If g.CurRow Is Nothing Then Exit Sub
            If DatuPārbaude.IrBloketsDatums(CDate(g.Cells(g.CurRow.Index, "No").Value)) Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'No' iekļaujas bloķētā laika periodā un nevar dzēst ierakstu datubāzē!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                Exit Sub
            End If
            Dim tabula = If(g Is IGridAlgaNodGramatina, "AlgaGramatina", If(g Is IGridPrognNeapliekMinimums, "AlgaNeapliekMin", "AlgaVSAOIStatuss"))
            DAL.CRUD(Name, "DELETE FROM " & tabula & " WHERE " & tabula & "ID = ?", {"@ID"}, New Object() {CInt(g.Cells(g.CurRow.Index, "ID").Value)})
            paradit()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmdarbinieks.btnDzest_Click", ex)
        End Try
    End Sub

End Class
