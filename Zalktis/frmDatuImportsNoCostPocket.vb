' Loads an XML invoice export into DataGridView1 and then posts each grid row to the database as a
' document with ledger entries. Button1_Click reads the file into a DataSet and checks the Header
' table. It then fills the grid in four passes: XDoc rows create the grid rows, ItemEntry and VAT
' add amounts and rate by position, InvoiceInformation adds link text by IID, and
' CustomInformation fills empty explanations. Button2_Click first validates every row and the
' configured accounts, then finds or creates each partner, adds the document and adds one or two
' entries by VAT rate. The grid is the only state the two handlers share, so a load must come
' before a save.
Imports System.IO
Public Class frmDatuImportsNoCostPocket
    ''' <summary>
    ''' Rebuilds the grid from a user-chosen file. The grid is cleared before anything else, so a
    ''' new load replaces earlier rows, and a cancelled or rejected file leaves the grid empty.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DataGridView1.Rows.Clear()
        ' The returned path is checked with File.Exists before any read, so a path that does not
        ' name an existing file only shows a warning.
        Dim Fails As String = Zalktis_Citi.FailuSistēma.GetExistOpenFile("Tavi rēķini xml faila izvēle importēšanai", "Datu fails (*.xml)|*.xml", "xml")
140:    If IO.File.Exists(Fails) = False Then
150:        MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
160:
        Else ' datu fails ir izvēlēts
            ' ReadXml builds one DataTable per element kind, and the tables below are looked up by
            ' those element names. The Using block disposes the DataSet on every way out of the
            ' handler, including the early Exit Sub paths.
            Using xmlDS As New DataSet
                xmlDS.ReadXml(Fails)
                ' Without a Header table the import stops before any grid row is added, and the
                ' event is also sent to the error log.
                If xmlDS.Tables.Contains("Header") = False Then
                    Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click  Izvēlētā importa failā nav nodes Header", Nothing)
                    MessageBox.Show("Izvēlētā importa failā nav nodes Header" & Environment.NewLine & "Tāpēc tas nav pareizais fails un nevar ieimportēt!", Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The Version value of the first Header row is compared as text, so it must be
                ' exactly "1.2".
                If CStr(xmlDS.Tables("Header").Rows(0)("Version")) <> "1.2" Then
                    Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click Izvēlētā importa failā nav Version vērtības 1.2 tabulā Header", Nothing)
                    MessageBox.Show("Izvēlētā importa failā nav nodes Header, Version vērtības" & Environment.NewLine & "Tāpēc tas nav pareizais fails un nevar ieimportēt! " _
                                    & Environment.NewLine & "Par to informējiet Zalktis izstrādātāju",
                                    Zalktis_Citi.Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Every loop below writes straight into grid cells. An exception is logged at the
                ' Catch, and the grid is cleared there so no half-filled rows remain.
                Try
                    '1. loks rindas pievienošanai
                    For Each row As DataRow In xmlDS.Tables("XDoc").Rows
                        ' Each XDoc row adds one grid row, and every cell write targets the last
                        ' row. So grid row n holds XDoc row n, and the item and custom passes
                        ' below depend on that order.
                        DataGridView1.Rows.Add()
                        ' If the file has RowNo, ID and IID come from the file. Otherwise ID is a
                        ' running count and IID is 0, so the third XDoc row gets ID 3 and IID 0.
                        If xmlDS.Tables("XDoc").Columns.Contains("RowNo") = True Then
                            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("ID").Value = CInt(row("RowNo"))
                            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("IID").Value = CInt(row("XDocs_ID"))
                        Else
                            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("ID").Value = DataGridView1.Rows.Count
                            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("IID").Value = 0
                        End If
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Datums").Value = CDate(row("IssuedDate"))
                        ' Every imported row gets the same fixed document type text, which
                        ' Button2_Click passes on to AddHrono.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Dokuments").Value = "Rēķins"
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("DokNr").Value = CStr(row("DocumentNumber"))
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Partneris").Value = CStr(row("SupplierName"))
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("RegNr").Value = CStr(row("SupplierRegCode"))
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = CStr(row("SupplierVATNumber"))
                    Next

                    '2. loks summas un PVN likmes pievienošanai
                    Dim RX As Integer = 0
                    ' Pairs rows by position through RX: the n-th ItemEntry row fills grid row n.
                    ' With more ItemEntry rows than grid rows, Rows(RX) throws and the Catch
                    ' clears the grid.
                    For Each row As DataRow In xmlDS.Tables("ItemEntry").Rows
                        If xmlDS.Tables("ItemEntry").Columns.Contains("RowNo") = True Then
                            ' When ItemEntry has RowNo, it must equal the ID already in the same
                            ' grid row (grid row 0 with ID 1 needs RowNo 1). On a mismatch an
                            ' error is shown and the handler returns, keeping the rows filled so
                            ' far.
                            If CInt(DataGridView1.Rows(RX).Cells("ID").Value) <> CInt(row("RowNo")) Then
                                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nesalāgojami dati failā, lūdzu paziņot Zalktis autoram", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                                Exit Sub
                            End If
                        End If
                        ' Both amounts are read as text and turned into decimals by CipTxtToDec
                        ' before they reach the grid, where Button2_Click later reads them with
                        ' Convert.ToDecimal.
                        DataGridView1.Rows(RX).Cells("Summa").Value = Zalktis_Citi.Dažādi.CipTxtToDec(Convert.ToString(row("ItemSum")))
                        DataGridView1.Rows(RX).Cells("SummaArPVN").Value = Zalktis_Citi.Dažādi.CipTxtToDec(Convert.ToString(row("ItemTotal")))
                        DataGridView1.Rows(RX).Cells("Paskaidrojums").Value = Convert.ToString(row("Description"))

                        ' VAT rows are matched to the item by the ItemEntry_Id filter expression,
                        ' and only the first match is used. If nothing matches, ItemsPVN(0) throws
                        ' and the Catch clears the grid.
                        Dim ItemsPVN As DataRow() = xmlDS.Tables("VAT").Select("ItemEntry_Id = " & CInt(row("ItemEntry_Id")))
                        DataGridView1.Rows(RX).Cells("PVNLikme").Value = Zalktis_Citi.Dažādi.CipTxtToDec(Convert.ToString(ItemsPVN(0)("VATRate")))
                        DataGridView1.Rows(RX).Cells("PVN").Value = Zalktis_Citi.Dažādi.CipTxtToDec(Convert.ToString(ItemsPVN(0)("VATSum")))
                        RX += 1
                    Next

                    'Attīribojam saistību teksta formātu ar rēķiniem un ievietojam teksta ailē
                    RX = 0
                    ' Matches by IID, not by position, so InvoiceInformation rows may come in any
                    ' order, and every grid row with the same IID gets the text. Rows with the
                    ' fallback IID 0 match only an Invoice_ID of 0. If the column is missing,
                    ' Links stays empty.
                    For Each row1 As DataRow In xmlDS.Tables("InvoiceInformation").Rows
                        If row1.Table.Columns.Contains("InvoiceContentText") = True Then
                            For Rx1 As Integer = 0 To DataGridView1.Rows.Count - 1
                                If CInt(DataGridView1.Rows(Rx1).Cells("IID").Value) = CInt(row1("Invoice_ID")) Then
                                    DataGridView1.Rows(Rx1).Cells("Links").Value = Convert.ToString(row1("InvoiceContentText"))
                                End If
                            Next
                        Else

                        End If
                        RX += 1
                    Next
                    RX = 0
                    ' Positional like the ItemEntry pass, with the same optional RowNo check
                    ' against ID.
                    For Each row As DataRow In xmlDS.Tables("CustomInformation").Rows
                        If xmlDS.Tables("CustomInformation").Columns.Contains("RowNo") = True Then
                            If CInt(DataGridView1.Rows(RX).Cells("ID").Value) <> CInt(row("RowNo")) Then
                                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nesalāgojami dati failā CustomInformation , lūdzu paziņot Zalktis autoram", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                                Exit Sub
                            End If
                        End If
                        ' The comment is used only when the item Description left Paskaidrojums
                        ' empty. A row with Description "Fuel" keeps it, while a row with an empty
                        ' Description takes comment.
                        If Convert.ToString(DataGridView1.Rows(RX).Cells("Paskaidrojums").Value) = "" Then
                            DataGridView1.Rows(RX).Cells("Paskaidrojums").Value = Convert.ToString(row("comment"))
                        End If
                        RX += 1
                    Next
                Catch ex As Exception
                    ' Any failure in the four passes is logged, and the grid is emptied so that
                    ' Button2_Click cannot post a partly filled import.
                    Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & " Button1.click", ex)
                    DataGridView1.Rows.Clear()
                Finally

                End Try

            End Using
        End If


    End Sub

    Private Sub frmDatuImportsNoCostPocket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("frmDatuImportsNoCostPocket:Load", ex)
        End Try
    End Sub

    Private Sub UzstādījumiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The label's own Text is handed to Process.Start, so whatever that text holds is opened
        ' by the shell.
        Process.Start(LinkLabel1.Text)
    End Sub

    ''' <summary>
    ''' Works in two phases. Checks over all rows and accounts return before any database write,
    ''' then each row is written in turn.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim PVNLikmju0bez As Boolean = False
        ' Number of leading grid rows already posted in this save.
        Dim Saglabati As Integer = 0
        Try
            ' An empty grid (nothing loaded, or cleared after a failed load or a finished save)
            ' stops here.
            If DataGridView1.Rows.Count = 0 Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nevienu rēķinu informācija nav ielādēta!", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                Exit Sub
            End If
            For Rx As Integer = 0 To DataGridView1.Rows.Count - 1
                ' Rejects a row only when the partner name is empty and the registration or VAT
                ' number is also empty. Name "" with reg "X" and VAT "" is rejected, while name
                ' "A" with both numbers empty passes.
                If Convert.ToString(DataGridView1.Rows(Rx).Cells("Partneris").Value) = "" And (Convert.ToString(DataGridView1.Rows(Rx).Cells("RegNr").Value) = "" Or Convert.ToString(DataGridView1.Rows(Rx).Cells("PVNNr").Value) = "") Then
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Jums importēto rēķinu sarakstā kādam ierakstam nav ievadīti identificējošie partnera dati." & Environment.NewLine _
                                           & "Piemēram, nav ievadīts uzņēmuma nosaukums, reģistrācijas un/vai PVN reģistrācijas numura!", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                    Exit Sub
                End If

                ' Set when any row has rate 0, so the extra no-VAT accounts are checked only when
                ' they will be used.
                If CInt(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) = 0 Then
                    PVNLikmju0bez = True
                End If

                ' CInt converts the decimal rate from the grid before the comparison. Any rate
                ' other than 0, 5, 12 or 21 stops the save before anything is written.
                If CInt(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) = 0 Or
                    CInt(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) = 5 Or
                    CInt(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) = 12 Or
                    CInt(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) = 21 Then
                Else    'Pagaidan
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "PVN likme : " & Convert.ToString(DataGridView1.Rows(Rx).Cells("PVNLikme").Value) & "." & Environment.NewLine _
                                           & "Šī likme vēl netiek akceptēts ieimportēšanai. Informējiet Zalktis autoru par to.", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                    Exit Sub
                End If

            Next

            ' The index of each account follows the key order. Konti(0) to Konti(3) serve rate 5,
            ' 4 to 7 serve rate 12, and 8 to 11 serve rate 21. Inside each group, the pakprece
            ' pair comes first and the pvn pair second.
            Dim Konti() As String = Zalktis_DB.DatuIegūšana.GetMultiKeyValuesbyUserID(New String() {"costpocketrekini-pakprece-debets-5", "costpocketrekini-pakprece-kredits-5",
                                                                        "costpocketrekini-pvn-debets-5", "costpocketrekini-pvn-kredits-5",
                                                                        "costpocketrekini-pakprece-debets-12", "costpocketrekini-pakprece-kredits-12",
                                                                        "costpocketrekini-pvn-debets-12", "costpocketrekini-pvn-kredits-12",
                                                                        "costpocketrekini-pakprece-debets-21", "costpocketrekini-pakprece-kredits-21",
                                                                        "costpocketrekini-pvn-debets-21", "costpocketrekini-pvn-kredits-21"})
            Dim KontiBEZPVN() As String = Zalktis_DB.DatuIegūšana.GetMultiKeyValuesbyUserID(New String() {"costpocketrekini-pakprece-debets--1", "costpocketrekini-pakprece-kredits--1"})

            ' All twelve accounts must exist, even when the loaded rows use only one rate.
            If Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(0)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(1)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(2)) = False _
                Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(3)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(4)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(5)) = False _
               Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(6)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(7)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(8)) = False _
                Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(9)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(10)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(Konti(11)) = False _
           Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķina grāmatošanai konti nav derīgi." & Environment.NewLine _
                                           & "Pārbaudiet un iestatiet tos visus kontus CostPocket rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                Exit Sub
            End If

            ' Needs both accounts of KontiBEZPVN only when a rate-0 row was found in the check
            ' loop above.
            If PVNLikmju0bez = True Then
                If Zalktis_DB.DatuPārbaude.KontsEksiste(KontiBEZPVN(0)) = False Or Zalktis_DB.DatuPārbaude.KontsEksiste(KontiBEZPVN(1)) = False Then
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķina bez PVN grāmatošanai konti nav derīgi." & Environment.NewLine _
                                               & "Pārbaudiet un iestatiet tos kontus CostPocket rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgError, "")
                    Exit Sub
                End If
            End If

            ' From here on rows are written one by one, with no shared rollback in this method. If
            ' a row fails, the invoices already posted stay posted and their rows are removed from
            ' the grid, so pressing save again posts only the remaining rows.
            For RR As Integer = 0 To DataGridView1.Rows.Count - 1
                ' -1 means no partner yet. The lookups run in order, registration number, then VAT
                ' number, then name, and each one runs only while the previous ones found nothing
                ' and its cell is not empty.
                Dim KlientaID As Integer = -1
                If Convert.ToString(DataGridView1.Rows(RR).Cells("RegNr").Value) <> "" Then
                    KlientaID = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(Convert.ToString(DataGridView1.Rows(RR).Cells("RegNr").Value))
                End If

                If KlientaID = -1 And Convert.ToString(DataGridView1.Rows(RR).Cells("PVNNr").Value) <> "" Then
                    KlientaID = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(DataGridView1.Rows(RR).Cells("PVNNr").Value))
                End If
                If KlientaID = -1 And Convert.ToString(DataGridView1.Rows(RR).Cells("Partneris").Value) <> "" Then
                    KlientaID = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(Convert.ToString(DataGridView1.Rows(RR).Cells("Partneris").Value), "")
                End If

                ' If no lookup matched, a new partner is created from the row's name, registration
                ' and VAT number, and its returned id is used for the document.
                If KlientaID = -1 Then
                    KlientaID = Zalktis_DB.DatuIevade.AddPersonal(-1, Convert.ToString(DataGridView1.Rows(RR).Cells("Partneris").Value), "", "", "", "", "", "", "", Convert.ToString(DataGridView1.Rows(RR).Cells("RegNr").Value),
                                            Convert.ToString(DataGridView1.Rows(RR).Cells("PVNNr").Value), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                End If

                Dim DT As Date = Convert.ToDateTime(DataGridView1.Rows(RR).Cells("Datums").Value)
                Dim Dokuments As String = Convert.ToString(DataGridView1.Rows(RR).Cells("Dokuments").Value)
                Dim DokN As String = Convert.ToString(DataGridView1.Rows(RR).Cells("DokNr").Value)
                Dim Paskaidrojums As String = Convert.ToString(DataGridView1.Rows(RR).Cells("Paskaidrojums").Value)
                Dim Teksts As String = Convert.ToString(DataGridView1.Rows(RR).Cells("Links").Value)
                ' The id returned by AddHrono ties the Links update and the entries below to this
                ' document.
                Dim rekinaID As Integer = Zalktis_DB.DatuIevade.AddHrono(Name, -1, 1, DT, DT, New Date(1900, 1, 1), 9, Dokuments, DokN, "EUR", KlientaID, Paskaidrojums, "",
                                                                                                       "", "", "", "", -1)
                ' Links is stored by a separate UPDATE built by string concatenation. The text
                ' first passes through sql_txt, and the id is an Integer from AddHrono.
                Zalktis_DAL.DAL.CRUD(Name, "UPDATE Hrono Set Links='" & Zalktis_Citi.Dažādi.sql_txt(Teksts) & "' WHERE HronoID=" & rekinaID, New String() {}, New Object() {})

                ' Each rate adds a goods entry with Summa and a VAT entry with PVN, both passed
                ' through Apalot. For example, a rate-12 row with Summa 100 and PVN 12 posts 100
                ' between Konti(4) and Konti(5) and 12 between Konti(6) and Konti(7).
                If CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value) = 5 Then
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(0), 1, Konti(1), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)),
                                                                   Zalktis_Citi.Dažādi.sql_txt(Convert.ToString(DataGridView1.Rows(RR).Cells("Paskaidrojums").Value)), 1, "0", "gb.", "", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value).ToString, "", "")
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(2), 0, Konti(3), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)),
                                                           Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), 3, "0", "", "", 0, Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), "", "")
                ElseIf CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value) = 12 Then
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(4), 1, Konti(5), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)),
                                                                   Zalktis_Citi.Dažādi.sql_txt(Convert.ToString(DataGridView1.Rows(RR).Cells("Paskaidrojums").Value)), 1, "0", "gb.", "", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value).ToString, "", "")
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(6), 0, Konti(7), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)),
                                                           Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), 3, "0", "", "", 0, Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), "", "")
                ElseIf CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value) = 21 Then
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(8), 1, Konti(9), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)),
                                                                   Zalktis_Citi.Dažādi.sql_txt(Convert.ToString(DataGridView1.Rows(RR).Cells("Paskaidrojums").Value)), 1, "0", "gb.", "", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value).ToString, "", "")
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, Konti(10), 0, Konti(11), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("PVN").Value)),
                                                           Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), 3, "0", "", "", 0, Convert.ToString(DataGridView1.Rows(RR).Cells("PVNLikme").Value), "", "")
                ElseIf CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value) = 0 Then
                    ' A rate-0 row gets only the goods entry, on the KontiBEZPVN pair, and no VAT
                    ' entry.
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, rekinaID, KontiBEZPVN(0), 1, KontiBEZPVN(1), "0", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)),
                                                                   Zalktis_Citi.Dažādi.sql_txt(Convert.ToString(DataGridView1.Rows(RR).Cells("Paskaidrojums").Value)), 1, "0", "gb.", "", Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(RR).Cells("Summa").Value)), CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value).ToString, "", "")
                Else
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Problēma, netiek saglabāts! PVN likme: " & CInt(DataGridView1.Rows(RR).Cells("PVNLikme").Value), Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgWarning, "")
                End If
                ' Counts rows whose writes have finished, in grid order. The Catch removes exactly
                ' that many leading rows.
                Saglabati += 1
            Next
            ' Reached only when every row was written. The grid is then cleared, so pressing save
            ' again finds no rows and posts nothing twice.
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Visi " & DataGridView1.Rows.Count.ToString.ToString & " rēķini saglabāti!", Msg.DMsg.MsgButtons.OKOnly, Msg.DMsg.MsgIcons.imgWarning, "")
            DataGridView1.Rows.Clear()
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("Kļūda saglabājot grāmatojumus", ex)
            For i As Integer = 1 To Saglabati
                DataGridView1.Rows.RemoveAt(0)
            Next
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Passes the default instance of frmDatuImportsNoCostPocketUzstadijumi to ParaditF.
        Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoCostPocketUzstadijumi)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicks on the header row or header column give a negative index and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim s As String
        s = DataGridView1.Item(e.ColumnIndex, e.RowIndex).Value.ToString
        If DataGridView1.Columns(e.ColumnIndex).Name = "Links" Then
            Dim adrese As Uri = Nothing
            ' Only the Links column opens anything, and only when its text parses as an absolute
            ' http or https address, which is then started through the shell.
            If Uri.TryCreate(s, UriKind.Absolute, adrese) AndAlso
                (adrese.Scheme = Uri.UriSchemeHttp OrElse adrese.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(adrese.AbsoluteUri)
            End If
        End If
    End Sub
End Class
