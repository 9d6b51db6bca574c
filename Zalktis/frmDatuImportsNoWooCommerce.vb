' Loads completed orders from a chosen XML export into a grid, then books each grid row as an
' accounting document with postings. Button1 reads the file into a DataSet, checks that it has
' Order, Products and Product tables, and adds one grid row per order that has a completion date.
' Button2 checks the grid and the four account settings, finds or creates a partner for each row,
' and writes a document header plus a net-amount posting and a VAT posting. The grid is the only
' state shared between the two buttons, so loading has to happen before saving. Button3 and the
' menu item open the settings form.
Imports Zalktis.Zalktis_Citi

Public Class frmDatuImportsNoWooCommerce
    ''' <summary>
    ''' Builds the grid from the selected file, replacing any rows it already holds.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sFile As String

        'izvēlamies xml datu failu, no kura importēsim pasūtījumus
        sFile = Zalktis_Citi.FailuSistēma.GetExistOpenFile("Tavi rēķini xml faila izvēle importēšanai", "Datu fails (*.xml)|*.xml", "xml")

140:    If Not System.IO.File.Exists(sFile) Then
150:        MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:        Exit Sub
        End If

        'tīram esošos pasūtījumus
        DataGridView1.Rows.Clear()

        'ielādējam xml failu datu prezentēšanai
        Using ReaderDataSet As New DataSet
            ' ReadXml infers tables from the element names and adds generated key columns, such as
            ' Order_Id and Products_Id, that link nested elements to their parents.
            ReaderDataSet.ReadXml(sFile)


            'pārbaudot vai xml dokumentā ir nodes "Order", "Products" un "Product"
            If Not (ReaderDataSet.Tables.Contains("Order") = True And ReaderDataSet.Tables.Contains("Products") = True And ReaderDataSet.Tables.Contains("Product") = True) Then
                ErrorSystem.KludaEx(Name & "Button1_Click  Izvēlētā importa failā no WooCommerces nav nodes Order, Products vai Product!", Nothing)
                MessageBox.Show("Izvēlētā importa failā no WooCommerces nav nodes Order, Products vai Product!" & System.Environment.NewLine & "Tāpēc tas nav pareizais fails un nevar ieimportēt!", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' An exception stops loading at that order and is only logged; rows added before it
            ' stay in the grid and can still be saved.
            Try
                With ReaderDataSet.Tables("Order")
                    For Each _Rekins As DataRow In .Rows

                        'vācam rēķina informāciju
                        If Not IsDate(_Rekins.Item("Completed_Date")) Then
                            'ierakstu bez izpildes datuma neielādējam
                            Continue For
                        End If


                        ' Each value below is written to the row just added, found through the
                        ' index Count - 1.
                        DataGridView1.Rows.Add()

                        ' CType throws if Order_Number is not numeric, which ends the load for all
                        ' later orders.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("ID").Value = CType(_Rekins.Item("Order_Number"), Integer)
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Datums").Value = CType(_Rekins.Item("Completed_Date"), Date)
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Dokuments").Value = "Pasūtījums"
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("DokNr").Value = CType(_Rekins.Item("Order_Number"), String)
                        ' Joins first name, last name and company with spaces and trims the ends.
                        ' For example, "A", "" and "" gives "A", while "", "B" and "C" gives "B
                        ' C". If all three are empty the result is "", and Button2 refuses to save
                        ' the grid.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Partneris").Value = (Convert.ToString(_Rekins.Item("Billing_First_Name")) & " " & Convert.ToString(_Rekins.Item("Billing_Last_Name")) & " " & Convert.ToString(_Rekins.Item("Billing_Company"))).Trim
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("RegNr").Value = Convert.ToString(_Rekins.Item("Billing_Company_Reg_No"))
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVNNr").Value = Convert.ToString(_Rekins.Item("Billing_Company_Vat_No"))
                        ' This shipping title is only the first value; after the product lookup it
                        ' is replaced with the first product's name.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Paskaidrojums").Value = CType(_Rekins.Item("Shipping_Method_Title"), String)

                        ' The net amount is subtotal plus shipping, so 40 and 5 give 45. VAT and
                        ' the gross amount are taken directly from the order's own tax and total
                        ' fields.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Summa").Value = Dažādi.CipTxtToDec(Convert.ToString(_Rekins.Item("Order_Subtotal"))) + Dažādi.CipTxtToDec(Convert.ToString(_Rekins.Item("Order_Shipping")))
                        ' Every loaded row gets rate 21, which is the only rate Button2 books.
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVNLikme").Value = 21D
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("PVN").Value = Dažādi.CipTxtToDec(Convert.ToString(_Rekins.Item("Order_Total_Tax")))
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("SummaArPVN").Value = Dažādi.CipTxtToDec(Convert.ToString(_Rekins.Item("Order_Total")))

                        'ievadām prece_sakums
                        Dim _Products As DataRow()
                        ' Filters Product rows whose Products_Id equals this order's Order_Id.
                        ' This relies on the generated keys of each order and its Products element
                        ' lining up. If no row matches, reading element 0 throws and the catch
                        ' below ends the load.
                        _Products = ReaderDataSet.Tables.Item("Product").Select("Products_Id = " & CType(_Rekins.Item("Order_Id"), Integer))

                        'preču informācija
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Paskaidrojums").Value = Convert.ToString(_Products(0).Item("Name"))

                    Next
                End With
            Catch ex As Exception
                ' The log text starts with the form name so the source can be identified.
                ErrorSystem.KludaEx(Name & " Button1.click", ex)
            End Try

        End Using

    End Sub

    Private Sub frmDatuImportsNoWooCommerce_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


        Catch ex As Exception
            ' The Try block holds no code, so this handler currently does nothing.
            ErrorSystem.KludaEx("frmDatuImportsNoCostPocket:Load", ex)
        End Try

    End Sub

    Private Sub UzstādījumiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Opens the same settings form as Button3.
        Dažādi.ParaditF(frmDatuImportsNoWooCommerceUzstadijumi)
    End Sub

    ''' <summary>
    ''' Books every grid row; on success it clears the grid, and on failure it removes only the rows
    ''' already processed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Counts processed rows so the catch block knows how many leading grid rows to remove.
        Dim iSaglabati As Integer = 0
        Try
            Dim ii As Integer

            If DataGridView1.Rows.Count = 0 Then
                Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Nevienu rēķinu informācija nav ielādēta!", Msg.DMsg.MsgButtons.TrešaZiņaSlēgt, Msg.DMsg.MsgIcons.Vārnuloks, "")
                Exit Sub
            End If


            'internetveikala importa iestatījumos jābūt ievadītiem kontiem

            Dim iestatījumi() As String
            Dim iDataID As Date
            Dim iDataDokuments As String
            Dim iDataDokumentsNr As String
            Dim iDataPaskaidrojums As String

            Dim iPartnerisID As Integer

            'katram rēķinam jābūt partnera nosaukumam
            For ii = 0 To DataGridView1.Rows.Count - 1
                If Convert.ToString(DataGridView1.Rows(ii).Cells("Partneris").Value) = "" Then
                    Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Jums importēto rēķinu sarakstā kādam ierakstam nav ievadīti partnera nosaukums." & System.Environment.NewLine & "Piemēram, nav ievadīts uzņēmuma nosaukums vai pircēja nosaukums", Msg.DMsg.MsgButtons.TrešaZiņaSlēgt, Msg.DMsg.MsgIcons.Vārnuloks, "")
                    Exit Sub
                End If
            Next

            ' The four values come back in key order: goods debit, goods credit, VAT debit, VAT
            ' credit. The postings below use them by index 0 to 3, so this order must stay the
            ' same.
            iestatījumi = Zalktis_DB.DatuIegūšana.GetMultiKeyValuesbyUserID({"woocommercerekini-pakprece-debets-21", "woocommercerekini-pakprece-kredits-21", "woocommercerekini-pvn-debets-21", "woocommercerekini-pvn-kredits-21"})
            ' Or evaluates all four checks, and a single invalid account stops the save before any
            ' document is created.
            If Zalktis_DB.DatuPārbaude.KontsEksiste(iestatījumi(0)) <> True Or
                Zalktis_DB.DatuPārbaude.KontsEksiste(iestatījumi(1)) <> True Or
                Zalktis_DB.DatuPārbaude.KontsEksiste(iestatījumi(2)) <> True Or
                Zalktis_DB.DatuPārbaude.KontsEksiste(iestatījumi(3)) <> True Then

                Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Rēķina grāmatošanai konti nav derīgi." & System.Environment.NewLine & "Pārbaudiet un iestatiet tos visus kontus WooCommerce rēķinu importēšanas iestatījumos!", Msg.DMsg.MsgButtons.TrešaZiņaSlēgt, Msg.DMsg.MsgIcons.Vārnuloks, "")
                Exit Sub
            End If

            For iWooRekiniSaraksts = 0 To DataGridView1.Rows.Count - 1
                'meklējam partneri, ja neatrodam - ievadām jaunu

                '1. Mēģinām atrast klientu pēc reģ.nr.
                iPartnerisID = -1
                ' Looks up the partner by registration number, then by VAT number, then by name.
                ' Each later step runs only while the ID is still -1, which this code treats as
                ' "not found".
                If Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("RegNr").Value) <> "" Then
                    iPartnerisID = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("RegNr").Value))
                End If


                '2. Mēģinām atrast uzņēmumu pēc pvnNr
                If iPartnerisID = -1 And Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNNr").Value) <> "" Then
                    ' A cancelled dialog gives an empty or Nothing path, and File.Exists returns
                    ' False for both, so this one check covers cancellation and missing files.
                    iPartnerisID = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNNr").Value))
                End If


                '3. Mēģinām atrast partneri pēc vārda
                If iPartnerisID = -1 And Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Partneris").Value) <> "" Then
                    iPartnerisID = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Partneris").Value), "")
                End If


                ' No match was found, so a new partner is created from the grid's name,
                ' registration number and VAT number, and the returned ID is used for the
                ' document.
                If iPartnerisID = -1 Then
                    'mēs neatradām partneri, ievadam jaunu klientu
                    iPartnerisID = Zalktis_DB.DatuIevade.AddPersonal(-1, Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Partneris").Value), "", "", "", "", "", "", "", Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("RegNr").Value), Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNNr").Value), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)    'ievadam klienta datus, pārējie dati papildināmi vēlāk
                End If

                'Sagatavojam rēķina datus
                iDataID = Convert.ToDateTime(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Datums").Value)
                iDataDokuments = Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Dokuments").Value)
                iDataDokumentsNr = Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("DokNr").Value)
                iDataPaskaidrojums = Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Paskaidrojums").Value)

                'Ievadām jaunu rēķinu
                Dim _Hrono As Integer

                ' The ID returned here links the two postings below to this document.
                _Hrono = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, 1, iDataID, iDataID, New DateTime(1900, 1, 1), 8, iDataDokuments, iDataDokumentsNr, "EUR", iPartnerisID, iDataPaskaidrojums, "", "", "", "", "", -1)

                ' The stored 21D converts to 21. The first posting moves the rounded net amount
                ' from account 0 to account 1, and the second moves the rounded VAT from account 2
                ' to account 3; for example, 45 and 9.45.
                If CType(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNLikme").Value, Integer) = 21 Then
                    'summa bez PVN
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, _Hrono, iestatījumi(0), 1D, iestatījumi(1), "0", Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Summa").Value)), Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Summa").Value)), Dažādi.sql_txt(Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Paskaidrojums").Value)), 1D, "0", "gb.", "", CDbl(Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(iWooRekiniSaraksts).Cells("Summa").Value))), CType(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNLikme").Value, Integer).ToString, "", "")
                    'PVN
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, _Hrono, iestatījumi(2), 0D, iestatījumi(3), "0", Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVN").Value)), Dažādi.Apalot(Convert.ToDecimal(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVN").Value)), Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNLikme").Value), 3D, "0", "", "", 0.0, Convert.ToString(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNLikme").Value), "", "")
                Else
                    ' For any other rate the message is shown, but the document header above is
                    ' already written and the row is still counted as saved.
                    Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Problēma, netiek saglabāts! PVN likme: " & CType(DataGridView1.Rows(iWooRekiniSaraksts).Cells("PVNLikme").Value, Integer), Msg.DMsg.MsgButtons.TrešaZiņaSlēgt, Msg.DMsg.MsgIcons.Informācija, "")
                End If

                ' Rows are processed from index 0 upward, so this count is also the number of
                ' leading grid rows that have been handled.
                iSaglabati += 1
            Next

            ' The count comes from the grid, not from iSaglabati.
            Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Visi " & DataGridView1.Rows.Count.ToString.ToString & " rēķini saglabāti!", Msg.DMsg.MsgButtons.TrešaZiņaSlēgt, Msg.DMsg.MsgIcons.Informācija, "")
            'notīram ekrānu no ievadītajiem datiem
            DataGridView1.Rows.Clear()
        Catch ex As Exception
            ' If an error occurs mid-loop, the rows before it are already booked and are removed
            ' from the grid, so saving again does not book them a second time.
            For iNonemt As Integer = 1 To iSaglabati
                ' Always removes index 0, because each removal shifts the next processed row to
                ' the top.
                DataGridView1.Rows.RemoveAt(0)
            Next
            ' Logged only after the processed rows are gone, so the grid left on screen holds just
            ' the rows that were not processed.
            ErrorSystem.KludaEx("Kļūda saglabājot grāmatojumus", ex)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Opens the settings form where the four accounts that Button2 checks are set up.
        Dažādi.ParaditF(frmDatuImportsNoWooCommerceUzstadijumi)

    End Sub

End Class
