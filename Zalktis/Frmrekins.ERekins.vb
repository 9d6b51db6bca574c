' Adds handlers to the invoice entry form that export the open invoice as a Latvian UBL e-invoice
' XML file, convert a saved sales invoice into a universal invoice, and steer the client, type and
' project combo boxes. The export handler checks the grid rows, client, bank account and VAT setup
' in turn and stops at the first failure with a message. It then fills a UBLMessageData object
' from form controls, stored settings read through GetAtslega, client records and the two grids.
' The UBL library turns that object into XML, which the user may save. Row 2 of IGrid2 supplies
' both the invoice VAT rate ("Postenis") and the VAT total ("SummaVAL").
Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text becomes the e-invoice note in btn_EInvoice_Click, and an empty box is sent as "-".
    ''' </summary>
    Public WithEvents txt_Note As TextBox

    ''' <summary>
    ''' Conversion needs a stored record (hronoidentifikācija not -1) and the invoice type value 8,
    ''' the same type the export handler requires; otherwise the button is hidden and nothing is
    ''' changed.
    ''' </summary>
    Private Sub btn_riki_Click(sender As Object, e As EventArgs) Handles btn_riki.Click
        Try
            ' Or evaluates both operands, so the combo box value is read even when there is no
            ' stored record.
            If hronoidentifikācija = -1 Or Convert.ToInt32(cb_InvoiceTips.SelectedValue) <> 8 Then
                btn_riki.Visible = False
                Return
            End If
            If Not Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Vai tiešām vēlaties pārvērst šo rēķinu par universālo rēķinu?" & Environment.NewLine &
                                   "Pēc pārveidošanas šo rēķinu varēs atvērt kā universālo rēķinu!", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Information, "") = DialogResult.Yes Then Return

            'Nomaina pārdošanas rēķina rēķina dokumenta tipu uz universālo rēķinu
            Zalktis_DAL.DAL.CRUD(Me.Name, "Update Hrono SET Tips=17 WHERE HronoID = " & hronoidentifikācija, New String() {}, New Object() {})
            'Pārceļ Pārdošanas rēķina PVN likmi uz Universālā rēķina PVN likmi atbilstošajā rindiņā
            Zalktis_DAL.DAL.CRUD(Me.Name, "Update Hronokont SET PVN = " & CInt(IGrid2.Cells(2, "Postenis").Value) & " WHERE HronoID = " & hronoidentifikācija, New String() {}, New Object() {})

            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Pārdošanas rēķins jau ir pārvērsts par universālo rēķinu!" & Environment.NewLine &
                                    "Varat vēlreiz atvērt to rēķinu no rēķinu saraksta!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
            ' The form closes so the record is next opened from the list under its new type rather
            ' than edited here under the old one.
            Me.Close()
        Catch ex As Exception
            ' Failures are only logged, tagged with the record id, and the user sees no message.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Pārvert par Unirekinu. HronoID=" & hronoidentifikācija, Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' If the user leaves the client box with nothing selected, the first client is picked whenever
    ''' the list is not empty.
    ''' </summary>
    Private Sub cbx_Klients_LostFocus(sender As Object, e As EventArgs) Handles cbx_Klients.LostFocus
        If cbx_Klients.SelectedIndex = -1 Then
            If cbx_Klients.Items.Count > 0 Then cbx_Klients.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Any key closes the drop-down, so typing to find a client doesn't leave the list open.
    ''' </summary>
    Private Sub cbx_Klients_KeyDown(sender As Object, e As KeyEventArgs) Handles cbx_Klients.KeyDown
        cbx_Klients.DroppedDown = False
    End Sub

    Private Sub btn_EInvoice_Click(sender As Object, e As EventArgs) Handles btn_EInvoice.Click
        ' The settings key is built from the selected bank details entry, so index 0 reads
        ' "frmrekins_erek_bankas_account1". Spaces are removed and letters uppercased only for the
        ' validation below.
        Dim BankaAccount1 As String = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_erek_bankas_account" & cb_Bankasrekviziti.SelectedIndex + 1)
        BankaAccount1 = BankaAccount1.Replace(" ", "").ToUpper

        Try
            ' Exit Sub inside the Try leaves before any UBL data is built, so a failed check
            ' writes nothing.
            If Convert.ToInt32(cb_InvoiceTips.SelectedValue) <> 8 Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Var saglabāt tikai pārdošanas rēķinus!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                Exit Sub
            End If

            ' Each row needs both a unit and a name, so the message names only the first problem
            ' found and the user must fix and retry.
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If Convert.ToString(IGrid1.Cells(i, "Vieniba").Value) = "" Or Convert.ToString(IGrid1.Cells(i, "Nosaukums").Value) = "" Then
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķina rindu pozīcijām jābūt aizpildītām" & Environment.NewLine &
                                    "ar precēm vai pakalpojumiem un ievadītām mērvienībām!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                    Exit Sub
                End If
            Next

            If cbx_Klients.SelectedIndex = -1 Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nav izvēlēts rēķina klients ! " & Environment.NewLine &
                                     "Mēginiet izvēlēties klientu un tad vēl sagatavot e-rēķinu!",
                                     Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                Exit Sub
            End If

            ' This check runs on the normalised account, while PaymentMeans_Account below re-reads
            ' the stored value without that normalisation.
            If Not Zalktis_C.Citi.Dažādi.ValidateBankAccount(BankaAccount1) Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Nav pareizi ievadīts jūsu uzņēmuma bankas konts rēķina apmaksai!" & Environment.NewLine &
                                     "Ievadiet bankas kontu caur rēķina ievades loga apakšējo pogu 'Uzstādījumi' un tad vēlreiz sagatavot e-rēķinu!",
                                     Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                Exit Sub

            End If
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If Convert.ToString(IGrid1.Cells(i, "Vieniba").Value) = "" Then
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķina rindu pozīcijām jābūt aizpildītām" & Environment.NewLine &
                                         "ar precēm vai pakalpojumiem un ievadītām mērvienībām!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                    Exit Sub
                End If
            Next

            ' UnitToCode maps a Latvian unit name to its code from the Units table, and an empty
            ' result means the unit is not listed, so the row must use a unit from the list.
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If UnitToCode(Convert.ToString(IGrid1.Cells(i, "Vieniba").Value)) = "" Then
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, $"Rēķinā izmantotā mērvienība '{Convert.ToString(IGrid1.Cells(i, "Vieniba").Value)}' nederīga!" & Environment.NewLine &
                                         "Mērvienību izvēli veikt no saraksta!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                    Exit Sub
                End If
            Next

            ' A stored VAT number shorter than 13 characters counts as not entered. Such an
            ' invoice may only use the -1 rate, so a rate of 21 with a short number is rejected
            ' here.
            If Zalktis_DB.DatuIegūšana.GetAtslega("PVN").Trim.Length < 13 And CInt(IGrid2.Cells(2, "Postenis").Value) <> -1 Then '  rinda, posteņa rinda
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Jūsu uzņēmuma PVN numurs nav ievadīts, tapēc nevarat izmantot PVN likmes rēķinā !" & Environment.NewLine &
                                "Pārbaudiet jūsu uzņēmuma PVN reģistrācijas numuru vai PVN likmi likt uz -% PVN!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                Exit Sub
            End If


            Dim ubl As New Zalktis_C.Models.UBL.UBLMessageData()

            ' With name "RĒĶINS", series "A" and number "15" the ID becomes "RĒĶINS A 15", the
            ' same three parts that later follow the date in Payment_PaymentID.
            ubl.ID = cb_DokName.Text & " " & cb_Serial.Text & " " & tb_DocNr.Text ' rēķina dokumenta numurs
            ubl.IssueDate = DateTimePicker1.Value 'rēķina datums
            ubl.DueDate = DateTimePicker2.Value ' apmaksas termiņš

            ' The client's registration number is used as the buyer reference. The same record is
            ' fetched again for each customer field below, so all of them reflect one selected
            ' client.
            ubl.BuyerReference = Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).NmrNr.Trim  ' norādes klientam par dokumentu izsniedzēja uzņēmumā

            ubl.DocumentCurrencyCode = Sistēmdati.BilancesValuta ' dokumenta valūta
            ubl.Note = If(txt_Note.Text = "", "-", txt_Note.Text) ' rekina piezīmes, kuras tiks iespiestas
            ' rēķina izsniedzējs                
            ubl.Supplier_EndpointID = "LV" & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
            ubl.Supplier_EndpointID_schemeID = "9939"
            ubl.Supplier_CountyCode = "LV"
            ubl.Supplier_AddressLine = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
            ubl.Supplier_CompanyName = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
            ubl.Supplier_CompanyID = Zalktis_DB.DatuIegūšana.GetAtslega("NMR").Trim()

            ' After the check at 86 a short VAT number can only occur with the -1 rate, so this
            ' branch leaves the supplier VAT ID empty exactly when no VAT number is entered.
            If Zalktis_DB.DatuIegūšana.GetAtslega("PVN").Trim.Length < 13 And CInt(IGrid2.Cells(2, "Postenis").Value) = -1 Then
                ubl.Supplier_CompanyVATID = ""
            Else
                ubl.Supplier_CompanyVATID = Zalktis_DB.DatuIegūšana.GetAtslega("PVN").Trim()
            End If


            ' rēķina saņēmējs
            ubl.Customer_EndpointID = "LV" & Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).NmrNr.Trim
            ubl.Customer_EndpointID_schemeID = "9939"
            ubl.Customer_CountyCode = "LV"
            ubl.Customer_AddressLine = Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).Adressstreet & ", " & Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).Adresscity & ", " & Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).Pastaindekss
            ubl.Customer_CompanyName = (Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).Name & " " & Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).Vards).Trim
            ubl.Customer_CompanyID = Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).NmrNr.Trim
            ubl.Customer_CompanyVATID = "LV" & Zalktis_DB.DatuIegūšana.DabutPersonalInfo(CInt(cbx_Klients.SelectedValue)).NmrNr.Trim

            ' kopējā PVN summa rēķinā
            ubl.VATSumTotal = Zalktis_Citi.Dažādi.Apalot(Convert.ToDecimal(IGrid2.Cells(2, "SummaVAL").Value))

            ' apmaksas informācija rēķinā
            ubl.PaymentMeans_Code = "30"
            ubl.Payment_PaymentID = DateTimePicker1.Value.ToString("dd.MM.yyyy") & " " & cb_DokName.Text & " " & cb_Serial.Text & " " & tb_DocNr.Text ' rēķina datums un dokumenta numurs
            ' The payment account is read under the same key as at 39 but without removing spaces
            ' or uppercasing.
            ubl.PaymentMeans_Account = Zalktis_DB.DatuIegūšana.GetAtslega("frmrekins_erek_bankas_account" & (cb_Bankasrekviziti.SelectedIndex + 1).ToString)
            ubl.PaymentTerms_Note = cb_ApmaksasKartiba.Text & "."

            ' rēķina summas
            ubl.LegalMonetaryTotal_PrepaidAmount = Zalktis_Citi.Dažādi.Apalot(Decimal.Zero)

            ' rēķina rindi
            Dim invoiceLines As New List(Of Zalktis_C.Models.UBL.UBLMessageDataLine)  ' klases, perti ievietosim rēķina rindas

            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim invoiceLine As New Zalktis_C.Models.UBL.UBLMessageDataLine ' klase, pēc kuras strādā e-rēķina ģenerators
                ' Line IDs are 1-based, so grid row 0 becomes line "1".
                invoiceLine.LineID = Convert.ToString(i + 1)
                invoiceLine.SellersItemIdentification = Convert.ToString(IGrid1.Cells(i, "Kods").Value)
                invoiceLine.Name = Convert.ToString(IGrid1.Cells(i, "Nosaukums").Value)

                ' All lines share the single invoice rate. -1 gives category "O" without a VAT
                ' number and "E" with one, 0 gives "Z", and any other value gives "S" with that
                ' rate, so 21 becomes "S" with TaxPercent 21.
                Select Case CInt(IGrid2.Cells(2, "Postenis").Value) ' posteņa rinda
                    Case -1
                        If Zalktis_DB.DatuIegūšana.GetAtslega("PVN").Trim.Length < 13 Then
                            invoiceLine.TaxCategoryID = "O"
                            invoiceLine.TaxPercent = 0 ' rindas PVN likme(%)
                        Else
                            invoiceLine.TaxCategoryID = "E"
                            invoiceLine.TaxPercent = 0 ' rindas PVN likme(%)
                        End If

                    Case 0
                        invoiceLine.TaxCategoryID = "Z"
                        invoiceLine.TaxPercent = 0 ' rindas PVN likme(%)

                    Case Else
                        invoiceLine.TaxCategoryID = "S"
                        invoiceLine.TaxPercent = CInt(IGrid2.Cells(2, "Postenis").Value) ' rindas PVN likme(%)
                End Select

                invoiceLine.InvoicedQuantity = CDec(IGrid1.Cells(i, "Daudzums").Value)
                invoiceLine.InvoicedQuantityUnitCode = UnitToCode(Convert.ToString(IGrid1.Cells(i, "Vieniba").Value))
                invoiceLine.PriceAmount = CDec(IGrid1.Cells(i, "Cena").Value)
                ' A zero discount marks the line with indicator 0. Otherwise the line carries
                ' indicator 2, the discount factor, and an amount equal to the gross sum minus the
                ' discounted sum, so Summa 100 and SummaVAL 90 give Charge_Amount 10.
                If CDec(IGrid1.Cells(i, "Atlaide").Value) = 0 Then
                    invoiceLine.CargeIndicator = 0
                Else
                    invoiceLine.CargeIndicator = 2 'priekš atlaides
                    invoiceLine.MultiplierFactorNumeric = CDec(IGrid1.Cells(i, "Atlaide").Value)
                    invoiceLine.Charge_Amount = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) - CDec(IGrid1.Cells(i, "SummaVAL").Value))
                End If
                ' The line net amount is the discounted sum SummaVAL, rounded the same way as the
                ' discount amount.
                invoiceLine.LineExtensionAmount = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "SummaVAL").Value))
                invoiceLines.Add(invoiceLine)
            Next

            ubl.Lines = invoiceLines

            ' The library returns the XML text. Failure is signalled by text starting with
            ' "False", and per the save message below the error lines are placed at the start of
            ' the file.
            Dim msg_erekins As String = Zalktis_C.UblLibraries.CreateLatvianEInvoice(ubl)

            ' Both outcomes may be saved, but a failed result is written only after the user
            ' confirms and is then marked as faulty.
            If Not msg_erekins.StartsWith("False") Then
                Dim saveDialog As New SaveFileDialog()
                saveDialog.Filter = "xml fails Erēķins (*.xml)|*.xml"
                If saveDialog.ShowDialog() = DialogResult.OK Then
                    Dim filePath As String = saveDialog.FileName
                    ' WriteAllText replaces any existing file at the chosen path.
                    System.IO.File.WriteAllText(filePath, msg_erekins)
                    Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Rēķina fails saglabāts: " & filePath, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                End If
            Else
                If MessageBox.Show("Rēķins izveidots ar kļūdu! " &
                                Environment.NewLine &
                                "Vai saglabāt kļūdaino failu ?", Zalktis_Citi.Dažādi.ZalktisVersija(), MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    Dim saveDialog As New SaveFileDialog()
                    saveDialog.Filter = "xml fails Erēķins (*.xml)|*.xml"
                    If saveDialog.ShowDialog() = DialogResult.OK Then
                        Dim filePath As String = saveDialog.FileName
                        System.IO.File.WriteAllText(filePath, msg_erekins)
                        Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūdains rēķins saglabāts: " & filePath & Environment.NewLine &
                                         "Nesūtiet kļūdaino failu klientam!" & Environment.NewLine &
                                         "Faila sākumā ir ievietotas kļūdas ziņojuma rindiņas.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged, and the user is told that the export failed.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "btn_EInvoice_Click: e-rēķina izveide", Zalktis_Ex.Logs.Channels.FileDbPaz)
            ' Any exception while building or saving is shown to the user with its message, unlike
            ' the conversion handler, which only logs.
            Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "E-rēķinu neizdevās izveidot vai saglabāt!" & Environment.NewLine &
                                 ex.Message, Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored code for a unit name, or "" when the name is empty, not found or the
    ''' lookup throws, so callers treat "" as an invalid unit.
    ''' </summary>
    Private Function UnitToCode(Unit As String) As String
        Try
            ' The export checks already reject empty units, so this message appears only when
            ' another caller passes an empty name.
            If Unit = "" Then
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Mērvienības kods nav norādīts!" & Environment.NewLine &
                                     "E-rēķins nebūs pareizs!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Return ""
            End If
            ' The unit name goes through sql_txt before being placed in the query text.
            Dim dt1 As DataTable = Zalktis_DAL.DBVistaDB.GetDTFromDBCode(Me.Name, "SELECT UneceCode  FROM Units WHERE MervienibaLV='" & Zalktis_Citi.Dažādi.sql_txt(Unit) & "'")
            If dt1.Rows.Count > 0 Then
                ' Only the first matching row is used if a unit name appears more than once in
                ' Units.
                Return dt1.Rows(0)("UneceCode").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes the XML from the library's fixed example generator to a chosen file, with no data
    ''' from this form, and shows the same warning text as the faulty-invoice save.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Try
            Dim msg_erekins As String = Zalktis_C.UBLInvoice21Example.Create()
            Dim saveDialog As New SaveFileDialog()
            saveDialog.Filter = "xml fails Erēķins (*.xml)|*.xml"
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveDialog.FileName
                System.IO.File.WriteAllText(filePath, msg_erekins)
                Msg.DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, "Kļūdains rēķins saglabāts: " & filePath & Environment.NewLine &
                                    "Nesūtiet kļūdaino failu klientam!" & Environment.NewLine &
                                    "Faila sākumā ir ievietotas kļūdas ziņojuma rindiņas.", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Warning, "")
            End If

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Any key closes the type drop-down, as for the client box.
    ''' </summary>
    Private Sub cb_InvoiceTips_KeyDown(sender As Object, e As KeyEventArgs) Handles cb_InvoiceTips.KeyDown
        cb_InvoiceTips.DroppedDown = False
    End Sub

    ''' <summary>
    ''' Any key closes the project drop-down, as for the client box.
    ''' </summary>
    Private Sub cb_Project_KeyDown(sender As Object, e As KeyEventArgs) Handles cb_Project.KeyDown
        cb_Project.DroppedDown = False
    End Sub
End Class
