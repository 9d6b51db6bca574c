' Records a receipt document (type code 20) with its goods lines, markup or discount, VAT and
' totals in two currencies, and loads one back for editing. On load, frmkvits_Load builds two
' grids: IGrid1 holds the goods lines, and IGrid2 is a fixed four-row summary of markup or
' discount, net, VAT and total. It also fills the client, currency and series lists. Cell edits
' and currency changes route through Aprekinat, which keeps line amounts, totals and
' balance-currency conversions consistent. GridKonti rebuilds the account dropdowns whenever the
' currency changes. ToolStripButton1_Click validates the form, writes one Hrono header and its
' Hronokont lines, then calls Pārbūvēttabulu to reset the form for a new entry.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Friend Class frmkvits
	Inherits System.Windows.Forms.Form
    Dim gramatojtips As Integer
    ''' <summary>
    ''' ID of the Hrono record being edited, with 0 meaning a new document. ToolStripButton1_Click
    ''' passes it to DatuIevade.AddHrono, and Pārbūvēttabulu sets it back to 0 after each save.
    ''' </summary>
    Dim hronoidentifikācija As Integer
	
    ''' <summary>
    ''' Marks the form as editing record IDE: stores the ID for the next save and shows it in
    ''' Label5, adding the GadaID when the Hrono row exists. uzstādījumi never sets
    ''' hronoidentifikācija, so a caller loading an existing document calls this as well; otherwise
    ''' the save passes 0 to AddHrono.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
10:
        On Error GoTo ErrorHandler
20:

        Using komanda As New OleDb.OleDbCommand("", DBcnn)
100:
            hronoidentifikācija = IDE
110:
            Me.Label5.Text = CStr(IDE)
120:
            komanda.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & IDE
130:
            ' ExecuteScalar returns Nothing when no Hrono row matches, and then the label keeps
            ' only the bare ID. The query runs twice: once for the test and once for the value.
            If Not IsNothing(komanda.ExecuteScalar) Then Me.Label5.Text = CStr(IDE) & ",(Gada nr." & CStr(CInt(komanda.ExecuteScalar)) & ")"
140:
        End Using
210:
        Exit Function
ErrorHandler:
230:
        Me.Cursor = System.Windows.Forms.Cursors.Default
240:
        Call ErrorSystem.Kluda(Me.Name, "uzstādītlabojumu", Erl, Err.Number, Err.Source, Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' Fills the whole form from record IDE. It reads the header from the joined rows, puts type 1
    ''' lines into IGrid1, the type 3 line into the VAT row and the type 2 line into the
    ''' markup/discount row, then recalculates without overwriting the stored VAT amount.
    ''' </summary>
    Public Function uzstādījumi(ByRef IDE As Integer) As Integer
10:
        On Error GoTo ErrorHandler
20:
30:
31:
        Dim DR As OleDb.OleDbDataReader
        Using cmOle As New OleDb.OleDbCommand("", DBcnn)
42:
40:
            ' Hrono and Hronokont share column names such as Tips and Rezerve1, so later reads use
            ' qualified names. Every joined row repeats the header fields, so the first row
            ' supplies the header.
            cmOle.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID"
41:
            DR = cmOle.ExecuteReader()
50:
            ' No joined row means either an unknown ID or a header with no lines at all; the form
            ' then stays unchanged.
            If DR.Read = False Then
60:
                DR.Close()
70:
                cmOle.Dispose()
80:
                MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
90:
                Exit Function
            End If
200:
            ' Only type code 20 is accepted, which is the same code the save writes; any other
            ' type closes the form.
            If CInt(DR("Hrono.Tips")) <> 20 Then
250:
                DR.Close()
260:
                cmOle.Dispose()
270:
                MessageBox.Show("Forma 'frmkvits' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
280:
                Me.Close()
290:
                Exit Function
            End If
300:
            Application.DoEvents()
310:
            DateTimePicker1.Value = DR("Datums")
370:
            txtFields.Text = DR("DocNr")
380:
            Combo1.Text = DR("Hrono.Rezerve1")
390:
            Text2.Text = DR("Hrono.Rezerve2")
410:
            Combo3.Text = DR("Valutaskods")
500:
            ' Combo4 items carry PersonalID as item data (see frmkvits_Activated), so the stored
            ' PersonalID is handed to AutoSetIDCombo rather than a list index.
            AutoSetIDCombo(Combo4, DR("PersonalID"))
555:
            Application.DoEvents()
580:
            Text1.Text = DR("Pamatojums")
590:
            IGrid1.Rows.Clear()
660:
            DR.Close()
670:
            ' The reader is reopened because the header read has already consumed the first row,
            ' and the loop must see every line from the start.
            DR = cmOle.ExecuteReader()
680:
            Do While DR.Read = True
690:
                ' Type 1 rows are goods lines. Type 2 and type 3 rows belong to IGrid2 and are
                ' fetched by separate queries below, mirroring the three kinds of line the save
                ' writes.
                If CInt(DR("Hronokont.Tips")) = 1 Then
700:
                    IGrid1.Rows.Add()
701:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CStr(DR("Hronokont.Rezerve3"))
710:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CStr(DR("Text"))
720:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = CStr(DR("Hronokont.Rezerve2"))
721:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = CDec(DR("DDaudzums"))
730:
                    ' A stored price of 0 is replaced by Summa / DDaudzums kept to 4 decimals. For
                    ' example, Summa 10 and DDaudzums 3 give 3.3333…, times 10000 is 33333.33,
                    ' which goes through Apalot and then × 0.0001.
                    If CDec(DR("Cena")) = 0 Then
731:
                        IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = CDbl(Apalot((CDec(DR("Summa")) / CDec(DR("DDaudzums"))) * 10000)) * 0.0001
732:
                    Else
733:
                        IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = CDec(DR("Cena"))
734:
                    End If
740:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = CDec(DR("Hronokont.Rezerve1"))
750:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = CDec(DR("Summa"))
760:
                    ' The pre-discount amount is rebuilt from the discounted sum and the discount
                    ' percent. For example, Summa 90 with 10 in column 6 gives 90 / ((100 − 10) ×
                    ' 0.01) = 100.
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = CDec(CDbl(Apalot(CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value))) / (CDbl(100 - CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value)) * 0.01))
761:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = CDec(DR("SummaLVL"))
762:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 9).Value = CStr(DR("DKonts"))
763:
                    IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = CStr(DR("KKonts"))
770:
                End If
790:
            Loop
800:
801:
            DR.Close()
802:
            IGrid1.Rows.AutoHeight()
811:
            ' The reader is reopened a third time only to read Kontets from the first joined row.
            DR = cmOle.ExecuteReader()
812:
            DR.Read()
820:
            ' Kontets 1 ticks Check1; the save turns the check state back into 1 or 0.
            If CInt(DR("Kontets")) = 1 Then
                Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                Me.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
