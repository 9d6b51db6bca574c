' The members of the invoice window that its callers and its own code use and no piece held: the "+",
' "-" and "N" buttons, the client card and text template buttons, the client lists that JauninatKlientuSarakstu asks to be (re)filled, and the
' switch to editing a loaded entry (Dažādi.AtvertGramatojumu). Written after the universal invoice
' window frmunirekins, which holds the same members for its own controls.
Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one goods line: 1 "gab." at price 0, no discount, with the default accounts of the
    ''' invoice type (the same keys cb_SelectedIndexChanged puts on every line).
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:     On Error GoTo kluda
100:    IGrid1.Rows.Add()
        With IGrid1
110:        .Cells(.Rows.Count - 1, "Vieniba").Value = "gab."
120:        .Cells(.Rows.Count - 1, "Daudzums").Value = 1D
130:        .Cells(.Rows.Count - 1, "Cena").Value = 0D
140:        .Cells(.Rows.Count - 1, "Summa").Value = 0D
150:        .Cells(.Rows.Count - 1, "Atlaide").Value = 0D
160:        .Cells(.Rows.Count - 1, "SummaVAL").Value = 0D
170:        .Cells(.Rows.Count - 1, "SummaBIL").Value = 0D
200:        Select Case Convert.ToInt32(cb_InvoiceTips.SelectedValue)
                Case 8
220:                .Cells(.Rows.Count - 1, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
230:                .Cells(.Rows.Count - 1, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredienem")
                Case 9
240:                .Cells(.Rows.Count - 1, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debizdev")
250:                .Cells(.Rows.Count - 1, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")
            End Select
        End With
300:    IGrid1.Rows.AutoHeight()
9010:   Exit Sub
kluda:
9030:   Me.Cursor = Cursors.Default
9040:   ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Removes the current goods line and recalculates the totals without it.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
        Aprekinat(0)
    End Sub

    ''' <summary>
    ''' Takes the next number of the automatic numbering set up for this invoice type.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        tb_DocNr.Text = DatuIegūšana.GetDokumentaNumuru(Convert.ToInt32(cb_InvoiceTips.SelectedValue), "")
    End Sub

    ''' <summary>
    ''' Opens the client card of the chosen client (a new one when none is chosen); the client list
    ''' reloads when the card closes, and on the next activation.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Try
            ID_StarpFormu_Pārnese = If(cbx_Klients.SelectedValue Is Nothing, -1, CInt(cbx_Klients.SelectedValue))
            Dažādi.ParaditF(frmjklienti)
            ' Mono raises no Activated here when the card closes on saving: the lists are filled then, if this window is open.
            AddHandler frmjklienti.FormClosed, Sub() If Not IsDisposed Then Frmrekins_Activated(Me, EventArgs.Empty)
            JauninatKlientuSarakstu = True
        Catch ex As Exception
            ErrorSystem.KludaEx("Rēķina ievades klienta kartīte", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The text template window, opened on the templates of the list beside the button: payment
    ''' terms (8), vehicle number (9), driver (10).
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click, Command7.Click, Command8.Click
        Try
            Dažādi.ParaditF(frmtekstusagatves)
            ' Mono raises no Activated here when the templates window saves an edit or closes: the lists are filled when it saves, if this window is open.
            AddHandler frmtekstusagatves.IGrid1.AfterCommitEdit, Sub() If Not IsDisposed Then Frmrekins_Activated(Me, EventArgs.Empty)
            frmtekstusagatves.Combo1.SelectedIndex = If(eventSender Is Command5, 8, If(eventSender Is Command7, 9, 10))
        Catch ex As Exception
            ErrorSystem.KludaEx("Rēķina ievades teksta sagataves", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The client, carrier and agent lists reload only when flagged (on opening and after the client
    ''' card window); the rate and the text templates refresh on every activation, keeping the
    ''' typed texts. The client list starts with a blank row of ID -1, the value the save refuses.
    ''' </summary>
    Private Sub Frmrekins_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
10:     On Error GoTo ErrorHandler
        Dim i As Integer
        Dim tmpID As String
        Dim Teksts As String

90:     If JauninatKlientuSarakstu = True Then
91:         JauninatKlientuSarakstu = False
100:        Dim KlientaID As Object = cbx_Klients.SelectedValue
110:        Dim PārvadātājaID As Integer = ComboIeraksts.IegūtComboIerakstsID(cbx_Carrier)
120:        Dim AģentaID As Integer = ComboIeraksts.IegūtComboIerakstsID(cb_Agent)

