Imports System.Globalization
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpavad13
    Inherits SectionReport

    ''' <summary>
    ''' Two methods set this title. DataInitialize copies VecakForma.Text3 into it, and uzstadijumi
    ''' writes "Waybill" for codes 14 and 17, so whichever runs later decides the printed title. It
    ''' is also one of the header controls moved down 15 mm when the header image loads.
    ''' </summary>
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Caption beside the date in Label3. Only codes 14 and 17 change it, to "Date". The image
    ''' shift moves both labels, so they stay level.
    ''' </summary>
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Document date from DateTimePicker1. Codes 14 and 17 format it with the fixed en-US culture
    ''' as "MMM dd, yyyy". Every other code uses the escaped "yyyy.gada dd." pattern followed by the
    ''' month word from Menesis.
    ''' </summary>
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Holds "Nr. " plus Combo10, a space and Text2. PageEnd puts "Pavadzīme " in front of this
    ''' text for the page footer, so changing this format also changes every footer.
    ''' </summary>
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Codes 14 and 17 replace the design-time caption with "Consignor:".
    ''' </summary>
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Codes 14 and 17 show "Legal address:" here. Other codes keep the design-time text.
    ''' </summary>
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Bank name of the chosen company account, read from the setting named by the account code
    ''' plus "banka". For account code 2620 the key is "2620banka".
    ''' </summary>
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Same account code, with the suffix "bankkods".
    ''' </summary>
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Same account code, with the suffix "Konts1".
    ''' </summary>
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Company street, city and postal code from settings, joined with ", ".
    ''' </summary>
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Copied straight from Combo8 and filled for every code.
    ''' </summary>
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Customer bank name, filled only when a customer is selected and its Personal row is found.
    ''' Otherwise it keeps its design-time text.
    ''' </summary>
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Customer registration number. Tips 0 always shows NmrNr. Other types show it only when
    ''' RaditPKrekinos is 1, and the field is cleared otherwise.
    ''' </summary>
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Customer VAT number through CStr. A DBNull value makes CStr throw, which jumps to the
    ''' handler, so every label set after it stays unfilled.
    ''' </summary>
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Customer address built from Adressstreet, Adresscity and Pastaindekss, joined with ", ".
    ''' </summary>
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Takes Combo9 text but is set only inside the customer branch. With no customer selected, it
    ''' keeps its design-time text even though Combo9 has a value.
    ''' </summary>
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Customer name and Vards, joined with one space.
    ''' </summary>
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Company name from the "Company" setting.
    ''' </summary>
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Currency caption, for example "Summa, EUR". Codes 14 and 17 later rewrite it as "Amount,
    ''' EUR".
    ''' </summary>
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Codes 14 and 17 caption this "Code" and code 17 changes it to "Barcode". This matches
    ''' FetchData, which puts Svitrkods in field 1 only for code 17.
    ''' </summary>
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Not in the DataInitialize shift list, so it keeps its position when the header image loads.
    ''' </summary>
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Net total from rindaNeto. Code 13 appends the converted value in brackets: 100.00 LVL prints
    ''' "100.00 (142.29€)", and 100.00 EUR prints "100.00 (70.28Ls)".
    ''' </summary>
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' VAT caption, emptied when the Postenis value is -1. Codes 14 and 17 later overwrite it
    ''' regardless, so for those codes the caption prints even when the amount is blank.
    ''' </summary>
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' VAT amount, blank when the Postenis value is -1. Under code 13 it carries the converted
    ''' amount in brackets.
    ''' </summary>
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Gross total. Under code 13 the bracketed conversion is added only when DateTimePicker1 falls
    ''' outside the range tested in the code. Inside that range only the plain total prints.
    ''' </summary>
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Combo5 text plus ", apmaksas termiņš: " and the due date, but only when DateTimePicker2 is
    ''' checked. Unchecked gives Combo5 followed by a single space, with no full stop, because the
    ''' "." sits inside the checked branch.
    ''' </summary>
    Private WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The "ppr-vards-uzv" setting with {Darbinieks} replaced by LietName. Unlike Replaksis in
    ''' arpavad12, the text is not trimmed, and a failure goes to the method's error handler.
    ''' </summary>
    Private WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The "ppr-datums" setting with {Datums} replaced by the date. The month word comes from
    ''' Menesii, while Label3 and Label83 use Menesis.
    ''' </summary>
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Fills every caption and value of the waybill from VecakForma, so VecakForma must already
    ''' point at the open document form when this is called. IzdrukasVeidLapa picks the layout: 14
    ''' and 17 give English captions and a US-style date, 10, 14 and 17 print plain totals, 13 adds
    ''' a lats/euro conversion, and any other code leaves the totals labels as designed.
    ''' </summary>
    Public Sub uzstadijumi(ByVal IzdrukasVeidLapa As Integer)
        ' Any runtime error jumps to the handler, so labels filled before the failure keep their
        ' new text and the rest keep their design-time text. Erl() reports the last numeric line
        ' label passed, so an error in an unlabelled line is logged under the nearest labelled
        ' line before it.
        On Error GoTo Label2
        ' These hold the singular and plural currency words for the amount-in-words line. They
        ' stay empty when the currency is neither LVL nor EUR and no Nauda row matches its code.
        Dim lai As String = ""
        ' For EUR, both lai and lati are "EUR", so only the minor-unit word changes with the
        ' number. Values read from Nauda are lower-cased.
        Dim lati As String = ""
        ' Chosen from the two-digit cent text in centuSkaitlis. "01", "21" and so on up to "91"
        ' take this word, but "11" does not. So 5.21 EUR ends in "21 cents".
        Dim cenai As String = ""
        ' Used for every other cent text, including "00" and "11". So 5.00 EUR ends in "00 centi",
        ' and 5.11 EUR ends in "11 centi".
        Dim centi As String = ""
        ' The singular currency word is used whenever the integer part of the gross total ends in
        ' the digit 1 but not in 11. So 21.40 takes lai, 20.40 takes lati, and 11.00 takes the plural.
        Dim teksts As String
        ' If no account has its Pazime key set to "1", the loop ends on the last row read, and
        ' that account's bank details are printed.
        Dim Konts As String = ""
        ' One command serves all queries on DBcnn. Each reader has to be closed before the next
        ' ExecuteReader on the same connection.
        Using myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
3300:       IzdrukasVeidlapasKods = IzdrukasVeidLapa
3310:       If IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then Label3.Text = VecakForma.DateTimePicker1.Value.ToString("MMM dd\, yyyy", CultureInfo.GetCultureInfo("en-US"))
3320:       If IzdrukasVeidlapasKods <> 14 And IzdrukasVeidlapasKods <> 17 Then Label3.Text = VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(VecakForma.DateTimePicker1.Value.Month)
3330:       Label5.Text = "Nr. " & VecakForma.Combo10.Text + " " & VecakForma.Text2.Text
3340:       Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
3350:       Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
3360:       Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVN")
3370:       Label22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
3380:       Label23.Text = VecakForma.Combo8.Text
3390:       myCommand.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3391:       Dim read As OleDb.OleDbDataReader = myCommand.ExecuteReader
3400:       While read.Read
3410:           Konts = CType(read.Item("Konts"), String).Trim
3420:           If "1" = Zalktis_DB.DatuIegūšana.GetAtslega(Konts & "Pazime") Then
3430:               Exit While
                End If
3460:       End While
3470:       read.Close()
3480:       Label16.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Konts & "banka")
3490:       Label17.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Konts & "bankkods")
3500:       Label18.Text = Zalktis_DB.DatuIegūšana.GetAtslega(Konts & "Konts1")

            'Pircēja dati
3520:       If VecakForma.cbx_Customer.SelectedIndex <> -1 Then
3530:           myCommand.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecakForma.cbx_Customer.SelectedValue)
3531:           Dim read2 As OleDb.OleDbDataReader = myCommand.ExecuteReader
3540:           If read2.Read Then
3550:               Label37.Text = CType(read2.Item("Name"), String) & " " & CType(read2.Item("Vards"), String)
3560:               If CType(read2.Item("Tips"), Integer) = 0 Then Label38.Text = CStr(read2.Item("NmrNr")) Else If CType(read2.Item("RaditPKrekinos"), Integer) = 1 Then Label38.Text = CStr(read2.Item("NmrNr")) Else Label38.Text = ""
3570:               Label39.Text = CStr(read2.Item("PvnNr"))
3580:               Label40.Text = CStr(read2.Item("Adressstreet")) & ", " & CType(read2.Item("Adresscity"), String) & ", " & CType(read2.Item("Pastaindekss"), String)
3590:               Label41.Text = VecakForma.Combo9.Text
3600:               Label34.Text = CStr(read2.Item("BankName"))
3610:               Label35.Text = CStr(read2.Item("Bankcode"))
3620:               Label36.Text = CStr(read2.Item("konts1"))
3630:           End If
3640:           read2.Close()
3650:       End If

3700:       If VecakForma.ComboBox1.Text = "LVL" Then
3701:           lai = "lats"
3702:           cenai = "santīms"
3705:           lati = "lati"
3706:           centi = "santīmi"
3707:       ElseIf VecakForma.ComboBox1.Text = "EUR" Then
3708:           lai = "EUR"
3709:           cenai = "cents"
3710:           lati = "EUR"
3711:           centi = "centi"
3712:       Else
3713:           myCommand.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
                ' OLE DB binds parameters by position to the ? placeholders, so the name "@Kods"
                ' plays no part in matching; only the order counts.
                myCommand.Parameters.AddWithValue("@Kods", VecakForma.ComboBox1.Text)
3714:           Dim read3 As OleDb.OleDbDataReader = myCommand.ExecuteReader
3715:           If read3.Read Then
3716:               lai = CType(read3.Item("Nosaukums"), String).ToLower
3717:               cenai = CType(read3.Item("Sika"), String).ToLower
3718:               lati = CType(read3.Item("NosaukumsDaudz"), String).ToLower
3719:               centi = CType(read3.Item("SikaDaudz"), String).ToLower
3721:           End If
3720:           read3.Close()
3722:       End If
        End Using
5714:   Label6.Text = VecakForma.Combo11.Text
        ' This is the document currency caption. For codes 14 and 17 it is replaced further down,
        ' so this line must stay before that block.
        Label60.Text = "Summa, " & VecakForma.ComboBox1.Text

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
5761:       End If
5762:       Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00")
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
5777:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00") & IIf((VecakForma.DateTimePicker1.Value >= New Date(2013, 10, 1) And VecakForma.DateTimePicker1.Value <= New Date(2014, 6, 30)), "", " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) / 0.702804D) & "€)").ToString()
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
5790:           Label71.Text = CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value).ToString("0.00") & IIf((VecakForma.DateTimePicker1.Value >= New Date(2013, 10, 1) And VecakForma.DateTimePicker1.Value <= New Date(2014, 6, 30)), "", " (" & String.Format("{0:0.00}", CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) * 0.702804D) & "Ls)").ToString()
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
        ' This block runs after the totals, so for codes 14 and 17 it replaces the
        ' Uzcenojums/Atlaide caption with one fixed English caption and rewrites the VAT caption
        ' from the Postenis text. Moving it above the totals would let the Latvian captions win.
        If IzdrukasVeidlapasKods = 14 Or IzdrukasVeidlapasKods = 17 Then
            ' Replaces the Label1 text that DataInitialize may also write from Text3.
            Label1.Text = "Waybill"
            Label2.Text = "Date"
            Label7.Text = "Consignor:"
            Label10.Text = "Legal address:"
            Label13.Text = "Bank name:"
            ' Codes 14 and 17 use this caption for the consignor's place of taking over the goods.
            Label11.Text = "Place of taking over of the goods:"
            Label8.Text = "Tax payer code:"
            Label9.Text = "VAT payer registration code:"
            Label14.Text = "Bank code:"
            Label15.Text = "Account No."
            ' Starts the consignee captions, which sit beside the customer data filled from the
            ' Personal row.
            Label25.Text = "Consignee:"
            Label28.Text = "Legal adress:"
            Label31.Text = "Bank name:"
            ' Place-of-delivery caption. Its value comes from Combo9 in Label41.
            Label29.Text = "Place of delivery of the goods:"
            Label26.Text = "Tax payer code:"
            Label27.Text = "VAT payer code:"
            Label32.Text = "Bank code:"
            Label33.Text = "Account No."
            Label4.Text = "The nature of the transaction:"
            Label93.Text = "Remark:"
            Label74.Text = "Terms of payment:"
            Label56.Text = "Information about the items:"
            Label61.Text = "Code"
            Label55.Text = "Nat. of the goods"
            Label57.Text = "Unit of measure"
            Label58.Text = "Quantity"
            ' The price column caption. For code 13, FetchData prints two currencies in this
            ' column on separate lines, but this English block runs only for codes 14 and 17.
            Label59.Text = "Price"
            ' The English caption names the currency chosen on the form, as the Latvian layouts do.
            Label60.Text = "Amount, " & VecakForma.ComboBox1.Text
            Label72.Text = "The total amount (in words):"
            ' Label90 keeps the "0.00;-0.00; " format, so a zero premium prints a blank amount
            ' under this fixed caption.
            Label89.Text = "Premium / discount (+/-)"
            Label66.Text = "Amount"
            ' Set whatever the Postenis value is, while Label69 stays empty when Postenis is -1.
            Label68.Text = "VAT, " & VecakForma.IGrid2.Cells("rindaPVN", "Postenis").Text & " rate"
            Label70.Text = "The total amount"
            ' Signature captions for the issuing and receiving sides. Neither label moves with the
            ' image shift.
            Label75.Text = "Goods issued by:"
            Label76.Text = "Goods received by:"
        End If

        ' Code 17 is the English layout with the first column captioned as a barcode. It must
        ' follow the block above, which sets that caption to "Code".
        If IzdrukasVeidlapasKods = 17 Then
            ' This caption must match FetchData, which fills field 1 from the Svitrkods column
            ' only when the code is 17.
            Label61.Text = "Barcode"
        End If

5881:   If Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" And Not Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
5882:       teksts = lai
5883:   Else
5884:       teksts = lati
5885:   End If
        ' The fractional part of the gross total times 100, formatted as two digits. For 21.05,
        ' 21.05 minus 21 is 0.05, times 100 gives 5, which formats as "05". For 21.40 it gives
        ' "40".
        Dim centuSkaitlis As String = Format((CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value) - Int(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value))) * 100, "00")
5890:   Label73.Text = Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(VecakForma.IGrid2.Cells("rindaBruto", "SummaVAL").Value)) & " " & teksts & " " & centuSkaitlis & " " & IIf(centuSkaitlis.EndsWith("1") And Not centuSkaitlis.EndsWith("11"), cenai, centi).ToString

5900:   Label84.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
5901:   Label85.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-datums").Replace("{Datums}", VecakForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesii(VecakForma.DateTimePicker1.Value.Month))

5910:   TextBox5.Text = VecakForma.Text1.Text

5920:   Label83.Text = VecakForma.Combo5.Text & IIf(VecakForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecakForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(VecakForma.DateTimePicker2.Value.Month) & ".")

9000:   Exit Sub
' After logging, the error is cleared and the sub returns normally, so the caller goes on to print
' the report with whatever was filled in before the failure.
Label2:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "Public sub uzstadijumi", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
End Class