840:
            ' The VAT row is reset to rate −1 (no VAT) with zero amounts before looking for a type
            ' 3 line, so a document saved without VAT shows none.
            IGrid2.Cells(2, 0).Value = -1
841:
            IGrid2.Cells(2, 1).Value = 0D
842:
            IGrid2.Cells(2, 2).Value = 0D
843:
            IGrid2.Cells(2, 3).Value = ""
844:
            IGrid2.Cells(2, 4).Value = ""
845:
            DR.Close()
846:
            cmOle.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hronokont.Tips=3 AND Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID"
847:
            DR = cmOle.ExecuteReader()
860:
            If DR.Read = True Then
865:
                ' The rate comes back from the Text column, because the save stores CStr of the
                ' rate cell there.
                IGrid2.Cells(2, 0).Value = CStr(DR("Text"))
870:
                IGrid2.Cells(2, 1).Value = CDec(DR("Summa"))
871:
                IGrid2.Cells(2, 2).Value = CDec(DR("SummaLVL"))
872:
                IGrid2.Cells(2, 3).Value = CStr(DR("DKonts"))
873:
                IGrid2.Cells(2, 4).Value = CStr(DR("KKonts"))
880:
            End If
996:
            ' The markup/discount amounts and accounts are reset before the type 2 lookup; the
            ' label in column 0 is kept.
            IGrid2.Cells(0, 1).Value = 0D
997:
            IGrid2.Cells(0, 2).Value = 0D
998:
            IGrid2.Cells(0, 3).Value = ""
999:
            IGrid2.Cells(0, 4).Value = ""
1000:
            DR.Close()
1001:
            cmOle.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hronokont.Tips=2 AND Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & CStr(IDE) & " ORDER BY HronokontID"
1010:
            DR = cmOle.ExecuteReader()
1020:
            If DR.Read = True Then
1030:
                IGrid2.Cells(0, 1).Value = CDec(DR("Summa"))
1031:
                IGrid2.Cells(0, 2).Value = CDec(DR("SummaLVL"))
1032:
                IGrid2.Cells(0, 3).Value = CStr(DR("DKonts"))
1033:
                IGrid2.Cells(0, 4).Value = CStr(DR("KKonts"))
1040:
            End If
1210:
            DR.Close()
1211:
        End Using

1220:
        IGrid2.Rows.AutoHeight()
9020:
        ' lCol 100 makes Aprekinat redo totals and conversions but keep the VAT amount just loaded
        ' instead of recomputing it from the rate, so the totals match what was saved.
        Call Aprekinat(100)
9040:
        Exit Function
