' Loads incoming e-invoice XML files into a grid, then posts the valid ones to the accounting
' database as journal entries with lines. Button1_Click finds the import folder in the registry,
' passes every XML file to GetInfoFromEinvoice (one grid row per file), and paints cells red for a
' foreign registration number or a blocked date. Button2_Click reads 26 account settings, skips
' red rows, re-reads each remaining file, groups its lines by tax code, finds or creates the
' partner, and writes the header, lines, details and any PDF attachment before deleting the file.
' The grid carries the shared state: each row's Tag holds the file path, the RekVeids cell Tag
' holds "R" or "P", and a red back colour excludes the row.
Imports System.IO
Imports Msg.DMsg
Imports Zalktis.Zalktis_Ex


Public Class frmDatuImportsNoUniFiedPost

    ''' <summary>
    ''' Fills the grid from the import folder. A fresh load replaces the previous one, and saving
    ''' stays disabled unless at least one file is parsed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' These counters and the loop index are declared outside the Try block so the Catch block
        ' can write their values to the log.
        Dim Skaitlis As Integer
        Dim Skaitlis1 As Integer
        Dim i As Integer

        Try
            Dim Fails() As String
            ' The grid is cleared and saving disabled first, so a folder or settings error leaves
            ' nothing that can be saved. GetInfoFromEinvoice enables saving again after each row
            ' it parses.
            Me.DataGridView1.Rows.Clear()
            Me.Button2.Enabled = False
            Dim Importufails As String = ""

            ' The registry settings may sit either in a per-company subkey named after the company
            ' registration number or directly in this key.
            Dim SubKey As String = "SOFTWARE\FitekEinvoiceProxy"

            ' Looks up the company's own registration number under the key "NMR". It picks the
            ' registry settings here, and below it is compared with each invoice's own-party
            ' number.
            Dim nmr As String = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
            ' The per-company subkey is checked first and wins when its RegNr value matches. The
            ' shared key is used only if its RegNr matches instead. With no match the folder stays
            ' empty, which triggers the error message below.
            If Zalktis_C.Citi.Dažādi.GetValuesRegistry(SubKey & "\" & nmr, "RegNr") = nmr Then
                Importufails = Zalktis_C.Citi.Dažādi.GetValuesRegistry(SubKey & "\" & nmr, "DestinationFolder")
            ElseIf Zalktis_C.Citi.Dažādi.GetValuesRegistry(SubKey, "RegNr") = nmr Then
                Importufails = Zalktis_C.Citi.Dažādi.GetValuesRegistry(SubKey, "DestinationFolder")
            Else
                Importufails = ""
            End If

            ' With no matching registry settings there is no folder to read, so the load stops
            ' here and the grid stays empty.
            If Importufails = "" Then
                ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, "Nevar atrast iestatījumus Einvoice rēķinu nolasīšanai!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                Exit Sub
            End If

            ' The configured folder must exist. Otherwise Directory.GetFiles would throw, and the
            ' user would get only a log record instead of a message.
            If Not Zalktis.Zalktis_Citi.Dažādi.ExistDir(Importufails) Then
                ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, "FitekEinvoiceProxy uzstādījumos ir norādīta mape, kas nepastāv!" & Environment.NewLine & "Nevar nolasīt Einvoice rēķinus no neeksistējošās mapes!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                Exit Sub
            End If
            ' Reads only the top level of the folder, not subfolders. The "*.xml" pattern is
            ' matched by the .NET file enumeration rules, which also match longer extensions that
            ' begin with ".xml".
            Fails = IO.Directory.GetFiles(Importufails, "*.xml")
            ' An empty folder ends the load with a message. Saving stays disabled because the grid
            ' was cleared above.
            If Fails.Length > 0 Then
            Else
                ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, "Failu saņemšanas mapē nav neviena xml faila!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                Exit Sub
            End If


            ' Each file produces at most one grid row. A file without a Header table is reported
            ' and adds no row, and the loop goes on to the next file.
            For i = 0 To UBound(Fails)

                GetInfoFromEinvoice(Fails(i))

            Next


            ' The own registration number is read again and compared as text with the PašuID cell.
            ' A sales invoice puts the seller number there and a purchase invoice the buyer
            ' number, so either way it must be this company's.
            Dim Uznemuma_NMR As String = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

            Skaitlis1 = 0
            For i = 0 To Me.DataGridView1.Rows.Count - 1

                ' A red back colour works as the exclusion flag: Button2_Click tests exactly this
                ' colour to skip a row. For example, with 5 rows where 2 carry another company's
                ' number, Skaitlis1 ends at 2 and those 2 rows are skipped when saving.
                If Uznemuma_NMR <> Convert.ToString(Me.DataGridView1.Rows(i).Cells("PašuID").Value) Then
                    Me.DataGridView1.Rows(i).Cells("PašuID").Style.BackColor = Color.Red
                    Me.DataGridView1.Rows(i).Cells("PašuID").Style.SelectionBackColor = Color.DarkRed
                    Skaitlis1 += 1
                End If

            Next

            Skaitlis = 0
            For i = 0 To Me.DataGridView1.Rows.Count - 1

                ' Each row's invoice date is passed to the database check. Rows in a period the
                ' check reports as blocked get the same red marker on the Datums cell and are
                ' likewise skipped when saving.
                If Zalktis_DB.DatuPārbaude.IrBloketsDatums(Convert.ToDateTime(Me.DataGridView1.Rows(i).Cells("Datums").Value)) Then
                    Me.DataGridView1.Rows(i).Cells("Datums").Style.BackColor = Color.Red
                    Me.DataGridView1.Rows(i).Cells("Datums").Style.SelectionBackColor = Color.DarkRed
                    Skaitlis += 1
                End If

            Next

            ' These two columns are widened to fit all cells so the red-marked values are fully
            ' visible.
            Me.DataGridView1.Columns("PašuID").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Me.DataGridView1.Columns("Datums").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            ' These messages only inform the user. Rows that are not marked stay in the grid and
            ' can still be saved.
            If Skaitlis1 > 0 Then
                ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, $"Jums tabulā ir {Skaitlis1} rēķins(-i) ar citu saņēmēja registrācijas numuru un nevar saglabāt datubāzē!" & Environment.NewLine & "Pārējos rēķinus varēs.", MsgButtons.OK, MsgIcons.None, "")
            End If

            If Skaitlis > 0 Then
                ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, $"Jums tabulā ir {Skaitlis} rēķins(-i) ar datumu nobloķētā laika periodā un nevar saglabāt datubāzē!" & Environment.NewLine & "Pārējos rēķinus varēs.", MsgButtons.OK, MsgIcons.None, "")
            End If


        Catch ex As Exception
            ' Any failure while loading disables saving and is only logged. The log context
            ' carries the loop index and the number of foreign rows so the failing row can be
            ' located.
            Me.Button2.Enabled = False
            Logs.WriterExceptionLogRecord(ex, "i = " & i & ";a1 = " & Skaitlis1, Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Parses one e-invoice file into a new grid row. ReadXml infers a table for each repeated or
    ''' nested element (Header, Footer, InvoiceInformation, SellerParty, BuyerParty,
    ''' InvoiceSumGroup, VAT, Reference), and the method reads row 0 of each table. The file path
    ''' goes into the row Tag so Button2_Click can re-read and then delete the file.
    ''' </summary>
    Private Sub GetInfoFromEinvoice(Fails As String)

        Using importDS As New DataSet
            ' With no schema given, ReadXml infers the tables and adds parent-child key columns
            ' named like "InvoiceSumGroup_Id". The VAT filters below rely on those columns.
            importDS.ReadXml(Fails)

            ' A file without a Header element is reported, logged and skipped before any grid row
            ' is added. The skipped file stays in the folder.
            If Not importDS.Tables.Contains("Header") Then
                Zalktis.Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click  Izvēlētā importa failā nav nodes Header", Nothing)
                System.Windows.Forms.MessageBox.Show("Izvēlētā importa failā nav nodes Header" & Environment.NewLine &
                                      "Tāpēc tas nav pareizais fails un nevar ieimportēt!", Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            Else
                ' Only format version "1.2" is expected. A different version is reported and
                ' logged, and parsing of the file still goes on after the message.
                If CStr(importDS.Tables("Header").Rows(0).Item("Version")) <> "1.2" Then
                    Zalktis.Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click Izvēlētā importa failā nav Version vērtības 1.2 tabulā Header", Nothing)
                    System.Windows.Forms.MessageBox.Show("Izvēlētā importa failā nav nodes Header, Version vērtības" & Environment.NewLine &
                                                 "Tāpēc tas nav pareizais faila versija un nevar ieimportēt! " & Environment.NewLine &
                                                 "Par to informējiet Zalktis izstrādātāju", Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                End If
            End If

            ' Each file is expected to hold exactly one invoice, since only row 0 of each table is
            ' read. Any other count is reported and logged, and the row is still added.
            If CInt(importDS.Tables("Footer").Rows(0).Item("TotalNumberInvoices")) <> 1 Then
                Zalktis.Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click Izvēlētā importa failā TotalNumberInvoices atškiras no 1. Ir: " & CInt(importDS.Tables("Footer").Rows(0).Item("TotalNumberInvoices")), Nothing)
                System.Windows.Forms.MessageBox.Show("Izvēlētā importa failā nav 1 rēķins, bet ir neparedzēts cits skaits: " & CInt(importDS.Tables("Footer").Rows(0).Item("TotalNumberInvoices")) & Environment.NewLine &
                                                 "Tāpēc tas nav paredzēts importēšanai! " & Environment.NewLine &
                                                 "Par to informējiet Zalktis izstrādātāju", Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If

            Try
                ' A new row is appended. Every write below targets the last row, Rows.Count - 1,
                ' so nothing else may add rows to the grid while this runs.
                Me.DataGridView1.Rows.Add()
                ' The Tax and PVNlikme cells start with a "-" tag. Only the rate cell value is
                ' changed later; these tags are not.
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Tax").Tag = "-"
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNlikme").Tag = "-"
                ' The row Tag holds the full file path. Button2_Click re-reads the complete
                ' invoice from it and deletes the file once the invoice is saved.
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Tag = Fails

                ' Invoice direction comes from InvoiceContentCode. Only "SalesInvoice" is treated
                ' as a sale (tag "R"), in which the company is the seller and the partner is the
                ' buyer. Any other code, or a missing column, is treated as a purchase (tag "P")
                ' with the roles swapped.
                If importDS.Tables("InvoiceInformation").Columns.Contains("InvoiceContentCode") Then

                    If CStr(importDS.Tables("InvoiceInformation").Rows(0).Item("InvoiceContentCode")) = "SalesInvoice" Then
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Value = "Realizācija"
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Tag = "R"
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PašuID").Value = CStr(importDS.Tables("SellerParty").Rows(0).Item("RegNumber"))
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Partneris").Value = CStr(importDS.Tables("BuyerParty").Rows(0).Item("Name"))
                        ' The buyer's registration and VAT numbers are optional in the file. A
                        ' missing column gives an empty string, and Convert.ToString turns a
                        ' DBNull value into "" as well.
                        If importDS.Tables("BuyerParty").Columns.Contains("RegNumber") Then
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RegNr").Value = Convert.ToString(importDS.Tables("BuyerParty").Rows(0).Item("RegNumber"))
                        Else
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RegNr").Value = ""
                        End If

                        If importDS.Tables("BuyerParty").Columns.Contains("VATRegNumber") Then
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = Convert.ToString(importDS.Tables("BuyerParty").Rows(0).Item("VATRegNumber"))
                        Else
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = ""
                        End If

                    Else
                        ' Purchase with an explicit non-sales content code. Here the seller's
                        ' registration and VAT numbers are read with CStr and without a column
                        ' check.
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Value = "Pirkšana"
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Tag = "P"
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PašuID").Value = CStr(importDS.Tables("BuyerParty").Rows(0).Item("RegNumber"))
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Partneris").Value = CStr(importDS.Tables("SellerParty").Rows(0).Item("Name"))
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RegNr").Value = CStr(importDS.Tables("SellerParty").Rows(0).Item("RegNumber"))
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = CStr(importDS.Tables("SellerParty").Rows(0).Item("VATRegNumber"))
                    End If

                Else
                    ' No content code at all is also treated as a purchase. This branch, unlike
                    ' the one above, tolerates missing seller number columns.
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Value = "Pirkšana"
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RekVeids").Tag = "P"
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PašuID").Value = CStr(importDS.Tables("BuyerParty").Rows(0).Item("RegNumber"))
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Partneris").Value = CStr(importDS.Tables("SellerParty").Rows(0).Item("Name"))
                    If importDS.Tables("SellerParty").Columns.Contains("RegNumber") Then
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RegNr").Value = Convert.ToString(importDS.Tables("SellerParty").Rows(0).Item("RegNumber"))
                    Else
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("RegNr").Value = ""
                    End If

                    If importDS.Tables("SellerParty").Columns.Contains("VATRegNumber") Then
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = Convert.ToString(importDS.Tables("SellerParty").Rows(0).Item("VATRegNumber"))
                    Else
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = ""
                    End If

                End If

                ' Date, document name and number come from the single InvoiceInformation row. The
                ' date cell holds a DateTime that Button1_Click later checks against blocked
                ' periods.
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Datums").Value = Convert.ToDateTime(importDS.Tables("InvoiceInformation").Rows(0).Item("InvoiceDate"))
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Dokuments").Value = CStr(importDS.Tables("InvoiceInformation").Rows(0).Item("DocumentName"))
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("DokNr").Value = CStr(importDS.Tables("InvoiceInformation").Rows(0).Item("InvoiceNumber"))

                ' TotalSum is the gross amount. The net and VAT amounts are filled in below from
                ' whichever source the file provides.
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("SummaArPVN").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(importDS.Tables("InvoiceSumGroup").Rows(0).Item("TotalSum"))
                Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Valūta").Value = CStr(importDS.Tables("InvoiceSumGroup").Rows(0).Item("Currency"))
                ' When the VAT table has the inferred link column, only VAT rows under the first
                ' InvoiceSumGroup (id 0) are used. Per-item VAT rows link to ItemEntry instead, so
                ' they are excluded.
                If importDS.Tables.Contains("VAT") Then
                    If importDS.Tables("VAT").Columns.Contains("vatId") And importDS.Tables("VAT").Columns.Contains("InvoiceSumGroup_Id") Then
                        ' The three categories are tested in order TAX, TAXEX, NOTTAX, and each
                        ' match overwrites the cells the previous one set. For example, a file
                        ' with both TAX and NOTTAX summary rows ends up showing the NOTTAX sums
                        ' with the rate cell "-".
                        Dim rows() As DataRow = importDS.Tables("VAT").Select("vatId = 'TAX' and InvoiceSumGroup_Id = 0")
                        If rows.Length > 0 Then
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Summa").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows(0).Item("SumBeforeVAT"))
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVN").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows(0).Item("VATSum"))
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNlikme").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows(0).Item("VATRate"))
                            ' The Tax column shows the first Reference row's InformationContent
                            ' whenever a VAT summary category is matched.
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Tax").Value = Convert.ToString(importDS.Tables("Reference").Rows(0).Item("InformationContent"))
                        End If

                        Dim rows1() As DataRow = importDS.Tables("VAT").Select("vatId = 'TAXEX' and InvoiceSumGroup_Id = 0")
                        If rows1.Length > 0 Then
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Summa").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows1(0).Item("SumBeforeVAT"))
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVN").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows1(0).Item("VATSum"))
                            ' Exempt and non-taxable categories carry no rate, so the rate cell
                            ' shows "-" instead of a number.
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNlikme").Value = "-"
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Tax").Value = Convert.ToString(importDS.Tables("Reference").Rows(0).Item("InformationContent"))
                        End If

                        Dim rows2() As DataRow = importDS.Tables("VAT").Select("vatId = 'NOTTAX' and InvoiceSumGroup_Id = 0")
                        If rows2.Length > 0 Then
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Summa").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows2(0).Item("SumBeforeVAT"))
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVN").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(rows2(0).Item("VATSum"))
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVNlikme").Value = "-"
                            Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Tax").Value = Convert.ToString(importDS.Tables("Reference").Rows(0).Item("InformationContent"))
                        End If

                    Else
                        ' When the VAT table lacks the link columns, the net and VAT amounts come
                        ' from the invoice totals in InvoiceSumGroup instead.
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Summa").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(importDS.Tables("InvoiceSumGroup").Rows(0).Item("InvoiceSum"))
                        Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVN").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(importDS.Tables("InvoiceSumGroup").Rows(0).Item("TotalVATSum"))
                    End If
                Else
                    ' With no VAT table at all, only the net amount is known and the VAT cell
                    ' shows "-".
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("Summa").Value = Zalktis.Zalktis_Citi.Dažādi.CipObjToDec(importDS.Tables("InvoiceSumGroup").Rows(0).Item("InvoiceSum"))
                    Me.DataGridView1.Rows(Me.DataGridView1.Rows.Count - 1).Cells("PVN").Value = "-"
                End If

                ' One parsed file is enough to allow saving. A later file that fails parsing
                ' disables the button again, and the next successful file re-enables it.
                Me.Button2.Enabled = True
            Catch ex As Exception
                ' A parsing failure leaves the half-filled row in the grid. The error is logged
                ' under this method's name and no message is shown.
                Me.Button2.Enabled = False
                Logs.WriterExceptionLogRecord(ex, "GetInfoFromEinvoice", Logs.Channels.FileDbPaz)
            End Try
        End Using

    End Sub


    Private Sub frmDatuImportsNoUniFiedPost_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception
            Zalktis.Zalktis_Citi.ErrorSystem.KludaEx("frmDatuImportsNoUnifiedPost:frmDatuImports_Load", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the label's text through the shell, so a web address opens in the default browser. Any
    ''' failure is caught so the form stays open.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Process.Start(LinkLabel1.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as the first link label: the text is started through the shell and errors are caught.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Process.Start(LinkLabel2.Text)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves every grid row that is not marked red as a journal entry with detail lines. Each
    ''' invoice file is re-read in full, so the grid only selects which files to save and supplies
    ''' partner, date and document data. The file is deleted after its entry is written.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Accounts for posting, grouped by direction and tax code. The purchase accounts cover
        ' codes s, z, e, o and ae plus the VAT accounts. The sales accounts cover the same codes,
        ' with two separate VAT accounts for s and z.
        Dim DebKontsPrecem As String
        Dim DebKontsPVN As String
        Dim KrKontsMaksa As String
        Dim DebKontsPrecem0 As String
        Dim DebKontsPVN0 As String
        Dim KrKontsMaksa0 As String

        Dim DebKontsPrecemNePVN As String
        Dim KrKontsMaksaNePVN As String

        Dim DebKontsPrecemNeNV As String
        Dim KrKontsMaksaNeNV As String

        Dim PirkReversaisPVNDeb As String
        Dim PirkReversaisPVNKr As String
        Dim PirkReversaisPVNDPVN As String
        Dim PirkReversaisPVNKrPVN As String

        Dim IzejPavadzimDeb As String
        Dim IzejPavadzimKre As String
        Dim IzejPavadzimPVN As String

        Dim Realiz0Deb As String
        Dim Realiz0Kre As String
        Dim RealizPVN0Konts As String

        Dim RealizNeAPDeb As String
        Dim RealizNeAPKre As String

        Dim RealizNePPVNDeb As String
        Dim RealizNePPVNKre As String

        Dim RealReversaisPVNDeb As String
        Dim RealReversaisPVNKr As String

        Dim IzmantokontParaugu As Boolean

        Dim i As Integer
        Dim ShowDialogAtb As DialogResult

        Try
            ' An empty grid means nothing was loaded, so the method stops before touching the
            ' settings.
            If Me.DataGridView1.Rows.Count = 0 Then
                ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nevienu rēķinu informācija nav ielādēta!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                Exit Sub
            End If

            ' GetMultiKeyValuesbyUserID returns the values in the same order as the 26 keys given.
            ' The index assignments below depend on that order, so a key added or moved here must
            ' be matched in the indices.
            Dim RekvizitiResult() As String = Zalktis_DB.DatuIegūšana.GetMultiKeyValuesbyUserID({"unifiedpost-ienakrekizdevumukonts", "unifiedpost-ienakrekpvnkonts", "unifiedpost-ienakrekkreditakonts",
                                                                                                 "unifiedpost-ienakrekizdevumukonts0", "unifiedpost-ienakrekpvnkonts0", "unifiedpost-ienakrekkreditakonts0",
                                                                                                 "unifiedpost-ienakrekizdevumukontsneapliek", "unifiedpost-ienakrekkreditakontsneapliek",
                                                                                                 "unifiedpost-ienakrekizdevumukontsnepiemero", "unifiedpost-ienakrekkreditakontsnepiemero",
                                                                                                 "unifiedpost-pirksreversaispvn_izdevkonts", "unifiedpost-pirksreversaispvn_kreditakonts", "unifiedpost-pirksreversaispvn_debetsPVN", "unifiedpost-pirksreversaispvn_kreditsPVN",
                                                                                                  "unifiedpost-izejrekdebetakonts", "unifiedpost-izejrekrealizacijaskonts", "unifiedpost-izejrekpvnkonts",
                                                                                                  "unifiedpost-real0_debetskonts", "unifiedpost-real0_realkonts", "unifiedpost-real0_pvnkonts",
                                                                                                  "unifiedpost-realneapliek_debetskonts", "unifiedpost-realneapliek_realkonts",
                                                                                                  "unifiedpost-realnepiemero_debetskonts", "unifiedpost-realnepiemero_realkonts",
                                                                                                  "unifiedpost-Realreverspvn_deb", "unifiedpost-Realreverspvn_real"})

            DebKontsPrecem = RekvizitiResult(0)
            DebKontsPVN = RekvizitiResult(1)
            KrKontsMaksa = RekvizitiResult(2)
            DebKontsPrecem0 = RekvizitiResult(3)
            DebKontsPVN0 = RekvizitiResult(4)
            KrKontsMaksa0 = RekvizitiResult(5)

            DebKontsPrecemNePVN = RekvizitiResult(6)
            KrKontsMaksaNePVN = RekvizitiResult(7)

            DebKontsPrecemNeNV = RekvizitiResult(8)
            KrKontsMaksaNeNV = RekvizitiResult(9)

            PirkReversaisPVNDeb = RekvizitiResult(10)
            PirkReversaisPVNKr = RekvizitiResult(11)
            PirkReversaisPVNDPVN = RekvizitiResult(12)
            PirkReversaisPVNKrPVN = RekvizitiResult(13)

            IzejPavadzimDeb = RekvizitiResult(14)
            IzejPavadzimKre = RekvizitiResult(15)
            IzejPavadzimPVN = RekvizitiResult(16)

            Realiz0Deb = RekvizitiResult(17)
            Realiz0Kre = RekvizitiResult(18)
            RealizPVN0Konts = RekvizitiResult(19)

            RealizNeAPDeb = RekvizitiResult(20)
            RealizNeAPKre = RekvizitiResult(21)

            RealizNePPVNDeb = RekvizitiResult(22)
            RealizNePPVNKre = RekvizitiResult(23)

            RealReversaisPVNDeb = RekvizitiResult(24)
            RealReversaisPVNKr = RekvizitiResult(25)


            ' Every one of the 26 accounts must be at least 2 characters long. An empty or
            ' one-character value such as "6" blocks saving for all invoices, while "61" passes.
            IzmantokontParaugu = True
            If DebKontsPrecem.Length < 2 Then IzmantokontParaugu = False
            If DebKontsPVN.Length < 2 Then IzmantokontParaugu = False
            If KrKontsMaksa.Length < 2 Then IzmantokontParaugu = False
            If DebKontsPrecem0.Length < 2 Then IzmantokontParaugu = False
            If DebKontsPVN0.Length < 2 Then IzmantokontParaugu = False
            If KrKontsMaksa0.Length < 2 Then IzmantokontParaugu = False

            If DebKontsPrecemNePVN.Length < 2 Then IzmantokontParaugu = False
            If KrKontsMaksaNePVN.Length < 2 Then IzmantokontParaugu = False

            If DebKontsPrecemNeNV.Length < 2 Then IzmantokontParaugu = False
            If KrKontsMaksaNeNV.Length < 2 Then IzmantokontParaugu = False

            If PirkReversaisPVNDeb.Length < 2 Then IzmantokontParaugu = False
            If PirkReversaisPVNKr.Length < 2 Then IzmantokontParaugu = False
            If PirkReversaisPVNDPVN.Length < 2 Then IzmantokontParaugu = False
            If PirkReversaisPVNKrPVN.Length < 2 Then IzmantokontParaugu = False

            If IzejPavadzimDeb.Length < 2 Then IzmantokontParaugu = False
            If IzejPavadzimKre.Length < 2 Then IzmantokontParaugu = False
            If IzejPavadzimPVN.Length < 2 Then IzmantokontParaugu = False

            If Realiz0Deb.Length < 2 Then IzmantokontParaugu = False
            If Realiz0Kre.Length < 2 Then IzmantokontParaugu = False
            If RealizPVN0Konts.Length < 2 Then IzmantokontParaugu = False

            If RealizNeAPDeb.Length < 2 Then IzmantokontParaugu = False
            If RealizNeAPKre.Length < 2 Then IzmantokontParaugu = False

            If RealizNePPVNDeb.Length < 2 Then IzmantokontParaugu = False
            If RealizNePPVNKre.Length < 2 Then IzmantokontParaugu = False

            If RealReversaisPVNDeb.Length < 2 Then IzmantokontParaugu = False
            If RealReversaisPVNKr.Length < 2 Then IzmantokontParaugu = False

            If Not IzmantokontParaugu Then
                ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķinu importēšanai nu Unifiedpost sistēmas uzstādījumos ir nepieciešams " & Environment.NewLine &
                                                                     "ievadīt pirkšanas un pārdošanas rēķinu kontēšanai" & Environment.NewLine &
                                                                     "nepieciešamos grāmatvedības kontus!" & Environment.NewLine &
                                                                     "Rēķinu saglabāšana ir pārtraukta! Ievadiet uzstādījumos nepieciešamos kontus!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                Exit Sub
            End If

            Dim AtrastiRekini As Integer = 0
            Dim PVN_likme As Decimal = Nothing
            Dim TaxCodeV As String = ""
            Dim PaPavadzit As Decimal = Nothing

            ' Counts rows with neither red marker. The same two-colour test is repeated in the
            ' save loop, so both places must change together.
            For i = 0 To Me.DataGridView1.Rows.Count - 1
                If Me.DataGridView1.Rows(i).Cells("PašuID").Style.BackColor <> Color.Red And Me.DataGridView1.Rows(i).Cells("Datums").Style.BackColor <> Color.Red Then
                    AtrastiRekini += 1
                End If
            Next
            If AtrastiRekini = 0 Then
                ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nav nevienu derīgu rēķinu, ko ieimportēt datubāzē!", MsgButtons.OK, MsgIcons.None, "")
                Exit Sub
            End If

            ' Only a Yes answer continues. Anything else ends the method with nothing written.
            ShowDialogAtb = ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, $"Ir derīgs(-i) {AtrastiRekini} rēķins(-i), kurus var ieimportēt datubāzē!" & Environment.NewLine &
                                                "Vai turpināt ieimportēšanu?", MsgButtons.YesNo, MsgIcons.None, "")

            If ShowDialogAtb <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If

            Dim drName As String = ""

            ' One entry object is filled per invoice and replaced after each invoice. The line and
            ' detail lists are built separately and attached to it just before the database calls.
            Dim GrāmatojumsDati As New GramatojumsData
            GrāmatojumsDati.Hronokonts = New List(Of HronokontData)
            GrāmatojumsDati.PZRevizīti = New List(Of PZrekvizitiData)

            Dim GramatojumsDatiHk As New List(Of HronokontData)
            Dim GramatojumsDatiPZR As New List(Of PZrekvizitiData)

            ' These working records are filled field by field. A new instance is created after
            ' each Add, so every list entry is built on its own object.
            Dim GramatojumsDatiHkRec As New HronokontData
            Dim GramatojumsDatiPZRRec As New PZrekvizitiData

            Dim PastāvKlientsVaiPpv1 As Integer
            Dim skaitits As Integer

            Dim skaititajs1 As Integer = 0

            ' Each unmarked row is saved in turn. Rows already written stay in the database even
            ' if a later row fails.
            For skaitits = 0 To Me.DataGridView1.Rows.Count - 1

                If Me.DataGridView1.Rows(skaitits).Cells("PašuID").Style.BackColor <> Color.Red And Me.DataGridView1.Rows(skaitits).Cells("Datums").Style.BackColor <> Color.Red Then

                    'Pārvietojamies pa tabulām atrodam arī Maksājuma datumus
                    Using GDDS As New DataSet
                        ' The file is re-read from the path stored in the row Tag. Item lines,
                        ' per-item VAT, units, tax codes, the due date and the attachment come
                        ' only from here.
                        GDDS.ReadXml(Me.DataGridView1.Rows(skaitits).Tag.ToString)
                        ' Two working tables are added to the loaded DataSet. Kontejumi gets one
                        ' row per invoice item, and Tax gets one row per distinct VAT rate and tax
                        ' code pair.
                        GDDS.Tables.Add("Kontejumi")
                        ' Columns added without a type hold strings: the file's amounts go in through
                        ' CipObjToDec and are read back with Convert.ToDecimal in the same culture.
                        GDDS.Tables("Kontejumi").Columns.Add("ItemEntry_ID")
                        GDDS.Tables("Kontejumi").Columns.Add("Description")
                        GDDS.Tables("Kontejumi").Columns.Add("ItemSum")
                        GDDS.Tables("Kontejumi").Columns.Add("ItemTotal")
                        GDDS.Tables("Kontejumi").Columns.Add("VAT_VATRate")
                        GDDS.Tables("Kontejumi").Columns.Add("ItemDetailsInfo_ItemUnit")
                        GDDS.Tables("Kontejumi").Columns.Add("ItemDetailsInfo_ItemAmount")
                        GDDS.Tables("Kontejumi").Columns.Add("ItemDetailsInfo_ItemPrice")
                        GDDS.Tables("Kontejumi").Columns.Add("TaxCode")
                        GDDS.Tables("Kontejumi").Columns.Add("DebetAccount")
                        GDDS.Tables("Kontejumi").Columns.Add("CreditAccount")

                        GDDS.Tables.Add("Tax")
                        GDDS.Tables("Tax").Columns.Add("VATRate")
                        GDDS.Tables("Tax").Columns.Add("VATSum")
                        GDDS.Tables("Tax").Columns.Add("TaxCode")
                        GDDS.Tables("Tax").Columns.Add("DebetAccount")
                        GDDS.Tables("Tax").Columns.Add("CreditAccount")

                        ' The partner is looked up by registration number, then by VAT number,
                        ' then by name, and each lookup is tried only while the result is still
                        ' -1. A key of 3 characters or fewer is not used for lookup. For example,
                        ' an empty RegNr skips straight to the VAT number.
                        PastāvKlientsVaiPpv1 = -1

                        If Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("RegNr").Value).Length > 3 Then PastāvKlientsVaiPpv1 = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("RegNr").Value))
                        If PastāvKlientsVaiPpv1 = -1 And Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("PVNNr").Value).Length > 3 Then PastāvKlientsVaiPpv1 = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("PVNNr").Value))
                        If PastāvKlientsVaiPpv1 = -1 And Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("Partneris").Value).Length > 3 Then PastāvKlientsVaiPpv1 = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("Partneris").Value), "")

                        ' An existing partner ID is reused. Otherwise a new partner is created
                        ' from the grid's name, registration number and VAT number, and its
                        ' returned ID is used.
                        If PastāvKlientsVaiPpv1 <> -1 Then
                            GrāmatojumsDati.PersonalID = PastāvKlientsVaiPpv1
                        Else
                            GrāmatojumsDati.PersonalID = Zalktis_DB.DatuIevade.AddPersonal(-1, Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("Partneris").Value), "", "", "", "", "", "", "", Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("RegNr").Value), Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("PVNNr").Value), "", 0, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                        End If

                        ' The invoice date serves as both the document date and the creation date
                        ' of the entry.
                        GrāmatojumsDati.Datums = Convert.ToDateTime(Me.DataGridView1.Rows(skaitits).Cells("Datums").Value)
                        GrāmatojumsDati.SagDatums = GrāmatojumsDati.Datums
                        GrāmatojumsDati.DocName = Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("Dokuments").Value)
                        GrāmatojumsDati.DocNr = Convert.ToString(Me.DataGridView1.Rows(skaitits).Cells("DokNr").Value)

                        ' IIf returns Object, hence the ToString call. Tag "R" gives a sales basis
                        ' text and anything else a purchase basis text.
                        GrāmatojumsDati.Pamatojums = IIf(Me.DataGridView1.Rows(skaitits).Cells("RekVeids").Tag.ToString = "R", "Pārdošanas", "Pirkuma").ToString & " rēķins, importēts no Unifiedpost sistēmas"

                        ' The payment due date comes from the first PaymentInfo row of the file.
                        GrāmatojumsDati.DatumsTerm = Convert.ToDateTime(GDDS.Tables("PaymentInfo").Rows(0).Item("PayDueDate"))
                        GrāmatojumsDati.Fadr = ""
                        GrāmatojumsDati.Kadr = ""
                        ' The entry type is 8 for a sale and 9 for a purchase. It may be
                        ' overridden to 17 further down.
                        GrāmatojumsDati.Tips = Convert.ToInt32(IIf(Me.DataGridView1.Rows(skaitits).Cells("RekVeids").Tag.ToString = "R", 8, 9))
                        GrāmatojumsDati.ValutasKods = CStr(Me.DataGridView1.Rows(skaitits).Cells("Valūta").Value).Trim
                        ' Each ItemEntry row is joined to its VAT, ItemDetailInfo and TaxCode rows
                        ' through the inferred ItemEntry_Id column, taking the first match each
                        ' time. Its amounts are copied into Kontejumi.
                        For Each dr As DataRow In GDDS.Tables("ItemEntry").Rows
                            GDDS.Tables("Kontejumi").Rows.Add()

                            Dim ItemEntry_ID As Integer = Convert.ToInt32(dr.Item("ItemEntry_ID"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemEntry_ID") = ItemEntry_ID
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("Description") = Convert.ToString(dr.Item("Description"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemSum") = Zalktis_Citi.Dažādi.CipObjToDec(dr.Item("ItemSum"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemTotal") = Zalktis_Citi.Dažādi.CipObjToDec(dr.Item("ItemTotal"))

                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("VAT_VATRate") = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("VAT").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("VATRate"))

                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemDetailsInfo_ItemUnit") = Convert.ToString(GDDS.Tables("ItemDetailInfo").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("ItemUnit"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemDetailsInfo_ItemAmount") = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("ItemDetailInfo").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("ItemAmount"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("ItemDetailsInfo_ItemPrice") = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("ItemDetailInfo").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("ItemPrice"))
                            GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("TaxCode") = Convert.ToString(GDDS.Tables("ItemReserve").Select("InformationName= 'TaxCode' AND ItemEntry_ID = " & ItemEntry_ID)(0).Item("InformationContent"))

                            ' Items with tax code "e" or "o" get the rate -1 in their working row,
                            ' so their line is written with a VAT text of "-1".
                            If Convert.ToString(GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("TaxCode")).ToLower = "e" Or Convert.ToString(GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("TaxCode")).ToLower = "o" Then
                                GDDS.Tables("Kontejumi").Rows(GDDS.Tables("Kontejumi").Rows.Count - 1).Item("VAT_VATRate") = -1D
                            End If

                            ' Item VAT is summed into the Tax table keyed by rate and tax code.
                            ' The rate's decimal comma is replaced with a point because
                            ' DataTable.Select expressions parse numbers with a point whatever the
                            ' culture. For example, two "S" items at rate 21 with VAT 10.50 and
                            ' 4.20 give one Tax row with VATSum 14.70.
                            PVN_likme = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("VAT").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("VATRate"))
                            TaxCodeV = Convert.ToString(GDDS.Tables("ItemReserve").Select("InformationName= 'TaxCode' AND ItemEntry_ID = " & ItemEntry_ID)(0).Item("InformationContent"))
                            Dim drs() As DataRow = GDDS.Tables("Tax").Select("VatRate = " & PVN_likme.ToString.Replace(",", ".") & "AND TaxCode = '" & TaxCodeV & "'")
                            If drs.Length > 0 Then
                                ' Tax columns hold strings, so the running sum is converted to
                                ' Decimal, added to and stored back as text.
                                drs(0).Item("VatSum") = Convert.ToDecimal(drs(0).Item("VatSum")) + Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("VAT").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("VATSum"))
                            Else
                                GDDS.Tables("Tax").Rows.Add()
                                GDDS.Tables("Tax").Rows(GDDS.Tables("Tax").Rows.Count - 1).Item("VATRate") = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("VAT").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("VATRate"))
                                GDDS.Tables("Tax").Rows(GDDS.Tables("Tax").Rows.Count - 1).Item("VATSum") = Zalktis_Citi.Dažādi.CipObjToDec(GDDS.Tables("VAT").Select("ItemEntry_Id = " & ItemEntry_ID)(0).Item("VATSum"))
                                GDDS.Tables("Tax").Rows(GDDS.Tables("Tax").Rows.Count - 1).Item("TaxCode") = Convert.ToString(GDDS.Tables("ItemReserve").Select("InformationName= 'TaxCode' AND ItemEntry_ID = " & ItemEntry_ID)(0).Item("InformationContent"))
                            End If
                        Next


                        ' For a purchase, each item line gets its debit and credit accounts from
                        ' its tax code. An unknown code shows a message and the line keeps no
                        ' accounts.
                        If Me.DataGridView1.Rows(skaitits).Cells("RekVeids").Tag.ToString.ToLower = "p" Then
                            For Each Kontejums As DataRow In GDDS.Tables("Kontejumi").Rows
                                If Kontejums("TaxCode").ToString.ToLower = "s" Then
                                    Kontejums("DebetAccount") = DebKontsPrecem
                                    Kontejums("CreditAccount") = KrKontsMaksa
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "z" Then
                                    Kontejums("DebetAccount") = DebKontsPrecem0
                                    Kontejums("CreditAccount") = KrKontsMaksa0
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "e" Then
                                    Kontejums("DebetAccount") = DebKontsPrecemNePVN
                                    Kontejums("CreditAccount") = KrKontsMaksaNePVN
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "o" Then
                                    Kontejums("DebetAccount") = DebKontsPrecemNeNV
                                    Kontejums("CreditAccount") = KrKontsMaksaNeNV
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "ae" Then
                                    Kontejums("DebetAccount") = PirkReversaisPVNDeb
                                    Kontejums("CreditAccount") = PirkReversaisPVNKr
                                    ' For reverse-charge lines the net amount is kept in
                                    ' PaPavadzit. It holds the ItemSum of the most recently
                                    ' processed "ae" line.
                                    PaPavadzit = Convert.ToDecimal(Kontejums("ItemSum"))
                                Else
                                    ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūda, rēķinam preču rindiņai ar TaxCode " & Kontejums("TaxCode").ToString.ToLower & " nav nosacījumu kontēšanai, pārtraukta rēķinu apstrāde!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                                End If

                            Next

                            ' The purchase VAT accounts are set first as defaults, so "e" and "o"
                            ' tax rows keep them. The "s", "z" and "ae" codes then set their own
                            ' accounts.
                            For Each Tax As DataRow In GDDS.Tables("Tax").Rows
                                Tax("DebetAccount") = DebKontsPVN
                                Tax("CreditAccount") = KrKontsMaksa
                                If Tax("TaxCode").ToString.ToLower = "s" Then
                                    Tax("DebetAccount") = DebKontsPVN
                                    Tax("CreditAccount") = KrKontsMaksa
                                ElseIf Tax("TaxCode").ToString.ToLower = "z" Then
                                    Tax("DebetAccount") = DebKontsPVN0
                                    Tax("CreditAccount") = KrKontsMaksa0
                                ElseIf Tax("TaxCode").ToString.ToLower = "e" Then
                                ElseIf Tax("TaxCode").ToString.ToLower = "o" Then
                                ElseIf Tax("TaxCode").ToString.ToLower = "ae" Then
                                    Tax("DebetAccount") = PirkReversaisPVNDPVN
                                    Tax("CreditAccount") = PirkReversaisPVNKrPVN
                                    ' For reverse charge the rate is set to 21 and the VAT is
                                    ' recomputed from the kept net amount and rounded with Apalot.
                                    ' For example, a net of 200.00 gives 200.00 × 21 / 100 =
                                    ' 42.00.
                                    Tax("VatRate") = 21D
                                    Tax("VATSum") = Zalktis_Citi.Dažādi.Apalot(PaPavadzit * Convert.ToDecimal(Tax("VATRate")) / 100)
                                Else
                                    ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūda, rēķina tax rindiņai  TaxCode " & Tax("TaxCode").ToString.ToLower & " nav nosacījumu kontēšanai, pārtraukta rēķinu apstrāde!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                                End If
                            Next

                        ElseIf Me.DataGridView1.Rows(skaitits).Cells("RekVeids").Tag.ToString.ToLower = "r" Then
                            For Each Kontejums As DataRow In GDDS.Tables("Kontejumi").Rows
                                If Kontejums("TaxCode").ToString.ToLower = "s" Then
                                    Kontejums("DebetAccount") = IzejPavadzimDeb
                                    Kontejums("CreditAccount") = IzejPavadzimKre
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "z" Then
                                    Kontejums("DebetAccount") = Realiz0Deb
                                    Kontejums("CreditAccount") = Realiz0Kre
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "e" Then
                                    Kontejums("DebetAccount") = RealizNeAPDeb
                                    Kontejums("CreditAccount") = RealizNeAPKre
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "o" Then
                                    Kontejums("DebetAccount") = RealizNePPVNDeb
                                    Kontejums("CreditAccount") = RealizNePPVNKre
                                ElseIf Kontejums("TaxCode").ToString.ToLower = "ae" Then
                                    Kontejums("DebetAccount") = RealReversaisPVNDeb
                                    Kontejums("CreditAccount") = RealReversaisPVNKr
                                Else
                                    ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūda, rēķinam preču rindiņai ar TaxCode " & Kontejums("TaxCode").ToString.ToLower & " nav nosacījumu kontēšanai, pārtraukta rēķinu apstrāde!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                                End If

                            Next

                            For Each Tax As DataRow In GDDS.Tables("Tax").Rows
                                ' The sales VAT for "s" and "z" is posted from the customer debit
                                ' account to the matching VAT account.
                                If Tax("TaxCode").ToString.ToLower = "s" Then
                                    Tax("DebetAccount") = IzejPavadzimDeb
                                    Tax("CreditAccount") = IzejPavadzimPVN
                                ElseIf Tax("TaxCode").ToString.ToLower = "z" Then
                                    Tax("DebetAccount") = Realiz0Deb
                                    Tax("CreditAccount") = RealizPVN0Konts
                                ElseIf Tax("TaxCode").ToString.ToLower = "e" Then
                                ElseIf Tax("TaxCode").ToString.ToLower = "o" Then
                                ElseIf Tax("TaxCode").ToString.ToLower = "ae" Then
                                Else
                                    ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūda, rēķina tax rindiņai  TaxCode " & Tax("TaxCode").ToString.ToLower & " nav nosacījumu kontēšanai, pārtraukta rēķinu apstrāde!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                                End If
                            Next
                        End If

                        ' Each item becomes a line of type 1 with price, quantity, unit text, net
                        ' sum and description. The sum is written to both amount fields.
                        For Each drr As DataRow In GDDS.Tables("Kontejumi").Rows

                            GramatojumsDatiHkRec.AkcizeMarka = ""
                            GramatojumsDatiHkRec.Cena = Convert.ToDouble(Convert.ToDecimal(drr.Item("ItemDetailsInfo_ItemPrice")))
                            GramatojumsDatiHkRec.DDaudzums = Convert.ToDecimal(drr.Item("ItemDetailsInfo_ItemAmount"))
                            GramatojumsDatiHkRec.HronoKontID = -1
                            GramatojumsDatiHkRec.DKonts = Convert.ToString(drr.Item("DebetAccount"))
                            GramatojumsDatiHkRec.KKonts = Convert.ToString(drr.Item("CreditAccount"))
                            GramatojumsDatiHkRec.Partija = ""
                            GramatojumsDatiHkRec.PreceID = "0"
                            ' The rate is written as text with a point separator and any ".0"
                            ' removed. For example, 12.0 becomes "12", and the -1 given to "e" or
                            ' "o" items stays "-1".
                            GramatojumsDatiHkRec.PVN = Convert.ToDecimal(drr.Item("VAT_VATRate")).ToString.Replace(",", ".").Replace(".0", "")
                            GramatojumsDatiHkRec.Rezerve1 = ""
                            GramatojumsDatiHkRec.Rezerve2 = Convert.ToString(drr.Item("ItemDetailsInfo_ItemUnit"))
                            GramatojumsDatiHkRec.Rezerve3 = ""
                            GramatojumsDatiHkRec.Summa = Convert.ToDecimal(drr.Item("ItemSum"))
                            GramatojumsDatiHkRec.SummaLVL = Convert.ToDecimal(drr.Item("ItemSum"))
                            GramatojumsDatiHkRec.Text = Convert.ToString(drr.Item("Description"))
                            GramatojumsDatiHkRec.Tips = 1

                            GramatojumsDatiHk.Add(GramatojumsDatiHkRec)
                            GramatojumsDatiHkRec = New HronokontData
                        Next

                        ' Only "s" and "z" tax rows become VAT lines of type 3, with quantity 1,
                        ' price 0, the rounded VAT sum and the rate text as description.
                        For Each drr As DataRow In GDDS.Tables("Tax").Rows
                            If drr.Item("TaxCode").ToString.ToLower = "s" Or drr.Item("TaxCode").ToString.ToLower() = "z" Then
                                GramatojumsDatiHkRec.AkcizeMarka = ""
                                GramatojumsDatiHkRec.Cena = 0
                                GramatojumsDatiHkRec.DDaudzums = 1
                                GramatojumsDatiHkRec.DKonts = Convert.ToString(drr.Item("DebetAccount"))
                                GramatojumsDatiHkRec.HronoKontID = -1
                                GramatojumsDatiHkRec.KKonts = Convert.ToString(drr.Item("CreditAccount"))
                                GramatojumsDatiHkRec.Partija = ""
                                GramatojumsDatiHkRec.PreceID = "0"
                                GramatojumsDatiHkRec.PVN = Convert.ToString(drr.Item("VATRate")).Replace(",", ".").Replace(".0", "")
                                GramatojumsDatiHkRec.Rezerve1 = ""
                                GramatojumsDatiHkRec.Rezerve2 = ""
                                GramatojumsDatiHkRec.Rezerve3 = ""
                                GramatojumsDatiHkRec.Summa = Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(drr.Item("VATSum")))
                                GramatojumsDatiHkRec.SummaLVL = Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(drr.Item("VATSum")))
                                GramatojumsDatiHkRec.Text = Convert.ToString(drr.Item("VATRate")).Replace(",", ".").Replace(".0", "")
                                GramatojumsDatiHkRec.Tips = 3

                                GramatojumsDatiHk.Add(GramatojumsDatiHkRec)
                                GramatojumsDatiHkRec = New HronokontData
                            End If

                        Next

                        ' With more than one distinct rate and code pair in Tax, the entry type
                        ' becomes 17 instead of 8 or 9. The count includes "e", "o" and "ae" rows.
                        If GDDS.Tables("Tax").Rows.Count > 1 Then
                            GrāmatojumsDati.Tips = 17
                        End If

                        ' Each invoice gets exactly one details record with empty or -1 values.
                        GramatojumsDatiPZRRec.AgentsID = -1
                        GramatojumsDatiPZRRec.Automarka = ""
                        GramatojumsDatiPZRRec.DarijumaApraksts = ""
                        GramatojumsDatiPZRRec.DRN = ""
                        GramatojumsDatiPZRRec.Iepakojums = ""
                        GramatojumsDatiPZRRec.ProjektsID = ""
                        GramatojumsDatiPZRRec.Soferis = ""
                        GramatojumsDatiPZRRec.TransportsPersonalID = -1
                        GramatojumsDatiPZRRec.BankasRekvizitiVariants = 0
                        GramatojumsDatiPZR.Add(GramatojumsDatiPZRRec)
                        GramatojumsDatiPZRRec = New PZrekvizitiData
                        ' The filled lists are attached to the entry, then fresh lists are created
                        ' so the next invoice does not add to this one.
                        GrāmatojumsDati.Hronokonts = GramatojumsDatiHk
                        GrāmatojumsDati.PZRevizīti = GramatojumsDatiPZR

                        GramatojumsDatiHk = New List(Of HronokontData)
                        GramatojumsDatiPZR = New List(Of PZrekvizitiData)

                        ' Writes the entry header and returns its new ID, with -1 meaning failure.
                        ' The lines, details and attachment below all need this ID.
                        GrāmatojumsDati.HronoID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, 1, GrāmatojumsDati.Datums, GrāmatojumsDati.Datums, GrāmatojumsDati.DatumsTerm, GrāmatojumsDati.Tips, GrāmatojumsDati.DocName, GrāmatojumsDati.DocNr, GrāmatojumsDati.ValutasKods, GrāmatojumsDati.PersonalID, GrāmatojumsDati.Pamatojums, GrāmatojumsDati.Rezerve1, GrāmatojumsDati.Rezerve2, GrāmatojumsDati.Rezerve3, GrāmatojumsDati.Fadr, GrāmatojumsDati.Kadr, -1)

                        ' A failed header write ends the whole save. Invoices already saved in
                        ' this run stay saved, their files stay deleted, and the grid is not
                        ' cleared.
                        If GrāmatojumsDati.HronoID = -1 Then
                            ShowMessage(Text, "Neizdevies saglabāt grāmatojumu(hrono) datubāzē!", MsgButtons.OK, MsgIcons.Error_Renamed, "")
                            Exit Sub
                        End If

                        ' The lines and the details record are written only after the header
                        ' exists, each tied to the header ID just returned.
                        For Each HrKRec As HronokontData In GrāmatojumsDati.Hronokonts
                            Zalktis_DB.DatuIevade.AddHronoKont(-1, GrāmatojumsDati.HronoID, HrKRec.DKonts, HrKRec.DDaudzums, HrKRec.KKonts, HrKRec.PreceID, HrKRec.SummaLVL, HrKRec.Summa, HrKRec.Text, HrKRec.Tips, HrKRec.Rezerve1, HrKRec.Rezerve2, HrKRec.Rezerve3, HrKRec.Cena, HrKRec.PVN, HrKRec.Partija, HrKRec.AkcizeMarka)
                        Next
                        For Each HrPZr As PZrekvizitiData In GrāmatojumsDati.PZRevizīti
                            Zalktis_DB.DatuIevade.AddPZrekviziti(GrāmatojumsDati.HronoID, HrPZr.TransportsPersonalID, HrPZr.Automarka, HrPZr.Soferis, HrPZr.DarijumaApraksts, HrPZr.DRN, HrPZr.Iepakojums, HrPZr.ProjektsID, HrPZr.AgentsID, HrPZr.BankasRekvizitiVariants)
                        Next

                        ' Only the first attachment is stored. It is written as "<ID>_01.pdf" into
                        ' a folder named after the database file with its last 4 characters
                        ' dropped plus "_dokumenti". For example, a database file "books.xyz" with
                        ' ID 57 gives "books_dokumenti\57_01.pdf". File.WriteAllBytes overwrites
                        ' an existing file and throws if the folder does not exist.
                        If GDDS.Tables.Contains("AttachmentFile") Then
                            Dim DBatrasanasFailsFullName As String

                            DBatrasanasFailsFullName = Sistēmdati.DBFails.Substring(0, Sistēmdati.DBFails.Length - 4) & "_dokumenti\" & GrāmatojumsDati.HronoID.ToString & "_01.pdf"
                            Dim bytes As Byte() = Convert.FromBase64String(CStr(GDDS.Tables("AttachmentFile").Rows(0).Item("FileBase64")))

                            File.WriteAllBytes(DBatrasanasFailsFullName, bytes)

                            ' The header's Links field is then set to "file:" for this entry.
                            Zalktis_DAL.DAL.CRUD(Me.Name, "UPDATE Hrono SET Links='file:' WHERE HronoID=" & GrāmatojumsDati.HronoID.ToString, New String() {}, New Object() {})
                        End If
                        ' The source XML file is deleted only after everything for this invoice is
                        ' written, so a later load does not show it again.
                        IO.File.Delete(Me.DataGridView1.Rows(skaitits).Tag.ToString)

                        skaititajs1 = skaititajs1 + 1
                    End Using
                    ' A new entry object is created so no partner, date or list from this invoice
                    ' carries over to the next one.
                    GrāmatojumsDati = New GramatojumsData
                End If
            Next
            ' The count covers only the invoices saved in this run. The grid is then cleared
            ' because the saved files no longer exist.
            ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Visi " & skaititajs1.ToString & " rēķini saglabāti!", MsgButtons.OK, MsgIcons.Information, "")
            Me.DataGridView1.Rows.Clear()
        Catch ex As Exception
            ' Any exception ends the run with only a log record. Invoices saved before the failure
            ' remain in the database and their files are already deleted.
            Logs.WriterExceptionLogRecord(ex, "Kļūda saglabājot grāmatojumus", Logs.Channels.FileDbPaz)
        End Try


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Passes the default instance of the settings form to ParaditF. The 26 accounts checked in
        ' Button2_Click come from keys read per user.
        Zalktis.Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoUnifiedPostUzstadijumi)
    End Sub
End Class
