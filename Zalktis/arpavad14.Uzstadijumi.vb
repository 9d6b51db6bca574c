' Fills the captions and values of a section report for a goods document from the parent form, the
' company settings and the database. The uzstadijumi method stores the layout code, prints the
' date and number, and reads the seller's details from GetAtslega settings. It then reads the
' seller's bank account from Account, the customer from Personal and the currency unit words from
' fixed values or Nauda. Next it copies the discount, net, VAT and gross totals from the form's
' summary grid, swaps in English captions for layouts 14 and 17, and spells the gross total out in
' words. It needs VecakForma set and the shared DBcnn connection open before it is called, and it
' ends with the signature, date and payment-term lines.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Partial Public Class arpavad14
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' These labels are the report controls that this part of the class writes into, and
    ''' uzstadijumi sets only their Text.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The later branches test the stored IzdrukasVeidlapasKods, not the parameter. Layouts 10, 14
    ''' and 17 print the grid totals as they are. Layout 13 adds a converted figure in brackets:
    ''' with LVL a net of 70.28 prints "70.28 (100.00€)" because 70.28 / 0.702804 rounds to 100.00,
    ''' and with EUR 100.00 prints "100.00 (70.28Ls)". Any other currency gets no bracket. Inside a
    ''' fixed date window, the gross line on layout 13 leaves the bracket out. For any other code
    ''' the totals labels keep whatever text they already had.
    ''' </summary>
    Public Sub uzstadijumi(IzdrukasVeidLapa As Integer)
10:     On Error GoTo kluda
        ' Names ending in D hold the plural unit words and the others hold the singular ones. The
        ' digit rule further down picks between them. All four start empty, so the total in words
        ' carries no unit names if no currency row is found.
        Dim LVLkalpojumaVieniba As String = ""
        Dim LVLkalpojumaVienibaD As String = ""
        Dim LVLsantims As String = ""
        Dim LVLsantimsD As String = ""
        ' Ends up holding the chosen seller account, which is used as a prefix for setting keys
        ' such as konts & "banka".
        Dim konts As String = ""

        ' One command serves every query, with its text replaced each time. Each reader is closed
        ' before the command runs again. End Using disposes only the command, so the shared DBcnn
        ' stays open.
        Using cms As New System.Data.OleDb.OleDbCommand("", DBcnn)

3300:       IzdrukasVeidlapasKods = IzdrukasVeidLapa

3310:       If IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then
                ' Layouts 14 and 17 use the en-US month abbreviation, day and year. The other
                ' layouts use a pattern whose escaped letters \g\a\d\a print literally, followed
                ' by the month text from Menesis.
                Label3.Text = VecakForma.DateTimePicker1.Value.ToString("MMM dd\, yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
            Else
3320:           Label3.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecakForma.DateTimePicker1.Value.Month)
            End If

3330:       Label5.Text = "Nr. " & VecakForma.Combo10.Text & " " & VecakForma.Text2.Text

            'Parraugs
3340:       Label19.Text = GetAtslega("Company")
3350:       Label20.Text = GetAtslega("NMR")
3360:       Label21.Text = GetAtslega("PVN")
3370:       Label22.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
3380:       Label23.Text = VecakForma.Combo8.Text

3390:       cms.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
            ' GetElement is reused for the account, customer and currency queries. The account
            ' loop walks rows with Sinan = 1 and Tips = 2 and stops at the first one whose
            ' "Pazime" setting is "1". If none matches, konts keeps the last account read, and if
            ' there are no rows it keeps its initial value. The customer query runs only when a
            ' customer is selected; Convert.ToInt32 turns SelectedValue into a number before it
            ' goes into the SQL, and a value that can't convert raises an error handled at kluda.
            Dim GetElement As OleDb.OleDbDataReader
3391:       GetElement = cms.ExecuteReader()

3400:       While GetElement.Read() = True
3410:           konts = CStr(GetElement.Item("Konts")).Trim()
3420:           If "1" = GetAtslega(konts & "Pazime") Then
3430:               Exit While
                End If
3460:       End While
3470:       GetElement.Close()

3480:       Label16.Text = GetAtslega(konts & "banka")
3490:       Label17.Text = GetAtslega(konts & "bankkods")
3500:       Label18.Text = GetAtslega(konts & "Konts1")

            'KUAS atstevojas
3520:       If Not VecakForma.cbx_Customer.SelectedIndex = -1 Then
3530:           cms.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecakForma.cbx_Customer.SelectedValue).ToString
3531:           GetElement = cms.ExecuteReader()

3540:           If GetElement.Read Then
3550:               Label37.Text = GetElement.Item("Name").ToString & " " & GetElement.Item("Vards").ToString
3560:               If CInt(GetElement.Item("Tips")) = 0 Then
                        ' A customer of Tips 0 always shows NmrNr. Any other type shows it only
                        ' when RaditPKrekinos is 1, and otherwise the label is cleared. A missing
                        ' Personal row leaves all the customer labels untouched.
                        Label38.Text = GetElement.Item("NmrNr").ToString
                    Else
                        If CInt(GetElement.Item("RaditPKrekinos")) = 1 Then
                            Label38.Text = GetElement.Item("NmrNr").ToString
                        Else
                            Label38.Text = ""
                        End If
                    End If
3570:               Label39.Text = GetElement.Item("PvnNr").ToString
3580:               Label40.Text = GetElement.Item("Adressstreet").ToString & ", " & GetElement.Item("Adresscity").ToString & ", " & GetElement.Item("Pastaindekss").ToString
3590:               Label41.Text = VecakForma.Combo9.Text

3600:               Label34.Text = GetElement.Item("BankName").ToString
3610:               Label35.Text = GetElement.Item("Bankcode").ToString
3620:               Label36.Text = GetElement.Item("konts1").ToString
3630:           End If
3640:           GetElement.Close()
3650:       End If

3700:       If VecakForma.ComboBox1.Text = "LVL" Then
3701:           LVLkalpojumaVieniba = "lats"
3702:           LVLsantims = "santīms"
3705:           LVLkalpojumaVienibaD = "lati"
3706:           LVLsantimsD = "santīmi"
3707:       ElseIf VecakForma.ComboBox1.Text = "EUR" Then
3708:           LVLkalpojumaVieniba = "EUR"
3709:           LVLsantims = "cents"
3710:           LVLkalpojumaVienibaD = "EUR"
3711:           LVLsantimsD = "centi"
3712:       Else
3713:           cms.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' Only LVL and EUR have fixed words, and any other code is looked up in Nauda by
                ' Kods. OleDb fills the ? placeholder by position, so the parameter name does not
                ' matter. It is the only parameter ever added to this command, and it is added
                ' after the earlier queries have finished. The words are lower-cased for use in
                ' the sentence of the total in words.
                cms.Parameters.AddWithValue("Kods", VecakForma.ComboBox1.Text)
3714:           GetElement = cms.ExecuteReader()
3715:           If GetElement.Read Then
3716:               LVLkalpojumaVieniba = CStr(GetElement.Item("Nosaukums")).ToLower
3717:               LVLsantims = CStr(GetElement.Item("Sika")).ToLower
3718:               LVLkalpojumaVienibaD = CStr(GetElement.Item("NosaukumsDaudz")).ToLower
3719:               LVLsantimsD = CStr(GetElement.Item("SikaDaudz")).ToLower
3720:           End If
3721:           GetElement.Close()
3722:       End If
        End Using
5714:
5715:
5716:   Label24.Text = VecakForma.Combo11.Text

5717:   Label60.Text = "Summa, " & VecakForma.ComboBox1.Text
5718:   Label4.Text = "Summa, " & VecakForma.ComboBox1.Text
5720:
5730:
5740:   If IzdrukasVeidlapasKods = 10 Or IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then
5741:       Label90.Text = CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ")
5742:       Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SUmmaVAL").Value) > 0, "Uzcenojums", "Atlaide")
5750:       Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00")

5751:       If CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
5752:           Label68.Text = ""
5753:           Label69.Text = ""
5754:       Else
5755:           Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
5756:           Label69.Text = CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value).ToString("0.00")
5757:       End If

5758:       Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")

5763:   End If

5765:   If IzdrukasVeidlapasKods = 13 Then
5766:       If VecakForma.ComboBox1.Text = "LVL" Then

5767:           Label90.Text = CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) / 0.702804D) & "€)"
5768:           Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SUmmaVAL").Value) > 0, "Uzcenojums", "Atlaide")
5769:           Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value) / 0.702804D) & "€)"
5770:           If CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
5771:               Label68.Text = ""
5772:               Label69.Text = ""
5773:           Else
5774:               Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
5775:               Label69.Text = CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value).ToString("0.00") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value) / 0.702804D) & "€)"
5776:           End If
5777:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00") & IIf(VecakForma.DateTimePicker1.Value >= #10/1/2013# And VecakForma.DateTimePicker1.Value <= #6/30/2014#, "", " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D) & "€)").ToString

5778:       ElseIf VecakForma.ComboBox1.Text = "EUR" Then

5780:           Label90.Text = CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value) * 0.702804D) & "Ls)"
5781:           Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SUmmaVAL").Value) > 0, "Uzcenojums", "Atlaide")
5782:           Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value) * 0.702804D) & "Ls)"
5783:           If CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
5784:               Label68.Text = ""
5785:               Label69.Text = ""
5786:           Else
5787:               Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
5788:               Label69.Text = CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value).ToString("0.00") & " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value) * 0.702804D) & "Ls)"
5789:           End If
5790:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00") & IIf(VecakForma.DateTimePicker1.Value >= #10/1/2013# And VecakForma.DateTimePicker1.Value <= #6/30/2014#, "", " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D) & "Ls)").ToString

5859:       Else

5860:           Label90.Text = CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ")
5861:           Label89.Text = IIf(CDec(VecakForma.IGrid2.Cells("rindaUzcenojums", "SUmmaVAL").Value) > 0, "Uzcenojums", "Atlaide")
5862:           Label67.Text = CDec(VecakForma.IGrid2.Cells("rindaNeto", "SummaVAL").Value).ToString("0.00")

5863:           If CInt(VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
5864:               Label68.Text = ""
5865:               Label69.Text = ""
5866:           Else
5867:               Label68.Text = "Pievienotās vērtības nodoklis, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " likme"
5868:               Label69.Text = CDec(VecakForma.IGrid2.Cells("rindaPVN", "SummaVAL").Value).ToString("0.00")
5869:           End If
5870:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")
5871:       End If
5880:   End If
        ' In the totals step above, a VAT row whose Postenis is -1 blanks the VAT caption and
        ' amount. The format "0.00;-0.00; " prints a space for a zero markup, and Label89 shows
        ' "Atlaide" for zero or negative values. This block runs after that step, so for layouts
        ' 14 and 17 it replaces Label4, Label60 and Label89 with English text. Label68 is filled
        ' here from the VAT row's Postenis text regardless of the -1 case.
        If IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then

            Label1.Text = "Waybill" : Label2.Text = "Date"
            Label7.Text = "Consignor:" : Label10.Text = "Legal address:" : Label13.Text = "Bank name:"
            Label11.Text = "Place of taking over of the goods:"
            Label8.Text = "Tax payer code:" : Label9.Text = "VAT payer code:" : Label14.Text = "Bank code:" : Label15.Text = "Account No."
            Label25.Text = "Consignee:" : Label28.Text = "Legal adress:" : Label31.Text = "Bank name:"
            Label29.Text = "Place of delivery of the goods:"
            Label26.Text = "Tax payer code:" : Label27.Text = "VAT payer code:" : Label32.Text = "Bank code:" : Label33.Text = "Account No."

            Label4.Text = "Amount" : Label93.Text = "Remark:" : Label74.Text = "Terms of payment:"
            Label56.Text = "Information about the items:"
            Label61.Text = "Code" : Label55.Text = "Nat. of the goods" : Label57.Text = "Unit of measure" : Label58.Text = "Quantity" : Label59.Text = "Price"
            ' The English caption names the currency chosen on the form, as the Latvian layouts do.
            Label60.Text = "Amount, " & VecakForma.ComboBox1.Text
            ' Only the caption is English; Label73 below is still built by CipariToTekstsLv with
            ' the unit words chosen above, so the amount in words stays in Latvian on every
            ' layout.
            Label72.Text = "The total amount (in words):"
            Label89.Text = "Premium / discount (+/-)"
            Label66.Text = "Amount"
            Label68.Text = "VAT, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " rate"
            Label70.Text = "The total amount"
            Label75.Text = "Goods issued by:"
            Label76.Text = "Goods received by:"
            Label6.Text = "Discount %"

        End If
        ' Layout 17 also goes through the English block above, and this step only renames the code
        ' column to "Barcode".
        If IzdrukasVeidlapasKods = 17 Then
            Label61.Text = "Barcode"
        End If

        ' The unit word follows the last digit of the whole-number part of the gross total. A last
        ' digit of 1 takes the singular form, unless the number ends in 11, and anything else
        ' takes the plural. For example,
        ' 21.57 in LVL gives "lats" and 22.57 gives "lati". The cents are the fraction times 100
        ' formatted as two digits (21.57 gives "57"), and the cents word takes the same rule.
        Dim DefaultNauda As String

5881:   If Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
5882:       DefaultNauda = LVLkalpojumaVieniba
5883:   Else
5884:       DefaultNauda = LVLkalpojumaVienibaD
5885:   End If

        ' Fix truncates toward zero and Math.Abs keeps the cents positive: a gross of -21.57 minus
        ' -21 gives -0.57, so the cents become "57". The "00" pattern pads, so 21.01 gives "01",
        ' which ends in 1 and takes the singular cents word. The method then fills Label84 and
        ' Label85 by replacing {Darbinieks} and {Datums} in setting templates. Label83 gets the
        ' payment-term text plus ", apmaksas termiņš:" and the due date only when DateTimePicker2
        ' is checked; otherwise a single space is appended.
        Dim CentuTeksts As String = Format(Math.Abs(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Fix(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100, "00")
5890:   Label73.Text = CipariToTekstsLv(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & DefaultNauda & " " & CentuTeksts & " " & If(CentuTeksts.EndsWith("1") AndAlso Not CentuTeksts.EndsWith("11"), LVLsantims, LVLsantimsD)

5900:   Label84.Text = GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
5901:   Label85.Text = GetAtslega("ppr-datums").Replace("{Datums}", VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesii(VecakForma.DateTimePicker1.Value.Month))

5910:   TextBox5.Text = VecakForma.Text1.Text

5920:   Label83.Text = VecakForma.Combo5.Text & CStr(IIf(VecakForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecakForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(VecakForma.DateTimePicker2.Value.Month) & "."))
9000:   Exit Sub
' A runtime error anywhere in the method lands here. Kluda receives the report name, the procedure
' name, Erl and the Err details, and Err.Clear then resets the error. The caller therefore sees no
' exception, and the report keeps whatever labels were set before the failure.
kluda:
9030:   Kluda("arpavad14", "Public sub uzstadijumi", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