ErrorHandler:
9060:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9070:
        Call ErrorSystem.Kluda(Me.Name, "Function uzstādījumi", Erl, Err.Number, Err.Source, Err.Description)
    End Function
    ''' <summary>
    ''' Clears the header fields and goods lines and sets hronoidentifikācija back to 0 so the next
    ''' save creates a new record. The date, currency, Check1 and the IGrid2 rows keep their values.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
10:
        On Error GoTo ErrorHandler
100:
        txtFields.Text = ""
140:
        Text1.Text = ""
145:
        Combo4.Text = ""
146:
        Combo1.Text = ""
180:
        Label5.Text = "Jauns"
190:
        hronoidentifikācija = 0
200:
        IGrid1.Rows.Clear()
210:

9010:
        Exit Sub
ErrorHandler:
9030:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "Sub Pārbūvēttabulu", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Runs on a currency change. It checks that Valkurss gives a non-zero value for the chosen
    ''' currency and date, relabels the sum columns, shows the balance-currency columns only for a
    ''' foreign currency, reconverts amounts and rebuilds the account lists for the new currency.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
10:
        On Error GoTo ErrorHandler
20:
25:
40:
        Me.Label1.Text = DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value)
100:
        Dim numbers As Integer
        ' A zero from Valkurss opens frmValuta preset to this currency and date with the cursor in
        ' its entry field; the rest of the handler still runs.
        If DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value) = 0 Then
110:
            MessageBox.Show("Nav noteikts valūtas kurss uz " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & vbCrLf & "Lūdzu ievadiet !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:
            ParaditF(frmValuta)
130:
            Application.DoEvents()
140:
            frmValuta.Option2.Checked = True
150:
            frmValuta.uzstadijumi(Combo3.Text)
160:
            frmValuta.DateTimePicker1.Value = DateTimePicker1.Value
170:
            Application.DoEvents()
180:
            frmValuta.txtkurss.Focus()
200:
        End If
300:
        IGrid1.Cols(7).Text = "Summa," & Combo3.Text
310:
        IGrid1.Cols(8).Text = "Summa," & DatuIegūšana.GetAtslega("Bilancesvaluta")
320:
        IGrid2.Cols(1).Text = "Summa," & Combo3.Text
330:
        IGrid2.Cols(2).Text = "Summa," & DatuIegūšana.GetAtslega("Bilancesvaluta")
340:
        ' When the document is in the balance currency, the second sum columns would repeat the
        ' first, so they are hidden.
        If Combo3.Text = DatuIegūšana.GetAtslega("Bilancesvaluta") Then
350:
            IGrid1.Cols(8).Visible = False
360:
            IGrid2.Cols(2).Visible = False
370:
        Else
380:
            IGrid1.Cols(8).Visible = True
390:
            IGrid2.Cols(2).Visible = True
400:
        End If
500:
        ' The value 9 matches none of Aprekinat's per-row branches, so line amounts stay as
        ' entered and only the totals and balance-currency conversions are redone.
        Call Aprekinat(9)
600:
        ' Account lists depend on the currency, so every line's accounts are blanked, forcing a
        ' fresh choice from the new list.
        Call GridKonti(Combo3.Text)
1650:
1710:
        For numbers = 0 To IGrid1.Rows.Count - 1
1711:
            IGrid1.Cells(numbers, 9).Value = ""
1771:
            IGrid1.Cells(numbers, 10).Value = ""
1780:
        Next
1791:
        ' An IGrid2 account survives only if the rebuilt dropdown still holds it; GetItemByValue
        ' returns Nothing when no item has that value.
        If IsNothing(IGrid2.Cells(0, 3).DropDownControl.GetItemByValue(IGrid2.Cells(0, 3).Value, False)) Then IGrid2.Cells(0, 3).Value = ""
1792:
        If IsNothing(IGrid2.Cells(0, 4).DropDownControl.GetItemByValue(IGrid2.Cells(0, 4).Value, False)) Then IGrid2.Cells(0, 4).Value = ""
1793:
        If IsNothing(IGrid2.Cells(2, 3).DropDownControl.GetItemByValue(IGrid2.Cells(2, 3).Value, False)) Then IGrid2.Cells(2, 3).Value = ""
1794:
        If IsNothing(IGrid2.Cells(2, 4).DropDownControl.GetItemByValue(IGrid2.Cells(2, 4).Value, False)) Then IGrid2.Cells(2, 4).Value = ""
9000:
        Exit Sub
ErrorHandler:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        Call ErrorSystem.Kluda(Me.Name, "Combo3_SelectedIndexChanged", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Sub

    Private Sub Combo4_KeyUp(sender As Object, e As KeyEventArgs) Handles Combo4.KeyUp
        Call AutoComplete(Combo4, e, False)
    End Sub

    ''' <summary>
    ''' Typed text that is not a list entry is discarded, so the client is either a list item or
    ''' blank; a blank client blocks saving.
    ''' </summary>
    Private Sub Combo4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.Leave
        If Combo4.SelectedIndex = -1 Then Combo4.Text = ""
    End Sub

    ''' <summary>
    ''' Adds a goods line with unit "gab.", quantity 1 and zero amounts. The debit account comes
    ''' from setting frmkvits-debkopej (the same key used for the IGrid2 debit defaults) and the
    ''' credit account from frmkvits-kredienem.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:
        On Error GoTo ErrorHandler
100:
        IGrid1.Rows.Add()
110:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 2).Value = "gab."
120:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 3).Value = 1D
130:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 4).Value = 0D
140:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 5).Value = 0D
150:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 6).Value = 0D
160:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 7).Value = 0D
170:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 8).Value = 0D
220:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 9).Value = DatuIegūšana.GetAtslega("frmkvits-debkopej")
230:
        IGrid1.Cells(IGrid1.Rows.Count - 1, 10).Value = DatuIegūšana.GetAtslega("frmkvits-kredienem")
240:
        IGrid1.Rows.AutoHeight()
9010:
        Exit Sub
ErrorHandler:
9030:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub
    ''' <summary>
    ''' Opens frmjklienti and passes the selected client's PersonalID through the shared
    ''' ID_StarpFormu_Pārnese, or −1 when none is selected. frmkvits_Activated reloads the client
    ''' list when focus returns.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
10:
        On Error GoTo ErrorHandler
20:
        If Combo4.SelectedIndex = -1 Then
            ID_StarpFormu_Pārnese = -1
30:
            ParaditF(frmjklienti)
35:
        Else
136:
            ID_StarpFormu_Pārnese = GetItemData(Combo4, Combo4.SelectedIndex)
137:
            ParaditF(frmjklienti)
160:
        End If
400:
        Exit Sub
ErrorHandler:
450:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
460:
        Call ErrorSystem.Kluda(Me.Name, "Command9_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Fills the document number from DatuIegūšana.GetDokumentaNumuru for type code 20, the same
    ''' code the save uses.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        txtFields.Text = DatuIegūšana.GetDokumentaNumuru(20, "")
    End Sub
    ''' <summary>
    ''' Rebuilds the client list on every activation so that changes made in other forms, such as
    ''' frmjklienti, appear, then restores the earlier selection by index and refreshes the Valkurss
    ''' value in Label1.
    ''' </summary>
    Private Sub frmkvits_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
10:
        On Error GoTo ErrorHandler
20:
30:
40:
        Dim saglabatcombobox As Integer
        Using komanda As New OleDb.OleDbCommand("", DBcnn)
50:
100:
            ' The index is captured before Items.Clear, which drops the selection.
            saglabatcombobox = Combo4.SelectedIndex
1000:
            komanda.CommandText = "SELECT PersonalID, Name, Vards, Tips FROM Personal WHERE Tips < 5 ORDER BY Name"
1001:
            Dim DR As OleDb.OleDbDataReader = komanda.ExecuteReader
1010:
            Combo4.Items.Clear()
1020:
            Do While DR.Read = True
1060:
                Combo4.Items.Add(CStr(DR("Name")) & " " & CStr(DR("Vards")))
1080:
                ' Item data holds PersonalID; GetItemData reads it back in Command4_Click and in
                ' the save.
                SetItemData(Combo4, Combo4.Items.Count - 1, DR("PersonalID"))
1100:
            Loop
1110:
            DR.Close()
1111:
        End Using
1112:
        If Combo4.Items.Count > 0 Then Combo4.SelectedIndex = 0
1120:
        ' Restoring by index assumes the list order is unchanged. For example, a saved −1 is below
        ' any count, so the selection is cleared again; a saved 5 with only 3 items leaves index 0
        ' from the line above.
        If saglabatcombobox < Combo4.Items.Count Then Combo4.SelectedIndex = saglabatcombobox
1130:
        Me.Label1.Text = DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value)
9000:
        Exit Sub
ErrorHandler:
9020:
        System.Windows.Forms.Cursor.Current = Cursors.Default
9030:
        Call ErrorSystem.Kluda(Me.Name, "Form_Activate", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Builds the form once. It defines the IGrid1 columns and formats, fills the series
    ''' suggestions, the product dropdown, the VAT-rate dropdown and the four fixed IGrid2 rows with
    ''' their default accounts, then loads the currency list and selects the balance currency.
    ''' </summary>
    Private Sub frmkvits_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:
        On Error GoTo ErrorHandler
20:
        gramatojtips = 8
30:
        hronoidentifikācija = 0
40:
        Label5.Text = "Jauns"
50:
        Dim komanda As New OleDb.OleDbCommand("", DBcnn)
51:
60:
        Cursor = Cursors.WaitCursor
70:
        If Me.WindowState = FormWindowState.Normal Then
            ' The form is resized only in the normal window state, so a maximized or minimized
            ' form keeps its state.
            Me.SetBounds(0, 0, 743, 508)
        End If
80:
        DateTimePicker1.Value = Date.Now
100:
        IGrid1.Rows.Clear()
101:
        IGrid1.Header.AllowPress = False
105:
        ' Column keys "0" to "10" equal their indexes; later code addresses columns both ways, for
        ' example Cols("9") and Cols(9).
        IGrid1.Cols.Add("0", "Kods")
106:
        IGrid1.Cols.Add("1", "Nosaukums")
107:
        IGrid1.Cols.Add("2", "Vienība")
108:
        IGrid1.Cols.Add("3", "Daudzums")
109:
        IGrid1.Cols.Add("4", "Cena")
110:
        IGrid1.Cols.Add("5", "Summa")
111:
        IGrid1.Cols.Add("6", "Atlaide")
112:
        IGrid1.Cols.Add("7", "Summa")
113:
        IGrid1.Cols.Add("8", "Summa," & Sistēmdati.BilancesValuta)
114:
        IGrid1.Cols.Add("9", "Debets")
115:
        IGrid1.Cols.Add("10", "Kredīts")
116:
        IGrid1.Cols("9").CellStyle.BackColor = System.Drawing.Color.Lime
117:
        IGrid1.Cols("10").CellStyle.BackColor = System.Drawing.Color.Lime
146:
        ' Display formats: quantity up to 4 decimals, price up to 6, amounts 2, and discount as a
        ' whole number.
        IGrid1.Cols(3).CellStyle.FormatString = "{0:0.####}"
