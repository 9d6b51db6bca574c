' Fills an ActiveReports section report with invoice data before it is printed. A caller first
' hands over the invoice form through UzstadVecākformu, then calls uzstadijumi with the source
' name. That method copies dates, parties, totals and combo selections from the form's controls,
' reads company and signature texts from stored settings, and looks up bank, customer, carrier and
' currency rows through the shared OleDb connection DBcnn. The gross total is also spelled out in
' words, with the singular or plural currency name chosen from its last digits. Replaksis expands
' placeholders in the signature texts, and both methods send failures to the program's error logs.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex.Logs

Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the source name passed to uzstadijumi; only the value "frmpz15" makes it fill the
    ''' report.
    ''' </summary>
    Private DataAvots As String
    ''' <summary>
    ''' The invoice form that supplies almost every value. It must be set through UzstadVecākformu
    ''' before uzstadijumi runs, because uzstadijumi reads its controls without checking for
    ''' Nothing.
    ''' </summary>
    Private Vecākforma As frmpz15

    ''' <summary>
    ''' Assigns a general Form to the frmpz15-typed field, so the conversion happens implicitly at
    ''' run time and a form of any other type raises an InvalidCastException.
    ''' </summary>
    Public Function UzstadVecākformu(ByVal f As Form) As Boolean
        Vecākforma = f
    End Function

    ''' <summary>
    ''' Report labels whose text is set only in uzstadijumi. For example, Label61 gets a two-line
    ''' code and barcode header for templates 6 and 9.
    ''' </summary>
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' TextBox5 is filled only for template 7 with a date before 201110. TextBox3 and TextBox6 to
    ''' TextBox14 hold signature texts from settings, while TextBox2 and TextBox4 take text from the
    ''' form.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Fills the labels from the parent form, from the settings read by DatuIegūšana.GetAtslega and
    ''' from the database, but only when Avots is "frmpz15". Bank details use the first Account row
    ''' (Sinan 1, Tips 2) whose setting Konts+"Pazime" is "1". If no row matches, they fall back to
    ''' the last row read, or to an empty key when there are no rows. A zero markup prints blank
    ''' through the third format section and is captioned "Atlaide", as is any negative value. A VAT
    ''' rate cell of -1 prints "-".
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:     On Error GoTo L0
20:     Dim Komanda As New OleDb.OleDbCommand("", DBcnn)
30:     Dim Lasīt As OleDb.OleDbDataReader
40:     Dim Key As String = ""
50:     Dim valuta As String = ""
        ' Plural currency name, printed after a whole amount that does not end in 1, or that ends
        ' in 11. It stays empty if the currency branch below finds no name.
        Dim Pielikums10 As String = ""
60:     Dim Centi As String = ""
        ' Plural sub-unit name, the counterpart of Centi for the cents in Label73. For LVL and EUR
        ' it is fixed; any other code reads it from the Nauda table.
        Dim Pielikums11 As String = ""

120:    DataAvots = Avots
        ' Template codes from cbx_PrintTemplates: 3 and 7 clear the barcode flag, while 6 sets it,
        ' and 9 sets it and also sets Derīgums. Both 6 and 9 retitle Label61. Any other code
        ' leaves svitrkods and Derīgums unchanged.
        If DataAvots = "frmpz15" Then
130:        If Vecākforma.cbx_PrintTemplates.SelectedValue = 3 Then
140:            svitrkods = False
150:        ElseIf Vecākforma.cbx_PrintTemplates.SelectedValue = 7 Then 'Rēķins(poligrāfiski)
160:            svitrkods = False
161:            If Vecākforma.DateTimePicker1.Value.ToString("yyyyMM") < "201110" Then
                    ' The "yyyyMM" strings all have six digits, so the string comparison orders
                    ' them like dates; for example, "201109" < "201110". The amount comes from
                    ' grid cell (1,1). For 12.35 the text reads "(12.35 Ls)", then the words from
                    ' CipariToTekstsLv, "lati", then (12.35 - 12) * 100 shown as "35", then
                    ' "santīmi".
                    TextBox5.Text = "APMAKSAI SUMMA: (" & CDec(Vecākforma.IGrid2.Cells(1, 1).Value).ToString("0.00") & " Ls) " & CipariToTekstsLv(CDec(Vecākforma.IGrid2.Cells(1, 1).Value)) & " lati " & Format((CDec(Vecākforma.IGrid2.Cells(1, 1).Value) - Int(CDec(Vecākforma.IGrid2.Cells(1, 1).Value))) * 100, "00") & " santīmi"
                End If
