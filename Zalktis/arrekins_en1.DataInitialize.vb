' Builds an English invoice layout from the open invoice form VecākForma, settings read through
' GetAtslega and a few database tables. DataInitialize runs once before any rows are read. It sets
' the margin, labels, seller and client details, the totals from IGrid2, the amount in words and
' the optional accounting entry text, and it registers the nine fields "1" to "9". FetchData is
' then called repeatedly and copies one IGrid1 row into those fields per call until it signals
' EOF. The field names must match in both handlers. Each handler traps errors with On Error and
' passes Erl, the numbered line that failed, to ErrorSystem.Kluda.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class arrekins_en1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Reads IGrid2 by fixed row index: row 0 (its amounts are shown or listed only when SummaVAL
    ''' is nonzero), row 1, row 2 (VAT, where Postenis holds the rate or -1 when there is none) and
    ''' row 3 (the grand total used for the words and the conversion). In a foreign currency, the
    ''' balance-currency column SummaBIL is also shown. For the conversion note, 70.28 LVL divided
    ''' by 0.702804 is about 99.9994, which the 0.00 format prints as 100.00. Steps that share dro
    ''' must run in order, because each one resets CommandText.
    ''' </summary>
    Private Sub arrekins_en1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_
31:     '-------------------------------------------
        ' Running total of the Summa column over every IGrid1 row, summed with CDec, so a cell
        ' that cannot convert raises an error and jumps to Err_.
        Dim p As Decimal
        ' Running total of the Daudzums column over every IGrid1 row, summed the same way as p.
        Dim d As Decimal
        ' Sum of the absolute Atlaide values, so a +5 and a -5 discount give 10 rather than 0.
        ' Only an exact 0 counts as "no discount", which clears Label95 and renames Label60 to
        ' plain "Sum".
        Dim s As Decimal
        ' Running total of the SummaVAL column over every IGrid1 row.
        Dim Summa_kopaVAL As Decimal
        ' Top margin setting in centimetres, which CInt(Val()) turns into a whole number first. It
        ' is then multiplied by 0.3937 to get inches, so "2.6" becomes 3 and then 1.1811.
        Dim Augša As Decimal
        ' Word for the main currency unit in the amount in words. For the balance currency it is
        ' fixed text (LVL gives "lati", anything else gives italic euro). Otherwise it is
        ' Nauda.Nosaukums, and it stays as initialised if no Nauda row matches.
        Dim Vai_Eur As String = ""
        ' Word for the fractional unit. The total 125.40 gives whole part 125 and fraction
        ' Abs(125.40 - 125) * 100 = 40, formatted "00" as "40". For negative totals,
        ' Decimal.ToInt32 and Fix both cut toward zero, so -12.34 gives -12 and 34.
        Dim Vai_Santimsls As String = ""
        Dim summa As Decimal
        ' Text for TextBox2, filled only when the setting rekins-radit-kontejumu is 1. It is a
        ' serial line followed by one "D<debit> K<credit> <amount>" line per entry, for example
        ' "D2310 K6110 100.00".
        Dim beigas As String = ""
40:     '-------------------------------------------
        ' Loop index shared by the totals loop and the entry-lines loop, which both walk IGrid1
        ' from 0 to Rows.Count - 1. An empty grid runs neither loop.
        Dim i As Integer
        ' Trimmed Konts from Account rows with Sinan = 1 and Tips = 2. The loop stops at the first
        ' row whose "<konts>Pazime" setting equals "1". If none does, it keeps the last row's
        ' value.
        Dim konts As String = ""
        ' Declared outside the Using block so Err_ can still close it. One reader is reused for
        ' several queries, and each must be closed before dro runs ExecuteReader again.
        Dim dr As OleDb.OleDbDataReader = Nothing
42:     Using dro As New OleDb.OleDbCommand("", DBcnn)
43:         '-------------------------------------------
50:         Augša = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))
60:         Augša *= 0.3937D

70:         Me.PageSettings.Margins.Top = Augša
            '--------------------------
