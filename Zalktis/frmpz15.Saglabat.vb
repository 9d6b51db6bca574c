' Runs when the save button is clicked: it validates the document entered on the form, then writes
' it to the Hrono and Hronokont tables. Header, grid and account checks run in a fixed order, and
' each one shows a message and exits on failure. Nothing is written until AddHrono, so any exit
' before that point leaves the database unchanged. AddHrono returns hronoID, which keys the
' deletion of old posting lines, the new lines from IGrid1 and IGrid2, and the carrier details.
' The form field hronoidentifikacija goes to AddHrono, and when it is not -1 the stock check also
' uses it to add back quantities the saved document already holds.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Msg

Partial Class frmpz15
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' All checks come before the first write, so they must stay ahead of the AddHrono call or a
    ''' rejected save would leave a partial document behind.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click

        Dim X As Integer
        Try
            ' Holds the rate for the currency in ComboBox1 on the document date. It is only used
            ' at the NolSumma lines, where each amount is multiplied by it and rounded.
            X = 31 : Dim valuta As Decimal = Zalktis_DB.DatuIegūšana.Valkurss(ComboBox1.Text, DateTimePicker1.Value)
            X = 40
            X = 50
            ' Defaults to the first entry so the indexing on the next line never uses -1.
            X = 61 : If ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0
            X = 62 : Dim formveids As Zalktis_Citi.ComboIeraksts = ComboBox2.Items(ComboBox2.SelectedIndex)

            X = 70 : Text2.Text = VB.Trim(Text2.Text)
            X = 80 : If Text2.Text = "" Then
                X = 90 : MessageBox.Show("Nav ievadīti dokumenta numurs", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                X = 100 : Exit Sub
            End If
            X = 120 : Text3.Text = VB.Trim(Text3.Text)
            ' An empty document type is saved as "Pavadzīme".
            X = 130 : If Len(Text3.Text) = 0 Then Text3.Text = "Pavadzīme"
            X = 520 : If Combo3.SelectedIndex = -1 Then
                X = 530 : MessageBox.Show("Nav norādīta noliktava no kontu plāna!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                X = 540 : Exit Sub
            End If
            X = 620
            ' Uses <= 0, so the first list entry counts as no customer, not only an empty
            ' selection.
            If cbx_Customer.SelectedIndex <= 0 Then
                X = 630 : MessageBox.Show("Nav norādīts klients no klientu saraksta!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                X = 640 : Exit Sub
            End If
            X = 660 : If DateTimePicker2.Checked = False Then
                ' An unchecked picker is saved as 1 January 1900 in place of an empty date.
                DateTimePicker2.Value = New Date(1900, 1, 1)
            End If
            X = 670 : If cbx_PrintTemplates.SelectedIndex = -1 Then cbx_PrintTemplates.SelectedIndex = 0
            X = 680 : If ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0

            X = 900
            'Atazīties vai ir nobloķēts grāmatojuma periods nesakrīt ar ierakstos norādīto periodu
            X = 910
            ' Only the document date in DateTimePicker1 is checked against the blocked period. The
            ' other two dates are not checked.
            X = 920 : If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) = True Then
                X = 940 : MessageBox.Show("Nav iespējams iegrāmatojums noblokētā laika periodā." & vbNewLine & "Parametru izmainīšanai skatieties Administratora rīkos !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                X = 950 : Exit Sub
            End If
            Dim rwh As Integer, Atbilde As Integer, i2 As Integer, buves As Decimal, hronoID As Integer
            X = 963
            Using C2 As OleDbCommand = New OleDbCommand("", DBcnn)
                X = 964 : Dim DG As OleDbDataReader = Nothing
                ' Finds confirmed (Kontets = 1) documents in the same calendar year with the same
                ' series from Combo10 and the same number. OleDb binds the ? markers by position,
                ' so the three AddWithValue calls must stay in this order.
                X = 1153 : C2.CommandText = "SELECT * FROM Hrono WHERE Rezerve1 = ? AND Docnr = ? AND Kontets = 1 AND YEAR(Datums) = ?"
                C2.Parameters.AddWithValue("@Rezerve1", VB.Trim(Combo10.Text))
                C2.Parameters.AddWithValue("@Docnr", VB.Trim(Text2.Text))
                C2.Parameters.AddWithValue("@Gads", DateTimePicker1.Value.Year)
                ' The duplicate query runs only when this setting is exactly 1. Val turns a
                ' missing or non-numeric value into 0, which leaves the check off.
                X = 1154 : If VB.Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then
                    X = 1155 : DG = C2.ExecuteReader
                    X = 1160 : If DG.Read = True Then
                        ' Answering Yes keeps the save going. Any other answer closes the reader
                        ' and stops.
                        X = 1170 : If MessageBox.Show("Datubāzē ir grāmatojums ar tādu pašu sēriju un numuru datumā: " & CDate(DG("Datums")).ToString("dd.MM.yyyy") & vbNewLine & "Vai tomēr grāmatot šo pavadzīmi?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                            X = 1175 : C2.Dispose()
                            X = 1180 : DG.Close()
                            X = 1191 : Exit Sub
                        End If
                        X = 1193
                    End If
                    X = 1194 : DG.Close()
                    X = 1195
                End If

                X = 2000

                ' A row with an empty Nosaukums blocks the save, and the cursor is moved to that
                ' cell so the user can see it.
                X = 2010 : For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2020 : If CStr(IGrid1.Cells(i2, "Nosaukums").Value) = "" Then
                        X = 2030 : IGrid1.SetCurCell(i2, "Nosaukums")
                        X = 2040 : IGrid1.Cells(i2, "Nosaukums").EnsureVisible()
                        X = 2060 : MessageBox.Show("Norādīta neeksistējošās preces nosaukums vai nav ievadīts !", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2070 : Exit Sub
                    End If
                    X = 2090
                Next
                X = 2091
                X = 2092
                X = 2193 : Dim cfgParValNeg As Integer = VB.Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-bridinatparnegativuatlikumu"))
                X = 2093 : If cfgParValNeg > 0 Then
                    X = 2094 : For i2 = 0 To IGrid1.Rows.Count - 1
                        ' The balance is fetched as of the document date, for the warehouse number
                        ' Val gives from the Combo3 text, and for the product in Nosaukums.
                        X = 2095 : buves = Zalktis_DB.DatuIegūšana.Precu_daudzuma_atlikums(DateTimePicker1.Value, CStr(VB.Val(Combo3.Text)).Trim, IGrid1.Cells(i2, "Nosaukums").Value)
                        ' When the document was saved before, its own quantity of the product is
                        ' already in the balance, so it is added back. Example: balance 5, the
                        ' saved document holds 3, and the row now asks for 7; then 5 + 3 − 7 = 1
                        ' and the check passes.
                        X = 2096 : If hronoidentifikacija <> -1 Then
                            ' hronoidentifikacija is joined straight into the SQL text. Only the
                            ' product is passed as a parameter, and Clear removes the parameters
                            ' left from the duplicate query.
                            X = 2097 : C2.Parameters.Clear() : C2.CommandText = "SELECT SUM(DDaudzums) AS D FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & hronoidentifikacija & " AND PreceID = ?"
                            C2.Parameters.AddWithValue("@PreceID", If(CStr(IGrid1.Cells(i2, "Nosaukums").Value), ""))
                            X = 2098 : If IsNothing(C2.ExecuteScalar()) = False Then
                                X = 2099 : Dim dokumentaDaudzums As Object = C2.ExecuteScalar()
                                ' A DBNull sum, meaning the document has no lines for that
                                ' product, leaves buves unchanged.
                                X = 20991 : If IsDBNull(dokumentaDaudzums) = False Then buves += CDec(C2.ExecuteScalar())
                                X = 2100
                            End If
                            X = 2101
                        End If
                        ' The test is the balance after this document's quantity is taken out. Any
                        ' result below zero counts as negative.
                        X = 2102 : If buves - CDec(IGrid1.Cells(i2, "Daudzums").Value) < 0 Then
                            X = 2103 : Atbilde = MessageBox.Show("Preces '" & IGrid1.Cells(i2, "Nosaukums").Text & "' atlikums noliktavā ir " & buves & ", bet ar šo dokumentu atlikumu maina uz negatīvo skaitu " & (buves - CDec(IGrid1.Cells(i2, "Daudzums").Value)) & vbCr & vbCr & "Vai tomēr atļaut šo negatīvo atlikumu?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Hand)
                            ' 7 is the value of DialogResult.No. With setting 2 the save stops
                            ' even if the user answered Yes.
                            X = 2104 : If Atbilde = 7 Or cfgParValNeg = 2 Then
                                X = 2105
                                MessageBox.Show("Pavazdzīme netiek saglabāta!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Warning) : C2.Dispose() : X = 2106 : Exit Sub
                            End If
                            X = 2108
                        End If
                        X = 2109
                    Next
                    X = 2110
                End If
                X = 2111 : Me.Cursor = Cursors.Default

                'Pārbauda vai ir to pazīmju neatbilstība, kad saglabayanas pazīme ir izslēgta, bet vērtība ir ievadīta
                X = 2120 : For i2 = 0 To IGrid1.Rows.Count - 1
                    ' If the batch flag is off but a batch text was typed, the mismatch is logged
                    ' and the text is cleared, so no batch is saved for that row.
                    X = 2130 : If CBool(IGrid1.Cells(i2, "PartijaPazime").Value) = False And Convert.ToString(IGrid1.Cells(i2, "Partija").Value) <> "" Then
                        X = 2131 : Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Private Sub ToolStripMenuItem1_Click", "2131?", "Custom", Me.Name, "Te ar pazīmi PartijaPazime=False, kāpēc Partija ir ievadīts partija teksts")
                        X = 2132
                        IGrid1.Cells(i2, "Partija").Value = "" : X = 2134
                    End If
                Next
                X = 2135 : For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2140 : If CBool(IGrid1.Cells(i2, "PartijaPazime").Value) = True Then
                        ' Line breaks, tabs and spaces are removed from the batch first. A batch
                        ' made only of such characters therefore counts as empty and blocks the
                        ' save below.
                        X = 2142 : IGrid1.Cells(i2, "Partija").Value = Convert.ToString(IGrid1.Cells(i2, "Partija").Value).Replace(vbLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(" ", "")
                        X = 2143 : If CStr(IGrid1.Cells(i2, "Partija").Value) = "" Then
                            X = 2150 : IGrid1.SetCurCell(i2, "Partija")
                            X = 2170 : MessageBox.Show("Nav norādīta partija!", "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            X = 2171 : Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Private Sub ToolStripMenuItem1_Click", "2171?", "Custom", Me.Name, "Te ar pazīmi PartijaPazime=True, kāpēc Partija nav ievadīta?")
                            X = 2180 : Exit Sub
                        End If
                        X = 2190
                    End If
                    X = 2191
                Next

                'Pārbauda vai partijas uzskaities gadījumā neatlaiž preci, kura atlikusi uzskaitē negatīva
                X = 2195
                Using C4 As OleDbCommand = New OleDbCommand("", DBcnn)
                    X = 2196 : For i2 = 0 To IGrid1.Rows.Count - 1
                        X = 2197 : Dim buves2 As Decimal = Nothing
                        X = 2198 : If CBool(IGrid1.Cells(i2, "PartijaPazime").Value) = True Then
                            ' Counts confirmed Hrono documents of Tips 11 or 13 that have a line
                            ' with this product (from the PreceID column) and this batch. The
                            ' stock check above used Nosaukums instead.
                            X = 2199 : C4.Parameters.Clear() : C4.CommandText = "SELECT count(*) FROM Hrono, Hronokont  WHERE Hrono.HronoID = Hronokont.HronoID AND Kontets = 1  And PreceID = ?  AND Partija = ?  AND Hrono.Tips IN (11,13)"
                            C4.Parameters.AddWithValue("@PreceID", If(CStr(IGrid1.Cells(i2, "PreceID").Value), ""))
                            C4.Parameters.AddWithValue("@Partija", If(CStr(IGrid1.Cells(i2, "Partija").Value), ""))
                            ' If the count is null or DBNull, buves2 stays 0, and the row fails
                            ' the next test just like a zero count.
                            X = 2200 : If IsNothing(C4.ExecuteScalar()) = False And IsDBNull(C4.ExecuteScalar()) = False Then buves2 = CDec(C4.ExecuteScalar())
                            X = 2210
                            ' A product with a batch must have at least one matching receipt.
                            ' Otherwise the save stops and the cursor goes to its Partija cell.
                            If buves2 <= 0 Then
                                X = 2220 : Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Datubāzē šai precei ar norādīto partiju nav ievadīta saņemšana un to nevar norakstīt šajā norakstīšanas aktā", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                                X = 2230 : IGrid1.SetCurCell(i2, "Partija")
                                X = 2240
                                Exit Sub
                            End If
                            X = 2260
                        End If
                        X = 2270
                    Next
                    X = 2280
                End Using

                X = 2411 : X = 2412
                For i2 = 0 To IGrid1.Rows.Count - 1
                    ' Each of the four account columns is checked over all rows in turn. The first
                    ' empty cell stops the save before anything is written.
                    X = 2413 : If IGrid1.Cells(i2, "Debets").Text = "" Then
                        X = 2414
                        MessageBox.Show("Nav norādīts debeta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2415 : Exit Sub
                    End If
                    X = 2417
                Next
                X = 2418
                For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2419 : If IGrid1.Cells(i2, "Kredits").Text = "" Then
                        X = 2420
                        MessageBox.Show("Nav norādīts kredīta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2421 : Exit Sub
                    End If
                    X = 2423
                Next
                X = 2424
                For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2425 : If IGrid1.Cells(i2, "NolDebets").Text = "" Then
                        X = 2426
                        MessageBox.Show("Nav norādīts debeta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2427 : Exit Sub
                    End If
                    X = 2429
                Next
                X = 2430
                For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2431 : If IGrid1.Cells(i2, "NolKredits").Text = "" Then
                        X = 2432
                        MessageBox.Show("Nav norādīts kredīta konts no kontu plāna preču sarakstā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2433 : Exit Sub
                    End If
                    X = 2435
                Next
                X = 2436
                If CInt(IGrid2.Cells("rindaPVN", "Postenis").Value) <> -1 Then
                    X = 2437
                    If IGrid2.Cells("rindaPVN", "Debets").Text = "" Then
                        X = 2438
                        MessageBox.Show("Nav norādīts debeta konts PVN summas kontējumā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2439 : Exit Sub
                    End If
                    X = 2441
                    If IGrid2.Cells("rindaPVN", "Kredits").Text = "" Then
                        X = 2442
                        MessageBox.Show("Nav norādīts kredīta konts PVN summas kontējumā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2443 : Exit Sub
                    End If
                    X = 2445
                End If
                X = 2446
                If CDec(IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) <> 0 Then
                    X = 2447
                    If IGrid2.Cells("rindaUzcenojums", "Debets").Text = "" Then
                        X = 2448
                        MessageBox.Show("Nav norādīts debeta konts uzcen./atlaides summas kontējumā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2449 : Exit Sub
                    End If
                    X = 2451
                    If IGrid2.Cells("rindaUzcenojums", "Kredits").Text = "" Then
                        X = 2460
                        MessageBox.Show("Nav norādīts kredīta konts uzcen./atlaides summas kontējumā!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        X = 2470 : Exit Sub
                    End If
                    X = 2490
                End If
                X = 2500
                ' First write. It gets hronoID for the header, passing 10 as a fixed argument,
                ' Check1 as 1 or 0, the three dates, and the selected customer, print template and
                ' form type values.
                X = 2600 : X = 2610 : hronoID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, hronoidentifikacija, CInt(IIf(Check1.CheckState = CheckState.Checked, 1, 0)), DateTimePicker1.Value, DateTimePicker3.Value, DateTimePicker2.Value, 10, Text3.Text, VB.Trim(Text2.Text), ComboBox1.Text, Convert.ToInt32(cbx_Customer.SelectedValue), VB.Trim(Text1.Text), VB.Trim(Combo10.Text), VB.Trim(Combo5.Text), Convert.ToInt32(cbx_PrintTemplates.SelectedValue).ToString(), VB.Trim(Combo8.Text), VB.Trim(Combo9.Text), formveids.ItemData)
                ' Removes all existing posting lines of this header. Re-saving an existing
                ' document therefore replaces its lines rather than adding to them.
                X = 2620 : Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Hronokont WHERE HronoID = " & hronoID, Me.Name)
                X = 2700 : X = 2710
                For i2 = 0 To IGrid1.Rows.Count - 1
                    ' Adds one line of kind 1 per goods row, with the row's accounts, quantity and
                    ' amounts. Summa is multiplied by 100 and passed as text, so 12.34 becomes
                    ' "1234".
                    X = 2720 : Zalktis_DB.DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid1.Cells(i2, "Debets").Value), CDec(IGrid1.Cells(i2, "Daudzums").Value), CStr(IGrid1.Cells(i2, "Kredits").Value), CStr(IGrid1.Cells(i2, "Nosaukums").Value), CDec(IGrid1.Cells(i2, "SummaLVL").Value), CDec(IGrid1.Cells(i2, "Summaaratl").Value), CStr(IGrid1.Cells(i2, "Piezimes").Value), 1, CStr(IGrid1.Cells(i2, "Atlaide").Value), CStr(CDec(IGrid1.Cells(i2, "Summa").Value) * 100), "", CDbl(CDec(IGrid1.Cells(i2, "Cena").Value)), "", CStr(IGrid1.Cells(i2, "Partija").Value), Convert.ToString(IGrid1.Cells(i2, "AkcizeMarka").Value))
                    X = 2730
                Next
                X = 2800
                For i2 = 0 To IGrid1.Rows.Count - 1
                    X = 2810 : Zalktis_DB.DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid1.Cells(i2, "NolDebets").Value), CDec(IGrid1.Cells(i2, "Daudzums").Value), CStr(IGrid1.Cells(i2, "NolKredits").Value), CStr(IGrid1.Cells(i2, "Nosaukums").Value), Zalktis_Citi.Dažādi.Apalot(valuta * CDec(IGrid1.Cells(i2, "NolSumma").Value)), CDec(IGrid1.Cells(i2, "NolSumma").Value), "", 4, "", "", "", CDbl(CDec(IGrid1.Cells(i2, "NolCena").Value)), "", CStr(IGrid1.Cells(i2, "Partija").Value), Convert.ToString(IGrid1.Cells(i2, "AkcizeMarka").Value))
                    X = 2820
                Next
                X = 2850
                ' The markup/discount goes in as one line of kind 2, with quantity 0, product "0"
                ' and the note "Uzc./atlaide". Both amounts are rounded.
                If CDec(IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) <> 0 Then X = 2860 : Zalktis_DB.DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid2.Cells("rindaUzcenojums", "Debets").Value), 0, CStr(IGrid2.Cells("rindaUzcenojums", "Kredits").Value), "0", Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value)), "Uzc./atlaide", 2, "", "", "", 0, "", "", "") : X = 2970
                X = 3000 : X = 3010
                ' VAT goes in as a line of kind 3. Its notes field carries the Postenis number
                ' produced by Val.
                If CInt(IGrid2.Cells("rindaPVN", "Postenis").Value) <> -1 Then X = 3390 : Zalktis_DB.DatuIevade.AddHronoKont(-1, hronoID, CStr(IGrid2.Cells("rindaPVN", "Debets").Value), 0, CStr(IGrid2.Cells("rindaPVN", "Kredits").Value), "0", Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells("rindaPVN", "SummaLVL").Value)), Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value)), CStr(Val(IGrid2.Cells("rindaPVN", "Postenis").Value)), 3, "", "", "", 0, "", "", "") : X = 3400
                X = 3410 : X = 3420
                ' The carrier defaults to the first entry, so SelectedValue is set before the
                ' details are saved under hronoID.
                If cbx_carrier.SelectedIndex = -1 Then cbx_carrier.SelectedIndex = 0
                X = 3430 : Zalktis_DB.DatuIevade.AddPZrekviziti(hronoID, Convert.ToInt32(cbx_carrier.SelectedValue), Combo6.Text, Combo7.Text, Combo11.Text, Text5.Text, Text4.Text, "", -1, 0)
                ' Only when this setting is 1, the save is confirmed by showing hronoID and the
                ' GadaID read back for it. A null result is shown as -1.
                X = 4200 : If VB.Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
                    X = 4210 : C2.Parameters.Clear() : C2.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & hronoID
                    X = 4220 : If IsNothing(C2.ExecuteScalar()) = True Then
                        X = 4230 : rwh = -1 : X = 4240
                    Else
                        X = 4250 : rwh = CInt(C2.ExecuteScalar()) : X = 4260
                    End If
                    X = 4280 : MessageBox.Show("Grāmatojums saglabāts !" & vbNewLine & "Reģistrēts ar unik. kārtas nr. " & hronoID & vbNewLine & "Reģistrēts ar gada kārtas nr. " & rwh, "", MessageBoxButtons.OK, MessageBoxIcon.Information) : X = 4290
                End If
                X = 4300
            End Using

            ' Runs after C2 has been disposed and after every write has finished, so it sees the
            ' saved document.
            X = 4510 : X = 4520 : Pārbūvēttabulu() : X = 4530
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Errors are logged and shown to the user. Anything written before the
            ' error stays in the database.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub


End Class
