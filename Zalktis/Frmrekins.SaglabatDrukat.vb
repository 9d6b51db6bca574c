' Saves and prints the invoice held on this form. The save handler runs its checks in order:
' required fields, an optional duplicate-number check, an optional inactive-client check, account
' checks on both grids and a blocked-date check. Any failed check stops the save before anything
' is written. It then writes one header row through DatuIevade.AddHrono and deletes any old detail
' rows for the id it returns. Under that id it writes one detail row per IGrid1 line, plus IGrid2
' rows 0 and 2 when they apply, and then the extra requisites. The print handler uses
' cb_PrintTemplate's index to pick a report class, runs it against this form and shows the result
' in a frmpirmsdruka preview.
Option Explicit On

Imports System.Data.OleDb

Imports MOD_Dati2
Imports MODAparatiConst
Imports Zalktis.Zalktis_C
Imports MODCek
Imports MODZalkVestules
Imports MODWeb_Veikali
Imports MODAdrese
Imports ZalktisConst
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Library


Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step carries a numeric line label so that Erl, passed to ErrorSystem.Kluda in the
    ''' handler at the end, reports the last label reached before a failure. A statement added
    ''' without a label is reported under the label before it.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click

10:
        On Error GoTo Kļūda

        Dim Saglabāts As Integer
        Dim pāriet As Integer

        With Me

            'Piezīmes - vienmēr pielikt lai sistēma varētu pieraksīties logā
15:
            ' Guarantees the note is never empty, so a single dash is stored when the user typed
            ' nothing or only spaces.
            If txt_Note.Text.Trim = "" Then txt_Note.Text = "-"

            'Klienta kods, no kartiņas 
21:
            ' -1 is the sentinel for "nothing selected". A client of -1 blocks the save further
            ' down. A project of -1 is passed unchanged to AddHrono.
            Dim KlientaKods As Integer = If(cbx_Klients.SelectedValue Is Nothing, -1, CInt(cbx_Klients.SelectedValue))
            'Projekta kods, no kartiņas 
            Dim ProjektaKods As Integer = If(cb_Project.SelectedValue Is Nothing, -1, CInt(cb_Project.SelectedValue))
            'Ja nav projekts specifiskām regulām ProjektaKods = -1

            Dim rs As OleDbDataReader

30:
            ' One command object serves every query in this handler on the shared DBcnn
            ' connection. Its text and parameters are replaced or cleared between uses.
            Using cmd As New OleDbCommand("", DBcnn)

                Dim i, j As Integer

                'Pārbaudam vai visas obligātās vērtības ir aizpildītas un vai visi dati ir korekti
40:

                '***********************************************
                'Dokumenta nosaukums
100:
                ' The trimmed text is written back into the control, so the header row later gets
                ' the same value the user now sees.
                cb_DokName.Text = cb_DokName.Text.Trim
101:
                ' An empty name falls back to the default name assigned on the next line.
                If cb_DokName.Text = "" Then
102:
                    cb_DokName.Text = "Rēķins"
103:
                End If


                '******************************************************************
                'Dokumenta numurs - nav tukšs
135:
                ' Trimmed in place for the same reason as the name. An empty number, or one made
                ' only of spaces, stops the save.
                tb_DocNr.Text = Trim(tb_DocNr.Text)
136:
                If tb_DocNr.Text = "" Then
