' Imports invoices from an XML file into a grid, links each one to a client, and posts them as
' accounting records. Button1 loads the file through ImportētIerakstusUzDgv, which binds the
' file's first table to Dgv and stores a client code in each row's id_num cell Tag. It then marks
' rows whose date falls in a blocked period and enables Button2. Button2 reads ten account
' settings and, for each unmarked row, creates a document record with one or two posting entries
' chosen by which amount columns are filled. The red date cell color and the Tag values are the
' state the two steps share, so an import must run before saving.
Imports System.Xml

Imports Msg
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex

Public Class frmDatuImportsNoSis02
    Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the grid up for viewing only, since its rows come from the bound XML table rather than
    ''' from user input.
    ''' </summary>
    Private Sub frmDatuImportsNoSis02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dgv.Rows.Clear()
            Dgv.ReadOnly = True
            Dgv.AllowUserToAddRows = False
            Dgv.MultiSelect = False
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoHorizon:Load", ex)
        End Try
    End Sub
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i, a1 As Integer
        Try
            ' A data-bound grid throws on Rows.Clear, so the binding is dropped first.
            ' Mono's grid scrolled sideways fails to paint after it, unless brought back to its first column.
            If Dgv.RowCount > 0 Then Dgv.CurrentCell = Dgv.Rows(0).Cells(0)
            Dgv.DataSource = Nothing
            Dgv.Rows.Clear()
            ' Saving stays disabled until a file has been loaded and its dates checked, so Button2
            ' never runs on a half-built grid.
            Button2.Enabled = False

            Dim ImportaFails As String = FailuSistēma.GetExistOpenFile("Ieimportēt xml failu no Sistēmas Nr.2", "Importa fails (*.xml)|*.xml", "*.xml")

            ' An empty path means the file dialog was cancelled.
            If ImportaFails = "" Then
                DMsg.ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, "Fails nav izvēlēts!", DMsg.MsgButtons.Poga1, DMsg.MsgIcons.Kļuda, "")
                Exit Sub
            End If

            ImportētIerakstusUzDgv(ImportaFails)

            Dim BloketiSaglabajamieDati As Integer = 0
            For i = 0 To Dgv.Rows.Count - 1
                ' Each invoice date is checked against the blocked periods, and matching rows are
                ' counted for the notice below.
                If DatuPārbaude.IrBloketsDatums(Convert.ToDateTime(Dgv.Rows.Item(i).Cells("dat").Value)) Then
                    ' The red back color is the flag Button2_Click reads to skip a row.
                    ' SelectionBackColor keeps the mark visible while the row is selected.
                    Dgv.Rows.Item(i).Cells("dat").Style.BackColor = Color.Red
                    Dgv.Rows.Item(i).Cells("dat").Style.SelectionBackColor = Color.DarkRed
                    BloketiSaglabajamieDati += 1
                End If
            Next i

            Dgv.Columns("dat").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            If BloketiSaglabajamieDati > 0 Then
                DMsg.ShowMessage(Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija, $"Jums tabulā ir {BloketiSaglabajamieDati} rēķins(-i) ar datumu nobloķētā laika periodā un nevar saglabāt datubāzē!" & Environment.NewLine & "Pārējos rēķinus varēs.", DMsg.MsgButtons.Poga1, DMsg.MsgIcons.Informācija, "")
            End If

            Button2.Enabled = True

        Catch ex As Exception
            ' Any failure while loading or checking leaves saving disabled.
            Button2.Enabled = False
            Logs.WriterExceptionLogRecord(ex, "i = " & i & ";a1 = " & a1, Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the file's first table to the grid and resolves a client code for every row, creating
    ''' the client when no match exists.
    ''' </summary>
    Private Sub ImportētIerakstusUzDgv(ByVal Fails As String)
        Dim i As Integer
        Try
            Try
                Using ds As New DataSet
                    ' With DTD processing prohibited and no resolver, the file cannot pull in
                    ' external entities or documents.
                    Dim lasītājaIestatījumi As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
                    Using lasītājs As XmlReader = XmlReader.Create(Fails, lasītājaIestatījumi)
                        ds.ReadXml(lasītājs)
                    End Using
                    ' Only the first table is used. A file that yields no table throws here and
                    ' ends in the catch below.
                    Dgv.DataSource = ds.Tables(0)
                End Using

                For i = 0 To Dgv.Rows.Count - 1
                    ' The Tag carries the client code that Button2_Click reads. A value of -1
                    ' means no client has been found yet.
                    Dgv.Rows(i).Cells("id_num").Tag = -1
                    ' An empty registration number skips the lookup by that number.
                    If Convert.ToString(Dgv.Rows(i).Cells("id_num").Value) = String.Empty Then
                    ElseIf DatuPārbaude.KlientsNMREksiste(Convert.ToString(Dgv.Rows(i).Cells("id_num").Value)) <> -1 Then
                        Dgv.Rows(i).Cells("id_num").Tag = DatuPārbaude.KlientsNMREksiste(Convert.ToString(Dgv.Rows(i).Cells("id_num").Value))
                    End If
                    ' The VAT number lookup runs second, so when both numbers match different
                    ' clients, the VAT match wins.
                    If DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(Dgv.Rows(i).Cells("vat_num").Value)) <> -1 Then
                        Dgv.Rows(i).Cells("id_num").Tag = DatuPārbaude.KlientsPVNnrEksiste(Convert.ToString(Dgv.Rows(i).Cells("vat_num").Value))
                    End If
                    ' With no match, a new client is created and its returned code is stored in
                    ' the Tag. The name joins company and comp_type, so "Alfa" and "SIA" give
                    ' "Alfa, SIA".
                    If Convert.ToInt32(Dgv.Rows(i).Cells("id_num").Tag) = -1 Then
                        Dgv.Rows(i).Cells("id_num").Tag = DatuIevade.AddPersonal(-1, Convert.ToString(Dgv.Rows(i).Cells("company").Value) & ", " & Convert.ToString(Dgv.Rows(i).Cells("comp_type").Value),
                                                                                 "", Convert.ToString(Dgv.Rows(i).Cells("legal_addr").Value), "", "", "", "", "",
                                                                                 Convert.ToString(Dgv.Rows(i).Cells("id_num").Value), Convert.ToString(Dgv.Rows(i).Cells("vat_num").Value),
                                                                                 "", 1, -1, "", "", 0, "", "", 429,
                                                                                 "", "", 1, 0, 1)

                    End If

                Next


            Catch ex As Exception
                ' Saving is disabled on a failed import, and the error is logged instead of shown.
                Button2.Enabled = False
                Logs.WriterExceptionLogRecord(ex, "GetInfoFromEinvoice", Logs.Channels.FileDbPaz)
            End Try
        Finally

        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Opens the settings form where the accounts used for posting are kept.
        Dažādi.ParaditF(frmDatuImportsNoSistema02Uzstadijumi)
    End Sub

    ''' <summary>
    ''' Posts every unblocked grid row as an invoice record with its ledger entries, using the
    ''' client code left in each row's Tag by the import.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim KlientaKods As Integer
        Dim summaBezNodoklim, summaArNodokli As Decimal
        Dim hronoID As Integer

        If Dgv.Rows.Count = 0 Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija, "Rēķina informācija nav ielādēta!", DMsg.MsgButtons.Poga1, DMsg.MsgIcons.Kļuda, "")
            Exit Sub
        End If

        ' The order of keys fixes the indexes used below: 0 to 3 are goods and VAT debit/credit
        ' for 21%, 4 to 7 the same for 0%, and 8 and 9 are the debit and credit for the first
        ' amount case.
        Dim KontuIestatījumi() As String = DatuIegūšana.GetMultiKeyValuesbyUserID({"frmdatuimportsno_s02-prece-d21",
                                                                             "frmdatuimportsno_s02-prece-k21",
                                                                             "frmdatuimportsno_s02-pvn-d21",
                                                                             "frmdatuimportsno_s02-pvn-k21",
                                                                             "frmdatuimportsno_s02-prece-d0",
                                                                             "frmdatuimportsno_s02-prece-k0",
                                                                             "frmdatuimportsno_s02-pvn-d0",
                                                                             "frmdatuimportsno_s02-pvn-k0",
                                                                             "frmdatuimportsno_s02-d-ext",
                                                                             "frmdatuimportsno_s02-k-ext"})

        ' Or evaluates every check. If any one account is missing, nothing is written for any row.
        If _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(0)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(1)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(2)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(3)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(4)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(5)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(6)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(7)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(8)) Or _
        Not DatuPārbaude.KontsEksiste(KontuIestatījumi(9)) _
        Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija, "Rēķina grāmatošanai konti nav derīgi." & Environment.NewLine & "Pārbaudiet un iestatiet tos sistēmas Nr.02 rēķinu importēšanas iestatījumos!", DMsg.MsgButtons.Poga1, DMsg.MsgIcons.Kļuda, "")
            Exit Sub
        End If

        summaBezNodoklim = 0
        summaArNodokli = 0
        Dim neSaglabātieDati As Integer = 0
        For i As Integer = 0 To Dgv.Rows.Count - 1
            ' Rows marked red during import have a blocked date and are only counted, not saved.
            If Dgv.Rows.Item(i).Cells("dat").Style.BackColor = Color.Red Then
                neSaglabātieDati += 1
                Continue For
            End If

            KlientaKods = CType(Dgv.Rows(i).Cells("id_num").Tag, Integer)

            ' Creates the invoice record with dat as both dates, must_pay as the due date, and
            ' services, descript and comment joined into one description. Its returned id links
            ' the entries below.
            hronoID = DatuIevade.AddHrono(Name, -1, 1,
                                          Convert.ToDateTime(Dgv.Rows(i).Cells("dat").Value),
                                          Convert.ToDateTime(Dgv.Rows(i).Cells("dat").Value),
                                          Convert.ToDateTime(Dgv.Rows(i).Cells("must_pay").Value),
                                          8, "Rēķins", Convert.ToString(Dgv.Rows(i).Cells("num").Value), "EUR",
                                          KlientaKods, Convert.ToString(Dgv.Rows(i).Cells("services").Value) & ", " & Convert.ToString(Dgv.Rows(i).Cells("descript").Value) & ", " & Convert.ToString(Dgv.Rows(i).Cells("comment").Value),
                                          "", "", "", "", "", -1)

            '''''''''''''''''''''''''''''''''''''''''
            ' Grāmatošanas ieraksts par preci
            '''''''''''''''''''''''''''''''''''''''''
            If Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_t1ex1").Value) <> 0 Or Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_penalt").Value) <> 0 Then
                ' The branches are tried in order and only the first match posts. A row with both
                ' net_eu and net_21 filled gets only the 0% entries. Here net_t1ex1 and net_penalt
                ' are summed, so 10 and 2.5 post 12.5 to accounts 8 and 9.
                summaBezNodoklim = Apalot(Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_t1ex1").Value) + Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_penalt").Value))
                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(8), 1, KontuIestatījumi(9), "0", summaBezNodoklim, summaBezNodoklim, "", 1, "0", "rēķins", "", summaBezNodoklim, "", "", "")

            ElseIf Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_eu").Value) <> 0 Then
                ' With net_eu filled, the rounded net amount goes to the 0% goods accounts.
                summaBezNodoklim = Apalot(Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_eu").Value))
                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(4), 1, KontuIestatījumi(5), "0", summaBezNodoklim, summaBezNodoklim, "", 1, "0", "rēķins", "", summaBezNodoklim, "", "", "")


                ' The 0% VAT accounts get an entry with zero amounts, so the invoice still carries
                ' a VAT line.
                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(6), 0, KontuIestatījumi(7), "0", 0, 0, "0", 3, "0", "", "", 0, "0", "", "")

            ElseIf Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_21").Value) <> 0 And Dažādi.CipObjToDec(Dgv.Rows(i).Cells("vat_21").Value) <> 0 Then
                ' Unlike the other branches, the 21% amounts are posted without rounding. For
                ' example, net_21 = 100 and vat_21 = 21 give a 100 goods entry on accounts 0/1 and
                ' a 21 VAT entry on accounts 2/3.
                summaBezNodoklim = Dažādi.CipObjToDec(Dgv.Rows(i).Cells("net_21").Value)
                summaArNodokli = Dažādi.CipObjToDec(Dgv.Rows(i).Cells("vat_21").Value)
                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(0), 1, KontuIestatījumi(1), "0", summaBezNodoklim, summaBezNodoklim, "", 1, "0", "rēķins", "", summaBezNodoklim, "21", "", "")

                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(2), 0, KontuIestatījumi(3), "0", summaArNodokli, summaArNodokli, "21", 3, "0", "", "", 0, "21", "", "")

            Else
                ' When none of the amount cases applies, sum_bc is posted to the 21% goods
                ' accounts with "-" as the rate and no VAT entry.
                summaBezNodoklim = Dažādi.CipObjToDec(Dgv.Rows(i).Cells("sum_bc").Value)
                DatuIevade.AddHronoKont(-1, hronoID, KontuIestatījumi(0), 1, KontuIestatījumi(1), "0", summaBezNodoklim, summaBezNodoklim, "", 1, "0", "rēķins", "", summaBezNodoklim, "-", "", "")

            End If
        Next
        ' The count shown is all grid rows. Blocked rows are reported separately in the same
        ' message.
        DMsg.ShowMessage(Dažādi.ZalktisVersija, "Visi " & Dgv.Rows.Count.ToString.ToString & " rēķini saglabāti!" & If(neSaglabātieDati > 0, "Bet bloķētie " & neSaglabātieDati & " rēķini nav saglabāti", ""), DMsg.MsgButtons.Poga1, DMsg.MsgIcons.Veiksmīgi, "")

        If Dgv.RowCount > 0 Then Dgv.CurrentCell = Dgv.Rows(0).Cells(0)
        ' Dropping the binding empties the grid, so the same rows cannot be posted a second time.
        Dgv.DataSource = Nothing
    End Sub
End Class
