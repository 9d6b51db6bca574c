' Fills the invoice section report's captions, images, totals and notes while the report
' initializes its data. It reads from three places: the parent form VecākForma's controls and its
' two grids, values returned by Zalktis_DB.DatuIegūšana.GetAtslega for text keys, and OleDb
' queries run over DBcnn. One OleDbCommand is reused for every query, so each query sets its
' CommandText, binds its positional parameter, reads, and clears the parameters before the next
' query runs. IGrid1 supplies the item rows, which are summed and listed as postings. IGrid2
' supplies summary rows 0 to 3, whose amounts feed the total captions, the amount in words and the
' posting note. Any runtime error jumps to a single handler, and every step after the failing line
' is skipped.
Imports Zalktis.Zalktis_Citi

Partial Public Class arrekins
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Runs once as the report's DataInitialize event, before any detail data is read. The numeric
    ''' line labels exist so that Erl in the handler can report where a failure happened. Adding a
    ''' statement without a label makes Erl report the nearest earlier label.
    ''' </summary>
    Private Sub arrekins_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

31:     Dim Augšā As Decimal
        ' Kopsumma, Apaksa and Summa collect column totals over every IGrid1 row, starting from
        ' Decimal zero.
        Dim Kopsumma As Decimal
        Dim Apaksa As Decimal
        Dim Summa As Decimal
        ' Atlaides sums the absolute discount of each row, so a discount typed as positive or
        ' negative counts the same and mixed signs cannot cancel. It ends at zero only when every
        ' row's discount is zero, and that zero hides the discount caption later on.
        Dim Atlaides As Decimal
32:     Dim Nauda As String = ""
        ' Nauda and Santims are the currency unit words placed after the amount in words. They
        ' stay empty when a foreign currency code has no row in the Nauda table.
        Dim Santims As String = ""
33:     Dim ch As String = ""
40:     Dim i As Integer
41:     Dim Note As String = ""
42:     Using komanda As New OleDb.OleDbCommand("", DBcnn)

50:         Augšā = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-briva-augsa-cm")))
60:         Augšā *= 0.3937D   '1 cm = 0.3937 col
70:         PageSettings.Margins.Top = CSng(Augšā)

            ' When AvansaRekinsLicencei is 1, all eight signature labels are blanked and the
            ' footer comes from its own key. The print-template choice is then ignored for these
            ' labels.
            If AvansaRekinsLicencei = 1 Then
72:             Me.Label77.Text = ""
73:             Me.Label78.Text = ""
74:             Me.Label79.Text = ""
75:             Me.Label80.Text = ""
76:             Me.Label81.Text = ""
77:             Me.Label82.Text = ""
78:             Me.Label97.Text = ""
79:             Me.Label98.Text = ""
80:             Me.TextBox1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Lic-Epasts-avansarekinaapaksa-teksts")
            Else
                ' Every template except index 2 takes its signature lines from keyed text and
                ' replaces each {Datums} with the invoice date. The date format escapes the dots
                ' and letters so they print literally, and Menesii supplies the month part from
                ' the month number. Template 2 instead prints fixed blank lines to be filled in by
                ' hand.
                If VecākForma.cb_PrintTemplate.SelectedIndex <> 2 Then
100:                Me.Label77.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-1rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
110:                Me.Label78.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-vards-uzv").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
120:                Me.Label79.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-2rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
130:                Me.Label80.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-izd-paraksts-3rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
140:                Me.Label81.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-1rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
150:                Me.Label82.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-2rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
160:                Me.Label97.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-3rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
170:                Me.Label98.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-san-paraksts-4rinda").Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
180:                Me.TextBox1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts") & Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts1")
                Else
183:                Me.Label77.Text = "Izsniedza:_____________________"
184:                Me.Label78.Text = ""
185:                Me.Label79.Text = "Paraksts:______________________"
186:                Me.Label80.Text = "Datums: 20__.g.________________"
187:                Me.Label81.Text = "Saņēma: _______________________"
188:                Me.Label82.Text = ""
189:                Me.Label97.Text = "Paraksts:______________________"
190:                Me.Label98.Text = "Datums: 20__.g.________________"
191:                Me.TextBox1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts") & Zalktis_DB.DatuIegūšana.GetAtslega("rekins-apaksdala-teksts1")
                End If
            End If

200:        Me.Fields.Add("1")
211:        Me.Fields.Add("2")
212:        Me.Fields.Add("3")
213:        Me.Fields.Add("4")
214:        Me.Fields.Add("5")
215:        Me.Fields.Add("6")
216:        Me.Fields.Add("7")
217:        Me.Fields.Add("8")
218:        Me.Fields.Add("9")

220:        For i = 0 To VecākForma.IGrid1.Rows.Count - 1
230:            Apaksa += CDec(VecākForma.IGrid1.Cells(i, "Daudzums").Value)
240:            Summa += CDec(VecākForma.IGrid1.Cells(i, "Summa").Value)
290:            Atlaides += Math.Abs(CDec(VecākForma.IGrid1.Cells(i, "Atlaide").Value))
301:            Kopsumma += CDec(VecākForma.IGrid1.Cells(i, "SummaVAL").Value)
            Next

401:        If VecākForma.cb_CurrencyCode.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
402:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then Nauda = "lati" Else Nauda = "<I>euro</I>"
403:            If VecākForma.cb_CurrencyCode.Text = "LVL" Then Santims = "santīmi" Else Santims = "cents(-i)"
            Else
410:            komanda.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' OleDb binds parameters by position to each "?", not by name, so the "@Kods" name
                ' only labels the value. What counts is the order in which parameters are added.
                komanda.Parameters.AddWithValue("@Kods", VecākForma.cb_CurrencyCode.Text)
411:            Dim tmp As OleDb.OleDbDataReader = komanda.ExecuteReader

420:            If tmp.Read Then
430:                Nauda = tmp.Item("Nosaukums")
440:                Santims = tmp.Item("Sika")
                End If
460:            tmp.Close()
                ' Clearing is required because komanda is reused. A leftover parameter would be
                ' bound to the "?" of the next query ahead of that query's own value.
                komanda.Parameters.Clear()
            End If

480:        If Zalktis.Zalktis_Citi.Dažādi.ExistFile(Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde")) = True Then
490:            Picture1.Image = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("rekins-bilde"))
            End If
500:        If Zalktis.Zalktis_Citi.Dažādi.ExistFile(Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("rekins-zimogsuzparaksta")) = True Then
                ' The stamp image is used as the report watermark. It is clipped rather than
                ' scaled and anchored bottom-left, so the image's own size decides how much of it
                ' appears. It is set only when the file path from the key exists.
                Me.Watermark = GrapeCity.ActiveReports.Document.Drawing.Image.FromFile(Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("rekins-zimogsuzparaksta"))
                Me.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Clip
                Me.WatermarkAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.BottomLeft
            End If

510:        If Convert.ToInt32(VecākForma.cb_InvoiceTips.SelectedValue) = 9 Then
530:            Me.Label6.Text = "Saņēmējs:"
540:            Me.Label24.Text = "Piegādātājs:"
            End If

543:        If VecākForma.cb_PrintTemplate.SelectedIndex = 5 Then
544:            If VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201110" Then
545:                Label105.Visible = True
546:                Label106.Visible = True

547:                Label105.Text = "Saskaņā ar LR likuma ""Par PVN"" 13.² panta 3.daļu summa apmaksai:" & vbNewLine & IIf(Int(CDbl(VecākForma.IGrid2.Cells(1, "SummaVAL").Value)) < 0, "Mīnus ", "") & Dažādi.CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value)) & " " & Nauda & " " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(1, "SummaVAL").Value))) * 100D, "00") & " " & Santims

548:                Label106.Text = VecākForma.IGrid2.Cells(1, "SummaVAL").Value
                ElseIf VecākForma.DateTimePicker1.Value.ToString("yyyyMM") > "201109" And VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201301" Then
551:                Label105.Visible = True
553:                Label105.Text = "Saskaņā ar LR likuma ""Par PVN"" 13.² pantu."
                Else
                    ' Reached only when the yyyyMM text is neither below the first limit nor
                    ' inside the middle range. Because the text has a fixed width and zero
                    ' padding, string order matches calendar order, so these comparisons work on
                    ' strings.
                    If VecākForma.DateTimePicker1.Value.ToString("yyyyMM") >= "201301" Then
556:                    Label105.Visible = True
557:                    Label105.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_uzst_kokrekins")
                    End If
                End If
            Else
                ' Template index 8 gets its own legal note. The note is again chosen by comparing
                ' the zero-padded yyyyMM text of the invoice date, and after the limit it comes
                ' from a configurable key.
                If VecākForma.cb_PrintTemplate.SelectedIndex = 8 Then  ' format = "Būvniecībā"
560:                If VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201301" Then
561:                    Label105.Visible = True
562:                    Label105.Text = "Rēķins sagatavots saskaņā ar LR likuma ""Par PVN"" 13.⁶ pantu."
                    Else
                        ' This test repeats the Else of the comparison above, so the keyed text is
                        ' used whenever the earlier fixed text is not.
                        If VecākForma.DateTimePicker1.Value.ToString("yyyyMM") >= "201301" Then
564:                        Label105.Visible = True
565:                        Label105.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_uzst_buvrekins")
                        End If
                    End If
                End If
            End If


570:        Me.Label1.Text = VecākForma.cb_DokName.Text & " Nr. " & VecākForma.cb_Serial.Text & " " & VecākForma.tb_DocNr.Text
571:        Me.Label60.Text = "Summa ar atlaidi, " & VecākForma.cb_CurrencyCode.Text
572:        Me.Label94.Text = "Summa, " & VecākForma.cb_CurrencyCode.Text
573:        If Atlaides = 0 Then
574:            Me.Label95.Text = ""
575:            Me.Label60.Text = "Summa, " & VecākForma.cb_CurrencyCode.Text
            End If


577:        If VecākForma.cb_CurrencyCode.Text <> Zalktis_DB.DatuIegūšana.GetAtslega("Bilancesvaluta") Then
578:            Me.Label99.Text = "Summa, " & Sistēmdati.BilancesValutaKods
579:            Me.Label100.Text = IIf(CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) = 0D, "", VecākForma.IGrid2.Cells(0, "SummaBIL").Text)
580:            Me.Label101.Text = VecākForma.IGrid2.Cells(1, "SummaBIL").Text
581:            Me.Label102.Text = IIf(CDec(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaBIL").Text)
582:            Me.Label103.Text = VecākForma.IGrid2.Cells(3, "SummaBIL").Text


583:            Me.Shape1.Visible = True
584:            Me.Line87.Visible = True
585:            Me.Shape3.Visible = True
586:            Me.Line83.Visible = True
587:            Me.Line84.Visible = True
588:            Me.Line85.Visible = True
589:            Me.Line86.Visible = True
590:            Me.Field12.Visible = True
591:            Me.Field13.Visible = True

593:            If VecākForma.cb_PrintTemplate.SelectedIndex = 5 Then
594:                Me.Label107.Visible = True
595:                Label107.Text = CDec(VecākForma.IGrid2.Cells(1, "SummaBIL").Value).ToString("0.00")
                End If


            End If

600:        If Trim(VecākForma.cb_izsniegsVieta.Text) = "" Then
610:            Me.Label11.Text = ""
                ' An empty or whitespace-only place of issue blanks both the caption Label11 and
                ' the value, so no orphan heading is printed.
                Me.TextBox4.Text = ""
            Else
630:            Me.TextBox4.Text = Trim(VecākForma.cb_izsniegsVieta.Text)
            End If

650:        If Trim(VecākForma.cb_SanemsVieta.Text) = "" Then
660:            Me.Label29.Text = ""
                ' The same rule applies to the place of receipt: blank input removes the caption
                ' Label29 along with the value.
                Me.TextBox5.Text = ""
            Else
680:            Me.TextBox5.Text = Trim(VecākForma.cb_SanemsVieta.Text)
            End If

700:        Me.Label3.Text = "Datums: " & VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Dažādi.Menesis(VecākForma.DateTimePicker1.Value.Month)

720:        Me.Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
731:        Me.Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
742:        Me.Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
753:        Me.Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

754:        If VecākForma.cb_Bankasrekviziti.SelectedIndex = 0 Then
755:            Me.Label2.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti")
            Else
                ' Bank details are chosen by the combo index 0, 1 or 2, each with its own key. Any
                ' other index, including -1, leaves Label2 with whatever text it already had.
                If VecākForma.cb_Bankasrekviziti.SelectedIndex = 1 Then
757:                Me.Label2.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti1")
                Else
                    If VecākForma.cb_Bankasrekviziti.SelectedIndex = 2 Then
759:                    Me.Label2.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti2")
                    End If
                End If
            End If

761:        If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_bankas_rekviziti-trekninasana")) = 1 Then
                ' Bold is applied only when the key's Val equals 1. Non-numeric or empty text
                ' gives Val 0, so the font stays unchanged.
                Me.Label2.Font = New GrapeCity.ActiveReports.Document.Drawing.Font(Me.Label2.Font, GrapeCity.ActiveReports.Document.Drawing.FontStyle.Bold)
            End If

762:        If VecākForma.cbx_Klients.SelectedIndex <> -1 Then
770:            komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = ?"
                ' The selected client id is bound to the single "?". The query runs only when some
                ' client is selected, so SelectedIndex is not -1.
                komanda.Parameters.AddWithValue("@PersonalID", CInt(VecākForma.cbx_Klients.SelectedValue))
781:            Dim tmp As OleDb.OleDbDataReader = komanda.ExecuteReader
790:            If tmp.Read Then
800:                Me.Label37.Text = tmp.Item("Name") & " " & tmp.Item("Vards")
810:                Me.Label40.Text = tmp.Item("Adressstreet") & ", " & tmp.Item("Adresscity") & ", " & tmp.Item("Pastaindekss")
820:                If CInt(tmp.Item("Tips")) = KlientsTipi.JuridiskaPersona Then
                        ' For a client whose Tips equals KlientsTipi.JuridiskaPersona, NmrNr is
                        ' always printed.
                        Me.Label38.Text = tmp.Item("NmrNr").ToString()
                    Else
                        ' For every other client type, NmrNr appears only when that client's
                        ' RaditPKrekinos flag is 1. Otherwise Label38 is left empty.
                        If CInt(tmp.Item("RaditPKrekinos")) = 1 Then
                            Me.Label38.Text = tmp.Item("NmrNr").ToString()
                        Else
                            Me.Label38.Text = ""
                        End If
                    End If

830:                Me.Label39.Text = tmp.Item("PvnNr").ToString()
840:                Me.Label34.Text = tmp.Item("BankName").ToString()
850:                Me.Label35.Text = tmp.Item("Bankcode").ToString()
860:                Me.Label36.Text = tmp.Item("konts1").ToString()
                End If
880:            tmp.Close()
                ' Parameters are cleared before the account query below, which has no "?" and must
                ' not carry this client id.
                komanda.Parameters.Clear()
            End If

882:        Label93.Text = VecākForma.cb_ApmaksasKartiba.Text & If(VecākForma.DateTimePicker2.Checked, "; līdz: " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy."), "")
883:        TextBox3.Text = VecākForma.txt_Note.Text
884:        If Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) <> -1 Then
886:            Me.Label68.Text = "Pievienotās vērtības nodoklis " & IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "Postenis").Value) & " %"
887:            Me.Label69.Text = IIf(Val(VecākForma.IGrid2.Cells(2, "Postenis").Value) = -1, "-", VecākForma.IGrid2.Cells(2, "SummaVAL").Text)
            Else
900:            Me.Label68.Text = ""
901:            Me.Label69.Text = ""
                ' When IGrid2 row 2 has Postenis -1, the base-currency tax amount is also blanked
                ' here. This holds even though the foreign-currency branch earlier set Label102 to
                ' "-", because this line runs later. For example, Postenis -1 on a
                ' foreign-currency invoice ends with Label102 empty.
                Label102.Text = ""
            End If
903:        If CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) = 0 Then
904:            Me.Label90.Text = ""
905:            Me.Label96.Text = ""
            Else
907:            Me.Label90.Text = VecākForma.IGrid2.Cells(0, "SummaVAL").Text
            End If
909:        Me.Label71.Text = VecākForma.IGrid2.Cells(3, "SummaVAL").Text
910:        Me.Label67.Text = VecākForma.IGrid2.Cells(1, "SummaVAL").Text

911:        RichTextBox1.Html = "<font size=""1"" face = ""Arial"">" & IIf(Int(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) < 0, "Mīnus ", "") & Dažādi.CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value)) & " " & Nauda & " " & Format(Math.Abs(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) - Fix(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value))) * 100, "00") & " " & Santims & "</font>"

912:        komanda.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
913:        Dim kom As OleDb.OleDbDataReader = komanda.ExecuteReader

914:        Do While kom.Read
915:            ch = Trim(kom.Item("konts"))
921:            If "1" = Zalktis_DB.DatuIegūšana.GetAtslega(ch & "Pazime") Then
920:                Exit Do
                End If
            Loop
960:        kom.Close()

1010:       If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-kontejumu")) = 1 Then

1020:           If VecākForma.hronoidentifikācija <> -1 Then

1030:               If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        ' Val 0 for the numbering key starts the note with the unique sequence
                        ' number held in hronoidentifikācija. Val 1 instead looks up GadaID below,
                        ' and any other value leaves Note empty at the head.
                        Note = "Unik.kārtas.nr." & VecākForma.hronoidentifikācija
                    End If

1040:               If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 1 Then
1050:                   komanda.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = ?"
                        ' hronoidentifikācija fills the only "?" in the Hrono query. ExecuteScalar
                        ' returns the first column of the first row, and that value is joined
                        ' directly onto the caption text.
                        komanda.Parameters.AddWithValue("@HronoID", VecākForma.hronoidentifikācija)
1060:                   Note = "Gada.kārtas.nr." & komanda.ExecuteScalar
                        ' Parameters are cleared so the command carries no stale value if it is
                        ' reused later.
                        komanda.Parameters.Clear()
                    End If
                Else
                    ' A hronoidentifikācija of -1 means there is no chronology entry yet, so only
                    ' a blank placeholder for the chosen numbering style is printed.
                    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("rekins-radit-unik0-vai-gada1")) = 0 Then
                        ' This Else catches any value other than 0, so a value of 1 or an
                        ' unexpected key value both print the yearly placeholder.
                        Note = "Unik.kārtas.nr. ____"
                    Else
                        Note = "Gada.kārtas.nr. ____"
                    End If
                End If

1100:           For i = 0 To VecākForma.IGrid1.Rows.Count - 1
1110:               Note = Note & vbNewLine & "D" & VecākForma.IGrid1.Cells(i, "Debets").Value & " K" & VecākForma.IGrid1.Cells(i, "Kredits").Value & " " & VecākForma.IGrid1.Cells(i, "SummaBIL").Text
                Next
1210:           If CDec(VecākForma.IGrid2.Cells(0, "SummaVAL").Value) <> 0 Then
                    ' Row 0 of IGrid2 adds its posting line only when its foreign-currency amount
                    ' is nonzero, using the same "D<debit> K<credit> <amount>" format as the item
                    ' rows.
                    Note = Note & vbNewLine & "D" & VecākForma.IGrid2.Cells(0, "Debets").Value & " K" & VecākForma.IGrid2.Cells(0, "Kredits").Value & " " & VecākForma.IGrid2.Cells(0, "SummaBIL").Text
                End If

1220:           If CInt(VecākForma.IGrid2.Cells(2, "Postenis").Value) <> -1 Then
                    ' Row 2 adds a posting only when its Postenis is not -1. This matches the rule
                    ' that shows or hides the tax line in Label68 and Label69.
                    Note = Note & vbNewLine & "D" & VecākForma.IGrid2.Cells(2, "Debets").Value & " K" & VecākForma.IGrid2.Cells(2, "Kredits").Value & " " & VecākForma.IGrid2.Cells(2, "SummaBIL").Text
                End If
1230:           TextBox2.Text = Note
            Else
                ' With posting display turned off by the key, TextBox2 is cleared so no text left
                ' from the designer is printed.
                TextBox2.Text = ""
            End If

        End Using



1301:   Label4.Visible = False
1302:   Label12.Visible = False
1310:   If VecākForma.DateTimePicker1.Value.Year = 2013 And VecākForma.DateTimePicker1.Value.Month >= 10 And VecākForma.DateTimePicker1.Value.Month <= 12 And VecākForma.cb_CurrencyCode.Text = "LVL" Then
1320:       Label4.Visible = True
1330:       Label12.Visible = True

1340:       Label4.Text = "Pārrēķins EUR pēc kursa 0.702804 LVL / 1 €"
1350:       Label12.Text = Dažādi.Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) / CDec(0.702804)).ToString("0.00")
        End If
1410:   If VecākForma.DateTimePicker1.Value.Year = 2014 And VecākForma.DateTimePicker1.Value.Month >= 1 And VecākForma.DateTimePicker1.Value.Month <= 6 And VecākForma.cb_CurrencyCode.Text = "EUR" Then
1420:       Label4.Visible = True
1430:       Label12.Visible = True

1440:       Label4.Text = "Pārrēķins LVL pēc kursa 0.702804 LVL / 1 €"
1450:       Label12.Text = Dažādi.Apalot(CDec(VecākForma.IGrid2.Cells(3, "SummaVAL").Value) * CDec(0.702804)).ToString("0.00")
        End If


9000:   Exit Sub
' Sends the report name, method name, failing line label (Erl) and error details to
' ErrorSystem.Kluda, then clears the error and leaves the method. Every assignment after the
' failing line is skipped, so the report prints whatever had been set up to that point.
ErrorHandler:
9030:   ErrorSystem.Kluda("arrekins", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