170:        ElseIf Vecākforma.cbx_PrintTemplates.SelectedValue = 6 Then 'Rēķins(svītrkodēts)
180:            svitrkods = True
181:            Label61.Text = "Kods /" & vbCrLf & "Svītrkods"
182:        ElseIf Vecākforma.cbx_PrintTemplates.SelectedValue = 9 Then 'Rēķins ar noliktavām(un derīguma termiņiem)(svītrkodēts)
183:            Derīgums = True
184:            svitrkods = True
185:            Label61.Text = "Kods /" & vbCrLf & "Svītrkods"
190:        End If

3310:
3320:       Label3.Text = Vecākforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(Vecākforma.DateTimePicker1.Value.Month)

3330:       Label5.Text = Vecākforma.Combo10.Text & " " & Vecākforma.Text2.Text
3340:       Label19.Text = (DatuIegūšana.GetAtslega("Company"))
3350:       Label20.Text = (DatuIegūšana.GetAtslega("NMR"))
3360:       Label21.Text = (DatuIegūšana.GetAtslega("PVN"))
3370:       Label22.Text = (DatuIegūšana.GetAtslega("Adressstreet") & ", " & _
            DatuIegūšana.GetAtslega("Adresscity") & ", " & _
            DatuIegūšana.GetAtslega("PostalID"))
3380:       Label23.Text = Vecākforma.Combo8.Text   'Pielikums 10
3390:       Komanda.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3391:       Lasīt = Komanda.ExecuteReader
3400:       While Lasīt.Read
3410:           Key = CType(Lasīt("Konts"), String).Trim
3420:           If "1" = DatuIegūšana.GetAtslega(Key + "Pazime") Then
3430:               Exit While
                End If
3460:       End While
3470:       Lasīt.Close()
            'Key - bankas konts ko kā noklusēto iestatīsim dokumentu noformēšanā
3480:       Label16.Text = (DatuIegūšana.GetAtslega(Key + "banka"))
3490:       Label17.Text = (DatuIegūšana.GetAtslega(Key + "bankkods"))
3500:       Label18.Text = (DatuIegūšana.GetAtslega(Key + "Konts1"))

            'Par maksātāju īpašnieka dati
3520:       If Vecākforma.cbx_Customer.SelectedIndex <> -1 Then
3530:           Komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & _
                CType(Vecākforma.cbx_Customer.SelectedValue, Integer)
3531:           Lasīt = Komanda.ExecuteReader
3540:           If Lasīt.Read Then
3550:               Me.Label37.Text = CType(Lasīt("Name"), String) & " " & CType(Lasīt("Vards"), String)
3560:               If CType(Lasīt("Tips"), Integer) = 0 Then
                        ' Tips 0 always shows the registration number; any other type shows it
                        ' only when RaditPKrekinos is 1, and otherwise the label is blanked. A
                        ' DBNull in any column read in this block fails its CType conversion and
                        ' jumps to the L0 handler.
                        Me.Label38.Text = CType(Lasīt("NmrNr"), String)
                    Else
                        If CType(Lasīt("RaditPKrekinos"), Integer) = 1 Then
                            Me.Label38.Text = CType(Lasīt("NmrNr"), String)
                        Else
                            Me.Label38.Text = ""
                        End If
                    End If
