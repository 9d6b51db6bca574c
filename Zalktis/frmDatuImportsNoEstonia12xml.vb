' Imports an XML e-invoice file into the bookkeeping data, with a review grid in between. Button1
' reads the file into the EI12 field and fills one grid row per invoice. Each row is marked as a
' sale or a purchase by comparing the seller's and buyer's registration numbers with the value
' that GetAtslega returns for the key NMR. Button2 checks every row, then reads the account
' settings and finds or creates each partner. For each invoice it writes a header through AddHrono
' and then posting lines through AddHronoKont. Button2 reads item details back from EI12 by
' invoice ID, so it must run after Button1 has loaded the same file.
Imports Zalktis.Zalktis_Exception_Extension.Logs.Channels
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_DB.DatuIevade
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_DB.DatuPārbaude
Imports Zalktis.Zalktis_DB.DatuPārbaudes_slēgtas
Imports Zalktis.Zalktis_DB.DatuLabošana
Imports Zalktis.Zalktis_Citi
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports Zalktis.Zalktis_Ex.Logs
Imports Zalktis.Zalktis_Citi.FailuSistēma
Imports Msg.DMsg
Public Class frmDatuImportsNoEstonia12xml
    ''' <summary>
    ''' Parsed file kept between the load and the save. The grid holds only summary values, so the
    ''' save step looks up each invoice here by invoiceId to get its items and rounding; FormClosing
    ''' releases it.
    ''' </summary>
    Dim EI12 As Zalktis_C.Models.EE_EInvoice12.E_Invoice


    ''' <summary>
    ''' Loads and previews the file. Nothing is written to the database here; a failure anywhere
    ''' leaves an empty grid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            ' Each invoice is classified by comparing this value with the seller's and buyer's
            ' RegNumber. An invoice whose numbers match neither gets an empty type, which the save
            ' step later rejects.
            Dim AtslēgaNMR As String = GetAtslega("NMR")

            Dim RekTips As String
            RekTips = ""

            ' Clearing first means a second load replaces the previous list instead of appending
            ' to it.
            DataGridView1.Rows.Clear()

            ' Loading stops unless the returned path names an existing file.
            Dim FullPath As String = GetExistOpenFile("Tavi rēķini xml faila izvēle importēšanai", "Datu fails (*.xml)|*.xml", "xml")
            If Not File.Exists(FullPath) Then
                MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            EI12 = New Zalktis_C.Models.EE_EInvoice12.E_Invoice
            Dim serializer As New XmlSerializer(GetType(Zalktis_C.Models.EE_EInvoice12.E_Invoice))

            ' The Using block closes the reader even when Deserialize throws. The exception then
            ' reaches the Catch below, which clears the grid.
            Using reader As New StreamReader(FullPath)
                EI12 = CType(serializer.Deserialize(reader), Zalktis_C.Models.EE_EInvoice12.E_Invoice)
            End Using

            For Each Rēķins As Zalktis_C.Models.EE_EInvoice12.Invoice In EI12.Invoice
                ' The type is reset for each invoice so that a non-matching invoice does not
                ' inherit the previous one's type.
                RekTips = ""
                ' The seller test comes first, so an invoice where both parties carry the same
                ' number is treated as a sale.
                If Rēķins.InvoiceParties.SellerParty.RegNumber = AtslēgaNMR Then
                    RekTips = "Pārdošana"
                ElseIf Rēķins.InvoiceParties.BuyerParty.RegNumber = AtslēgaNMR Then
                    RekTips = "Pirkšana"
                End If
                ' Each value goes into the row just added at index Count - 1. Cells are addressed
                ' by column name, so these names must match the grid's designer columns and the
                ' names read back in Button2.
                DataGridView1.Rows.Add()
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("ID").Value = Rēķins.invoiceId
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("RekTips").Value = RekTips
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Datums").Value = Rēķins.InvoiceInformation.InvoiceDate
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Dokuments").Value = Rēķins.InvoiceInformation.DocumentName
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("DokNr").Value = Rēķins.InvoiceInformation.InvoiceNumber
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Pardevejs").Value = Rēķins.InvoiceParties.SellerParty.Name
                ' Null numbers are stored as empty strings because the save step's validation and
                ' partner lookup compare these cells with "".
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PardevejsRegNr").Value = If(Rēķins.InvoiceParties.SellerParty.RegNumber, "")
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PardevejsPVNNr").Value = If(Rēķins.InvoiceParties.SellerParty.VATRegNumber, "")
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Pircejs").Value = Rēķins.InvoiceParties.BuyerParty.Name
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("RegNr").Value = If(Rēķins.InvoiceParties.BuyerParty.RegNumber, "")
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = If(Rēķins.InvoiceParties.BuyerParty.VATRegNumber, "")
                ' Only the first sum group is used. Net amount is the rounded gross total minus
                ' the rounded VAT total; for example, TotalSum 121.00 and TotalVATSum 21.00 give
                ' Summa 100.00, PVN 21.00 and SummaArPVN 121.00.
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Summa").Value = Apalot(Rēķins.InvoiceSumGroup(0).TotalSum) - Apalot(Rēķins.InvoiceSumGroup(0).TotalVATSum)
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVN").Value = Apalot(Rēķins.InvoiceSumGroup(0).TotalVATSum)
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("SummaArPVN").Value = Apalot(Rēķins.InvoiceSumGroup(0).TotalSum)
                ' The currency is shown as read. Button2 refuses the whole save if any row is not
                ' EUR.
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Valuta").Value = Rēķins.PaymentInfo.Currency


                ' The due date is later converted with Convert.ToDateTime and passed to AddHrono
                ' as the payment date.
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("DueDate").Value = Rēķins.InvoiceInformation.DueDate


            Next

            ' Sorting is turned off after filling, so the rows stay in the order the invoices
            ' appear in the file.
            For Each Kolonna As DataGridViewColumn In DataGridView1.Columns
                Kolonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Errors are logged and shown; the grid is cleared so no partial list can be saved.
            WriterExceptionLogRecord(ex, Me.Name + " Button1.click", FileDbPaz)
            DataGridView1.Rows.Clear()
            MessageBox.Show("Datu failu neizdevās nolasīt!" + Environment.NewLine + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' The grid is made read-only so the save step posts exactly the values taken from the file.
    ''' </summary>
    Private Sub frmDatuImportsNoEstonia12xml_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            DataGridView1.ReadOnly = True

        Catch ex As Exception
            WriterExceptionLogRecord(ex, "", FileDbPaz)
        End Try
    End Sub


    ''' <summary>
    ''' Saves every listed invoice in three phases. First every row is validated and nothing is
    ''' written. Then all account settings are checked. Finally the invoices are posted one by one
    ''' in grid order. Saglabati counts the headers written so far, so rows already posted can be
    ''' removed from the grid when the save stops partway.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Becomes True when any invoice has zero total VAT or any item at a 0% rate. Only then are
        ' the no-VAT accounts required.
        Dim ir_PVN As Boolean = False
        Dim Saglabati As Integer = 0

        Try

            ' An empty grid is rejected before any settings are read.
            If DataGridView1.Rows.Count = 0 Then
                ShowMessage(ZalktisVersija(), "Nevienu rēķinu informācija nav ielādēta!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            Else
                ' The validation pass covers every row before anything is written, so a failing
                ' row aborts the save with the database untouched.
                For x = 0 To DataGridView1.Rows.Count - 1
                    If Convert.ToString(DataGridView1.Rows(x).Cells("RekTips").Value) = "Pārdošana" Then

                        ' A sale is rejected only when the buyer's name is empty and at least one
                        ' of its registration or VAT numbers is also empty. A row with a name
                        ' passes even with both numbers blank, and then the lookup below falls
                        ' back to the name.
                        If (Convert.ToString(DataGridView1.Rows(x).Cells("Pircejs").Value) = "" And
                            (Convert.ToString(DataGridView1.Rows(x).Cells("RegNr").Value) = "" Or
                             Convert.ToString(DataGridView1.Rows(x).Cells("PVNNr").Value) = "")) Then
                            ShowMessage(ZalktisVersija(), "Jums importēto rēķinu sarakstā kādam ierakstam nav " &
                                        "ievadīti identificējošie partnera dati." & Environment.NewLine &
                                        "Piemēram, nav ievadīts uzņēmuma nosaukums, reģistrācijas un/vai PVN reģistrācijas numura!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                            Exit Sub
                        End If
                    ElseIf Convert.ToString(DataGridView1.Rows(x).Cells("RekTips").Value) = "Pirkšana" Then
                        ' This is the same rule as for sales, applied to the seller's cells of a
                        ' purchase.
                        If (Convert.ToString(DataGridView1.Rows(x).Cells("Pardevejs").Value) = "" And
                            (Convert.ToString(DataGridView1.Rows(x).Cells("PardevejsRegNr").Value) = "" Or
                             Convert.ToString(DataGridView1.Rows(x).Cells("PardevejsPVNNr").Value) = "")) Then
                            ShowMessage(ZalktisVersija(), "Jums importēto rēķinu sarakstā kādam ierakstam nav " &
                                        "ievadīti identificējošie partnera dati." & Environment.NewLine &
                                        "Piemēram, nav ievadīts uzņēmuma nosaukums, reģistrācijas un/vai PVN reģistrācijas numura!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                            Exit Sub
                        End If
                    Else
                        ' This covers rows whose type stayed empty because neither party's number
                        ' matched the company's own.
                        ShowMessage(ZalktisVersija(), "Reķina tips '" + Convert.ToString(DataGridView1.Rows(x).Cells("RekTips").Value) + "' nav noteikts! Pārtraukta saglabāšana!!!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                        Exit Sub
                    End If
                    ' Any invoice with zero VAT or with a 0% item makes the no-VAT accounts below
                    ' mandatory.
                    If CDec(DataGridView1.Rows(x).Cells("PVN").Value) = 0 Then ir_PVN = True
                    Dim PārbRēķID As String = Convert.ToString(DataGridView1.Rows(x).Cells("ID").Value)
                    ' The invoice is found in EI12 by its ID. Every item in every item group is
                    ' checked for a 0% rate, because a 0% item gets no-VAT accounts even when the
                    ' invoice total has VAT.
                    If EI12.Invoice.Where(Function(r) r.invoiceId = PārbRēķID).Any(Function(r) r.InvoiceItem.InvoiceItemGroup.Any(Function(g) g.ItemEntry.Any(Function(it) Convert.ToDecimal(it.VAT.VATRate) = 0))) Then ir_PVN = True
                    ' Only EUR invoices pass, and the header is later written with a fixed "EUR".
                    If Convert.ToString(DataGridView1.Rows(x).Cells("Valuta").Value) <> "EUR" Then
                        ShowMessage(ZalktisVersija(), "Valūta: " + Convert.ToString(DataGridView1.Rows(x).Cells("Valuta").Value) + "." + Environment.NewLine +
                                        "Šī valūta vēl netiek akceptēta ieimportēšanai. Informējiet Zalktis izstrādātājus par to.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                        Exit Sub
                    End If
                Next

            End If

            ' Purchase accounts come in four entries per VAT rate: goods debit, goods credit, VAT
            ' debit and VAT credit. The 5%, 12% and 21% rates start at indexes 0, 4 and 8. The
            ' posting code below relies on this order.
            Dim kr() As String = GetMultiKeyValuesbyUserID({"Estonia12xmlrekini-pakprece-debets-5",
                                                            "Estonia12xmlrekini-pakprece-kredits-5",
                                                            "Estonia12xmlrekini-pvn-debets-5",
                                                            "Estonia12xmlrekini-pvn-kredits-5",
                                                            "Estonia12xmlrekini-pakprece-debets-12",
                                                            "Estonia12xmlrekini-pakprece-kredits-12",
                                                            "Estonia12xmlrekini-pvn-debets-12",
                                                            "Estonia12xmlrekini-pvn-kredits-12",
                                                            "Estonia12xmlrekini-pakprece-debets-21",
                                                            "Estonia12xmlrekini-pakprece-kredits-21",
                                                            "Estonia12xmlrekini-pvn-debets-21",
                                                            "Estonia12xmlrekini-pvn-kredits-21"})


            ' Purchase accounts for 0% items: index 0 is the debit and index 1 is the credit.
            Dim krBezPVN() As String = GetMultiKeyValuesbyUserID({"Estonia12xmlrekini-pakprece-debets--1",
                                                                  "Estonia12xmlrekini-pakprece-kredits--1"})

            ' All twelve purchase accounts must exist even if the file holds only sales, because
            ' the check does not depend on which invoice types are present.
            If Not KontsEksiste(kr(0)) Or
               Not KontsEksiste(kr(1)) Or
               Not KontsEksiste(kr(2)) Or
               Not KontsEksiste(kr(3)) Or
               Not KontsEksiste(kr(4)) Or
               Not KontsEksiste(kr(5)) Or
               Not KontsEksiste(kr(6)) Or
               Not KontsEksiste(kr(7)) Or
               Not KontsEksiste(kr(8)) Or
               Not KontsEksiste(kr(9)) Or
               Not KontsEksiste(kr(10)) Or
               Not KontsEksiste(kr(11)) Then
                ShowMessage(ZalktisVersija(), "Pirkšanas rēķina grāmatošanai konti nav derīgi." + Environment.NewLine +
                            "Pārbaudiet un iestatiet tos visus kontus rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If


            ' Sales accounts use the same index layout as the purchase set. Only the keys ending
            ' in -pard are separate. The VAT debit keys and the 12% and 21% goods debit keys are
            ' the same settings as for purchases, so changing them affects both kinds of invoice.
            Dim kp() As String = GetMultiKeyValuesbyUserID({"Estonia12xmlrekini-pakprece-debets-5-pard",
                                                            "Estonia12xmlrekini-pakprece-kredits-5-pard",
                                                            "Estonia12xmlrekini-pvn-debets-5",
                                                            "Estonia12xmlrekini-pvn-kredits-5-pard",
                                                            "Estonia12xmlrekini-pakprece-debets-12",
                                                            "Estonia12xmlrekini-pakprece-kredits-12-pard",
                                                            "Estonia12xmlrekini-pvn-debets-12",
                                                            "Estonia12xmlrekini-pvn-kredits-12-pard",
                                                            "Estonia12xmlrekini-pakprece-debets-21",
                                                            "Estonia12xmlrekini-pakprece-kredits-21-pard",
                                                            "Estonia12xmlrekini-pvn-debets-21",
                                                            "Estonia12xmlrekini-pvn-kredits-21-pard"})


            ' Sales accounts for 0% items, in the same debit and credit order as krBezPVN.
            Dim kpBezPVN() As String = GetMultiKeyValuesbyUserID({"Estonia12xmlrekini-pakprece-debets--1-pard",
                                                                  "Estonia12xmlrekini-pakprece-kredits--1-pard"})


            If Not KontsEksiste(kp(0)) Or
               Not KontsEksiste(kp(1)) Or
               Not KontsEksiste(kp(2)) Or
               Not KontsEksiste(kp(3)) Or
               Not KontsEksiste(kp(4)) Or
               Not KontsEksiste(kp(5)) Or
               Not KontsEksiste(kp(6)) Or
               Not KontsEksiste(kp(7)) Or
               Not KontsEksiste(kp(8)) Or
               Not KontsEksiste(kp(9)) Or
               Not KontsEksiste(kp(10)) Or
               Not KontsEksiste(kp(11)) Then
                ShowMessage(ZalktisVersija(), "Pārdošanas rēķina grāmatošanai konti nav derīgi." + Environment.NewLine +
                            "Pārbaudiet un iestatiet tos visus kontus rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If

            ' The no-VAT accounts of both kinds are checked together as soon as any invoice needs
            ' them.
            If ir_PVN Then
                If Not KontsEksiste(krBezPVN(0)) Or
                   Not KontsEksiste(krBezPVN(1)) Or
                   Not KontsEksiste(kpBezPVN(0)) Or
                   Not KontsEksiste(kpBezPVN(1)) Then
                    ShowMessage(ZalktisVersija(), "Pirkšanas un pardošanas rēķinu bez PVN grāmatošanas konti nav derīgi." + Environment.NewLine +
                           "Pārbaudiet un iestatiet tos kontus rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                    Exit Sub
                End If
            End If

            ' Tips starts at 8 for a sale and 9 for a purchase. It becomes 17 when an invoice has
            ' more than one distinct VAT rate. ID holds the partner, where -1 means not found yet.
            Dim Tips As Integer = 0
            Dim Nesaglabats As Integer = 0
            Dim ID As Integer

            ' This is the posting loop. Each grid row becomes one AddHrono header plus its
            ' AddHronoKont lines, in grid order. Saglabati counts from the top, which is what
            ' NoņemtSaglabātos assumes.
            For MEK_Rek = 0 To DataGridView1.Rows.Count - 1
                If Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pārdošana" Then
                    Tips = 8
                    ID = -1
                    ' The buyer is looked up by registration number, then by VAT number, then by
                    ' name. Each step runs only while ID is still -1 and its cell is not empty.
                    If Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RegNr").Value) <> "" Then
                        ID = KlientsNMREksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RegNr").Value))
                    End If
                    If ID = -1 And
                            Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PVNNr").Value) <> "" Then
                        ID = KlientsPVNnrEksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PVNNr").Value))
                    End If
                    If ID = -1 And
                            Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pircejs").Value) <> "" Then
                        ID = KlientsNosaukumsEksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pircejs").Value), "")
                    End If

                    If ID = -1 Then
                        ' If no existing partner matches, a new one is created from the buyer's
                        ' name and numbers. The ID it returns is used as the invoice's partner.
                        ID = AddPersonal(-1, Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pircejs").Value), "", "", "", "", "", "", "", Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RegNr").Value), Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PVNNr").Value), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                    End If
                ElseIf Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pirkšana" Then
                    Tips = 9
                    ID = -1
                    ' For purchases the partner is the seller, found in the same order:
                    ' registration number, VAT number, then name.
                    If Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsRegNr").Value) <> "" Then
                        ID = KlientsNMREksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsRegNr").Value))
                    End If
                    If ID = -1 And
                        Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsPVNNr").Value) <> "" Then
                        ID = KlientsPVNnrEksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsPVNNr").Value))
                    End If
                    If ID = -1 And
                        Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pardevejs").Value) <> "" Then
                        ID = KlientsNosaukumsEksiste(Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pardevejs").Value), "")
                    End If

                    If ID = -1 Then
                        ' If no existing partner matches, a new one is created from the seller's
                        ' cells with the same fixed arguments as for a buyer.
                        ID = AddPersonal(-1, Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Pardevejs").Value), "", "", "", "", "", "", "", Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsRegNr").Value), Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("PardevejsPVNNr").Value), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                    End If
                Else
                    ' This is unreachable after the validation pass. It would stop the loop
                    ' without removing rows that were already saved.
                    ShowMessage(ZalktisVersija(), "Reķina tips nav noteikts! Pārtraukta saglabāšana!!!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                    Exit Sub
                End If

                Dim Datums As Date = Convert.ToDateTime(DataGridView1.Rows(MEK_Rek).Cells("Datums").Value)
                Dim RakstsP = Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("Dokuments").Value)
                Dim NumursP = Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("DokNr").Value)
                Dim Komment = "Importēts no EE e-invoice datu faila. "
                Dim Apm_dat = Convert.ToDateTime(DataGridView1.Rows(MEK_Rek).Cells("DueDate").Value)

                ' The grid row is matched back to its parsed invoice by ID. With duplicate IDs in
                ' the file, the first matching invoice is used.
                Dim Rēķ = EI12.Invoice.Where(Function(x) x.invoiceId = Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("ID").Value)).FirstOrDefault

                ' Holds the posting lines for this invoice: one per item, then one per VAT rate.
                ' Tips here is the line kind, 1 for goods and 3 for VAT, and is converted to
                ' Integer for AddHronoKont.
                Dim Rēķina_izkl = New DataTable
                With Rēķina_izkl
                    .Columns.Add("DKonts", GetType(String))
                    .Columns.Add("KKonts", GetType(String))
                    .Columns.Add("Saturs", GetType(String))
                    .Columns.Add("Vieniba", GetType(String))
                    .Columns.Add("Daudzums", GetType(Decimal))
                    .Columns.Add("Cena", GetType(Decimal))
                    .Columns.Add("PVNlikme", GetType(Decimal))
                    .Columns.Add("PVNSumma", GetType(Decimal))
                    .Columns.Add("Summa", GetType(Decimal))
                    .Columns.Add("Tips", GetType(Decimal))
                End With

                ' Running VAT total per rate. Every rate found among the items gets one row here,
                ' including 0%.
                Dim PVNSummas = New DataTable
                With PVNSummas
                    .Columns.Add("PVNlikme", GetType(Decimal))
                    .Columns.Add("PVNSumma", GetType(Decimal))
                End With


                For Each ItemGroup In Rēķ.InvoiceItem.InvoiceItemGroup
                    For Each Item In ItemGroup.ItemEntry

                        Dim rinda = Rēķina_izkl.NewRow

                        rinda("Saturs") = Item.Description
                        ' When an item has several detail entries, the unit, quantity and price of
                        ' the last one are kept.
                        For Each Daudzums In Item.ItemDetailInfo
                            rinda("Vieniba") = Daudzums.ItemUnit
                            rinda("Daudzums") = Daudzums.ItemAmount
                            rinda("Cena") = Daudzums.ItemPrice
                        Next

                        rinda("Summa") = Item.ItemSum
                        rinda("PVNlikme") = Item.VAT.VATRate
                        rinda("PVNSumma") = Item.VAT.VATSum
                        ' Adds the item's VAT to its rate's total. For example, items at 21% with
                        ' VAT 2.10 and 1.05 plus one item at 0% give rows (21, 3.15) and (0, 0).
                        Dim VaiEksidi = (From row As DataRow In PVNSummas Where row.Field(Of Decimal)("PVNlikme") = Convert.ToDecimal(rinda("PVNlikme"))).Any

                        If VaiEksidi Then
                            Dim rindai As DataRow
                            rindai = (From row In PVNSummas
                                      Where row.Field(Of Decimal)("PVNlikme") = Convert.ToDecimal(rinda("PVNlikme"))).First

                            rindai("PVNSumma") = Convert.ToDecimal(rindai("PVNSumma")) + Convert.ToDecimal(rinda("PVNSumma"))
                        Else
                            Dim rindaJ As DataRow = PVNSummas.NewRow
                            rindaJ("PVNlikme") = Convert.ToDecimal(rinda("PVNlikme"))
                            rindaJ("PVNSumma") = Convert.ToDecimal(rinda("PVNSumma"))
                            PVNSummas.Rows.Add(rindaJ)
                        End If

                        ' The goods accounts are chosen by the item's VAT rate. A rate other than
                        ' 5, 12, 21 or 0 stops the whole save at this invoice. Invoices already
                        ' written stay in the database; their rows are removed from the grid and
                        ' the rest stay listed.
                        If Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pārdošana" Then
                            If Convert.ToDecimal(rinda("PVNlikme")) = 5 Then
                                rinda("DKonts") = kp(0)
                                rinda("KKonts") = kp(1)
                                rinda("Tips") = "1"
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 12 Then
                                rinda("DKonts") = kp(4)
                                rinda("KKonts") = kp(5)
                                rinda("Tips") = 1
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 21 Then
                                rinda("DKonts") = kp(8)
                                rinda("KKonts") = kp(9)
                                rinda("Tips") = 1
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 0 Then
                                rinda("DKonts") = kpBezPVN(0)
                                rinda("KKonts") = kpBezPVN(1)
                                rinda("Tips") = 1
                            Else
                                ShowMessage(ZalktisVersija(), "Problēma, netiek saglabāts rēķins ar ID:" + Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("ID").Value) + "! PVN likme: " + rinda("PVNlikme").ToString,
                         Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warn, "")
                                Nesaglabats = Nesaglabats + 1
                                NoņemtSaglabātos(Saglabati)
                                Exit Sub

                            End If
                        ElseIf Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pirkšana" Then
                            If Convert.ToDecimal(rinda("PVNlikme")) = 5 Then
                                rinda("DKonts") = kr(0)
                                rinda("KKonts") = kr(1)
                                rinda("Tips") = "1"
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 12 Then
                                rinda("DKonts") = kr(4)
                                rinda("KKonts") = kr(5)
                                rinda("Tips") = 1
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 21 Then
                                rinda("DKonts") = kr(8)
                                rinda("KKonts") = kr(9)
                                rinda("Tips") = 1
                            ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 0 Then
                                rinda("DKonts") = krBezPVN(0)
                                rinda("KKonts") = krBezPVN(1)
                                rinda("Tips") = 1
                            Else
                                ShowMessage(ZalktisVersija(), "Problēma, netiek saglabāts rēķins ar ID:" + Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("ID").Value) + "! PVN likme: " + rinda("PVNlikme").ToString,
                          Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warn, "")
                                Nesaglabats = Nesaglabats + 1
                                NoņemtSaglabātos(Saglabati)
                                Exit Sub
                            End If
                        End If

                        ' The row count is zero only for the first item, so the invoice's rounding
                        ' goes onto that line alone. For example, a rounding of 0.01 on a first
                        ' item of 10.00 posts 10.01.
                        If Rēķina_izkl.Rows.Count = 0 And Rēķ.InvoiceSumGroup(0).Rounding <> 0 Then
                            rinda("Summa") = Convert.ToDecimal(rinda("Summa")) + Rēķ.InvoiceSumGroup(0).Rounding
                        End If
                        Rēķina_izkl.Rows.Add(rinda)
                    Next
                Next

                ' One VAT line is added per rate total, using that rate's VAT debit and credit
                ' accounts. The amount is rounded and stored in both PVNSumma and Summa. A 0%
                ' total matches no branch, so it gets no VAT line.
                If Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pārdošana" Then
                    For Each rinda As DataRow In PVNSummas.Rows
                        If Convert.ToDecimal(rinda("PVNlikme")) = 5 Then
                            Dim rindaPVN1 = Rēķina_izkl.NewRow
                            rindaPVN1("DKonts") = kp(2)
                            rindaPVN1("KKonts") = kp(3)
                            rindaPVN1("Saturs") = "5"
                            rindaPVN1("PVNlikme") = 5
                            rindaPVN1("Vieniba") = ""
                            rindaPVN1("Daudzums") = 0
                            rindaPVN1("Cena") = 0
                            rindaPVN1("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN1("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN1("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN1)
                        ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 12 Then
                            Dim rindaPVN2 = Rēķina_izkl.NewRow
                            rindaPVN2("DKonts") = kp(6)
                            rindaPVN2("KKonts") = kp(7)
                            rindaPVN2("Saturs") = "12"
                            rindaPVN2("PVNlikme") = 12
                            rindaPVN2("Vieniba") = ""
                            rindaPVN2("Daudzums") = 0
                            rindaPVN2("Cena") = 0
                            rindaPVN2("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN2("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN2("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN2)
                        ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 21 Then
                            Dim rindaPVN3 = Rēķina_izkl.NewRow
                            rindaPVN3("DKonts") = kp(10)
                            rindaPVN3("KKonts") = kp(11)
                            rindaPVN3("Saturs") = "21"
                            rindaPVN3("PVNlikme") = 21
                            rindaPVN3("Vieniba") = ""
                            rindaPVN3("Daudzums") = 0
                            rindaPVN3("Cena") = 0
                            rindaPVN3("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN3("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN3("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN3)
                        End If
                    Next

                ElseIf Convert.ToString(DataGridView1.Rows(MEK_Rek).Cells("RekTips").Value) = "Pirkšana" Then

                    ' These are the purchase VAT lines. They follow the same rules as for sales
                    ' but use the kr indexes 2/3, 6/7 and 10/11.
                    For Each rinda As DataRow In PVNSummas.Rows
                        If Convert.ToDecimal(rinda("PVNlikme")) = 5 Then
                            Dim rindaPVN1 = Rēķina_izkl.NewRow
                            rindaPVN1("DKonts") = kr(2)
                            rindaPVN1("KKonts") = kr(3)
                            rindaPVN1("Saturs") = "5"
                            rindaPVN1("PVNlikme") = 5
                            rindaPVN1("Vieniba") = ""
                            rindaPVN1("Daudzums") = 0
                            rindaPVN1("Cena") = 0
                            rindaPVN1("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN1("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN1("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN1)

                        ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 12 Then
                            Dim rindaPVN2 = Rēķina_izkl.NewRow
                            rindaPVN2("DKonts") = kr(6)
                            rindaPVN2("KKonts") = kr(7)
                            rindaPVN2("Saturs") = "12"
                            rindaPVN2("PVNlikme") = 12
                            rindaPVN2("Vieniba") = ""
                            rindaPVN2("Daudzums") = 0
                            rindaPVN2("Cena") = 0
                            rindaPVN2("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN2("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN2("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN2)

                        ElseIf Convert.ToDecimal(rinda("PVNlikme")) = 21 Then
                            Dim rindaPVN3 = Rēķina_izkl.NewRow
                            rindaPVN3("DKonts") = kr(10)
                            rindaPVN3("KKonts") = kr(11)
                            rindaPVN3("Saturs") = "21"
                            rindaPVN3("PVNlikme") = 21
                            rindaPVN3("Vieniba") = ""
                            rindaPVN3("Daudzums") = 0
                            rindaPVN3("Cena") = 0
                            rindaPVN3("PVNSumma") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN3("Summa") = Apalot(Convert.ToDecimal(rinda("PVNSumma")))
                            rindaPVN3("Tips") = 3
                            Rēķina_izkl.Rows.Add(rindaPVN3)

                        End If
                    Next
                End If
                ' More than one rate total, including a 0% one next to a taxed rate, switches the
                ' header type to 17. With the example above, the rows (21, 3.15) and (0, 0) give
                ' 17.
                If PVNSummas.Rows.Count > 1 Then Tips = 17
                ' The header is written first because its returned ID links every posting line
                ' below. The invoice date serves as both document dates and the due date as the
                ' payment date.
                Dim HronoID = AddHrono(Me.Name, -1, 1, Datums, Datums, Apm_dat, Tips, RakstsP, NumursP, "EUR", ID, Komment, "", "", "", "", "", -1)
                ' The counter grows as soon as the header exists. If a line write then throws,
                ' this invoice still counts as saved and its grid row is removed.
                Saglabati = Saglabati + 1
                For Each rindaKonts As DataRow In Rēķina_izkl.Rows
                    ' Quantity, amount and price are passed rounded. The description goes through
                    ' sql_txt. The rate is turned into an integer string, so 21 is passed as "21".
                    AddHronoKont(-1, HronoID, rindaKonts("DKonts").ToString, Convert.ToDecimal(rindaKonts("Daudzums")), rindaKonts("KKonts").ToString, "0", Apalot(Convert.ToDecimal(rindaKonts("Summa"))), Apalot(Convert.ToDecimal(rindaKonts("Summa"))),
                                 sql_txt(Convert.ToString(rindaKonts("Saturs"))), Convert.ToInt32(rindaKonts("Tips")), "0", rindaKonts("Vieniba").ToString, "", Apalot(Convert.ToDecimal(rindaKonts("Cena"))), CType(rindaKonts("PVNlikme"), Integer).ToString, "", "")
                Next
            Next
            ShowMessage(ZalktisVersija(), "Visi " + (DataGridView1.Rows.Count - Nesaglabats).ToString + " rēķini saglabāti!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warn, "")
            ' After a full run every invoice is saved, so the list is cleared to prevent posting
            ' them twice.
            DataGridView1.Rows.Clear()

        Catch ex As Exception
            ' The error is logged and the count of invoices written before it is shown.
            WriterExceptionLogRecord(ex, "Kļūda saglabājot grāmatojumus", FileDbPaz)
            ShowMessage(ZalktisVersija(), "Kļūda saglabājot grāmatojumus! Saglabāti rēķini: " + Saglabati.ToString + "." + Environment.NewLine + ex.Message, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
            ' Removes the invoices already written from the grid, so a retry after fixing the
            ' cause posts only the remaining ones.
            NoņemtSaglabātos(Saglabati)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first Skaits rows, which matches the top-down order of saving. Math.Min keeps
    ''' the loop within the rows present, and zero removes nothing.
    ''' </summary>
    Private Sub NoņemtSaglabātos(Skaits As Integer)
        For i = 1 To Math.Min(Skaits, DataGridView1.Rows.Count)
            DataGridView1.Rows.RemoveAt(0)
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Passes the settings form to ParaditF. The account keys read in Button2 are per user, and
        ' the error messages there direct the user to the import settings.
        ParaditF(frmDatuImportsNoEstonia12xmlUzstadijumi)
    End Sub

    Private Sub frmDatuImportsNoEstonia12xml_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Drops the parsed file, so a reopened form needs Button1 again before saving.
        EI12 = Nothing
    End Sub

End Class
