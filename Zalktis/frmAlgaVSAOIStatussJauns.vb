''' <summary>
''' Dialog for adding or editing one VSAOI status period of the employee selected in frmdarbinieks.
''' Load takes the record ID from the Tag of frmdarbinieks.IGridVSAOIStatuss and looks it up in
''' AlgaVSAOIStatuss, using edit mode if a row is found and new-entry mode if not.
''' ToolStripMenuItem1 checks the dates, then saglabat passes the values to
''' Zalktis_DB.DatuIevade.AddAlgaVSAOISTatuss and refreshes frmdarbinieks.
''' </summary>
Friend Class frmAlgaVSAOIStatussJauns
    Sub saglabat()
10:     On Error GoTo Err_
        ' If no status is selected, SelectedIndex is -1, so the indexer raises an error, control
        ' goes to Err_ and nothing is saved.
        Dim vl As Zalktis.Zalktis_Citi.ComboIeraksts = ComboBox3.Items(ComboBox3.SelectedIndex)
        Dim no As Date = DateTimePickerNo.Value
        Dim liz As Date
        ' An unchecked end picker means an open-ended period, stored as 1 January 9999; load
        ' recognises that year and shows the picker unchecked again.
        If DateTimePickerLidz.Checked Then liz = DateTimePickerLidz.Value Else liz = New Date(9999, 1, 1)
        ' ItemData holds the code given when the combo was filled, so the last entry saves as 100,
        ' not as its index 7.
        Dim statuss As Integer = vl.ItemData

140:    Zalktis_DB.DatuIevade.AddAlgaVSAOISTatuss(AlgaVSAOIStatussID, PersonalID, no, liz, statuss)
150:    frmdarbinieks.paradit()

200:    Me.Close()
9999:   Exit Sub
Err_:
10020:  Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Saglabat", Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub
    Dim JaunaStatusaIevade As Boolean = False

    Private Sub frmAlgaVSAOIStatussJauns_Load(sender As Object, e As EventArgs) Handles MyBase.Load
10:       On Error GoTo Err_
        Dim g As OleDb.OleDbDataReader = Nothing
        AlgaVSAOIStatussID = frmdarbinieks.IGridVSAOIStatuss.Tag
50:       PersonalID = frmdarbinieks.KlientsID
        ' These codes (0 to 6 and 100) are stored as StatussID; SetComboIerakstsID later selects
        ' an item by code, not by position.
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(0, "Vispārējā likme"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(1, "Pensionārs"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(2, "Izdienas pensionārs un invalīds-spec.pens.saņēmējs"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(3, "Vispārējā likme soda izcieš.vietā"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(4, "Pensionārs soda izcieš.vietā"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(5, "Valdes loceklis"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(6, "Pensionārs-valdes loceklis"))
        ComboBox3.Items.Add(New Zalktis_Citi.ComboIeraksts(100, "Neapdrošināts"))

100:    Using komanda As New OleDb.OleDbCommand("", DBcnn)
200:        komanda.CommandText = "SELECT * FROM AlgaVSAOIStatuss WHERE AlgaVSAOIStatussID = ?"
            komanda.Parameters.AddWithValue("?", AlgaVSAOIStatussID)
210:        g = komanda.ExecuteReader
            ' No row means a new entry, with today's dates and status code 0.
            If g.Read Then
                JaunaStatusaIevade = False
                Me.Text = "Labot ziņu par VSAOI statusu darbiniekam:" & frmdarbinieks.List1.SelectedItem.ToString
                DateTimePickerNo.Value = g("DatumsNo")
                ' A null end date and a year-9999 end date both mean no end, so the picker shows
                ' today but stays unchecked.
                If IsDBNull(g("DatumsLidz")) Then
                    DateTimePickerLidz.Value = Now()
                    DateTimePickerLidz.Checked = False
                Else
                    If CDate(g("DatumsLidz")).Year = 9999 Then
                        DateTimePickerLidz.Value = Now()
                        DateTimePickerLidz.Checked = False
                    Else
                        DateTimePickerLidz.Value = CDate(g("DatumsLidz"))
                        DateTimePickerLidz.Checked = True
                    End If
                End If
                Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(ComboBox3, g("StatussID"))
            Else
                JaunaStatusaIevade = True
                Me.Text = "Jauna ziņa par VSAOI statusu darbiniekam:" & frmdarbinieks.List1.SelectedItem.ToString
                DateTimePickerNo.Value = Now()
                DateTimePickerLidz.Value = Now()
                Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(ComboBox3, 0)
            End If
260:        g.Close()
270:    End Using
        ' Only an existing record whose saved end date falls in a blocked period has its save item
        ' disabled; new entries are checked only on click.
        If Not JaunaStatusaIevade Then

            If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePickerLidz.Value) And DateTimePickerLidz.Checked Then
                ToolStripMenuItem1.Enabled = False
            End If
        End If
9999:   Exit Sub
Err_:
        ' An error inside the Using block disposes the command but not this reader, so the reader
        ' is closed here before the error is reported.
        If g IsNot Nothing AndAlso Not g.IsClosed Then g.Close()
10020:  Zalktis_Citi.ErrorSystem.Kluda(Me.Name, NameOf(frmAlgaVSAOIStatussJauns_Load), Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub

    Dim AlgaVSAOIStatussID As Integer
    Dim PersonalID As Integer
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
10:     On Error GoTo Err_


        ' The order check runs only when an end date is set, because an open-ended period has no
        ' upper bound to compare.
        If DateTimePickerNo.Value > DateTimePickerLidz.Value And DateTimePickerLidz.Checked Then
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Datums 'No' nevar būt lielāks par datumu 'līdz'" & Environment.NewLine & "Mēginiet vēlreiz pareizi ievadīt šos datumus!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error1, "")

            Exit Sub
        End If
        ' The check is repeated at save time because the end date may have changed since load.
        If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePickerLidz.Value) And DateTimePickerLidz.Checked Then
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Datums 'līdz' iekļaujas bloķētā laika periodā un nevar saglabāt kā " & IIf(JaunaStatusaIevade, "jaunu", "labotu") & " ierakstu datubāzē!" & Environment.NewLine & "Mēginiet vēlreiz pareizi ievadīt šos datumus vai mainīt bloķēšanas periodu!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error1, "")

            Exit Sub
        End If
520:    saglabat()
530:   Me.Close()
9999:   Exit Sub
Err_:
10020:  Zalktis_Citi.ErrorSystem.Kluda(Me.Name, NameOf(ToolStripMenuItem1_Click), Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub
End Class