100:        Label77.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-1rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy."))
110:        Label78.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-vards-uzv").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
120:        Label79.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-2rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
130:        Label80.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-3rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
140:        Label81.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-1rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
150:        Label82.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-2rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
160:        Label97.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-3rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
170:        Label98.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-4rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("dd\.MM\.yyyy\."))
180:        TextBox1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts") &
                            Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts1")
            '------------------------
200:        Fields.Add("1")
211:        Fields.Add("2")
212:        Fields.Add("3")
213:        Fields.Add("4")
214:        Fields.Add("5")
215:        Fields.Add("6")
216:        Fields.Add("7")
217:        Fields.Add("8")
218:        Fields.Add("9")
            '-------------------------------------------------
220:        For i = 0 To VecākForma.IGrid1.Rows.Count - 1
                '-------------------------------------------------
230:            d = d + CDec(VecākForma.IGrid1.Cells(i, "Daudzums").Value)
240:            p = p + CDec(VecākForma.IGrid1.Cells(i, "Summa").Value)
                '-------------------------------------------------
290:            s = s + Math.Abs(CDec(VecākForma.IGrid1.Cells(i, "Atlaide").Value))
301:            Summa_kopaVAL = Summa_kopaVAL + CDec(VecākForma.IGrid1.Cells(i, "SummaVAL").Value)
                '-------------------------------------------------
            Next i
            '-------------------------------------------------
400:        '-------------------------------------------------
401:        If VecākForma.cb_CurrencyCode.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
402:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then Vai_Eur = "lati" Else Vai_Eur = "<I>euro</I>"
403:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then Vai_Santimsls = "santīmi" Else Vai_Santimsls = "cents"
            Else
                '-------------------------------------------------
410:            dro.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' OleDb binds ? placeholders by position, not by name, so "@Kods" is only a label.
                ' The single ? receives the selected currency code.
                dro.Parameters.AddWithValue("@Kods", VecākForma.cb_CurrencyCode.Text)
411:            dr = dro.ExecuteReader
                '-------------------------------------------------
420:            If dr.Read Then
                    '-------------------------------------------------
430:                Vai_Eur = dr("Nosaukums")
                    '-------------------------------------------------
440:                Vai_Santimsls = dr("Sika")
                    '-------------------------------------------------
                End If
                '-------------------------------------------------
460:            dr.Close()
                ' Clears the parameters so that later queries reusing dro, which build their SQL
                ' without placeholders, do not carry this currency parameter along.
                dro.Parameters.Clear()
            End If
            '-------------------------------------------------
380:        If Zalktis_Citi.Dažādi.ExistFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde")) Then
                '-------------------------------------------------
390:            Image1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde"))
                '-------------------------------------------------
            End If
            '-------------------------------------------------
510:        If Support.GetItemData(VecākForma.cb_InvoiceTips, VecākForma.cb_InvoiceTips.SelectedIndex) = 9 Then
530:            Label6.Text = "Receiver of goods and services:"
540:            Label24.Text = "Seller / service provider:"
            End If

            '-------------------------------------------------
570:        Label1.Text = VecākForma.cb_DokName.Text & " Nr. " & VecākForma.cb_Serial.Text & " " & VecākForma.tb_DocNr.Text
571:        Label60.Text = "Sum with discount, " & VecākForma.cb_CurrencyCode.Text
572:        Label94.Text = "Sum, " & VecākForma.cb_CurrencyCode.Text
            '-------------------------------------------------
573:        If s = 0 Then
574:            Label95.Text = ""
575:            Label60.Text = "Sum, " & VecākForma.cb_CurrencyCode.Text
            End If
            '-------------------------------------------------
577:        If VecākForma.cb_CurrencyCode.Text <> Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
                '-------------------------------------------------------
578:            Label99.Text = "Summa, " & Sistēmdati.BilancesValutaKods
                '-------------------------------------------------------