3570:               Me.Label39.Text = CType(Lasīt("PvnNr"), String)
3580:               Me.Label40.Text = CType(Lasīt("Adressstreet"), String) & ", " & CType(Lasīt("Adresscity"), String) & ", " & CType(Lasīt("Pastaindekss"), String)
3590:               Me.Label41.Text = Vecākforma.Combo9.Text 'Saņēmēja statuss
3600:               Me.Label34.Text = CType(Lasīt("BankName"), String)
3610:               Me.Label35.Text = CType(Lasīt("Bankcode"), String)
3620:               Me.Label36.Text = CType(Lasīt("konts1"), String)

3630:           End If
3640:           Lasīt.Close()
3650:       End If

            'Par maksātāju par pārvadājumiem
3660:       If Vecākforma.cbx_carrier.SelectedIndex <> -1 Then
3670:           Komanda.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & _
                CType(Vecākforma.cbx_carrier.SelectedValue, Integer)
3671:           Lasīt = Komanda.ExecuteReader
3680:           If Lasīt.Read Then
3691:               Me.Label48.Text = CType(Lasīt("Name"), String) & " " & CType(Lasīt("Vards"), String)
3692:               Me.Label49.Text = CType(Lasīt("NmrNr"), String)
3693:               Me.Label50.Text = CType(Lasīt("PvnNr"), String)
3694:           End If
3695:           Lasīt.Close()
3696:       End If

3700:       If Vecākforma.ComboBox1.Text = "LVL" Then
3701:           valuta = "lats"
3702:           Centi = "santīms"
3705:           Pielikums10 = "lati"
3706:           Pielikums11 = "santīmi"
3707:       ElseIf Vecākforma.ComboBox1.Text = "EUR" Then
3708:           valuta = "EUR"
3709:           Centi = "cents"
3710:           Pielikums10 = "EUR"
3711:           Pielikums11 = "centi"
3712:       Else
3713:           Komanda.CommandText = "SELECT * FROM Nauda WHERE Kods =?"
                ' OleDb binds parameters by position to the ?, so the name "Kods" serves only as a
                ' label. The four names are lowercased. If no Nauda row matches, they stay empty
                ' and the words in Label73 carry no currency name.
                Komanda.Parameters.AddWithValue("Kods", Vecākforma.ComboBox1.Text)
3714:           Lasīt = Komanda.ExecuteReader
3715:           If Lasīt.Read Then
3716:               valuta = CType(Lasīt("Nosaukums"), String).ToLower
3717:               Centi = CType(Lasīt("Sika"), String).ToLower
3718:               Pielikums10 = CType(Lasīt("NosaukumsDaudz"), String).ToLower
3719:               Pielikums11 = CType(Lasīt("SikaDaudz"), String).ToLower
3720:           End If
3721:           Lasīt.Close()
3722:       End If
3723:       Me.Label51.Text = Vecākforma.Combo6.Text
3724:       Me.Label52.Text = Vecākforma.Combo7.Text
3725:
3726:       Me.Label54.Text = Vecākforma.Combo11.Text
3727:
3728:       Me.Label60.Text = "Summa, " & Vecākforma.ComboBox1.Text
3729:
3730:       Me.Label63.Text = Vecākforma.Text4.Text
3731:       Me.Label65.Text = Vecākforma.Text5.Text

3741:       Me.Label90.Text = (CDec(Vecākforma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value)).ToString("0.00;-0.00; ")
3742:       Me.Label89.Text = IIf((CDec(Vecākforma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value)) > 0, "Uzcenojums", "Atlaide")

3750:       Me.Label67.Text = (CDec(Vecākforma.IGrid2.Cells("rindaNeto", "SummaVAL").Value)).ToString("0.00") 'Neto
3760:       Me.Label68.Text = "Pievienotās vērtības nodoklis, " & Vecākforma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
3770:       Me.Label69.Text = IIf(((CDec(Vecākforma.IGrid2.Cells("rindaPVN", "Postenis").Value)) = -1), "-", (CDec(Vecākforma.IGrid2.Cells(2, 1).Value)).ToString("0.00")) 'PVN