147:
        IGrid1.Cols(4).CellStyle.FormatString = "{0:0.######}"
148:
        IGrid1.Cols(5).CellStyle.FormatString = "{0:0.00}"
149:
        IGrid1.Cols(6).CellStyle.FormatString = "{0:0}"
150:
        IGrid1.Cols(7).CellStyle.FormatString = "{0:0.00}"
151:
        IGrid1.Cols(8).CellStyle.FormatString = "{0:0.00}"
600:
        ' Combo1 suggests up to 10 distinct Rezerve1 values that are already used on type 20
        ' headers, in sorted order.
        komanda.CommandText = "SELECT TOP 10 Rezerve1 FROM Hrono WHERE Tips = 20 GROUP BY Rezerve1 ORDER BY Rezerve1"
601:
        Dim DR As OleDb.OleDbDataReader = komanda.ExecuteReader
610:
        Do While DR.Read
620:
            Combo1.Items.Add(CStr(DR("Rezerve1")))
640:
        Loop
650:
        DR.Close()
660:
        ' Text2 is prefilled from the type 20 header with the highest HronoID.
        komanda.CommandText = "SELECT TOP 1 Rezerve2 FROM Hrono WHERE Tips = 20 ORDER BY HronoID DESC"
661:
        DR = komanda.ExecuteReader
670:
        If DR.Read Then
680:
            Text2.Text = DR("Rezerve2")
681:
        End If
690:
        DR.Close()
810:
        ' Product dropdown for the name column, with item value ID and display text Nosaukums; the
        ' save stores the cell's Text, not its value.
        komanda.CommandText = "SELECT Nosaukums, ID FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY Nosaukums"
811:
        DR = komanda.ExecuteReader
812:
        Dim iGDropDownList As New TenTec.Windows.iGridLib.iGDropDownList
813:
814:
        Do While DR.Read
815:
            iGDropDownList.Items.Add(CInt(DR("ID")), CStr(DR("Nosaukums")))
816:
        Loop
817:
        DR.Close()
818:
        iGDropDownList.AutoWidth = True
819:
        iGDropDownList.MaxVisibleRowCount = 15
820:
        iGDropDownList.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.AutoDropDown
821:
        iGDropDownList.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
822:
        IGrid1.Cols(1).CellStyle.DropDownControl = iGDropDownList
823:
        IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
825:
        IGrid1.Cols(1).CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1000:
1010:
        IGrid2.Rows.Clear()
1020:
        IGrid2.Cols.Add("1", "Posteņi")
1030:
        IGrid2.Cols.Add("2", "Vērtība,???")
1040:
        IGrid2.Cols.Add("3", "Vērtība,???")
1041:
        IGrid2.Cols.Add("4", "Debets")
1042:
        IGrid2.Cols.Add("5", "Kredīts")
1045:
        IGrid2.Cols(1).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
1046:
        IGrid2.Cols(1).CellStyle.FormatString = "{0:0.00}"
1047:
        IGrid2.Cols(2).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
1048:
        IGrid2.Cols(2).CellStyle.FormatString = "{0:0.00}"
1050:
        ' IGrid2 has four fixed rows: 0 markup/discount, 1 net, 2 VAT (column 0 holds the rate),
        ' and 3 total. Column 1 is in the document currency, column 2 in the balance currency, and
        ' columns 3 and 4 are the debit and credit accounts.
        IGrid2.Rows.Count = 4
1060:
        IGrid2.Header.AllowPress = False
1061:
        Dim iGDropDownList1 As New TenTec.Windows.iGridLib.iGDropDownList
481:
482:
        Dim scroll As Integer
483:
        ' Rates come from settings PVNLikmes1..PVNLikmesN, where N is PVNLikmjuSkaits. For
        ' example, N = 2 with rates "21" and "12" gives items 21 and 12 plus the −1 entry.
        For scroll = 1 To Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits"))
            iGDropDownList1.Items.Add(CInt(Val(DatuIegūšana.GetAtslega("PVNLikmes" & scroll))), DatuIegūšana.GetAtslega("PVNLikmes" & scroll) & " % PVN")
        Next
        ' −1 means no VAT: Aprekinat then sets the VAT amount to 0, and the save skips both the
        ' VAT account check and the type 3 line.
        iGDropDownList1.Items.Add(-1D, " - % PVN")
1071:
        iGDropDownList1.AutoWidth = True
1072:
        iGDropDownList1.MaxVisibleRowCount = 15
1073:
        iGDropDownList1.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.AutoDropDown
1074:
        iGDropDownList1.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
1075:
        IGrid2.Cells(2, 0).DropDownControl = iGDropDownList1
1076:
        IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1077:
        IGrid2.Cells(2, 0).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
1078:
        IGrid2.Cells(2, 0).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1200:
        IGrid2.Cells(0, 0).Value = "Uzcenojums/atlaide(+/-)"
1205:
        IGrid2.Cells(1, 0).Value = "Neto summa"
1210:
        IGrid2.Cells(2, 0).Value = CInt(Val(DatuIegūšana.GetAtslega("PVNlikme")))

1220:
        ' Falls back to 22 when the default-rate cell shows blank text.
        If IGrid2.Cells(2, 0).Text = "" Then IGrid2.Cells(2, 0).Value = 22
1240:
        IGrid2.Cells(3, 0).Value = "Kopsumma"
1250:
        IGrid2.Cols(0).AutoWidth()
1330:
        IGrid2.Cells(0, 1).Value = 0D
1340:
        IGrid2.Cells(1, 1).Value = 0D
1350:
        IGrid2.Cells(2, 1).Value = 0D
1360:
        IGrid2.Cells(3, 1).Value = 0D
1361:
        IGrid2.Cells(0, 2).Value = 0D
1362:
        IGrid2.Cells(1, 2).Value = 0D
1363:
        IGrid2.Cells(2, 2).Value = 0D
1364:
        IGrid2.Cells(3, 2).Value = 0D
1383:
        IGrid2.Cells(0, 3).BackColor = System.Drawing.Color.Lime
1385:
        IGrid2.Cells(0, 4).BackColor = System.Drawing.Color.Lime
1387:
        IGrid2.Cells(2, 3).BackColor = System.Drawing.Color.Lime
1389:
        IGrid2.Cells(2, 4).BackColor = System.Drawing.Color.Lime
1390:
        ' The account dropdowns must exist before the default account values below are placed into
        ' those cells.
        Call GridKonti(DatuIegūšana.GetAtslega("Bilancesvaluta"))
1400:
        IGrid2.Cells(0, 3).Value = DatuIegūšana.GetAtslega("frmkvits-debkopej")
1410:
        IGrid2.Cells(0, 4).Value = DatuIegūšana.GetAtslega("frmkvits-kredatlaide")
1420:
        IGrid2.Cells(2, 3).Value = DatuIegūšana.GetAtslega("frmkvits-debkopej")