137:
                    MessageBox.Show("Nav ievadīti dokumenta numurs", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
138:
                    Exit Sub
                End If


149:
                ' The check is driven by a settings key. Only a value that Val reads as exactly 1
                ' enables it. Any other text, including non-numeric text that Val turns into 0,
                ' skips the check.
                If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then
150:
                    ' The two ? placeholders are OLE DB positional parameters, so they bind in the
                    ' order the values are added below, not by their names. Only rows with Kontets
                    ' = 1 in the same calendar year as DateTimePicker1 count. For example, series
                    ' A number 15 dated in 2023 matches only a 2023 row with A/15.
                    cmd.CommandText = "Select * FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND YEAR(Datums) = '" & Me.DateTimePicker1.Value.Year & "'"
                    cmd.Parameters.AddWithValue("@Rezerve1", Trim(cb_Serial.Text))
                    cmd.Parameters.AddWithValue("@Docnr", Trim(tb_DocNr.Text))
151:
                    rs = cmd.ExecuteReader()
160:
                    ' Only the first matching row is read, and its date goes into the question.
                    ' Answering Yes continues the save despite the duplicate.
                    If rs.Read = True Then
170:
                        If vbYes <> MessageBox.Show("Datubāzē ir " & CDate(rs("Datums")).ToString("dd.MM.yyyy") & " grāmatojums ar tādu pašu sēriju un numuru." & Environment.NewLine & "Vai tomēr grāmatot šo jauno rēķinu?", Dažādi.ZalktisVersija(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
180:
                            ' On any answer other than Yes, the reader is closed and the handler
                            ' leaves without writing anything.
                            rs.Close()
190:
                            cmd.Dispose()
191:
                            Exit Sub
                        End If
193:
                    End If
194:
                    ' The reader must be closed before this command runs another reader on the
                    ' same connection. Clearing the parameters leaves the later concatenated
                    ' queries with an empty parameter collection.
                    rs.Close()
                    cmd.Parameters.Clear()
195:
                End If

                '- invoice type - vai ievadīts tips
200:
                ' A type must be selected, because its SelectedValue is converted with
                ' Convert.ToInt32 when the header is written.
                If .cb_InvoiceTips.SelectedIndex = -1 Then
210:
                    MessageBox.Show("Nav norādīts ienāk vai izejošais tips!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
220:
                    .cb_InvoiceTips.Focus()
230:
                    Exit Sub
                End If

                '******************************************************************
                'Partnera ievade - izvēlēts no saraksta - manuālas ievades vairs nav atļauts
                '******************************************************************
300:
                ' Only a client picked from the list gives a code other than -1, so typed text
                ' that matches no list entry also stops here.
                If KlientaKods = -1 Then
310:
                    MessageBox.Show("Nav norādīts klients no klientu saraksta!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
320:
                    Exit Sub
                End If

                '******************************************************************
340:
341:
                ' This check is optional and works like the duplicate check: it runs only when its
                ' settings key reads as 1. A client row whose Aktivs is anything other than 1
                ' prompts a question. If no row is found, the check passes silently.
                If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins-aktivs")) = 1 Then
342:
                    cmd.CommandText = "SELECT Aktivs FROM Personal WHERE PersonalID =" & KlientaKods
343:
                    rs = cmd.ExecuteReader()
344:
                    If rs.Read = True Then
345:
                        If CInt(rs.Item("Aktivs")) <> 1 Then
346:
                            If DialogResult.Yes <> MessageBox.Show("Šis klients " & cbx_Klients.Text & " klientu kartītē atzīmēts kā neaktīvs! " & vbNewLine & "Vai atļaut rēķina iegrāmatošanu?", Dažādi.ZalktisVersija(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
347:
                                rs.Close()
348:
                                cmd.Dispose()
349:
                                Exit Sub
                            End If
351:
                        End If
352:
                    End If
353:
                    ' Reached both when the check passes and after a Yes answer, so the reader is
                    ' always closed before the command is reused.
                    rs.Close()
354:
                End If
                '******************************************************************
359:
                ' An unchecked second date is stored as 1 January 1900. Assigning Value to a
                ' DateTimePicker that shows a checkbox ticks that checkbox, so Checked is turned
                ' off again on the following line.
                If Me.DateTimePicker2.Checked = False Then
360:
                    DateTimePicker2.Value = #1/1/1900#
370:
                    Me.DateTimePicker2.Checked = False
380:
                End If
                '******************************************************************



                '******************************************************************
500:
                ' At least one goods row is required, because the loops below and the detail rows
                ' all depend on IGrid1.
                If IGrid1.Rows.Count = 0 Then
510:
                    MessageBox.Show("Nav ievadīts kaut 1 preču rinda !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
520:
                    Exit Sub
                End If

                '******************************************************************
600:
610:
                ' IGrid2 row 0 is checked only when its SummaVAL is non-zero. Blank cells are
                ' first set to an empty string, so CStr converts a string value. Then both its
                ' debit and credit accounts must exist in the chart of accounts.
                If CDec(IGrid2.Cells(0, "SummaVAL").Value) <> 0 Then
620:
                    If IGrid2.Cells(0, "Debets").Text = "" Then IGrid2.Cells(0, "Debets").Value = ""
630:
                    If IGrid2.Cells(0, "Kredits").Text = "" Then IGrid2.Cells(0, "Kredits").Value = ""
631:
                    If DatuPārbaude.KontsEksiste(CStr(IGrid2.Cells(0, "Debets").Value)) = False Then
632:
                        MessageBox.Show("Nav ievadīts atlaides kontējumam debeta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
633:
                        Exit Sub
                    End If
635:
                    If DatuPārbaude.KontsEksiste(CStr(IGrid2.Cells(0, "Kredits").Value)) = False Then
636:
                        MessageBox.Show("Nav ievadīts atlaides kontējumam kredīta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
637:
                        Exit Sub
                    End If
640:
                End If

                '******************************************************************
650:
660:
                ' IGrid2 row 2 is checked whenever its Postenis is not -1, whatever its amount.
                ' Both of its accounts must exist, checked the same way as row 0.
                If CInt(IGrid2.Cells(2, "Postenis").Value) <> -1 Then
670:
                    If IGrid2.Cells(2, "Debets").Text = "" Then IGrid2.Cells(2, "Debets").Value = ""
680:
                    If IGrid2.Cells(2, "Kredits").Text = "" Then IGrid2.Cells(2, "Kredits").Value = ""
681:
                    If DatuPārbaude.KontsEksiste(CStr(IGrid2.Cells(2, "Debets").Value)) = False Then
682:
                        MessageBox.Show("Nav ievadīts PVN kontējumam debeta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
683:
                        Exit Sub
                    End If
685:
                    If DatuPārbaude.KontsEksiste(CStr(IGrid2.Cells(2, "Kredits").Value)) = False Then
686:
                        MessageBox.Show("Nav ievadīts PVN kontējumam kredīta konts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
687:
                        Exit Sub
                    End If
690:
                End If

                '______________________________________________________________________

                'Pārbaude vai datums nav bloķēts
900:
                ' A posting date that falls in a blocked period stops the save. The check uses
                ' only DateTimePicker1, the date written as both header dates.
                If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
920:
                    MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
930:
                    Exit Sub
                End If

                '******************************************************************
1000:
                Cursor.Current = Cursors.Default
                '******************************************************************
1120:
                ' Debit accounts are checked row by row. The first bad row shows an error, moves
                ' the grid's current cell to that row's SummaBIL column and stops the save.
                For i = 0 To IGrid1.Rows.Count - 1
1130:
                    If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(i, "Debets").Value)) Then
1140:
                        MessageBox.Show("Nav norādīts debeta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
1141:
                        IGrid1.SetCurCell(i, "SummaBIL")
1150:
                        Exit Sub
                    End If
1170:
                Next i
                '******************************************************************
1200:
                ' Credit accounts get the same row-by-row check, run only after every debit has
                ' passed. A failure here moves the current cell to that row's Debets column.
                For i = 0 To IGrid1.Rows.Count - 1
1210:
                    If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(i, "Kredits").Value)) Then
1220:
                        MessageBox.Show("Nav norādīts kredīta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
1221:
                        IGrid1.SetCurCell(i, "Debets")
1230:
                        Exit Sub
                    End If
1250:
                Next i

                '******************************************************************
1410:

                '******************************************************************
                'Glabājam Kontētāja Informāciju Hrono tabulā un dokumentu Hrono tabulā
                '******************************************************************
2000:
2010:
                ' Writes the header row. The id it returns keys every row written below. Check1 is
                ' stored as 1 or 0, DateTimePicker1 fills both date arguments, and the print
                ' template index is saved with the document.
                Saglabāts = DatuIevade.AddHrono(Name,
                                    hronoidentifikācija,
                                    IIf(Check1.CheckState = CheckState.Checked, 1, 0),
                                    DateTimePicker1.Value,
                                    DateTimePicker1.Value,
                                    DateTimePicker2.Value,
                                    Convert.ToInt32(cb_InvoiceTips.SelectedValue),
                                    Trim(cb_DokName.Text),
                                    Trim(tb_DocNr.Text),
                                    cb_CurrencyCode.Text,
                                    KlientaKods,
                                    Trim(txt_Note.Text),
                                    Trim(cb_Serial.Text),
                                    Trim(cb_ApmaksasKartiba.Text),
                                    cb_PrintTemplate.SelectedIndex,
                                   Trim(cb_izsniegsVieta.Text),
                                   Trim(cb_SanemsVieta.Text),
                                   ProjektaKods)
2020:
                ' Deletes any detail rows already stored under the returned id, so the rows
                ' written next are the complete set for this header rather than an addition to
                ' older ones.
                Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & Saglabāts, Name)


                'Glabājam Hronokont tabulā 'IGrid1'
3000:
                ' Writes one detail row per IGrid1 line, in grid order, each with type value 1.
                For j = 0 To IGrid1.Rows.Count - 1
3010:
                    ' Both amounts pass through Dažādi.Apalot, unlike the IGrid2 rows below.
                    ' Atlaide goes through Val before CStr, so a blank cell is stored as "0". Each
                    ' goods row also carries IGrid2 row 2's Postenis, trimmed.
                    pāriet = DatuIevade.AddHronoKont(-1,
                                        Saglabāts,
                                        CStr(IGrid1.Cells(j, "Debets").Value),
                                        CDec(IGrid1.Cells(j, "Daudzums").Value),
                                        CStr(IGrid1.Cells(j, "Kredits").Value),
                                        "0",
                                        Dažādi.Apalot(CDec(IGrid1.Cells(j, "SummaBIL").Value)),
                                        Dažādi.Apalot(CDec(IGrid1.Cells(j, "SummaVAL").Value)),
                                        CStr(IGrid1.Cells(j, "Nosaukums").Value),
                                        1,
                                        CStr(Val(IGrid1.Cells(j, "Atlaide").Value)),
                                        CStr(IGrid1.Cells(j, "Vieniba").Value),
                                        CStr(IGrid1.Cells(j, "Kods").Value),
                                        CDbl(IGrid1.Cells(j, "Cena").Value),
                                        Trim(CStr(IGrid2.Cells(2, "Postenis").Value)),
                                        ".",
                                        "")
3020:
                Next j
3030:

4000:
4015:
                ' Uses the same non-zero SummaVAL test as the validation step, so row 0 is written
                ' only when its accounts were checked. It is stored with quantity 0, type value 2,
                ' empty text fields and unrounded amounts.
                If CDec(IGrid2.Cells(0, "SummaVAL").Value) <> 0 Then
4020:
                    pāriet = DatuIevade.AddHronoKont(-1,
                                          Saglabāts,
                                          CStr(IGrid2.Cells(0, "Debets").Value),
                                          0,
                                          CStr(IGrid2.Cells(0, "Kredits").Value),
                                          "0",
                                          CDec(IGrid2.Cells(0, "SummaBIL").Value),
                                          CDec(IGrid2.Cells(0, "SummaVAL").Value),
                                          "",
                                          2,
                                          "",
                                          "",
                                          "",
                                          0,
                                          Trim(CStr(IGrid2.Cells(2, "Postenis").Value)),
                                          ".",
                                          "")
4030:
                End If

                'Glabājam PVN datus       
                '******************************************************************
5000:
5010:
                ' Uses the same "Postenis is not -1" test as the validation step. It is written
                ' with type value 3. Its Postenis text, with commas replaced by dots, fills both
                ' the name argument and the last Postenis argument. For example, "12,5" is stored
                ' as "12.5".
                If CInt(IGrid2.Cells(2, "Postenis").Value) <> -1 Then
5020:
                    pāriet = DatuIevade.AddHronoKont(-1,
                                          Saglabāts,
                                        CStr(IGrid2.Cells(2, "Debets").Value),
                                        0,
                                        CStr(IGrid2.Cells(2, "Kredits").Value),
                                                  "0",
                                                  CDec(IGrid2.Cells(2, "SummaBIL").Value),
                                                  CDec(IGrid2.Cells(2, "SummaVAL").Value),
                                                  IGrid2.Cells(2, "Postenis").Value.ToString.Trim.Replace(",", "."),
                                                  3,
                                                 "",
                                                 "",
                                                 "",
                                                 0,
                                                 IGrid2.Cells(2, "Postenis").Value.ToString.Trim.Replace(",", "."),
                                                 ".",
                                                 "")
5030:
                End If

5040:
5050:
                ' Both combos are forced to their first entry when nothing is chosen, so
                ' ComboIeraksts.IegūtComboIerakstsID always reads an ID from a selected item. This
                ' needs each list to have at least one entry.
                If cbx_Carrier.SelectedIndex = -1 Then cbx_Carrier.SelectedIndex = 0
5051:
                If cb_Agent.SelectedIndex = -1 Then cb_Agent.SelectedIndex = 0

5060:
                ' The bank requisites index is shifted by one, so the first entry is stored as 1
                ' and no selection (-1) as 0.
                Call DatuIevade.AddPZrekviziti(Saglabāts,
                                    ComboIeraksts.IegūtComboIerakstsID(cbx_Carrier),
                                    Combo12.Text,
                                    Combo13.Text,
                                     ComboBox2.Text,
                                     Text5.Text,
                                     Text3.Text,
                                     Trim(Text4.Text),
                                     ComboIeraksts.IegūtComboIerakstsID(cb_Agent),
                                    cb_Bankasrekviziti.SelectedIndex + 1)

5400:
                ' The confirmation is optional and controlled by its own settings key. The saved
                ' header row is read back to show its GadaID next to the returned id. If the row
                ' is not found, -1 is shown instead.
                If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
5410:
                    cmd.CommandText = "SELECT * FROM Hrono WHERE HronoID = " & Saglabāts
5411:
                    rs = cmd.ExecuteReader()
5420:
                    If rs.Read = False Then
5430:
                        i = -1
5440:
                    Else
5450:
                        i = CInt(rs("GadaID"))
5460:
                    End If
5470:
                    rs.Close()
5480:
                    MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & Saglabāts & vbNewLine & "Reģistrēts ar gada kārtas nr. " & i, Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Information)
5490:
                End If
5500:
            End Using

            '******************************************************************
6000:
            '******************************************************************
6010:
            ' The table is rebuilt only after the Using block has closed the command and every
            ' save step has completed. Any earlier Exit Sub or error skips it.
            Call Pārbūvēttabulu()
6020:
            .Cursor = Cursors.Default

        End With

9010:
        Exit Sub

' The cursor is reset here, so a failure never leaves the form with a changed cursor. Rows written
' before the failing step are not removed by this handler.
Kļūda:
        '######################################################################
9030:
        Me.Cursor = Cursors.Default
        '#######################################################################
9040:
        ErrorSystem.Kluda(Me.Name, "btn_Save_Click", Erl, Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' A print template must be chosen, because its index selects the report class.
    ''' </summary>
    Private Sub btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Print.Click
10:
        On Error GoTo Kļūda
20:
        Dim i As Integer = 0
30:
        Dim Atlaides As Decimal = 0
70:
        If cb_PrintTemplate.SelectedIndex = -1 Then
80:
            MessageBox.Show("Nav izvēlēts, uz kuras veidlapas drukāt rēķinu !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
90:
            Exit Sub
        End If
100:
        ' Sums the Atlaide column over every IGrid1 row. Only templates 4 and 6 use this total.
        For i = 0 To IGrid1.Rows.Count - 1
110:
            Atlaides += CDec(IGrid1.Cells(i, "Atlaide").Value)
120:
        Next

        '####################################################################### 
500:
        ' Every case follows the same order. It creates the preview form and the report, passes
        ' this form to Uzstadijumi, calls Run to build the document, attaches the document to
        ' Viewer1 and shows the preview with Dažādi.ParaditF. Run must come before the document is
        ' attached.
        Select Case cb_PrintTemplate.SelectedIndex

            ' Indexes 0, 2, 3, 5 and 8 all print with the same report class.
            Case 0, 2, 3, 5, 8
510:
                Me.Cursor = Cursors.WaitCursor
520:
                Dim frm As New frmpirmsdruka
530:
                Dim NoRekinaUzstadijumi As New arrekins
                NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
540:
                NoRekinaUzstadijumi.Run()
                frm.DokumentsVeids = "Rēķins/pav. no rēķina formas"
550:
                frm.Viewer1.Document = NoRekinaUzstadijumi.Document
560:
                Me.Cursor = Cursors.Default
570:
                Dažādi.ParaditF(frm)
580:
590:
600:
1050:

            ' Index 1 uses its own report class and the "Invoice" document label.
            Case 1
1610:
                Me.Cursor = Cursors.WaitCursor
1620:
                Dim frm As New frmpirmsdruka
1630:
                Dim NoRekinaUzstadijumi As New arrekins_en1
                NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
1640:
                NoRekinaUzstadijumi.Run()
1650:
                frm.Viewer1.Document = NoRekinaUzstadijumi.Document
                frm.DokumentsVeids = "Invoice"
1660:
                Me.Cursor = Cursors.Default
1670:
                Dažādi.ParaditF(frm)
2290:

            ' Templates 4 and 6 choose between two report classes based on the discount total. The
            ' document label is set before that choice, because both branches share it.
            Case 4, 6
2510:
                Me.Cursor = Cursors.WaitCursor
2520:
                Dim frm As New frmpirmsdruka
                frm.DokumentsVeids = "Rēķins/pav. no rēķina formas"
2530:
                ' The test is on the sum, not on each row. Atlaide values 0 and 0, or 5 and -5,
                ' both total 0 and print with arrekins1. Any non-zero total prints with
                ' arrekins11.
                If Atlaides = 0 Then
2531:
                    Dim NoRekinaUzstadijumi As New arrekins1
                    NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
2532:
                    NoRekinaUzstadijumi.Run()
2533:
                    frm.Viewer1.Document = NoRekinaUzstadijumi.Document
2534:
                    Me.Cursor = Cursors.Default
2535:
                    Dažādi.ParaditF(frm)
2536:
2537:
2538:
2539:
                Else
2540:
                    Dim NoRekinaUzstadijumi As New arrekins11
                    NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
2541:
                    NoRekinaUzstadijumi.Run()
2542:
                    frm.Viewer1.Document = NoRekinaUzstadijumi.Document
2543:
                    Me.Cursor = Cursors.Default
2544:
                    Dažādi.ParaditF(frm)
2545:
2546:
2547:
2548:
                End If
2601:

            ' Index 7 uses arrekins2 with the same document label as the default group.
            Case 7
2610:
                Me.Cursor = Cursors.WaitCursor
2620:
                Dim frm As New frmpirmsdruka
2630:
                Dim NoRekinaUzstadijumi As New arrekins2
                NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
2640:
                NoRekinaUzstadijumi.Run()
2650:
                frm.Viewer1.Document = NoRekinaUzstadijumi.Document
                frm.DokumentsVeids = "Rēķins/pav. no rēķina formas"
2660:
                Me.Cursor = Cursors.Default
2670:
                Dažādi.ParaditF(frm)
2680:
2690:
2700:

            ' Index 9 uses arrekins12 with its own document label.
            Case 9
2710:
                Me.Cursor = Cursors.WaitCursor
2720:
                Dim frm As New frmpirmsdruka
2730:
                Dim NoRekinaUzstadijumi As New arrekins12
                NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
2740:
                NoRekinaUzstadijumi.Run()
2750:
                frm.Viewer1.Document = NoRekinaUzstadijumi.Document
                frm.DokumentsVeids = "Invoice no rēķina formas"
2760:
                Me.Cursor = Cursors.Default
2770:
                Dažādi.ParaditF(frm)
2780:
2790:
2800:

            ' Index 10 uses arrekins_akts2 with its own document label.
            Case 10
2810:
                Me.Cursor = Cursors.WaitCursor
2820:
                Dim frm As New frmpirmsdruka
2830:
                Dim NoRekinaUzstadijumi As New arrekins_akts2
                NoRekinaUzstadijumi.Uzstadijumi(Me)    'Norādam formu kuras datus izmantosim druka
2840:
                NoRekinaUzstadijumi.Run()
2850:
                frm.Viewer1.Document = NoRekinaUzstadijumi.Document
                frm.DokumentsVeids = "Pieņemšanas-nodošanas akts no rēķina formas"
2860:
                Me.Cursor = Cursors.Default
2870:
                Dažādi.ParaditF(frm)
2910:

            ' Reached by any index above 10. It shows a message with the index and prints nothing.
            Case Else
2920:
                MessageBox.Show("Kļūda Select Case; neksistējoša vertība: " & cb_PrintTemplate.SelectedIndex)
2930:
        End Select
        '####################################################################### 
9010:
        Exit Sub
        '###################################################################### 
Kļūda:
        '#######################################################################
9040:
        ErrorSystem.Kluda(Me.Name, "btn_Print_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Although this handler's name points to another control, it handles KeyUp on cbx_Carrier. It
    ''' passes each key release to Dažādi.AutoComplete with False as the third argument.
    ''' </summary>
    Private Sub Combo6_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbx_Carrier.KeyUp
        Dažādi.AutoComplete(cbx_Carrier, e, False)
    End Sub


End Class
