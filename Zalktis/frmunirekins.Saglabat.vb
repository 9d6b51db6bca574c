' Saves an invoice document from this form to the database, and keeps the address lists and
' follow-up dialogs in step with that save. Picking a client in ComboBox1 refills the two address
' combos, first with the own company's addresses and then with the client's. Saglabāt checks the
' header, the client, the date and both grids. It then writes the header through AddHrono,
' rebuilds its Hronokont lines from IGrid1 (goods) and IGrid2 (VAT), and stores extra details. The
' saved ID is kept in hronoidentifikācija, and the button handlers read it to decide whether a
' save must come first.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Class frmunirekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text5 and Text3 are passed to AddPZrekviziti untrimmed, after the main record and its lines
    ''' are written.
    ''' </summary>
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Combo9 and Combo8 hold the two address lists built when the client changes. Their text,
    ''' which the user may also type freely, is saved trimmed as two address fields of the header.
    ''' </summary>
    Public WithEvents Combo9 As System.Windows.Forms.ComboBox
    Public WithEvents Combo8 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Check1 is stored as a 1/0 flag. Only CheckState 1 (Checked) gives 1, so the Indeterminate
    ''' state is also saved as 0.
    ''' </summary>
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Text1 is passed trimmed to AddHrono, right after the client ID.
    ''' </summary>
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Label5 shows the saved record ID and its yearly number after each successful save.
    ''' </summary>
    Public WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ItemData of ComboBox3's selected entry is the last AddHrono argument. Saglabāt selects
    ''' index 0 first when nothing is chosen, so index -1 never reaches GetItemData.
    ''' </summary>
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Rebuilds Combo8 and Combo9 whenever a client is chosen; a cleared selection (index -1)
    ''' leaves them alone. The current text of each combo is saved before Items.Clear and written
    ''' back afterwards, so a typed or chosen address survives the refill. Each list gets a heading
    ''' row and the own company's addresses (Personal rows with Tips 10 linked to PasuPersonalID, or
    ''' Tips 2, ordered by Tips). It then gets a second heading, the client's own row, and the rows
    ''' whose Tips1 points at the client, each shown as "street, city, postcode".
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
10:     On Error GoTo Kludas
11:     If Me.ComboBox1.SelectedIndex = -1 Then Exit Sub
20:     Using CMD As New System.Data.OleDb.OleDbCommand("", DBcnn)
21:
25:
26:
30:
            ' One reader variable serves three queries in turn on the same command, and each
            ' reader is closed before the next ExecuteReader. The client-row query calls Read once
            ' without checking its result. A client ID with no Personal row therefore raises an
            ' error on the first field access, and the refill ends in the handler below.
            Dim RS As OleDb.OleDbDataReader
40:         Dim s As String = Me.Combo8.Text
41:         Dim s1 As String = Me.Combo9.Text
42:         Me.Combo8.Items.Clear()
43:         Me.Combo9.Items.Clear()
44:         Me.Combo8.Text = s
45:         Me.Combo9.Text = s1
60:         Me.Combo8.Items.Add("***Pašu firmas adreses***")
70:         Me.Combo9.Items.Add("***Pašu firmas adreses***")
100:        CMD.CommandText = "SELECT Adresscity,Adressstreet, Pastaindekss FROM Personal WHERE ((Tips = 10 AND Tips1 = " & PasuPersonalID() & ") OR Tips = 2) ORDER BY Tips"
101:        RS = CMD.ExecuteReader
110:        While RS.Read
120:            Me.Combo8.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
130:            Me.Combo9.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
150:
            End While
160:        RS.Close()
560:        Me.Combo8.Items.Add("***Klienta adreses***")
570:        Me.Combo9.Items.Add("***Klienta adreses***")
600:        CMD.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & ComboIeraksts.IegūtComboIerakstsID(Me.ComboBox1)
601:        RS = CMD.ExecuteReader
602:        RS.Read()
610:        Me.Combo8.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
620:        Me.Combo9.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
630:        RS.Close()
700:        CMD.CommandText = "SELECT * FROM Personal WHERE Tips1 = " & ComboIeraksts.IegūtComboIerakstsID(Me.ComboBox1)
701:        RS = CMD.ExecuteReader
710:        While RS.Read
720:            Me.Combo8.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
730:            Me.Combo9.Items.Add(RS("Adressstreet") & ", " & RS("Adresscity") & ", " & RS("Pastaindekss"))
750:
            End While
760:        RS.Close()
770:
        End Using
9210:   Exit Sub
' Reached only through On Error, because the success path leaves by Exit Sub first. It restores
' the cursor and reports the form, the routine, Erl (the numeric label of the failing statement)
' and the error details. The address lists keep whatever was added before the failure.
Kludas:
9230:   Me.Cursor = System.Windows.Forms.Cursors.Default
9240:   ErrorSystem.Kluda(Me.Name, "ComboBox1_SelectedIndexChanged", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Checks the form and writes it as one posting, returning the Hrono ID, or -1 when a check
    ''' fails, the user declines a prompt, or an error occurs. Checks run in a fixed order, and the
    ''' first failure shows one message and stops, so later checks are skipped. Writing starts only
    ''' after every check passes. AddHrono receives hronoidentifikācija, which is -1 before the
    ''' first save. Every Hronokont line for the returned ID is then deleted and rebuilt: IGrid1
    ''' rows as type 1, and each IGrid2 row whose Tag is not -1 as type 3. AddPZrekviziti runs last.
    ''' </summary>
    Private Function Saglabāt() As Integer
        ' Preset result. Every Exit Function and the error path return this -1, because only the
        ' final Return yields another value.
        Saglabāt = -1
        ' Errors jump to Kludas, with Erl naming the numeric label reached. No statement resumes,
        ' so any failure ends the save at that point.
        On Error GoTo Kludas
20:     Dim Hronoident As Integer
        Dim I, ii As Integer
30:     Using CMD As New System.Data.OleDb.OleDbCommand("", DBcnn)
40:
100:        Me.Combo101.Text = Me.Combo101.Text.Trim
101:        If Me.Combo101.Text = "" Then
102:            Me.Combo101.Text = "Rēķins"
103:
            End If
135:        Me.txtFields.Text = Trim(Me.txtFields.Text)
136:        If Me.txtFields.Text = "" Then
137:            MessageBox.Show("Nav ievadīti dokumenta numurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
138:            Exit Function
            End If

            '-------- sērija un numurs-----------
            Dim RS As System.Data.OleDb.OleDbDataReader
149:        If Val(DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then '
150:            CMD.CommandText = "SELECT * FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND YEAR(Datums) = '" & Me.DateTimePicker1.Value.Year & "'"
                ' OleDb binds ? placeholders by position, not by name, so these must be added in
                ' the same order as Rezerve1 and Docnr appear in the SQL. The year is concatenated
                ' into the text instead.
                CMD.Parameters.AddWithValue("@Rezerve1", Trim(Me.Combo1.Text))
                ' Both values are trimmed the same way they are trimmed when passed to AddHrono,
                ' so the duplicate test compares like with like.
                CMD.Parameters.AddWithValue("@Docnr", Trim(Me.txtFields.Text))
151:            RS = CMD.ExecuteReader
                ' Clearing straight after execution keeps these two parameters off the later
                ' queries that reuse CMD, none of which contain placeholders.
                CMD.Parameters.Clear()
160:            If RS.Read Then
170:                If DialogResult.Yes <> MessageBox.Show("Datubāzē ir grāmatojums ar tādu pašu sēriju un numuru datumā:" & CDate(RS("Datums")).ToString("dd.MM.yyyy") & vbNewLine & "Vai tomēr grāmatot šo jauno rēķinu?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
180:                    RS.Close()
190:                    CMD.Dispose()
191:                    Exit Function
                    End If
193:
                End If
194:            RS.Close()
195:
            End If

            '-------- klients -------------
300:        If Me.ComboBox1.SelectedIndex = -1 Then
310:            MessageBox.Show("Nav norādīts klients no klientu saraksta!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
320:            Exit Function
            End If
340:
            '-------------------------------------
            'Pārbauda, vai Šis klients/piegādātājs, pie kura mēs pirkām/pārdevām ir Aktīvs
341:        If Val(DatuIegūšana.GetAtslega("frmrekins-aktivs")) = 1 Then '
342:            CMD.CommandText = "SELECT Aktivs FROM Personal WHERE PersonalID =" & ComboIeraksts.IegūtComboIerakstsID(Me.ComboBox1)
343:            RS = CMD.ExecuteReader
344:            If RS.Read Then
345:                If CInt(RS("Aktivs")) <> 1 Then
346:                    If DialogResult.Yes <> MessageBox.Show("Šis klients " & Me.ComboBox1.Text & " klientu kartītē atzīmēts kā neaktīvs! " & vbNewLine & "Vai atļaut rēķina iegrāmatošanu?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
347:                        RS.Close()
348:                        CMD.Dispose()
349:                        Exit Function
                        End If
351:
                    End If
352:
                End If
353:            RS.Close()
354:
            End If
            '------------------ 
359:        If Me.DateTimePicker2.Checked = False Then
360:            Me.DateTimePicker2.Value = #1/1/1900#
370:            Me.DateTimePicker2.Checked = False
380:
            End If
390:        If Me.ComboBox3.SelectedIndex = -1 Then Me.ComboBox3.SelectedIndex = 0

500:        If Me.IGrid1.Rows.Count = 0 Then
510:            MessageBox.Show("Nav ievadīts kaut 1 preču rinda !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
520:            Exit Function
            End If

650:
            'PVN kontējums*******************************
660:        If CInt(Me.IGrid2.Rows(0).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
670:            If Me.IGrid2.Cells(0, "Debets").Text = "" Then Me.IGrid2.Cells(0, "Debets").Value = ""
680:            If Me.IGrid2.Cells(0, "Kredits").Text = "" Then Me.IGrid2.Cells(0, "Kredits").Value = ""
681:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(0, "Debets").Value) = False Then
682:                MessageBox.Show("Nav ievadīts PVN kontējumam debeta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
683:                Exit Function
                End If
685:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(0, "Kredits").Value) = False Then
686:                MessageBox.Show("Nav ievadīts PVN kontējumam kredīta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
687:                Exit Function
                End If
690:
            End If

700:        If CInt(Me.IGrid2.Rows(1).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
710:            If Me.IGrid2.Cells(1, "Debets").Text = "" Then Me.IGrid2.Cells(1, "Debets").Value = ""
720:            If Me.IGrid2.Cells(1, "Kredits").Text = "" Then Me.IGrid2.Cells(1, "Kredits").Value = ""
731:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(1, "Debets").Value) = False Then
742:                MessageBox.Show("Nav ievadīts PVN kontējumam debeta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
753:                Exit Function
                End If
775:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(1, "Kredits").Value) = False Then
786:                MessageBox.Show("Nav ievadīts PVN kontējumam kredīta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
797:                Exit Function
                End If
801:
            End If

802:        If CInt(Me.IGrid2.Rows(2).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
803:            If Me.IGrid2.Cells(2, "Debets").Text = "" Then Me.IGrid2.Cells(2, "Debets").Value = ""
804:            If Me.IGrid2.Cells(2, "Kredits").Text = "" Then Me.IGrid2.Cells(2, "Kredits").Value = ""
805:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(2, "Debets").Value) = False Then
806:                MessageBox.Show("Nav ievadīts PVN kontējumam debeta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
807:                Exit Function
                End If
809:            If DatuPārbaude.KontsEksiste(Me.IGrid2.Cells(2, "Kredits").Value) = False Then
810:                MessageBox.Show("Nav ievadīts PVN kontējumam kredīta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
820:                Exit Function
                End If
840:
            End If
            'Pārbauda vai datums nav ASV...........
900:        If DatuPārbaude.IrBloketsDatums(Me.DateTimePicker1.Value) = True Then
920:            MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
930:            Exit Function
            End If
1000:       System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

1120:       For I = 0 To Me.IGrid1.Rows.Count - 1
1130:           If DatuPārbaude.KontsEksiste(Me.IGrid1.Cells(I, "Debets").Value) = False Then
1140:               MessageBox.Show("Nav norādīts debeta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
1141:               Me.IGrid1.SetCurCell(I, "SummaBIL")
1150:               Exit Function
                End If
1170:
            Next
1200:       For I = 0 To Me.IGrid1.Rows.Count - 1
1210:           If DatuPārbaude.KontsEksiste(Me.IGrid1.Cells(I, "Kredits").Value) = False Then
1220:               MessageBox.Show("Nav norādīts kredīta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
1221:               Me.IGrid1.SetCurCell(I, "Debets")
1230:               Exit Function
                End If
1250:
            Next

1410:
            '########################################################################################################################
            'Pabeidzam datu pārbaudes
2000:
            'Veicam datu ierakstišanu datu bāzē!
2010:       Hronoident = Zalktis_DB.DatuIevade.AddHrono(Me.Name, Me.hronoidentifikācija, IIf(Me.Check1.CheckState = 1, 1, 0), _
                                                   Me.DateTimePicker1.Value, Me.DateTimePicker1.Value, _
                                                   Me.DateTimePicker2.Value, 17, Trim(Me.Combo101.Text), Trim(Me.txtFields.Text), Me.Combo3.Text, Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(Me.ComboBox1), Trim(Me.Text1.Text), Trim(Me.Combo1.Text), Trim(Me.Combo5.Text), _
                                                    "0", Trim(Me.Combo8.Text), Trim(Me.Combo9.Text), Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemData(Me.ComboBox3, Me.ComboBox3.SelectedIndex))

2020:       Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & Hronoident, Me.Name)

            'Preču grāmatojums********************************
3000:       For ii = 0 To IGrid1.Rows.Count - 1
3010:           I = Zalktis_DB.DatuIevade.AddHronoKont(-1, Hronoident, Me.IGrid1.Cells(ii, "Debets").Value, Me.IGrid1.Cells(ii, "Daudzums").Value, Me.IGrid1.Cells(ii, "Kredits").Value, _
                                                                          "0", Apalot(Me.IGrid1.Cells(ii, "SummaBIL").Value), Apalot(Me.IGrid1.Cells(ii, "SummaVAL").Value), Me.IGrid1.Cells(ii, "Nosaukums").Value, _
                                                                          1, "", Me.IGrid1.Cells(ii, "Vieniba").Value, Me.IGrid1.Cells(ii, "Kods").Value, Me.IGrid1.Cells(ii, "Cena").Value, Me.IGrid1.Cells(ii, "PVN%").Value, ".", "")
3020:
            Next
3030:

5000:
            'PVN grāmatojums********************************
5010:       If CInt(Me.IGrid2.Rows(0).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
5020:           I = Zalktis_DB.DatuIevade.AddHronoKont(-1, Hronoident, Me.IGrid2.Cells(0, "Debets").Value, 0, Me.IGrid2.Cells(0, "Kredits").Value, _
                                                                        "0", Me.IGrid2.Cells(0, "SummaBIL").Value, Me.IGrid2.Cells(0, "SummaVAL").Value, Trim(Me.IGrid2.Rows(0).Tag), 3, _
                                                                        "", "", "", 0, Trim(Me.IGrid2.Rows(0).Tag), ".", "")
5030:
            End If

5040:       If CInt(Me.IGrid2.Rows(1).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
5050:           I = Zalktis_DB.DatuIevade.AddHronoKont(-1, Hronoident, Me.IGrid2.Cells(1, "Debets").Value, 0, Me.IGrid2.Cells(1, "Kredits").Value, _
                                                                        "0", Me.IGrid2.Cells(1, "SummaBIL").Value, Me.IGrid2.Cells(1, "SummaVAL").Value, Trim(Me.IGrid2.Rows(1).Tag), 3, _
                                                                        "", "", "", 0, Trim(Me.IGrid2.Rows(1).Tag), ".", "")
5060:
            End If

5070:       If CInt(Me.IGrid2.Rows(2).Tag) <> -1 Then '-1 nozīmē, ka jauna rinda, tāpēc nevajag
5080:           I = Zalktis_DB.DatuIevade.AddHronoKont(-1, Hronoident, Me.IGrid2.Cells(2, "Debets").Value, 0, Me.IGrid2.Cells(2, "Kredits").Value, _
                                                                        "0", Me.IGrid2.Cells(2, "SummaBIL").Value, Me.IGrid2.Cells(2, "SummaVAL").Value, Trim(Me.IGrid2.Rows(2).Tag), 3, _
                                                                        "", "", "", 0, Trim(Me.IGrid2.Rows(2).Tag), ".", "")
5090:
            End If
5140:
5150:       If Me.Combo6.SelectedIndex = -1 Then Me.Combo6.SelectedIndex = 0
5151:       If Me.Combo14.SelectedIndex = -1 Then Me.Combo14.SelectedIndex = 0
5160:       Zalktis_DB.DatuIevade.AddPZrekviziti(Hronoident, Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(Me.Combo6), Me.Combo12.Text, Me.Combo13.Text, Me.ComboBox2.Text, Me.Text5.Text, Me.Text3.Text, "", Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(Me.Combo14), Me.ComboBox4.SelectedIndex + 1)

            'Uzzīmējam RS iepriekš saglabāto Hronoident, kad nospiedām uz poga saglabāt
5410:       CMD.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & Hronoident
5411:       RS = CMD.ExecuteReader
5420:       If RS.Read = False Then
5430:           I = -1
5440:
            Else
5450:           I = RS("GadaID")
5460:
            End If
5470:       RS.Close()

            Me.Label5.Text = Hronoident & ",(Gada nr." & I & ")"
            ' Storing the ID means the next save passes it to AddHrono instead of -1. It also lets
            ' Button7_Click open its dialog without asking to save.
            Me.hronoidentifikācija = Hronoident
5400:       If Val(DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
5480:           MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & Hronoident & vbNewLine & "Reģistrēts ar gada kārtas nr. " & I, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
5490:
            End If
5500:
        End Using
        ' Leaves before the Kludas label, so a successful save never runs the error handler.
        Return Hronoident
' On error the code falls through to End Function and returns the preset -1. Label5 and
' hronoidentifikācija keep their earlier values unless the failure came after they were set, that
' is, in the settings lookup or the final message.
Kludas:
9030:   Me.Cursor = System.Windows.Forms.Cursors.Default
9040:   ErrorSystem.Kluda(Me.Name, "Private Function Saglabāt", Erl, Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Posts the form through Saglabāt, then calls Pārbūvēttabulu, whatever the save's outcome.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click 'Grāmatot
        Try
            ' The returned ID is not checked, so Pārbūvēttabulu still runs after a failed check or
            ' a declined prompt. Errors inside Saglabāt are reported by its own On Error handler,
            ' so the Catch below mainly sees failures from the later calls.
            Saglabāt()
            Pārbūvēttabulu()
            ' The Finally block resets the cursor again, which also covers the Catch path.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Reports with an empty context string, so the message carries only the exception
            ' itself.
            ErrorSystem.KludaEx("", ex)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Handles btnUzstadijumi despite its name. It opens frmrekins_uzst through ParaditF.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUzstadijumi.Click 'P. Zīmogs
        Try
            ParaditF(frmrekins_uzst)
        Catch ex As Exception
            ' Any failure while opening the form is reported with an empty context, the same way
            ' as in Button3_Click.
            ErrorSystem.KludaEx("", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmunirekinsdialog for the current record. If hronoidentifikācija is still -1, it
    ''' first offers to save.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Result As Integer
        Dim ArrayInfo(2) As Decimal

        Try
            ' Only -1 triggers the prompt, so a form that has already been saved goes straight to
            ' the dialog.
            If hronoidentifikācija = -1 Then 'Var būt gan jauns gan vecs grāmatojums
                If DialogResult.Yes = MessageBox.Show("Lai piesaistītu maksājuma dokumentus, ir nepieciešams, lai šis rēķins būtu iegrāmatots. " & System.Environment.NewLine & "Šis rēķins nav vēl iegrāmatots! Vai grāmatot?", Zalktis_Citi.Dažādi.ZalktisVersija(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    ' Result receives Saglabāt's return value, but the dialog is fed from
                    ' hronoidentifikācija, which Saglabāt sets only once its writes have
                    ' completed.
                    Result = Saglabāt()
                End If
            End If
            ' The dialog opens whether the user answered No or the save failed, so its Tag can
            ' still be -1.
            Dim d As New frmunirekinsdialog
            ' Tag is the only value handed to the dialog. It carries the Hrono ID as an Integer
            ' boxed in an Object.
            d.Tag = Me.hronoidentifikācija
            ' TopMost keeps the dialog above this form and other windows while it is open.
            d.TopMost = True
            ParaditF(d)
        Catch ex As Exception
            ' The ID is appended to the form name with no separator, e.g.
            ' "frmunirekinshronoidentifikācija:512", which helps trace which record the failure
            ' concerned.
            ErrorSystem.KludaEx(Me.Name & "hronoidentifikācija:" & Me.hronoidentifikācija, ex)
        End Try
    End Sub
End Class