3780:       Me.Label71.Text = (CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString("0.00") 'Bruto

3781:       Dim valutasVards As String
            ' The singular currency name is used only when the whole part of the gross ends in 1
            ' but not in 11, otherwise the plural. For example, 21.50 gives "lats" and 20.50 gives
            ' "lati". The cents come from (gross - Int(gross)) * 100 with two digits, so 21.50
            ' shows "50".
            If Int(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Math.Abs(Int(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) Mod 100) <> 11 Then
3782:           valutasVards = valuta
3783:       Else
3784:           valutasVards = Pielikums10
3785:       End If
            ' The next line picks the singular sub-unit name only when these two digits end in 1
            ' but not in 11. So "01" and "21" give Centi, while "11" and "50" give Pielikums11.
            ' The whole amount is spelled out by CipariToTekstsLv and followed by the currency
            ' word chosen above, then these digits.
            Dim CentuTeksts As String = ((CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100).ToString("00")
3790:       Me.Label73.Text = CipariToTekstsLv(CDec(Vecākforma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & valutasVards & " " & CentuTeksts & " " & If(CentuTeksts.EndsWith("1") AndAlso Not CentuTeksts.EndsWith("11"), Centi, Pielikums11)

            ' Each signature text is read from a settings key and passed through Replaksis, so
            ' {Datums} becomes the invoice date and {Darbinieks} becomes Sistēmdati.LietName.
            Me.TextBox6.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-1paraksts"))
            Me.TextBox8.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-2paraksts"))
            Me.TextBox10.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-3paraksts"))
            Me.TextBox12.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-4paraksts"))

            ' Keys 11 to 14 fill TextBox7, 9, 11 and 13, interleaved with keys 1 to 4 in TextBox6,
            ' 8, 10 and 12.
            Me.TextBox7.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-11paraksts"))
            Me.TextBox9.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-12paraksts"))
            Me.TextBox11.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-13paraksts"))
            Me.TextBox13.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-14paraksts"))

            Me.TextBox14.Text = Replaksis(DatuIegūšana.GetAtslega("ppr-v1-pilnsparaksts"))

            ' The four key texts are joined before Replaksis runs, so its Trim touches only the
            ' start of the first part and the end of the last. Spaces between the parts are kept.
            Me.TextBox3.Text = DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais") & _
              DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais1") & _
               DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais2") & _
               DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais3")
            Me.TextBox3.Text = Replaksis(Me.TextBox3.Text)
3810:       Me.TextBox2.Text = Vecākforma.Text1.Text
3820:       Me.TextBox4.Text = Vecākforma.Combo5.Text & _
            IIf(Vecākforma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & Vecākforma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(Vecākforma.DateTimePicker2.Value.Month) & ".")

3830:   End If

8000:   Komanda.Dispose()
9000:   Exit Sub
' Erl returns the last numbered label passed, so an error on an unnumbered line, such as the Tips
' check, is reported under the label before it. After logging, the sub ends and any labels not yet
' reached keep their previous text.
L0:
9030:   Call ErrorSystem.Kluda("arpavad10", "Public sub uzstadijumi", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Trims txt and replaces {Datums} with the DateTimePicker1 date in the same "yyyy.gada dd."
    ''' form as Label3, followed by Menesii rather than Menesis. It then replaces {Darbinieks} with
    ''' Sistēmdati.LietName.
    ''' </summary>
    Private Function Replaksis(ByVal txt As String) As String
        Try
            txt = txt.Trim
            txt = txt.Replace("{Datums}", Vecākforma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesii(Vecākforma.DateTimePicker1.Value.Month))
            Replaksis = txt.Replace("{Darbinieks}", Sistēmdati.LietName)
        Catch ex As Exception
            ' On any exception the error is logged to the FileDbPaz channel and txt is returned as
            ' far as it was processed. A Nothing input makes Trim throw, so Nothing comes back.
            WriterExceptionLogRecord(ex, "Function Replaksis", Channels.FileDbPaz)
            Replaksis = txt
        End Try
    End Function

End Class