1000:       Dim Klienti As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name + ' ' + Vards AS CustomerName, Tips FROM Personal WHERE Tips < 5 ORDER BY Name, Vards")
1010:       cbx_Carrier.Items.Clear()
1020:       cb_Agent.Items.Clear()
1030:       cbx_Carrier.Items.Add(New ComboIeraksts(-1, ""))
1040:       cb_Agent.Items.Add(New ComboIeraksts(-1, ""))
1050:       For Each Klients As DataRow In Klienti.Rows
1060:           cbx_Carrier.Items.Add(New ComboIeraksts(CInt(Klients("PersonalID")), Convert.ToString(Klients("CustomerName"))))
1070:           If CInt(Klients("Tips")) = KlientsTipi.Darbinieks Then cb_Agent.Items.Add(New ComboIeraksts(CInt(Klients("PersonalID")), Convert.ToString(Klients("CustomerName"))))
            Next
1080:       Dim Tukšs As DataRow = Klienti.NewRow()
1090:       Tukšs("PersonalID") = -1
1100:       Tukšs("CustomerName") = ""
1110:       Tukšs("Tips") = -1
1120:       Klienti.Rows.InsertAt(Tukšs, 0)

1200:       cbx_Klients.ValueMember = "PersonalID"
1210:       cbx_Klients.DisplayMember = "CustomerName"
1220:       cbx_Klients.DataSource = Klienti
1230:       cbx_Klients.AutoCompleteMode = AutoCompleteMode.SuggestAppend
1240:       cbx_Klients.AutoCompleteSource = AutoCompleteSource.ListItems
1250:       If KlientaID Is Nothing Then cbx_Klients.SelectedIndex = 0 Else cbx_Klients.SelectedValue = KlientaID
1260:       ComboIeraksts.SetComboIerakstsID(cbx_Carrier, PārvadātājaID)
1270:       ComboIeraksts.SetComboIerakstsID(cb_Agent, AģentaID)
        End If

1300:   Label1.Text = DatuIegūšana.Valkurss(cb_CurrencyCode.Text, DateTimePicker1.Value)

1400:   Teksts = cb_ApmaksasKartiba.Text
1410:   cb_ApmaksasKartiba.Items.Clear()
1420:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1430:       tmpID = Trim(DatuIegūšana.GetAtslega("txtrekinsapmaksa" & Trim(Str(i))))
1440:       If tmpID <> "" Then cb_ApmaksasKartiba.Items.Add(tmpID)
1450:   Next i
1460:   If cb_ApmaksasKartiba.Items.Count = 0 Then cb_ApmaksasKartiba.Items.Add(" ")
1470:   cb_ApmaksasKartiba.Text = Teksts

1500:   Teksts = Combo12.Text
1510:   Combo12.Items.Clear()
1520:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1530:       tmpID = Trim(DatuIegūšana.GetAtslega("txtrekinstransp" & Trim(Str(i))))
1540:       If tmpID <> "" Then Combo12.Items.Add(tmpID)
1550:   Next i
1560:   If Combo12.Items.Count = 0 Then Combo12.Items.Add(" ")
1570:   Combo12.Text = Teksts

1600:   Teksts = Combo13.Text
1610:   Combo13.Items.Clear()
1620:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1630:       tmpID = Trim(DatuIegūšana.GetAtslega("txtrekinssoferis" & Trim(Str(i))))
1640:       If tmpID <> "" Then Combo13.Items.Add(tmpID)
1650:   Next i
1660:   If Combo13.Items.Count = 0 Then Combo13.Items.Add(" ")
1670:   Combo13.Text = Teksts

9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(Me.Name, "Form_Activate", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Switches the window to editing the loaded entry IDE: Uzstādījumi only fills the fields, and
    ''' without this the save would write a new entry instead of replacing the loaded one.
    ''' </summary>
    Public Function Uzstādītlabojumu(ByRef IDE As Integer) As Integer
10:     On Error GoTo ErrorHandler
20:     Using cmd As New OleDb.OleDbCommand("", DBcnn)
100:        hronoidentifikācija = IDE
110:        Label5.Text = CStr(IDE)
120:        cmd.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & IDE
130:        If Not IsNothing(cmd.ExecuteScalar) Then Label5.Text = CStr(IDE) & ",(Gada nr." & CStr(CInt(cmd.ExecuteScalar)) & ")"
        End Using
210:    Exit Function
ErrorHandler:
230:    Me.Cursor = Cursors.Default
240:    ErrorSystem.Kluda(Me.Name, "Uzstādītlabojumu", Erl(), Err.Number, Err.Source, Err.Description)
    End Function

End Class
