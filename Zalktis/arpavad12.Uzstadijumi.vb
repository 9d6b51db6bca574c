' Fills a waybill section report from the parent form VecakForma, from company settings read
' through GetAtslega, and from OleDb queries on the shared connection DBcnn. uzstadijumi does all
' the work in one pass. It fills the header, the parties, the bank account of the flagged
' currency, the currency words, the totals from IGrid2 and the signature blocks. Each signature
' text goes through Replaksis to expand its placeholders. VecakForma and DBcnn must be ready
' before uzstadijumi runs, and Replaksis also reads the date from VecakForma.
Imports System.Data.OleDb

Partial Public Class arpavad12
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the source name last passed to uzstadijumi; it is assigned before the source check, so
    ''' it also records sources that fill nothing.
    ''' </summary>
    Dim DataAvots As String
    ''' <summary>
    ''' Set to False here only when print template 8 is selected; any other template leaves its
    ''' current value untouched.
    ''' </summary>
    Dim Svitrkods As Boolean

    ''' <summary>
    ''' Fills every field of the waybill from VecakForma, company settings and the database, but
    ''' only when Avots is "frmpz15". VecakForma must be assigned first. Errors jump to Kluda, and
    ''' Erl reports the last numbered label passed, so a failure on an unlabelled line is logged
    ''' under the label above it. The singular currency name is used when the integer part of the
    ''' gross total ends in 1 but not in 11 (21 gives "lats", 11 gives "lati"). The minor unit follows
    ''' the same rule and is printed as two digits: 21.05 ends in "05 santīmi".
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:     On Error GoTo Kluda
20:     Using Komanda As New OleDbCommand("", DBcnn)
30:
40:         Dim Lasitajs As OleDbDataReader, Valuta As String = ""

            '''''''''''''''''''''''''''''''''
            ''Uzstādām frontend formu
            '''''''''''''''''''''''''''''''''

120:        DataAvots = Avots

            ' Any source other than "frmpz15" skips every assignment below, leaving the report
            ' controls with their design values.
            If DataAvots = "frmpz15" Then 'From ka avoti nak
130:            If Convert.ToInt32(VecakForma.cbx_PrintTemplates.SelectedValue) = 8 Then
140:                Svitrkods = False
160:            End If

5320:           Label3.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
5330:           Label5.Text = VecakForma.Combo10.Text & " " & VecakForma.Text2.Text
5340:           Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
5350:           Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
5360:           Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
5370:           Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
5380:           Label23.Text = VecakForma.Combo8.Text

5390:           Komanda.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
5391:           Lasitajs = Komanda.ExecuteReader
5400:           Do While Lasitajs.Read
5410:               Valuta = Trim(CStr(Lasitajs("Konts")))
5420:               If "1" = Zalktis_DB.DatuIegūšana.GetAtslega(Valuta & "Pazime") Then
5430:                   Exit Do
                    End If
5460:           Loop
5470:           Lasitajs.Close()

5480:           Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Valuta & "banka")
5490:           Label17.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Valuta & "bankkods")
5500:           Label18.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Valuta & "Konts1")

5520:           If Not VecakForma.cbx_Customer.SelectedIndex = -1 Then

5530:               Komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CStr(Convert.ToInt32(VecakForma.cbx_Customer.SelectedValue))
5531:               Lasitajs = Komanda.ExecuteReader
5540:               If Lasitajs.Read() Then
5550:                   Label37.Text = CStr(Lasitajs("Name")) & " " & CStr(Lasitajs("Vards"))
5560:                   If CInt(Lasitajs("Tips")) = 0 Then
                            ' A Personal row with Tips 0 always shows its registration number;
                            ' other types show it only when RaditPKrekinos equals 1, and any other
                            ' flag value blanks the label.
                            Label38.Text = CStr(Lasitajs("NmrNr"))
                        Else
                            If CInt(Lasitajs("RaditPKrekinos")) = 1 Then
                                Label38.Text = CStr(Lasitajs("NmrNr"))
                            Else
                                Label38.Text = ""
                            End If
                        End If
5570:                   Label39.Text = Lasitajs("PvnNr").ToString()
5580:                   Label40.Text = CStr(Lasitajs("Adressstreet")) & ", " & CStr(Lasitajs("Adresscity")) & ", " & CStr(Lasitajs("Pastaindekss"))
5590:                   Label41.Text = VecakForma.Combo9.Text

5600:                   Label34.Text = Lasitajs("BankName").ToString()
5610:                   Label35.Text = Lasitajs("Bankcode").ToString()
5620:                   Label36.Text = Lasitajs("konts1").ToString()
5630:               End If
5640:               Lasitajs.Close()

5650:           End If

5660:           If Not VecakForma.cbx_carrier.SelectedIndex = -1 Then

5670:               Komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & CStr(Convert.ToInt32(VecakForma.cbx_carrier.SelectedValue))
5671:               Lasitajs = Komanda.ExecuteReader
5680:               If Lasitajs.Read() Then
5691:                   Label48.Text = CStr(Lasitajs("Name")) & " " & CStr(Lasitajs("Vards"))
5692:                   Label49.Text = CStr(Lasitajs("NmrNr"))
5693:                   Label50.Text = CStr(Lasitajs("PvnNr"))
5694:               End If
5695:               Lasitajs.Close()

5696:           End If

5698:           Dim Vards As String = "", DaudzVards As String = ""
5699:           Dim Sika As String = "", DaudzSika As String = ""


3700:           If VecakForma.ComboBox1.Text = "LVL" Then

3701:               Vards = "lats"
3702:               Sika = "santīms"

3705:               DaudzVards = "lati"
3706:               DaudzSika = "santīmi"

3707:           ElseIf VecakForma.ComboBox1.Text = "EUR" Then

3708:               Vards = "EUR"
3709:               Sika = "cents"

3710:               DaudzVards = "EUR"
3711:               DaudzSika = "centi"

3712:           Else

3713:               Komanda.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                    ' OleDb binds parameters by position to the "?" marker, so the name given here
                    ' is not used. This works because the command, shared with the earlier
                    ' queries, has no other parameter added before this one.
                    Komanda.Parameters.AddWithValue("@Kods", VecakForma.ComboBox1.Text)
3714:               Lasitajs = Komanda.ExecuteReader
3715:               If Lasitajs.Read() Then
3716:                   Vards = CStr(Lasitajs("Nosaukums")).ToLower()
3717:                   Sika = CStr(Lasitajs("Sika")).ToLower()
3718:                   DaudzVards = CStr(Lasitajs("NosaukumsDaudz")).ToLower()
3719:                   DaudzSika = CStr(Lasitajs("SikaDaudz")).ToLower()
3721:               End If
3720:               Lasitajs.Close()

3722:           End If


5714:           Label51.Text = VecakForma.Combo6.Text
5715:           Label52.Text = VecakForma.Combo7.Text
5716:
5717:           Label54.Text = VecakForma.Combo11.Text
5718:
5719:           Label60.Text = "Summa, " & VecakForma.ComboBox1.Text
5720:
5721:           Label63.Text = VecakForma.Text4.Text
5722:
5730:           Label65.Text = VecakForma.Text5.Text
5731:
                'Summas
5741:           Label90.Text = Format(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value, "0.00;-0.00; ")
5742:           Label89.Text = CStr(IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide"))

5750:           Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00")
5760:           Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
5770:           Label69.Text = CStr(IIf(CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1, "-", CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value).ToString("0.00")))
5780:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")

                'Ja pēdējais cipars 1, beidzas ar lats, eiro.
                Dim DrukatVards As String
3781:           If Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
3782:               DrukatVards = Vards
3783:           Else
3784:               DrukatVards = DaudzVards
3785:           End If
                ' Takes the fraction of the gross total, multiplies it by 100 and pads it to two
                ' digits. For example, 7.40 gives (7.40 - 7) * 100 = 40 and the text "40", which
                ' ends in 0 and so gets the plural minor-unit word. The same padded string is
                ' tested for the singular ending on the next line, so the padding decides the word
                ' as well as the printed digits.
                Dim CentuTeksts As String = Format((CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100, "00")
5790:           Label73.Text = Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & DrukatVards & " " & CentuTeksts & " " & If(CentuTeksts.EndsWith("1") AndAlso Not CentuTeksts.EndsWith("11"), Sika, DaudzSika)

                TextBox6.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-1paraksts"))
                TextBox8.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-2paraksts"))
                TextBox10.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-3paraksts"))
                TextBox12.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-4paraksts"))

                TextBox7.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-11paraksts"))
                TextBox9.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-12paraksts"))
                TextBox11.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-13paraksts"))
                TextBox13.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-14paraksts"))

                ' The full signature block has its own key and goes through the same placeholder
                ' expansion.
                TextBox14.Text = Replaksis(Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-pilnsparaksts"))

                ' The four footer keys are joined first and expanded once on the next line. As a
                ' result, only the outer ends of the joined text are trimmed, and a placeholder
                ' whose text spans two keys is still replaced.
                TextBox4.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais1") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais2") & Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais3")
                TextBox4.Text = Replaksis(TextBox4.Text)

5810:           TextBox2.Text = VecakForma.Text1.Text

5820:           Label83.Text = VecakForma.Combo5.Text & CStr(IIf(VecakForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecakForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM"))) & "."
            End If

6000:   End Using
9000:   Exit Sub
' On any error, this logs the last label passed, the error number, the source and the description,
' then clears the error and ends the sub. Fields filled before the failure keep their new text,
' and the rest keep their design values.
Kluda:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpavad12", "Public sub uzstadijumi", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Expands the {Datums} and {Darbinieks} placeholders in a settings text; text without them is
    ''' only trimmed.
    ''' </summary>
    Private Function Replaksis(ByVal txt As String) As String
        Try
            txt = txt.Trim() ' Noņemam tukšumus
            ' The date is the year followed by a literal ".gada", then the day and a dot, then the
            ' month name that Menesii returns for the month number 1 to 12, all taken from
            ' DateTimePicker1 on the parent form.
            txt = txt.Replace("{Datums}", VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesii(VecakForma.DateTimePicker1.Value.Month)) ' Importē datumu
            ' String.Replace replaces every occurrence, so a placeholder used several times in one
            ' text is filled each time.
            Return txt.Replace("{Darbinieks}", Sistēmdati.LietName) ' Darbinieka vārds+uzvārds no Firmas datiem
        Catch ex As Exception
            ' Any exception is logged to the FileDbPaz channel, and the text is returned in
            ' whatever state it had reached. A Nothing input fails at Trim, so it comes back as
            ' Nothing.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Function Replaksis", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return txt
        End Try
    End Function


End Class
