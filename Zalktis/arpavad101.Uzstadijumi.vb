' Fills the labels and text boxes of an ActiveReports section report from its parent frmpz15 form,
' from settings read through GetAtslega, and from database lookups. The single entry point is
' uzstadijumi. It sets template-specific flags and copies the dates, both parties, the company
' bank, the currency names and the grid totals into the report. It also spells out the gross
' amount in words. Replaksis supports it by filling the {Datums} and {Darbinieks} placeholders in
' signature texts. The parent form reference must be set before uzstadijumi runs, and all of its
' queries share one command on DBcnn.
Imports Zalktis.Globals
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB.DatuIegūšana
Partial Public Class arpavad101
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the Avots argument of uzstadijumi; the report is filled only when it equals "frmpz15".
    ''' </summary>
    Dim DataAvots As String
    ''' <summary>
    ''' uzstadijumi and Replaksis read every input from this form: date pickers, combos, text boxes,
    ''' the template choice and the IGrid2 totals. It must therefore be set before either method
    ''' runs.
    ''' </summary>
    Private VecākForma As frmpz15

    ''' <summary>
    ''' Each of these labels gets its text in uzstadijumi. For example, Label3 receives the document
    ''' date, Label16 to Label18 the company bank, Label34 to Label40 the customer data and Label48
    ''' to Label50 the carrier.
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
    ''' <summary>
    ''' Header of the code column; templates 6 and 9 replace it with "Kods /", a line break, and
    ''' "Svītrkods".
    ''' </summary>
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label


    ''' <summary>
    ''' Reuses one OleDbCommand for every query and closes each reader before the next
    ''' ExecuteReader. The numeric line labels let Erl report which statement failed. The company
    ''' bank comes from scanning accounts with Sinan = 1 and Tips = 2 and stopping at the first
    ''' whose "&lt;account&gt;Pazime" setting is "1". If none qualifies, Nos1 keeps the last account
    ''' read, or stays empty when the query returns no rows.
    ''' </summary>
    Public Sub uzstadijumi(ByVal Avots As String)
10:     On Error GoTo Kluda
20:     Using sqlcomand As New OleDb.OleDbCommand("", DBcnn)
30:         Dim lasītājs As OleDb.OleDbDataReader
40:         Dim Nos1 As String = ""
50:         Dim NosLats As String = ""
            ' The "Sist" variables hold the plural currency words, used when the amount does not
            ' end in 1. The plain ones hold the singular words. Both stay empty if the currency
            ' cannot be resolved.
            Dim NosLatsSist As String = ""
60:         Dim NosSant As String = ""
            Dim NosSantSist As String = ""

120:        DataAvots = Avots

            ' Template values 3 and 7 turn the barcode flag off. Values 6 and 9 turn it on and
            ' rename the code header, and 9 also sets Derīgums. Any other value leaves both flags
            ' as they were.
            If DataAvots = "frmpz15" Then
130:            If Convert.ToInt32(VecākForma.cbx_PrintTemplates.SelectedValue) = 3 Then 'arpavadzīme1-1 lēt ēnās krāsas bez  v disketes pasvītrojumiem, bez banku rekvizītiem, bez līguma Nr,  datums ir 27.06.2011
140:                svitrkods = False
150:
                ElseIf Convert.ToInt32(VecākForma.cbx_PrintTemplates.SelectedValue) = 7 Then 'ārpusbilance 2010 (kombinētie)
160:                svitrkods = False

161:                If VecākForma.DateTimePicker1.Value.ToString("yyyyMM") < "201110" Then
                        ' Runs only for template 7. The "yyyyMM" text is compared as a string,
                        ' which orders like dates because both sides have six digits; for example,
                        ' "201109" < "201110". Cents are the fraction times 100 formatted "00", so
                        ' 12.05 gives "05".
                        Me.Label96.Text = "APMAKSAI SUMMA: (" & CDec(VecākForma.IGrid2.Cells(1, 1).Value).ToString("0.00") & " Ls) " & CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells(1, 1).Value)) & " lati " & Format(((CDec(VecākForma.IGrid2.Cells(1, 1).Value) - Int(CDec(VecākForma.IGrid2.Cells(1, 1).Value))) * 100), "00") & " santīmi"
                    End If
170:
                ElseIf Convert.ToInt32(VecākForma.cbx_PrintTemplates.SelectedValue) = 6 Then 'ārpusbilance proformām kombinētajiem
180:                svitrkods = True
181:                Me.Label61.Text = "Kods /" & vbCrLf & "Svītrkods"
182:
                ElseIf Convert.ToInt32(VecākForma.cbx_PrintTemplates.SelectedValue) = 9 Then 'ārpusbilance proformām kombinētajiem
                    'derīgums 
183:                Derīgums = True

                    'rekvizītus uzstāda
184:                svitrkods = True
185:                Me.Label61.Text = "Kods /" & vbCrLf & "Svītrkods"
190:
                End If
3310:
3320:           Me.Label3.Text = VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecākForma.DateTimePicker1.Value.Month)
3330:           Me.Label5.Text = VecākForma.Combo10.Text & " " & VecākForma.Text2.Text
3340:           Me.Label19.Text = GetAtslega("Company")
3350:           Me.Label20.Text = GetAtslega("NMR")
3360:           Me.Label21.Text = GetAtslega("PVN")
3370:           Me.Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
3380:           Me.Label23.Text = VecākForma.Combo8.Text

3390:           sqlcomand.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3391:           lasītājs = sqlcomand.ExecuteReader
3400:           Do While lasītājs.Read
3410:               Nos1 = CStr(lasītājs("Konts")).Trim
3420:               If "1" = GetAtslega(Nos1 & "Pazime") Then
3430:                   Exit Do
                    End If
3460:
                Loop
3470:           lasītājs.Close()

3480:           Me.Label16.Text = GetAtslega(Nos1 & "banka")
3490:           Me.Label17.Text = GetAtslega(Nos1 & "bankkods")
3500:           Me.Label18.Text = GetAtslega(Nos1 & "Konts1")


3520:           If Not VecākForma.cbx_Customer.SelectedIndex = -1 Then
3530:               sqlcomand.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecākForma.cbx_Customer.SelectedValue)
3531:               lasītājs = sqlcomand.ExecuteReader

3540:               If lasītājs.Read Then
3550:                   Me.Label37.Text = CStr(lasītājs("Name")) & " " & CStr(lasītājs("Vards"))

3560:                   If CInt(lasītājs("Tips")) = 0 Then
                            ' A Tips value of 0 always shows the registration number. For any
                            ' other Tips, the number is shown only when RaditPKrekinos is 1.
                            Me.Label38.Text = CStr(lasītājs("NmrNr"))
                        ElseIf CInt(lasītājs("RaditPKrekinos")) = 1 Then
                            Me.Label38.Text = CStr(lasītājs("NmrNr"))
                        Else
                            ' Cleared explicitly so the label never shows a number the customer
                            ' record does not allow.
                            Me.Label38.Text = ""
                        End If

3570:                   Me.Label39.Text = lasītājs("PvnNr").ToString()
3580:                   Me.Label40.Text = CStr(lasītājs("Adressstreet")) & ", " & CStr(lasītājs("Adresscity")) & ", " & CStr(lasītājs("Pastaindekss"))
3590:                   Me.Label41.Text = VecākForma.Combo9.Text
3600:                   Me.Label34.Text = lasītājs("BankName").ToString()
3610:                   Me.Label35.Text = lasītājs("Bankcode").ToString()
3620:                   Me.Label36.Text = lasītājs("konts1").ToString()
3630:
                    End If

3640:               lasītājs.Close()
3650:
                End If

3660:           If Not VecākForma.cbx_carrier.SelectedIndex = -1 Then
3670:               sqlcomand.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecākForma.cbx_carrier.SelectedValue)
3671:               lasītājs = sqlcomand.ExecuteReader

3680:               If lasītājs.Read Then
3691:                   Me.Label48.Text = CStr(lasītājs("Name")) & " " & CStr(lasītājs("Vards"))
3692:                   Me.Label49.Text = CStr(lasītājs("NmrNr"))
3693:                   Me.Label50.Text = CStr(lasītājs("PvnNr"))
3694:
                    End If

3695:               lasītājs.Close()
3696:
                End If


3700:           If VecākForma.ComboBox1.Text = "LVL" Then
3701:               NosLats = "lats"
3702:               NosSant = "santīms"

3705:               NosLatsSist = "lati"
3706:               NosSantSist = "santīmi"
3707:
                ElseIf VecākForma.ComboBox1.Text = "EUR" Then
3708:               NosLats = "EUR"
3709:               NosSant = "cents"

3710:               NosLatsSist = "EUR"
3711:               NosSantSist = "centi"
3712:
                Else
3713:               sqlcomand.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                    ' The words for LVL and EUR are fixed above; any other code is looked up in
                    ' Nauda. OleDb binds "?" placeholders by position, so the "@Kods" name is not
                    ' what matches the value. When no row is found, all four words stay empty and
                    ' Label73 prints blanks in their place.
                    sqlcomand.Parameters.AddWithValue("@Kods", VecākForma.ComboBox1.Text)
3714:               lasītājs = sqlcomand.ExecuteReader
3715:               If lasītājs.Read Then
3716:                   NosLats = CStr(lasītājs("Nosaukums")).ToLower
3717:                   NosSant = CStr(lasītājs("Sika")).ToLower
3718:                   NosLatsSist = CStr(lasītājs("NosaukumsDaudz")).ToLower()
3719:                   NosSantSist = CStr(lasītājs("SikaDaudz")).ToLower()

3721:
                    End If
3720:               lasītājs.Close()
3722:
                End If
3723:           Me.Label51.Text = VecākForma.Combo6.Text
3724:           Me.Label52.Text = VecākForma.Combo7.Text
3725:
3726:           Me.Label54.Text = VecākForma.Combo11.Text
3727:
3728:           Me.Label60.Text = "Summa, " & VecākForma.ComboBox1.Text
3729:
3730:           Me.Label63.Text = VecākForma.Text4.Text
3731:           Me.Label65.Text = VecākForma.Text5.Text

3741:           Me.Label90.Text = CDec(VecākForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ")
3742:           Me.Label89.Text = IIf(CDec(VecākForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) > 0, "Uzcenojums", "Atlaide")

3750:           Me.Label67.Text = CDec(VecākForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00")
3760:           Me.Label68.Text = "Pievienotās vērtības nodoklis, " & VecākForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
3770:           Me.Label69.Text = IIf(CDec(VecākForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1, "-", CDec(VecākForma.IGrid2.Cells(2, 1).Value).ToString("0.00"))

3780:           Me.Label71.Text = CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")

                ' Dzimums1 is singular when the integer part of the gross total ends in the digit
                ' 1 but not in 11, and plural otherwise. For example, 21.50 gives "lats" and 25.00
                ' or 11.00 gives "lati".
                ' The cents word that follows takes the same rule.
                Dim Dzimums1 As String

3781:           If Int(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11", StringComparison.Ordinal) Then
3782:               Dzimums1 = NosLats
3783:
                Else
3784:               Dzimums1 = NosLatsSist
3785:
                End If

                ' The fraction of the gross total times 100, formatted to two digits. For example,
                ' 21.50 gives 0.50 × 100 = "50", and 21.05 gives "05".
                Dim CentuTeksts As String = (((CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100).ToString("00"))
3790:           Me.Label73.Text = CipariToTekstsLv(CDec(VecākForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & Dzimums1 & " " & CentuTeksts & " " & If(CentuTeksts.EndsWith("1") AndAlso Not CentuTeksts.EndsWith("11"), NosSant, NosSantSist)

                ' Each signature text is a settings value passed through Replaksis, so a {Datums}
                ' or {Darbinieks} placeholder in it is filled before display.
                Me.TextBox6.Text = Replaksis(GetAtslega("ppr-v1-1paraksts")) 'Reg.Vadītājs
                Me.TextBox8.Text = Replaksis(GetAtslega("ppr-v1-2paraksts")) 'Grāmatvedis
                Me.TextBox10.Text = Replaksis(GetAtslega("ppr-v1-3paraksts")) 'IzdevaPersona
                Me.TextBox12.Text = Replaksis(GetAtslega("ppr-v1-4paraksts")) 'PieņēmaPersona

                ' The second signature group reads the keys numbered 11 to 14 and also goes
                ' through Replaksis.
                Me.TextBox7.Text = Replaksis(GetAtslega("ppr-v1-11paraksts")) 'Izdevejs
                Me.TextBox9.Text = Replaksis(GetAtslega("ppr-v1-12paraksts")) 'Pieņēmējs
                Me.TextBox11.Text = Replaksis(GetAtslega("ppr-v1-13paraksts")) 'Vadītājs
                Me.TextBox13.Text = Replaksis(GetAtslega("ppr-v1-14paraksts")) 'Galvenaisgrāmatvedis
                Me.TextBox14.Text = Replaksis(GetAtslega("ppr-v1-pilnsparaksts"))
                ' The four keys are joined before replacement, so trimming applies only to the
                ' joined text's outer ends. A placeholder is replaced wherever it appears in the
                ' combined result.
                Me.TextBox3.Text = GetAtslega("ppr-v1-parakstsapaksejais") & GetAtslega("ppr-v1-parakstsapaksejais1") & GetAtslega("ppr-v1-parakstsapaksejais2") & GetAtslega("ppr-v1-parakstsapaksejais3") 'Papildinformācijas paraksts rekvizīts 
                Me.TextBox3.Text = Replaksis(Me.TextBox3.Text)
                'Pamatojums

3810:           Me.TextBox2.Text = VecākForma.Text1.Text 'Pamatojums

3820:           Me.Label83.Text = VecākForma.Combo5.Text & IIf(Not VecākForma.DateTimePicker2.Checked, " ", ", apmaksas termiņš: " & VecākForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecākForma.DateTimePicker2.Value.Month) & ".")
3830:
            End If
8000:
        End Using

9000:   Exit Sub
' Reports the failing line label from Erl together with the error number, source and description,
' then clears the error and ends the sub. Labels set before the failure keep their new text; the
' rest stay as they were.
Kluda:
9030:   ErrorSystem.Kluda("arpavad10", "Public sub uzstadijumi", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Trims the text, then replaces {Datums} with the document date followed by Menesii of its
    ''' month. For example, 27 June 2011 becomes "2011.gada 27." plus that month text. It then
    ''' replaces {Darbinieks} with Sistēmdati.LietName.
    ''' </summary>
    Private Function Replaksis(ByVal txt As String) As String
        Try
            txt = txt.Trim
            txt = txt.Replace("{Datums}", VecākForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis.Zalktis_Citi.Dažādi.Menesii(VecākForma.DateTimePicker1.Value.Month))
            Return txt.Replace("{Darbinieks}", Sistēmdati.LietName)
        Catch ex As Exception
            ' On any exception the text is logged and returned as processed so far, for example
            ' trimmed but with no placeholders replaced. A Nothing input fails at Trim and comes
            ' back as Nothing.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Function Replaksis", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return txt

        End Try

    End Function

End Class