1430:
        ' The VAT credit account key is built from the rate, so rate 21 reads setting
        ' frmkvits-kredpvn21; IGrid2_AfterCommitEdit repeats this lookup when the rate changes.
        IGrid2.Cells(2, 4).Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn" & CStr(IGrid2.Cells(2, 0).Value))
2010:
        Cursor = Cursors.Default
2300:
        Combo3.Items.Add(DatuIegūšana.GetAtslega("Bilancesvaluta"))
2305:
        ' The balance currency is added first and must stay first, which a sorted combo would not
        ' keep.
        If Combo3.Sorted Then MsgBox("JĀBŪT COMBO5.SORTED=FALSE ! LABOT !")
2310:
        komanda.CommandText = "SELECT * FROM Nauda ORDER BY Kods"
2311:
        DR = komanda.ExecuteReader
2320:
        Do While DR.Read
2330:
            Combo3.Items.Add(CStr(DR("Kods")))
2350:
        Loop
2360:
        DR.Close()
2370:
        Combo3.Text = DatuIegūšana.GetAtslega("Bilancesvaluta")
3000:
        komanda.Dispose()
9010:
        Exit Sub
ErrorHandler:
9030:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Recalculates every line and the summary. lCol names the column that changed and decides
    ''' which values are derived. A value with no branch (such as 1, 9 or 100) still clamps
    ''' discounts and quantities and redoes the totals and conversions, and 100 also keeps the
    ''' current VAT amount.
    ''' </summary>
    Private Sub Aprekinat(ByRef lCol As Integer)
10:
        On Error GoTo ErrorHandler
20:
30:
        Dim numbers As Integer, gramsumma As Decimal

100:
        For numbers = 0 To IGrid1.Rows.Count - 1
110:
            ' The discount is kept between 0 and 99, so 100 − discount in the column 7 branch is
            ' never zero.
            If CDec(IGrid1.Cells(numbers, 6).Value) > 99 Then
                IGrid1.Cells(numbers, 6).Value = 0
            End If
111:
            If CDec(IGrid1.Cells(numbers, 6).Value) < 0 Then
                IGrid1.Cells(numbers, 6).Value = 0
            End If
120:
            ' Quantity 0 becomes 1, so price can always be derived by dividing by quantity.
            If CDec(IGrid1.Cells(numbers, 3).Value) = 0 Then
                IGrid1.Cells(numbers, 3).Value = 1
            End If
200:
            ' When quantity or price changes, the sum and the discounted sum follow. For example,
            ' quantity 3 at price 2.5 gives Apalot(7.5); with 10 % discount, column 7 is that
            ' value minus Apalot(0.75).
            If lCol = 3 Or lCol = 4 Then
210:
                IGrid1.Cells(numbers, 5).Value = Apalot((CDec(IGrid1.Cells(numbers, 3).Value)) * CDec(IGrid1.Cells(numbers, 4).Value))
220:
                IGrid1.Cells(numbers, 7).Value = CDec(IGrid1.Cells(numbers, 5).Value) - Apalot((CDec(IGrid1.Cells(numbers, 5).Value) * CDec(IGrid1.Cells(numbers, 6).Value) * 0.01D))
230:
            End If
240:
            ' When the sum or discount changes, the price is derived back to 4 decimals. For
            ' example, a sum of 7.5 over quantity 3 gives 2.5 × 10000 = 25000, which goes through
            ' Apalot and then × 0.0001.
            If lCol = 5 Or lCol = 6 Then
280:
                IGrid1.Cells(numbers, 7).Value = CDec(IGrid1.Cells(numbers, 5).Value) - Apalot((CDec(IGrid1.Cells(numbers, 5).Value) * CDec(IGrid1.Cells(numbers, 6).Value) * 0.01D))
290:
                IGrid1.Cells(numbers, 4).Value = Apalot((CDec(IGrid1.Cells(numbers, 5).Value) / CDec(IGrid1.Cells(numbers, 3).Value)) * 10000) * 0.0001D
310:
            End If
400:
            ' When the discounted sum is typed, the pre-discount sum is rebuilt from it. For
            ' example, 90 at 10 % gives Apalot(90 / 0.9) = 100, and the price is then derived from
            ' that sum.
            If lCol = 7 Then
410:
                IGrid1.Cells(numbers, 5).Value = Apalot((CDec(IGrid1.Cells(numbers, 7).Value) / ((100 - (CDec(IGrid1.Cells(numbers, 6).Value))) * 0.01D)))
420:
                IGrid1.Cells(numbers, 4).Value = Apalot((CDec(IGrid1.Cells(numbers, 5).Value) / CDec(IGrid1.Cells(numbers, 3).Value)) * 10000) * 0.0001D
430:
            End If
470:
        Next
510:
        For numbers = 0 To IGrid1.Rows.Count - 1
520:
            gramsumma = gramsumma + CDec(IGrid1.Cells(numbers, 7).Value)
530:
        Next
600:
        ' The markup/discount amount in row 0 (signed, per its label) is added to the line total
        ' to form the net in row 1.
        gramsumma = gramsumma + CDec(IGrid2.Cells(0, 1).Value)
610:
        IGrid2.Cells(1, 1).Value = gramsumma
620:
        ' The VAT is recomputed from the rate except for lCol 100, which keeps a stored or
        ' hand-typed VAT amount unless the rate is −1. For example, a net of 100 at rate 21 gives
        ' Apalot(21) and a total of 121.
        If lCol <> 100 Then
630:
            If CInt(IGrid2.Cells(2, 0).Value) = -1 Then
640:
                IGrid2.Cells(2, 1).Value = 0D
650:
            Else
660:
                IGrid2.Cells(2, 1).Value = Apalot(((gramsumma * CDec(IGrid2.Cells(2, 0).Value)) * 0.01D))
670:
            End If
680:
        Else
690:
            If CInt(IGrid2.Cells(2, 0).Value) = -1 Then
                IGrid2.Cells(2, 1).Value = 0D
            End If
700:
        End If
710:
        IGrid2.Cells(3, 1).Value = gramsumma + CDec(IGrid2.Cells(2, 1).Value)
1000:
1005:
        gramsumma = 0
1010:
        ' Each line's balance-currency amount is its discounted sum times Valkurss, rounded per
        ' line. For example, 50 with a multiplier of 2 gives Apalot(100).
        For numbers = 0 To IGrid1.Rows.Count - 1
