''' <summary>
''' Klienta kartīte: the client (a Personal row of Tips 0, a legal person, or 1, a natural person)
''' whose PersonalID the opener leaves in ID_StarpFormu_Pārnese, -1 for a new one. The invoice,
''' receipt and posting windows open it beside their client list, and the client list (frmKlienti)
''' for the row picked there; their lists take the saved client on their next activation. The card
''' shows the columns the documents print (name, numbers, address, bank, e-mail) and whether the
''' person receives royalties (the royalty payout lists offer only those); a save through
''' DatuIevade.AddPersonal keeps the columns it does not show as they were.
''' </summary>
Friend Class frmjklienti

    ''' <summary>The PersonalID on the card, -1 for a new client; -2 before the first load.</summary>
    Friend KlientsID As Integer = -2

    ''' <summary>The card's Personal row as loaded, so a save keeps the columns the card does not show.</summary>
    Private Personals As DataRow

    Private Sub frmjklienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The items follow KlientsTipi: 0 JuridiskaPersona, 1 FiziskaPersona.
        ComboBox1.Items.AddRange(New Object() {"Juridiska persona", "Fiziska persona"})
        paradit(ID_StarpFormu_Pārnese)
    End Sub

    ''' <summary>
    ''' The card follows ID_StarpFormu_Pārnese: an opener that asks for another client than the one
    ''' shown gets it shown; coming back to the card otherwise keeps what is typed.
    ''' </summary>
    Private Sub frmjklienti_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If ID_StarpFormu_Pārnese <> KlientsID Then paradit(ID_StarpFormu_Pārnese)
    End Sub

    ''' <summary>Shows client ID, or an empty card for a new client when ID is -1 or unknown.</summary>
    Friend Sub paradit(ID As Integer)
        Try
            Dim dati As DataTable = DAL.GetDataTable(Name, "SELECT * FROM Personal WHERE PersonalID = ?", {"@PersonalID"}, New Object() {ID})
            Personals = If(dati IsNot Nothing AndAlso dati.Rows.Count > 0, dati.Rows(0), Nothing)
            KlientsID = If(Personals Is Nothing, -1, ID)
            Dim p As DataRow = Personals
            ComboBox1.SelectedIndex = If(p IsNot Nothing AndAlso CInt(p("Tips")) = KlientsTipi.FiziskaPersona, 1, 0)
            Text1.Text = If(p Is Nothing, "", Convert.ToString(p("Name")))
            Text2.Text = If(p Is Nothing, "", Convert.ToString(p("Vards")))
            Text3.Text = If(p Is Nothing, "", Convert.ToString(p("NmrNr")))
            Text4.Text = If(p Is Nothing, "", Convert.ToString(p("PvnNr")))
            Text5.Text = If(p Is Nothing, "", Convert.ToString(p("Adressstreet")))
            Text6.Text = If(p Is Nothing, "", Convert.ToString(p("Adresscity")))
            Text7.Text = If(p Is Nothing, "", Convert.ToString(p("Pastaindekss")))
            Text8.Text = If(p Is Nothing, "", Convert.ToString(p("Bankname")))
            Text9.Text = If(p Is Nothing, "", Convert.ToString(p("Bankcode")))
            Text10.Text = If(p Is Nothing, "", Convert.ToString(p("Konts1")))
            Text11.Text = If(p Is Nothing, "", Convert.ToString(p("AccessID")))
            Text12.Text = If(p Is Nothing, "", Convert.ToString(p("Telefons")))
            Text13.Text = If(p Is Nothing, "", Convert.ToString(p("Piezimes")))
            CheckBox1.Checked = p Is Nothing OrElse CInt(p("Aktivs")) = 1
            CheckBox2.Checked = p IsNot Nothing AndAlso CInt(p("RaditPKrekinos")) = 1
            CheckBox3.Checked = p IsNot Nothing AndAlso CInt(p("Autor_atl_sanemejs")) = 1
            Label2.Text = If(KlientsID = -1, "Nosaukums vai uzvārds:", "Nosaukums vai uzvārds (ID " & KlientsID & "):")
        Catch ex As Exception
            ErrorSystem.KludaEx("frmjklienti.paradit; ID=" & ID, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the card and closes it. A registration number another client already has is refused;
    ''' AddPersonal refuses an empty name with its own message. Returns the PersonalID, -1 when
    ''' nothing was saved.
    ''' </summary>
    Friend Function Saglabat() As Integer
        Try
            Dim Cits As Integer = DatuPārbaude.KlientsNMREksiste(Trim(Text3.Text))
            If Cits <> -1 AndAlso Cits <> KlientsID Then
                MessageBox.Show("Klients ar reģistrācijas numuru " & Trim(Text3.Text) & " jau ir ievadīts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
            Dim p As DataRow = Personals
            Dim ID As Integer = DatuIevade.AddPersonal(KlientsID, Trim(Text1.Text), Trim(Text6.Text), Trim(Text5.Text), Trim(Text8.Text), Trim(Text9.Text), Trim(Text10.Text),
                                                       If(p Is Nothing, "", Convert.ToString(p("Konts2"))), If(p Is Nothing, "", Convert.ToString(p("PaseID"))),
                                                       Trim(Text3.Text), Trim(Text4.Text), If(p Is Nothing, "", Convert.ToString(p("IlnNr"))), ComboBox1.SelectedIndex,
                                                       If(p Is Nothing, 0, CInt(p("Tips1"))), Trim(Text11.Text), Trim(Text13.Text), If(p Is Nothing, 0, CInt(p("Numurators"))),
                                                       Trim(Text2.Text), Trim(Text7.Text), If(p Is Nothing, 428, CInt(p("ValstsID"))), Trim(Text12.Text),
                                                       If(p Is Nothing, "", Convert.ToString(p("Fakss"))), If(CheckBox1.Checked, 1, 0),
                                                       If(CheckBox3.Checked, 1, 0), If(CheckBox2.Checked, 1, 0))
            If ID < 1 Then Return -1
            KlientsID = ID
            Me.Close()
            Return ID
        Catch ex As Exception
            ErrorSystem.KludaEx("frmjklienti.Saglabat; KlientsID=" & KlientsID, ex)
            Return -1
        End Try
    End Function

    Private Sub ToolStripButtonSaglabat_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaglabat.Click
        Saglabat()
    End Sub

    Private Sub ToolStripButtonJauns_Click(sender As Object, e As EventArgs) Handles ToolStripButtonJauns.Click
        ID_StarpFormu_Pārnese = -1
        paradit(-1)
        Text1.Focus()
    End Sub

End Class
