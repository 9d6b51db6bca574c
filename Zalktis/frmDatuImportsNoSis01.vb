' Imports sales invoices from an XML export file into a grid and then posts them as accounting
' entries. Button1_Click asks for a file and calls ImportētIerakstusUzDgv. That method validates
' the file, fills one grid row per PPR record, and finds or creates each customer, storing the
' customer's ID in the Tag of the KlientsNr cell. Button1_Click then highlights rows dated in a
' blocked period and enables Button2. Button2_Click reads the grid and those Tags, writes one
' header and two account lines per unblocked row, and clears the grid, so the grid is the only
' state passed from import to posting.
Imports Msg
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex

Public Class frmDatuImportsNoSis01

    Private Sub frmDatuImportsNoSis01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Columns are added here only, so the names given below are the keys that the import
            ' and posting code use to address cells.
            Dgv.Rows.Clear()
            Dgv.Columns.Add("Datums", "Datums")
            Dgv.Columns.Add("DokNr", "Dok.nr.")
            Dgv.Columns.Add("DokSerija", "Dok.sērija")
            Dgv.Columns.Add("Klients", "Klients")
            Dgv.Columns.Add("KlientsNr", "Klienta Nr.")
            Dgv.Columns.Add("PiegAdrese", "Pieg.adrese")
            Dgv.Columns.Add("Darijums", "Darījums")
            Dgv.Columns.Add("DTermins", "Maks.term.")
            Dgv.Columns.Add("Neto", "Neto")
            Dgv.Columns.Add("PVN%", "PVN%")
            Dgv.Columns.Add("PVN", "PVN")
            Dgv.Columns.Add("Summa", "Summa")

            Dgv.Columns("Datums").DefaultCellStyle.Format = "dd.MM.yyyy"
            Dgv.Columns("DTermins").DefaultCellStyle.Format = "dd.MM.yyyy"

            Dgv.Columns("Neto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dgv.Columns("PVN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dgv.Columns("Summa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dgv.Columns("Summa").DefaultCellStyle.Format = "0.00"
            Dgv.Columns("PVN").DefaultCellStyle.Format = "0.00"
            Dgv.Columns("Neto").DefaultCellStyle.Format = "0.00"
            Dgv.Columns("PVN%").DefaultCellStyle.Format = "0.##"

            ' The grid is display-only; every value comes from the XML file, and the KlientsNr
            ' Tags set during import must stay in step with the rows.
            Dgv.ReadOnly = True
            Dgv.AllowUserToAddRows = False

            Dgv.Columns("Datums").ValueType = Type.GetType("Date")
            Dgv.Columns("DTermins").ValueType = Type.GetType("Date")

            Dgv.MultiSelect = False
        Catch ex As Exception
            Zalktis_Citi.ErrorSystem.KludaEx("frmDatuImportsNoHorizon:Load", ex)
        End Try
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim a1 As Integer
        Try
            ' Button2 stays disabled until an import completes, so posting cannot run on a
            ' half-filled or failed grid.
            Dgv.Rows.Clear()
            Button2.Enabled = False
            Dim FailaNos As String

            ' An empty string means the dialog was cancelled, and the method returns before the
            ' grid is touched.
            FailaNos = FailuSistēma.GetExistOpenFile("Ieimportēt xml failu no Sistēmas Nr.1", "Importa fails (*.xml)|*.xml", "*.xml")
            If FailaNos = "" Then
                DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Fails nav izvēlēts!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Information)
                Return
            Else
                ImportētIerakstusUzDgv(FailaNos)

                Dim ReizesAiztiektsDatums As Integer = 0
                ' This pass runs after import has filled every row, using the same blocked-date
                ' check that Button2_Click uses to skip rows. Marked rows are shown in red but
                ' stay in the grid.
                For i = 0 To Dgv.Rows.Count - 1
                    If DatuPārbaude.IrBloketsDatums(Convert.ToDateTime(Dgv.Rows(i).Cells("Datums").Value)) Then
                        Dgv.Rows(i).Cells("Datums").Style.BackColor = Color.Red
                        Dgv.Rows(i).Cells("Datums").Style.SelectionBackColor = Color.DarkRed
                        ReizesAiztiektsDatums += 1
                    End If
                Next
                Dgv.Columns("Datums").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                ' The warning only reports the count; saving is still enabled, because
                ' Button2_Click skips the blocked rows itself.
                If ReizesAiztiektsDatums > 0 Then
                    DMsg.ShowMessage(Dažādi.ZalktisVersija(), String.Format("Jums tabulā ir {0} rēķins(-i) ar datumu nobloķētā laika periodā un nevar saglabāt datubāzē!", ReizesAiztiektsDatums) & Environment.NewLine & _
                                     "Pārējos rēķinus varēs.")
                End If

                Button2.Enabled = True
            End If
        Catch ex As Exception
            Button2.Enabled = False
            Logs.WriterExceptionLogRecord(ex, "i = " & i & ";" & "a1 = " & a1, Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the XML file into a DataSet, checks its structure and owner, then copies invoice rows
    ''' into the grid and resolves customers. Each early Exit Sub leaves the grid empty, yet
    ''' Button1_Click still enables Button2; Button2_Click then stops at its empty-grid check.
    ''' </summary>
    Private Sub ImportētIerakstusUzDgv(ByVal Fails As String)
        Using DS As New DataSet

            Dim i As Integer

            ' ReadXml infers tables from element names. Nested elements get a generated Parent_Id
            ' column, which is how each VAT row carries the PPR_Id of its invoice.
            DS.ReadXml(Fails)
            If Not DS.Tables.Contains("CellaPPRExport") Then
                Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click  Izvēlētā importa failā nav nodes CellaPPRExport", Nothing)
                MessageBox.Show("Izvēlētā importa failā nav nodes CellaPPRExport" & Environment.NewLine & _
                                "Tāpēc tas nav pareizais fails un nevar ieimportēt!", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not DS.Tables.Contains("PPR") Then
                Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click Izvēlētā importa failā nav nodes PPR", Nothing)
                MessageBox.Show("Izvēlētā importa failā nav nodes PPR." & Environment.NewLine & _
                "Tāpēc tas nav pareizais faila versija un nevar ieimportēt! " & Environment.NewLine & "Par to informējiet Zalktis izstrādātāju", _
                Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not DS.Tables.Contains("Enterprise") Then
                Zalktis_Citi.ErrorSystem.KludaEx(Me.Name & "Button1_Click Izvēlētā importa failā nav nodes Enterprise", Nothing)

                MessageBox.Show("Izvēlētā importa failā nav nodes Enterprise." & Environment.NewLine & _
                "Tāpēc tas nav pareizais faila versija un nevar ieimportēt! " & Environment.NewLine & "Par to informējiet Zalktis izstrādātāju",
                Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                ' Only the first Enterprise row is compared with the stored "PVN" key, so a file
                ' exported for another company is rejected before any customer records are
                ' created.
                If DS.Tables("Enterprise").Rows(0)("RegNr").ToString <> DatuIegūšana.GetAtslega("PVN") Then
                    MessageBox.Show("Izvēlētā importa failā nav atbilstošs klienta rreģ.Nr. " & DS.Tables("Enterprise").Rows(0)("RegNr").ToString & Environment.NewLine & _
                    "Tāpēc tas nav pareizais faila versija un nevar ieimportēt! " & Environment.NewLine, Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            Try
                Dim Row As DataRow
                Dim PPRId As Integer
                ' Each PPR element becomes one grid row, and every cell assignment targets the row
                ' just added (index Count - 1).
                For Each Row In DS.Tables("PPR").Rows
                    Dgv.Rows.Add()
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("DokSerija").Value = Convert.ToString(Row("Series"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("DokNr").Value = Convert.ToString(Row("Nr"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("Datums").Value = Convert.ToDateTime(Row("Date"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("Klients").Value = Convert.ToString(Row("CustomerName"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("KlientsNr").Value = Convert.ToString(Row("CustomerRegNr"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("Darijums").Value = Convert.ToString(Row("TransactionType"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("PiegAdrese").Value = Convert.ToString(Row("ArrivalPlace"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("Neto").Value = Dažādi.CipObjToDec(Row("Amount"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("Summa").Value = Dažādi.CipObjToDec(Row("TotalAmount"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("DTermins").Value = Convert.ToDateTime(Row("DueDate"))
                    PPRId = Convert.ToInt32(Row("PPR_Id"))
                    ' Only the first VAT row with a matching PPR_Id is used. If an invoice has no
                    ' VAT row, indexing (0) throws; the catch below logs the error and rethrows it
                    ' to Button1_Click.
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("PVN%").Value = Dažādi.CipObjToDec(DS.Tables("VAT").Select("PPR_Id = " & PPRId)(0)("Rate"))
                    Dgv.Rows(Dgv.Rows.Count - 1).Cells("PVN").Value = Dažādi.CipObjToDec(DS.Tables("VAT").Select("PPR_Id = " & PPRId)(0)("VAT_Text"))

                Next
                ' Customers are resolved only after all rows are loaded. A return value of -1
                ' means "not found"; each lookup runs twice, once to test and once to store the
                ' ID.
                For i = 0 To Dgv.Rows.Count - 1
                    'Ja nav informācijas par klienta konu
                    If -1 <> DatuPārbaude.KlientsNMREksiste(Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value)) Then
                        Dgv.Rows(i).Cells("KlientsNr").Tag = DatuPārbaude.KlientsNMREksiste(Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value))
                    ElseIf -1 <> DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value)) Then
                        Dgv.Rows(i).Cells("KlientsNr").Tag = DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value))
                    Else
                        ' An unknown customer is created at import time, before anything is
                        ' posted, so cancelling after import still leaves the new customer
                        ' records. For "LV40003", the first number argument gets "40003" and the
                        ' second gets "LV40003".
                        If Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value).StartsWith("LV") Then
                            Dgv.Rows(i).Cells("KlientsNr").Tag = DatuIevade.AddPersonal(-1, Convert.ToString(Dgv.Rows(i).Cells("Klients").Value), "", "", "", "", "", "", "", Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value).Substring(2), Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value),
                                                           "", 1, -1, "", "", 0, "", "", 429, "", "", 1,
                                                           0, 1)
                        Else
                            ' Without the "LV" prefix, the same text is passed as both numbers.
                            Dgv.Rows(i).Cells("KlientsNr").Tag = DatuIevade.AddPersonal(-1, Convert.ToString(Dgv.Rows(i).Cells("Klients").Value), "", "", "", "", "", "", "", Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value), Convert.ToString(Dgv.Rows(i).Cells("KlientsNr").Value),
                                                           "", 1, -1, "", "", 0, "", "", 429, "", "", 1,
                                                           0, 1)
                        End If
                    End If
                Next
            Catch ex As Exception
                Button2.Enabled = False
                Logs.WriterExceptionLogRecord(ex, "GetInfoFromEinvoice", Logs.Channels.FileDbPaz)
                Throw
            Finally
            End Try
        End Using
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Zalktis_Citi.Dažādi.ParaditF(frmDatuImportsNoSistema01Uzstadijumi)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The grid is cleared after a successful save, so a second click stops here instead of
        ' posting the same invoices again.
        If Dgv.Rows.Count = 0 Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Rēķina informācija nav ielādēta!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Information)
            Exit Sub
        End If

        Dim KNr As String()

        ' The eight keys are read per user and are indexed by position below. Indexes 0–3 are the
        ' "21" product and VAT debit/credit accounts, and 4–7 are the "0" ones.
        KNr = DatuIegūšana.GetMultiKeyValuesbyUserID({"frmdatuimportsno_s01-prece-d21",
                                                    "frmdatuimportsno_s01-prece-k21",
                                                    "frmdatuimportsno_s01-pvn-d21",
                                                    "frmdatuimportsno_s01-pvn-k21",
                                                    "frmdatuimportsno_s01-prece-d0",
                                                    "frmdatuimportsno_s01-prece-k0",
                                                    "frmdatuimportsno_s01-pvn-d0",
                                                    "frmdatuimportsno_s01-pvn-k0"})

        ' All eight accounts must exist, even if every imported invoice uses only one of the two
        ' sets.
        If Not DatuPārbaude.KontsEksiste(KNr(0)) Or Not DatuPārbaude.KontsEksiste(KNr(1)) Or Not DatuPārbaude.KontsEksiste(KNr(2)) Or Not DatuPārbaude.KontsEksiste(KNr(3)) _
            Or Not DatuPārbaude.KontsEksiste(KNr(4)) Or Not DatuPārbaude.KontsEksiste(KNr(5)) Or Not DatuPārbaude.KontsEksiste(KNr(6)) Or Not DatuPārbaude.KontsEksiste(KNr(7)) Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Rēķina grāmatošanai konti nav derīgi." & Environment.NewLine & _
                             "Pārbaudiet un iestatiet tos sistēmas Nr.01 rēķinu importēšanas iestatījumos!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Information)
            Exit Sub
        End If
        Dim KlientaNr As Integer
        Dim dt As DataTable
        dt = Dgv.Tag
        Dim PrecesD As String = ""
        Dim PrecesK As String = ""
        Dim PVND As String = ""
        Dim PVNK As String = ""

        For i As Integer = 0 To Dgv.Rows.Count - 1
            ' Rows dated in a blocked period are skipped silently here, matching the red marking
            ' made after import.
            If DatuPārbaude.IrBloketsDatums(Convert.ToDateTime(Dgv.Rows(i).Cells("Datums").Value)) Then Continue For
            ' The customer ID comes from the Tag set during import; the cell's text value is not
            ' looked up again.
            KlientaNr = CInt(Dgv.Rows(i).Cells("KlientsNr").Tag)


            ' CInt rounds the rate, so a 21 selects the first set of accounts and a 0 selects the
            ' second.
            If CInt(Dgv.Rows(i).Cells("PVN%").Value) <> 0 Then
                PrecesD = KNr(0)
                PrecesK = KNr(1)
                PVND = KNr(2)
                PVNK = KNr(3)
            Else
                PrecesD = KNr(4)
                PrecesK = KNr(5)
                PVND = KNr(6)
                PVNK = KNr(7)
            End If

            ' AddHrono creates the document header, and its returned ID links the two account
            ' lines that follow.
            Dim HronoID As Integer = DatuIevade.AddHrono(Me.Name, -1, 1, Convert.ToDateTime(Dgv.Rows(i).Cells("Datums").Value), Convert.ToDateTime(Dgv.Rows(i).Cells("Datums").Value), Convert.ToDateTime(Dgv.Rows(i).Cells("DTermins").Value),
                         8, "Pārdošanas rēķins", Convert.ToString(Dgv.Rows(i).Cells("DokNr").Value), "EUR", KlientaNr, _
                         Convert.ToString(Dgv.Rows(i).Cells("Darijums").Value), Convert.ToString(Dgv.Rows(i).Cells("DokSerija").Value),
                         "", "",
                         "", Convert.ToString(Dgv.Rows(i).Cells("Piegadrese").Value),
                         -1)
            ' The net line posts the rounded Neto amount, passed three times, with the rate text
            ' attached.
            DatuIevade.AddHronoKont(-1, HronoID, PrecesD, 1, PrecesK, "0", Dažādi.Apalot(Convert.ToDecimal(Dgv.Rows(i).Cells("Neto").Value)),
                                Dažādi.Apalot(Convert.ToDecimal(Dgv.Rows(i).Cells("Neto").Value)), Convert.ToString(Dgv.Rows(i).Cells("Darijums").Value), 1,
                                "0", "rēķins", "", Dažādi.Apalot(Convert.ToDecimal(Dgv.Rows(i).Cells("Neto").Value)),
                                Convert.ToString(Dgv.Rows(i).Cells("PVN%").Value), "", "")

            ' The VAT line posts the PVN amount without rounding, using the VAT debit and credit
            ' accounts chosen above.
            DatuIevade.AddHronoKont(-1, HronoID, PVND, 0, PVNK, "0",
                                Convert.ToDecimal(Dgv.Rows(i).Cells("PVN").Value), Convert.ToDecimal(Dgv.Rows(i).Cells("PVN").Value), Convert.ToString(Dgv.Rows(i).Cells("PVN%").Value), 3,
                                "0", "", "", 0,
                                Convert.ToString(Dgv.Rows(i).Cells("PVN%").Value), "", "")

        Next

        ' The count shown is the grid's total row count, taken before the grid is cleared.
        DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Visi " & Dgv.Rows.Count.ToString.ToString & " rēķini saglabāti!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Ok)
        Dgv.Rows.Clear()
    End Sub

End Class