1020:
            IGrid1.Cells(numbers, 8).Value = Apalot(CDec(IGrid1.Cells(numbers, 7).Value) * DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
1030:
            gramsumma = gramsumma + CDec(IGrid1.Cells(numbers, 8).Value)
1040:
        Next
1050:
        IGrid2.Cells(0, 2).Value = Apalot(CDec(IGrid2.Cells(0, 1).Value) * DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
1060:
        IGrid2.Cells(2, 2).Value = Apalot(CDec(IGrid2.Cells(2, 1).Value) * DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
1070:
        ' The balance-currency net is the sum of the converted line amounts plus the converted
        ' markup, not a conversion of the net total, so it matches the lines shown.
        gramsumma = gramsumma + CDec(IGrid2.Cells(0, 2).Value)
1080:
        IGrid2.Cells(1, 2).Value = gramsumma
1090:
        IGrid2.Cells(3, 2).Value = gramsumma + CDec(IGrid2.Cells(2, 2).Value)
9010:
        Exit Sub
ErrorHandler:
9030:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "Sub Aprekinat", Erl, Err.Number, Err.Source, Err.Description)
9050:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Saves the document. It checks in order: document number, optional duplicate number, client,
    ''' at least one line, accounts for a non-zero markup and for VAT, a blocked date, and every
    ''' line's accounts. It then writes the header, replaces all its lines and resets the form. Any
    ''' failed check returns before anything is written.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:
        On Error GoTo ErrorHandler
20:
30:
        Dim numbers, numbers2, gramahr As Integer
        Dim savahronindeksis As Integer
        Dim komanda As New System.Data.OleDb.OleDbCommand("", DBcnn)
40:
105:
        txtFields.Text = Trim(txtFields.Text)
110:
        If txtFields.Text = "" Then
120:
            MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
130:
            Exit Sub
        End If
149:
        ' The duplicate check runs only when setting frmgrama-nr-kontrole is 1. It looks for a
        ' header with the same series and number that has Kontets 1 and falls in the same year,
        ' and asks before continuing.
        If Val(DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then
150:
            ' OleDb fills the ? placeholders by position, so the parameters must be added in the
            ' order Rezerve1, then Docnr.
            komanda.CommandText = "SELECT * FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND YEAR(Datums) = '" & Me.DateTimePicker1.Value.ToString("yyyy") & "'"
            komanda.Parameters.AddWithValue("@Rezerve1", Trim(Combo1.Text))
            komanda.Parameters.AddWithValue("@Docnr", Trim(txtFields.Text))
151:
            Dim DR As OleDb.OleDbDataReader = komanda.ExecuteReader
160:
            If DR.Read Then
170:
                If MessageBox.Show("Datubāzē ir grāmatojums ar tādu pašu sēriju un numuru datumā:" & CDate(DR("Datums")).ToString("dd.MM.yyyy") & vbCrLf & "Vai tomēr grāmatot šo jauno kvīti?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
180:
                    DR.Close()
190:
                    komanda.Dispose()
191:
                    Exit Sub
                End If
193:
            End If
194:
            DR.Close()
            ' The parameters are cleared because the same command is reused later for a query
            ' without placeholders.
            komanda.Parameters.Clear()
195:
        End If
300:
        If Combo4.SelectedIndex = -1 Then
310:
            MessageBox.Show("Nav norādīts klients no klientu saraksta!", "Neiespējama saglabāšana datu bāzē", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
320:
            Exit Sub
        End If
500:
        If IGrid1.Rows.Count = 0 Then
510:
            MessageBox.Show("Nav ievadīts kaut 1 preču rinda !", "Neiespējama saglabāšana datu bāzē", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
520:
            Exit Sub
        End If
600:
610:
        ' Markup/discount accounts are required only when that amount is non-zero, matching the
        ' save, which writes the type 2 line only in that case.
        If CDec(IGrid2.Cells(0, 1).Value) <> 0 Then
620:
            ' A blank cell's value is set to an empty string so that it matches its blank text
            ' before the check and the later save.
            If IGrid2.Cells(0, 3).Text = "" Then IGrid2.Cells(0, 3).Value = ""
630:
            If IGrid2.Cells(0, 4).Text = "" Then IGrid2.Cells(0, 4).Value = ""
631:
            If IGrid2.Cells(0, 3).Text = "" Or IGrid2.Cells(0, 4).Text = "" Then
632:
                komanda.Dispose()
633:
                MessageBox.Show("Nav ievadīts atlaides kontējumam konts(i) !", "Neiespējama saglabāšana datu bāzē", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
634:
                Exit Sub
            End If
640:
        End If
650:
660:
        ' VAT accounts are required unless the rate is −1 (no VAT).
        If Not CInt(IGrid2.Cells(2, 0).Value) = -1 Then
670:
            If IGrid2.Cells(2, 3).Text = "" Then IGrid2.Cells(2, 3).Value = ""
680:
            If IGrid2.Cells(2, 4).Text = "" Then IGrid2.Cells(2, 4).Value = ""
681:
            If IGrid2.Cells(2, 3).Text = "" Or IGrid2.Cells(2, 4).Text = "" Then
682:
                komanda.Dispose()
683:
                MessageBox.Show("Nav ievadīts PVN kontējumam konts(i) !", "Neiespējama saglabāšana datu bāzē", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
684:
                Exit Sub
            End If
690:
        End If
900:
        If DatuPārbaude.IrBloketsDatums(Me.DateTimePicker1.Value) Then
910:
            komanda.Dispose()
920:
            MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbCrLf & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neizpildāmā operācija", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
930:
            Exit Sub
        End If
1000:
        Cursor = Cursors.Default
1120:
        ' Each line's debit account must pass KontsEksiste; the first failure moves the current
        ' cell to that account and stops the save.
        For numbers = 0 To IGrid1.Rows.Count - 1
1130:
            If Not DatuPārbaude.KontsEksiste(IGrid1.Cells(numbers, 9).Value) Then
1131:
                komanda.Dispose()
1140:
                MessageBox.Show("Nav norādīts debeta konts no kontu plāna preču sarakstā!", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
1141:
                IGrid1.SetCurCell(numbers, 9)
1150:
                Exit Sub
            End If
1170:
        Next
1200:
        For numbers = 0 To IGrid1.Rows.Count - 1
1210:
            If Not DatuPārbaude.KontsEksiste(IGrid1.Cells(numbers, 10).Value) Then
1211:
                komanda.Dispose()
1220:
                MessageBox.Show("Nav norādīts kredīta konts no kontu plāna preču sarakstā!", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
1221:
                IGrid1.SetCurCell(numbers, 10)
1230:
                Exit Sub
            End If
1250:
        Next
1400:
        Cursor = Cursors.WaitCursor
1410:
2000:
2010:
        ' AddHrono gets the current ID (0 for a new document) and returns the ID of the header
        ' written, which all lines are tied to. Kontets is 1 when Check1 is ticked, the picked
        ' date is passed three times, and the type is 20.
        savahronindeksis = DatuIevade.AddHrono(Me.Name, hronoidentifikācija, IIf(Check1.CheckState = System.Windows.Forms.CheckState.Checked, 1, 0), DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker1.Value, 20, "Kvīts", Trim(txtFields.Text), Combo3.Text, GetItemData(Combo4, Combo4.SelectedIndex), Trim(Text1.Text), Trim(Combo1.Text), Text2.Text, "", "", "", -1)
2020:

        ' All lines of the header are deleted and then written again from the grids, so an edited
        ' document ends with exactly the lines now shown rather than old lines plus new ones.
        Call Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & savahronindeksis, Me.Name)
3000:
        For numbers2 = 0 To IGrid1.Rows.Count - 1
3010:
            ' One type 1 line per goods row, carrying the accounts, quantity, balance-currency and
            ' document-currency sums, name text, discount, unit, code and price.
            numbers = DatuIevade.AddHronoKont(-1, savahronindeksis, IGrid1.Cells(numbers2, 9).Value, IGrid1.Cells(numbers2, 3).Value, IGrid1.Cells(numbers2, 10).Value, "0", Apalot(IGrid1.Cells(numbers2, 8).Value), Apalot(IGrid1.Cells(numbers2, 7).Value), IGrid1.Cells(numbers2, 1).Text, 1, CDec(IGrid1.Cells(numbers2, 6).Value), IGrid1.Cells(numbers2, 2).Value, IGrid1.Cells(numbers2, 0).Value, CDec(IGrid1.Cells(numbers2, 4).Value), "", "", "")
3020:
        Next
3030:
4000:
4015:
        If CDec(IGrid2.Cells(0, 1).Value) <> 0 Then
4020:
            ' The markup/discount is stored as a type 2 line, which uzstādījumi reloads into
            ' IGrid2 row 0.
            numbers = DatuIevade.AddHronoKont(-1, savahronindeksis, IGrid2.Cells(0, 3).Value, 0, IGrid2.Cells(0, 4).Value, "0", CDec(IGrid2.Cells(0, 2).Value), CDec(IGrid2.Cells(0, 1).Value), "", 2, "", "", "", 0, "", "", "")
4030:
        End If
5000:
5010:
        If Not CInt(IGrid2.Cells(2, 0).Value) = -1 Then
5020:
            ' The VAT is stored as a type 3 line, with the rate text saved in the Text field so
            ' that uzstādījumi can restore it.
            numbers = DatuIevade.AddHronoKont(-1, savahronindeksis, IGrid2.Cells(2, 3).Value, 0, IGrid2.Cells(2, 4).Value, "0", CDec(IGrid2.Cells(2, 2).Value), CDec(IGrid2.Cells(2, 1).Value), CStr(IGrid2.Cells(2, 0).Value).Trim, 3, "", "", "", 0, "", "", "")
5030:
        End If
5400:
        ' When setting frmgrama-karta-radit is 1, a confirmation shows the new ID and its GadaID,
        ' or −1 if the header cannot be read back.
        If Val(DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
5410:
            Dim DR As OleDb.OleDbDataReader
            komanda.CommandText = "SELECT * FROM Hrono WHERE HronoID = " & savahronindeksis
5411:
            DR = komanda.ExecuteReader
5420:
            If DR.Read = False Then
5430:
                gramahr = -1
5440:
            Else
5450:
                gramahr = DR("GadaID")
5460:
            End If
5470:
            DR.Close()
5480:
            MessageBox.Show("Grāmatojums saglabāts !" & vbCrLf & "Reģistrēts ar unik. kārtas nr. " & savahronindeksis & vbCrLf & "Reģistrēts ar gada kārtas nr. " & gramahr, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
5490:
        End If
5500:
        komanda.Dispose()
6000:
6010:
        ' After a save the form is cleared for the next document, and its ID is reset to 0.
        Call Pārbūvēttabulu()
6020:
        Cursor = Cursors.Default
9010:
        Exit Sub
ErrorHandler:
9030:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Routes IGrid2 edits to Aprekinat. A hand-typed VAT amount is kept, a rate change recomputes
    ''' the VAT and reselects its credit account, and any other edit, such as the markup amount,
    ''' just refreshes the totals.
    ''' </summary>
    Private Sub IGrid2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
10:
        On Error GoTo ErrorHandler
20:
        ' lCol 100 keeps the VAT amount the user typed in row 2 instead of recomputing it from the
        ' rate.
        If e.ColIndex = 1 And e.RowIndex = 2 Then
30:
            Call Aprekinat(100)
40:
        ElseIf e.ColIndex = 0 Then
41:
            ' Recompute first so the VAT follows the new rate, then load the credit account from
            ' setting frmkvits-kredpvn plus the rate.
            Call Aprekinat(1)
42:
            IGrid2.Cells(2, 4).Value = DatuIegūšana.GetAtslega("frmkvits-kredpvn" & CStr(IGrid2.Cells(2, 0).Value))
43:
        Else
50:
            Call Aprekinat(1)
60:
        End If
9010:
        Exit Sub
ErrorHandler:
9040:
        Call ErrorSystem.Kluda(Me.Name, "iGrid2_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Makes the labels of rows 0, 1 and 3 and the accounts of the computed net and total rows
    ''' read-only. The rate cell (2,0) stays editable through its dropdown.
    ''' </summary>
    Private Sub IGrid2_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid2.RequestEdit
10:
        On Error GoTo ErrorHandler
100:
        If e.ColIndex = 0 And e.RowIndex = 0 Then e.DoDefault = False
110:
        If e.ColIndex = 0 And e.RowIndex = 1 Then e.DoDefault = False
120:
        If e.ColIndex = 0 And e.RowIndex = 3 Then e.DoDefault = False
130:
        If e.ColIndex = 3 And e.RowIndex = 1 Then e.DoDefault = False
140:
        If e.ColIndex = 3 And e.RowIndex = 3 Then e.DoDefault = False
150:
        If e.ColIndex = 4 And e.RowIndex = 1 Then e.DoDefault = False
160:
        If e.ColIndex = 4 And e.RowIndex = 3 Then e.DoDefault = False
9010:
        Exit Sub
ErrorHandler:
9030:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
9040:
        Call ErrorSystem.Kluda(Me.Name, "iGrid2_RequestEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Normalizes the edited IGrid1 cell, fills the product name, unit and price from Prece when
    ''' the code or name changes, then runs Aprekinat so that the dependent columns and totals
    ''' follow.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:
        On Error GoTo ErrorHandler
20:
        Dim komanda As New OleDb.OleDbCommand("", DBcnn)
30:
100:
        ' Price is kept to 4 decimals. For example, 2.345678 × 10000 = 23456.78 goes through
        ' Apalot and then × 0.0001.
        If e.ColIndex = 4 Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 10000)) * 0.0001
110:
        ' Quantity is kept to 2 decimals the same way, using a factor of 100.
        If e.ColIndex = 3 Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 100)) * 0.01