579:            Label100.Text = IIf(CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) = 0, "", VecākForma.IGrid2.Cells(0, "SummaBIL").Text)
580:            Label101.Text = VecākForma.IGrid2.Cells(1, "SummaBIL").Text
581:            Label102.Text = IIf(CDec(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaBIL").Text)
582:            Label103.Text = VecākForma.IGrid2.Cells(3, "SummaBIL").Text
583:            Shape1.Visible = True
584:            Line87.Visible = True
585:            Shape3.Visible = True
586:            Line83.Visible = True
587:            Line84.Visible = True
588:            Line85.Visible = True
589:            Line86.Visible = True
590:            Field12.Visible = True
591:            Field13.Visible = True
                '-----------30.11.2022-------------
593:            If VecākForma.cb_PrintTemplate.SelectedIndex = 5 Then
594:                Label107.Visible = True
595:                Label107.Text = CDec(VecākForma.IGrid2.Cells(1, "SummaBIL").Value).ToString("0.00")
                End If
                '-----------------------------------
            End If
            '------------------------------------------------
600:        If Trim(VecākForma.cb_izsniegsVieta.Text) = "" Then Label11.Text = "" : TextBox4.Text = "" Else TextBox4.Text = Trim(VecākForma.cb_izsniegsVieta.Text)
650:        If Trim(VecākForma.cb_SanemsVieta.Text) = "" Then Label29.Text = "" : TextBox5.Text = "" Else TextBox5.Text = Trim(VecākForma.cb_SanemsVieta.Text)
700:        Label3.Text = "Date: " & VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy.")
            '------------------------------------------------
720:        Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
731:        Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
742:        Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
753:        Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
754:        If VecākForma.cb_Bankasrekviziti.SelectedIndex = 0 Then
755:            Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti")
            ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 1 Then
757:            Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti1")
            ElseIf VecākForma.cb_Bankasrekviziti.SelectedIndex = 2 Then
759:            Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti2")
            End If

            '---------16.12.2024------
761:        If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then
                ' Builds a new bold font from Label14's current font, so the size and family are
                ' kept. It applies only when Val of the setting is exactly 1, so "0" or an empty
                ' value leaves the font as it is.
                Label14.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Label14.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
            End If
            '-------------------------
762:        If VecākForma.cbx_Klients.SelectedIndex <> -1 Then
770:            dro.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CInt(VecākForma.cbx_Klients.SelectedValue)
781:            dr = dro.ExecuteReader
                '-------------------------------------------------
790:            If dr.Read Then
                    '-------------------------------------------------
800:                Label37.Text = CStr(dr("Name")) & " " & CStr(dr("Vards"))
810:                Label40.Text = CStr(dr("Adressstreet")) & ", " & CStr(dr("Adresscity")) & ", " & CStr(dr("Pastaindekss"))
                    '-------------------------------------------------
                    '---19.04.2023--------
820:                If CInt(dr("Tips")) = KlientsTipi.JuridiskaPersona Then
                        ' Legal persons always show the NmrNr value.
                        Label38.Text = dr("NmrNr")
                    Else
                        ' Any other client type shows NmrNr only when the client's RaditPKrekinos
                        ' flag is 1. Otherwise the label is blanked.
                        If CInt(dr("RaditPKrekinos")) = 1 Then Label38.Text = dr("NmrNr") Else Label38.Text = ""
                    End If
                    '-------------------------------------------------
830:                Label39.Text = dr("PvnNr")
840:                Label34.Text = dr("BankName")
850:                Label35.Text = dr("Bankcode")
860:                Label36.Text = dr("konts1")
                    '-------------------------------------------------
                End If
                '-------------------------------------------------
880:            dr.Close()
            End If
882:        Label93.Text = VecākForma.cb_ApmaksasKartiba.Text & If(VecākForma.DateTimePicker2.Checked, "; until: " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
883:        TextBox3.Text = VecākForma.txt_Note.Text
            '-------------------------------------------------
884:        If Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) <> -1 Then
                '-------------------------------------------------
                '---------------2022.04.24---------------------
886:            Label68.Text = "VAT " & IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", CStr(VecākForma.IGrid2.Cells(2, "Postenis").Value)) & " %"
887:            Label69.Text = IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaVAL").Text)
                '---------------------------------------------------------
            Else
                '-------------------------------------------------
900:            Label68.Text = ""
901:            Label69.Text = ""
                ' Runs after the foreign-currency block has set Label102 to "-" for a missing VAT
                ' rate, so when there is no rate this empty text wins in both currency cases.
                Label102.Text = ""
                '-------------------------------------------------
            End If
903:        If CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) = 0 Then Label90.Text = "" : Label96.Text = "" Else Label90.Text = VecākForma.IGrid2.Cells(0, "SummaVAL").Text
909:        Label71.Text = VecākForma.IGrid2.Cells(3, "SummaVAL").Text
910:        Label67.Text = VecākForma.IGrid2.Cells(1, "SummaVAL").Text
            '--------------------06.11.2023-------------------------
911:        RichTextBox1.Html = "<font size=""2"" face = ""Arial"">" & IIf(Int(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "") & Zalktis_Citi.Dažādi.NumberToTextEN(Decimal.ToInt32(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) & " " & Vai_Eur & " " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") & " " & Vai_Santimsls & "</font>"
            '-------------------------------------------------------------------------
            '-------------------------------------------------
912:        dro.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
913:        dr = dro.ExecuteReader
            '-------------------------------------------------
914:        Do While dr.Read
                '-------------------------------------------------
915:            konts = Trim(dr("konts"))
921:            If "1" = Zalktis_DB.DatuIegūšana.GetAtslega(konts & "Pazime") Then Exit Do
                '-------------------------------------------------
            Loop
            '-------------------------------------------------
960:        dr.Close()
            '------------------------------------------------------------

            '------------------------------------------------------------
            '------------------------------------------------------------
1010:       If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-kontejumu")) = 1 Then
                '-------------------------------------------------
1020:           If VecākForma.hronoidentifikācija <> -1 Then
                    '-------------------------------------------------
1030:               If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        ' Uses the form's identifier directly. The two settings checks are
                        ' separate Ifs, so a value other than 0 or 1 leaves beigas with no serial
                        ' line.
                        beigas = "Unique serial # " & VecākForma.hronoidentifikācija
                    End If
1040:               If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 1 Then
                        '-------------------------------------------------
1050:                   dro.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & CStr(VecākForma.hronoidentifikācija)
1060:                   beigas = "Annual serial # " & CStr(dro.ExecuteScalar())
                        '-------------------------------------------------
                    End If
                    '-------------------------------------------------
                Else
                    ' No identifier yet (-1), so a blank placeholder is printed instead of a
                    ' number.
                    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        ' Setting 0 selects the unique-number wording.
                        beigas = "Unique serial # ____"
                    Else
                        ' Any other setting value, not only 1, selects the annual wording here,
                        ' unlike the identified case above.
                        beigas = "Annual serial # ____"
                    End If
                    '-------------------------------------------------
                End If
                '-------------------------------------------------
                '-------------------------------------------------
1100:           For i = 0 To VecākForma.IGrid1.Rows.Count - 1
                    '-------------------------------------------------
1110:               beigas &= vbNewLine & "D" & CStr(VecākForma.IGrid1.Cells(i, "Debets").Value) & " K" & CStr(VecākForma.IGrid1.Cells(i, "Kredits").Value) & " " & VecākForma.IGrid1.Cells(i, "SummaBIL").Text
                    '-------------------------------------------------
                Next i
                '-------------------------------------------------
1210:           If CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) <> 0 Then
                    ' Adds the IGrid2 row 0 entry only when its SummaVAL is nonzero, the same
                    ' condition that decides whether Label90 shows it.
                    beigas &= vbNewLine & "D" & CStr(VecākForma.IGrid2.Cells(0, "Debets").Value) & " K" & CStr(VecākForma.IGrid2.Cells(0, "Kredits").Value) & " " & VecākForma.IGrid2.Cells(0, "SummaBIL").Text
                End If
                '-------------------------------------------------
1220:           If CInt(VecākForma.IGrid2.Cells(2, "Postenis").Value) <> -1 Then
                    ' Adds the VAT entry only when a rate exists; -1 in Postenis means there is
                    ' none.
                    beigas &= vbNewLine & "D" & CStr(VecākForma.IGrid2.Cells(2, "Debets").Value) & " K" & CStr(VecākForma.IGrid2.Cells(2, "Kredits").Value) & " " & VecākForma.IGrid2.Cells(2, "SummaBIL").Text
                End If
                '-------------------------------------------------
1230:           TextBox2.Text = beigas
                '-------------------------------------------------
            Else
                ' Clears any text the layout may hold when the entries are not to be printed.
                TextBox2.Text = ""
            End If
            '------------------------------------------------------------
        End Using
1300:   '--------21.04.2019------------------------
1301:   Label4.Visible = False
1302:   Label12.Visible = False
1310:   If VecākForma.DateTimePicker1.Value.Year = 2013 And VecākForma.DateTimePicker1.Value.Month >= 10 And VecākForma.DateTimePicker1.Value.Month <= 12 And VecākForma.cb_CurrencyCode.Text = "LVL" Then
1320:       Label4.Visible = True
1330:       Label12.Visible = True
1340:       Label4.Text = "Conversion to EUR per rate 0.702804 LVL / 1 €"
1350:       Label12.Text = Zalktis_Citi.Dažādi.Apalot((CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) / 0.702804D)).ToString("0.00")
        End If
        '-------------------------------------------
1410:   If VecākForma.DateTimePicker1.Value.Year = 2014 And VecākForma.DateTimePicker1.Value.Month >= 1 And VecākForma.DateTimePicker1.Value.Month <= 6 And VecākForma.cb_CurrencyCode.Text = "EUR" Then
1420:       Label4.Visible = True
1430:       Label12.Visible = True
1440:       Label4.Text = "Conversion to LVL per rate 0.702804 LVL / 1 €"
1450:       Label12.Text = Zalktis_Citi.Dažādi.Apalot((CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) * 0.702804D)).ToString("0.00")
        End If
        '-------------------------------------------