120:
        If e.ColIndex = 5 Or e.ColIndex = 7 Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = Apalot(IGrid1.Cells(e.RowIndex, e.ColIndex).Value)
130:
        ' A typed product code (PreceID) fills the name, and the name lookup below then runs with
        ' it.
        If e.ColIndex = 0 Then
131:
            komanda.CommandText = "SELECT * FROM Prece WHERE PreceID = ?"
            komanda.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, e.ColIndex).Value))
132:
            Dim dr As OleDb.OleDbDataReader = komanda.ExecuteReader
140:
            If dr.Read Then
150:
                IGrid1.Cells(e.RowIndex, 1).Value = CStr(dr("Nosaukums"))
151:
            End If
155:
            dr.Close()
156:
        End If
159:
        If e.ColIndex = 1 Or e.ColIndex = 0 Then
160:
            ' The code lookup may have added a parameter already; clearing it leaves exactly one
            ' value for the single ? placeholder.
            komanda.Parameters.Clear()
            komanda.CommandText = "SELECT * FROM Prece WHERE Nosaukums = ?"
            komanda.Parameters.AddWithValue("@Nosaukums", CStr(IGrid1.Cells(e.RowIndex, 1).Value))
161:
            Dim dr As OleDb.OleDbDataReader = komanda.ExecuteReader