9000:   Exit Sub
' Every runtime error in the method jumps here. Erl gives the numbered label of the failing step,
' so the numbers before the lines identify the step in the log.
Err_:
        ' A query step that fails can leave the shared reader open, so it is closed before the
        ' error is logged.
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
9030:   Zalktis_Citi.ErrorSystem.Kluda("arrekins_en1", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Called by the report once per detail record after DataInitialize. It fills fields "1" to "9"
    ''' from the IGrid1 row at index il and advances il by one. When il passes the last row, it sets
    ''' EOF and returns without touching the fields, so a grid of 3 rows yields records for il = 0,
    ''' 1 and 2, then stops.
    ''' </summary>
    Private Sub arrekins_en1_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_Fetching
20:     '------------------------------------------------------------
30:     eArgs.EOF = False
        '------------------------------------------------------------
50:     If VecākForma.IGrid1.Rows.Count - 1 < il Then eArgs.EOF = True : Exit Sub
        '------------------------------------------------------------
110:    Fields("1").Value = il + 1
120:    Fields("2").Value = VecākForma.IGrid1.Cells(il, "Nosaukums").Value
130:    Fields("3").Value = Zalktis_DAL.DBVistaDB.GetEnUnitFromLVmerv(VecākForma.IGrid1.Cells(il, "Vieniba").Value.ToString)
        '      +++++++++
131:    Fields("4").Value = VecākForma.IGrid1.Cells(il, "Daudzums").Value
140:    Fields("5").Value = VecākForma.IGrid1.Cells(il, "Cena").Value
150:    Fields("6").Value = VecākForma.IGrid1.Cells(il, "Summa").Value
160:    Fields("7").Value = VecākForma.IGrid1.Cells(il, "Atlaide").Value
170:    Fields("8").Value = VecākForma.IGrid1.Cells(il, "SummaVAL").Value
180:    Fields("9").Value = VecākForma.IGrid1.Cells(il, "SummaBIL").Value
        '------------------
220:    il = il + 1
        '------------------
9000:   Exit Sub
' Logs the error and forces EOF. il has not been advanced at this point, so returning EOF False
' would make the report fetch the same failing row again.
Err_Fetching:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arrekins", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Hands the report object to arSetPortrets at report start, before any field data is read.
    ''' </summary>
    Private Sub arrekins_en1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Unlike the other two handlers, this one builds its first log argument from reflection as the
' declaring type's full name plus the method name, instead of passing a fixed string.
Err_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