170:
            If dr.Read Then
180:
                IGrid1.Cells(e.RowIndex, 2).Value = CStr(dr("Mervieniba"))
190:
                IGrid1.Cells(e.RowIndex, 4).Value = CStr(dr("Cena_pard"))
200:
            End If
210:
            dr.Close()
230:
        End If
240:
        komanda.Dispose()
250:
        ' Account columns do not affect amounts, so they skip the recalculation.
        If Not (e.ColIndex = 9 Or e.ColIndex = 10) Then
            Call Aprekinat(e.ColIndex)
        End If

260:
        ' A name or code change may have brought in a new price, but Aprekinat(0) and Aprekinat(1)
        ' do not recompute lines, so 4 forces sum = quantity × price.
        If e.ColIndex = 1 Or e.ColIndex = 0 Then
            Call Aprekinat(4)
        End If
270:
        If e.ColIndex < 8 Then IGrid1.Cols(e.ColIndex).AutoWidth()
9010:
        Exit Sub
ErrorHandler:
9040:
        Call ErrorSystem.Kluda(Me.Name, "IGrid1_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Column 8 is always derived by Aprekinat from column 7, so direct edits are blocked.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
        If e.ColIndex = 8 Then e.DoDefault = False
    End Sub
    ''' <summary>
    ''' Builds one account dropdown and attaches it to both IGrid1 account columns and the four
    ''' IGrid2 account cells. The accounts listed depend on whether Combo3 holds the balance
    ''' currency. The filter reads Combo3.Text; ValutasKods appears only in the error message.
    ''' </summary>
    Private Function GridKonti(ByRef ValutasKods As String) As Boolean
10:
        On Error GoTo ErrorHandler
40:
50:
        Dim SQLkonts As String
        Dim komanda As New OleDb.OleDbCommand("", DBcnn)
60:
80:
        Dim DR As OleDb.OleDbDataReader
        Dim iGDropDownList As New TenTec.Windows.iGridLib.iGDropDownList
100:
110:
        If Combo3.Text = DatuIegūšana.GetAtslega("Bilancesvaluta") Then
120:
130:
            SQLkonts = "SELECT * FROM Account WHERE Sinan = 1 AND Tips <> 4 AND Valuta = ? ORDER BY Konts"
            komanda.Parameters.AddWithValue("@Valuta", Trim(Combo3.Text))
140:
        Else
150:
160:
            ' Two ? placeholders take the same currency, filled in order, for the two alternatives
            ' of the condition.
            SQLkonts = "SELECT * FROM Account WHERE Sinan = 1 AND ((Tips = 0 AND Valuta = ?) OR (Tips <> 4 AND Valuta = ?)) ORDER BY Konts"
            komanda.Parameters.AddWithValue("@Valuta1", Trim(Combo3.Text))
            komanda.Parameters.AddWithValue("@Valuta2", Trim(Combo3.Text))
170:
        End If
179:
        komanda.CommandText = SQLkonts
180:
        DR = komanda.ExecuteReader()
190:
        Do While DR.Read
200:
            ' Item value is the account code and display text is "code - name".
            ' Combo3_SelectedIndexChanged later matches the stored codes against these values.
            iGDropDownList.Items.Add(CStr(DR("Konts")), CStr(DR("Konts")) & " - " & CStr(DR("Nosaukums")))
210:
        Loop
220:
        DR.Close()
230:

        komanda.Dispose()

706:
        iGDropDownList.AutoWidth = True
707:
        iGDropDownList.MaxVisibleRowCount = 15
708:
        iGDropDownList.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.AutoDropDown
709:
        iGDropDownList.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
710:
        ' All six account cells share this single list instance, so one rebuild updates them
        ' together.
        IGrid1.Cols(9).CellStyle.DropDownControl = iGDropDownList
711:
        IGrid1.SelCellsBackColorNoFocus = System.Drawing.Color.White
712:
        IGrid1.Cols(9).CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
713:
        IGrid1.Cols(9).CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
714:
        IGrid1.Cols(10).CellStyle.DropDownControl = iGDropDownList
716:
        IGrid1.Cols(10).CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
717:
        IGrid1.Cols(10).CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

1365:
        IGrid2.Cells(0, 3).DropDownControl = iGDropDownList
1366:
        IGrid2.SelCellsBackColorNoFocus = System.Drawing.Color.White
1367:
        IGrid2.Cells(0, 3).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
1368:
        IGrid2.Cells(0, 3).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1369:
        IGrid2.Cells(2, 3).DropDownControl = iGDropDownList
1370:
        IGrid2.Cells(2, 3).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
1371:
        IGrid2.Cells(2, 3).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1372:
        IGrid2.Cells(0, 4).DropDownControl = iGDropDownList
1373:
        IGrid2.Cells(0, 4).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
1374:
        IGrid2.Cells(0, 4).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
1375:
        IGrid2.Cells(2, 4).DropDownControl = iGDropDownList
1376:
        IGrid2.Cells(2, 4).TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.DropDownList
1377:
        IGrid2.Cells(2, 4).SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True

9000:
        Exit Function
ErrorHandler:
9020:
        Me.Cursor = System.Windows.Forms.Cursors.Default
9030:
        Call ErrorSystem.Kluda(Me.Name, "Function GridKonti; valkods: " & ValutasKods, Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Runs the arkvits report and shows its document in a new frmpirmsdruka viewer through
    ''' ParaditF.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
10:
        On Error GoTo ErrorHandler
20:
        Cursor = Cursors.WaitCursor
100:
        Dim viewer As New frmpirmsdruka
110:
        Dim rep As New arkvits
120:
        rep.Run()
140:
        viewer.Viewer1.Document = rep.Document
150:
        Cursor = Cursors.Default
170:
        ParaditF(viewer)
200:
210:
220:
250:
        Exit Sub
ErrorHandler:
230:
        Call ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
End Class
