' Loads an online shop's extended invoice-list CSV into the shared DataTable dt, which is bound to
' the grid, and then books each order from it as an accounting document with its entry lines.
' Button1 parses the file, with the first line giving the column names. Button2 then checks the
' account settings, finds or creates a customer for each order, and groups consecutive rows with
' the same Order ID into one Hrono. It passes each Hrono to SaveGramatojumsWithVATCorrect, which
' nets out VAT and writes the document and its lines through DatuIevade. Booking needs a prior
' import, and its Finally empties dt and the grid, so each imported file can be booked once.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class frmDatuImportsNoMozello
    ''' <summary>
    ''' Holds the parsed CSV, with one column per header name and one row per later line. It is
    ''' shared between the import, the grid binding and the booking, which adds a KlientsID column.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Rebuilds dt and the grid from the chosen file, reading it line by line; all columns are
    ''' stored as text.
    ''' </summary>
    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles _
Button1.Click
        ' Mono's grid scrolled sideways fails to paint fewer columns, unless brought back to its first column first.
        ' The new-row line (all the grid holds for a file of just its header line) is left alone: made current, it starts a row through the binding,
        ' and the grid then takes the next file's last line for its new row and hides it.
        If Dgv.RowCount > 0 AndAlso Not Dgv.Rows(0).IsNewRow Then Dgv.CurrentCell = Dgv.Rows(0).Cells(0)
        Dgv.Columns.Clear()
        Dgv.ReadOnly = True
        ' Every import starts from an empty table, so a file with fewer columns does not keep the
        ' previous file's columns or rows.
        dt.Clear()
        dt.Columns.Clear()
        Dim pamLauks() As String
        Dim pirmaisIerakst As Boolean = False
        Dim vertiba As String = ""
        ' Any path that does not name an existing file only shows the error message below.
        Dim DatNos As String = Zalktis_Citi.FailuSistēma.GetExistOpenFile("Mozello paplašināta rēķinu saraksta csv faila izvēle importēšanai", "CSV fails (*.csv)|*.csv", "csv")
        Dim es As Integer = 140
        If Not IO.File.Exists(DatNos) Then
            es = 150
            MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            es = 160
        Else
            Try
                Using reader As New System.IO.StreamReader(DatNos)
                    'CVS faila vertesana

                    Dim line As String
                    ' Splits on commas that are followed by an even number of double quotes, so
                    ' commas inside quoted fields are kept. For example, a,"b,c",d gives three
                    ' fields: a, "b,c" and d. Each physical line is one record.
                    Dim regex As New Text.RegularExpressions.Regex(",(?=(?:[^\""]*\""[^\""]*\"")*(?![^\""]*\""))")
                    While reader.Peek >= 0
                        line = reader.ReadLine
                        pamLauks = regex.Split(line)
                        ' The first line becomes the column names. DataTable rejects a repeated
                        ' name with an exception, which the Catch below logs.
                        If pirmaisIerakst = False Then
                            For Each vards In pamLauks
                                vards = vards.Trim
                                ' Only one outer pair of quotes is removed, so doubled quotes
                                ' inside a field stay as they are.
                                If vards.StartsWith("""") And vards.EndsWith("""") Then
                                    vards = vards.Remove(0, 1)
                                    vards = vards.Remove(vards.Length - 1, 1)
                                End If
                                dt.Columns.Add(vards)
                            Next
                            pirmaisIerakst = True
                        Else
                            ' Fields are set by position into the new empty row. A line with more
                            ' fields than the header raises an exception that ends the import,
                            ' while a shorter line leaves its remaining columns empty.
                            dt.Rows.Add()
                            For LaukaSk = 0 To pamLauks.Length - 1
                                vertiba = pamLauks(LaukaSk).Trim
                                If vertiba.StartsWith("""") And vertiba.EndsWith("""") Then
                                    vertiba = vertiba.Remove(0, 1)
                                    vertiba = vertiba.Remove(vertiba.Length - 1, 1)
                                End If
                                dt.Rows(dt.Rows.Count - 1).Item(LaukaSk) = vertiba
                            Next
                        End If
                        pamLauks = Nothing
                    End While
                End Using
                ' The grid takes the new columns of dt only when it is bound again.
                Dgv.DataSource = Nothing
                Dgv.DataSource = dt
                For i = 0 To Dgv.Columns.Count - 1
                    ' Header clicks cannot reorder the rows on screen, so the grid keeps the
                    ' file's order.
                    Dgv.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
                ' The last field value read is logged, which helps find the line that failed.
                ErrorSystem.KludaEx("Teksts=" & vertiba, ex)
            End Try
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Passes the settings form, where the booking accounts and text are entered, to
        ' Dažādi.ParaditF.
        Dažādi.ParaditF(frmDatuImportsNoMozelloUzstadijumi)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Gramatojums As Zalktis_C.Models.Zalktis.Hrono
        ' Booking works only on rows that are already imported; this check also runs before
        ' KlientsID is added.
        If dt.Rows.Count = 0 Then
            Msg.DMsg.ShowMessage(ZalktisVersija(),
                 "Nav neviena ieimportēta ieraksta!",
                 Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
            Exit Sub
        End If
        ' Finally removes all of dt's columns after each run, so this column is added once per
        ' imported file. It holds customer ids, with -1 used as the not-found marker.
        dt.Columns.Add("KlientsID", GetType(System.String))
        Gramatojums = New Zalktis_C.Models.Zalktis.Hrono
        Gramatojums.Hronokonts = New List(Of Zalktis_C.Models.Zalktis.Hronokont)
        Dim PVNLikmeR As Decimal = 0
        Dim Ind As Integer
        Dim gr As Integer = 0
        Dim Total As Decimal
        Dim Rekini() As String = Nothing
        Dim Rekins As String = ""
        Cursor = Cursors.WaitCursor
        Try
            ' Settings read by position: 0 and 1 are the product debit and credit accounts, 2 and
            ' 3 the VAT accounts, 4 and 5 the product accounts used when there is no VAT, and 6
            ' the text copied into every document's Pamatojums.
            Rekini = DatuIegūšana.GetMultiKeyValues({"Mozellorekini-pakprece-debets", "Mozellorekini-pakprece-kredits",
                                        "Mozellorekini-pvn-debets", "Mozellorekini-pvn-kredits",
                                        "Mozellorekini-pakprecebezpvn-debets", "Mozellorekini-pakprecebezpvn-kredits",
                                        "Mozellorekini-pamatojums"})

            If IsNothing(Rekini) Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu kontējumu konti nav ievadīti!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                ' Exit Sub inside the Try still runs Finally, which empties dt and the grid. After
                ' a settings error the file must be imported again.
                Exit Sub
            End If
            ' debeta sagataves parbaude
            If DatuPārbaude.KontsEksiste(Rekini(0)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu kontējumu debeta konts " & Rekini(0) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If
            If DatuPārbaude.KontsEksiste(Rekini(1)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu kontējumu kredīta konts " & Rekini(1) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If

            If DatuPārbaude.KontsEksiste(Rekini(2)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu PVN kontējumu debeta konts " & Rekini(2) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If
            If DatuPārbaude.KontsEksiste(Rekini(3)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu PVN kontējumu kredīta konts " & Rekini(3) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If

            If DatuPārbaude.KontsEksiste(Rekini(4)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu PVN kontējumu debeta konts " & Rekini(4) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If
            If DatuPārbaude.KontsEksiste(Rekini(5)) = False Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Rēķinu PVN kontējumu kredīta konts " & Rekini(5) & " nav derīgs!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If
            ' An empty booking text stops the run like an invalid account does.
            If Rekini(6) = "" Then
                Msg.DMsg.ShowMessage(ZalktisVersija(), "Uzstādījumos nav visi lauki aizpildīti, lūdzu aizpildiet!" &
                                 Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!",
                Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error)
                Exit Sub
            End If
            Dim Pamatojums As String = Rekini(6)
            'Pārliecamies vai visiem klientiem ir kartotēka
            For i = 0 To dt.Rows.Count - 1
                ' Reading these columns by name needs the file to have them, otherwise the
                ' exception is logged by the Catch below. Rows without a creation date get no
                ' customer; the booking loop reads KlientsID only from the rows that start an
                ' order.
                If Convert.ToString(dt.Rows(i).Item("Created at")) = "" Then
                    Continue For
                End If
                ' Values of three characters or fewer are not used for lookup. Each lookup runs
                ' only while the id is still -1, so the first match wins.
                dt.Rows(i).Item("KlientsID") = -1
                ' Company ID, VAT ID and Name that are longer than 3 characters are searched in
                ' that order until one finds the customer. If none does, a new customer is
                ' created.
                If Convert.ToString(dt.Rows(i).Item("Company ID")).Length > 3 Then
                    dt.Rows(i).Item("KlientsID") = DatuPārbaude.KlientsNMREksiste(dt.Rows(i).Item("Company ID"))
                End If
                If CInt(dt.Rows(i).Item("KlientsID")) = -1 And Convert.ToString(dt.Rows(i).Item("VAT ID")).Length > 3 Then
                    dt.Rows(i).Item("KlientsID") = DatuPārbaude.KlientsPVNnrEksiste(dt.Rows(i).Item("VAT ID"))
                End If
                If CInt(dt.Rows(i).Item("KlientsID")) = -1 And Convert.ToString(dt.Rows(i).Item("Name")).Length > 3 Then
                    dt.Rows(i).Item("KlientsID") = DatuPārbaude.KlientsNosaukumsEksiste(dt.Rows(i).Item("Name"), "")
                End If

                ' The id returned for the new customer is stored, so later rows of the same
                ' customer find it by lookup.
                If CInt(dt.Rows(i).Item("KlientsID")) = -1 Then
                    ' Ja klients neeksiste tad pievienojam klientu
                    dt.Rows(i).Item("KlientsID") = DatuIevade.AddPersonal(-1,
                    Convert.ToString(dt.Rows(i).Item("Name")), "", "", "", "", "", "", "",
                    Convert.ToString(dt.Rows(i).Item("Company ID")), Convert.ToString(dt.Rows(i).Item("VAT ID")), "", 1, -1, "", "",
                    0, "", "", 429, "", "", 1, 0, 1)
                End If
            Next
            ' The "-1" sentinel makes the first row start an order, and the i <> 0 guard keeps an
            ' empty document from being saved before it.
            Rekins = "-1"
            Ind = -1
            PVNLikmeR = 0
            For i = 0 To dt.Rows.Count - 1
                ' A row whose Order ID differs from the previous row starts a new document. Orders
                ' must therefore be on consecutive rows, and an Order ID that comes back later
                ' starts a separate document.
                If Rekins <> CStr(dt.Rows(i).Item("Order ID")) Then
                    If i <> 0 Then
                        ' Saves the order collected so far, before this row's header values
                        ' overwrite the reused Gramatojums object.
                        SaveGramatojumsWithVATCorrect(Gramatojums, Total, PVNLikmeR)
                    End If
                    ' The row that starts an order fills only the document header; its product
                    ' columns are not booked as a line.
                    Gramatojums.HronoID = -1
                    Gramatojums.Kontets = 1
                    Gramatojums.Datums = dt.Rows(i).Item("Created at")
                    Gramatojums.Datums = dt.Rows(i).Item("Created at")
                    Gramatojums.Dateterm = #01/01/1900#
                    Gramatojums.Tips = 8
                    Gramatojums.DocName = "Rēķins"
                    Gramatojums.Docnr = dt.Rows(i).Item("Order ID")
                    Gramatojums.Valutaskods = dt.Rows(i).Item("Currency")
                    Gramatojums.PersonalID = dt.Rows(i).Item("KlientsID")
                    Gramatojums.Pamatojums = Pamatojums
                    Gramatojums.Rezerve1 = ""
                    Gramatojums.Rezerve2 = "Maksājums:" & CStr(dt.Rows(i).Item("Payment method")) &
                        ", maksājuma reference:" & CStr(dt.Rows(i).Item("Payment reference")) & ", Atlaide:" &
                        CStr(dt.Rows(i).Item("Discount Code"))
                    Gramatojums.Rezerve3 = ""
                    Gramatojums.Fadr = ""
                    Gramatojums.Kadr = Convert.ToString(dt.Rows(i).Item("Shipping address"))
                    Gramatojums.ProjektsID = -1
                    Rekins = dt.Rows(i).Item("Order ID")
                    ' The order total from the header row is the target that the saved lines are
                    ' corrected to when there is VAT.
                    Total = Dažādi.CipObjToDec(dt.Rows(i).Item("Total"))
                    ' A failed save stops the run before the success message is shown.
                    gr = gr + 1
                    ' The rate found in this order's VAT line decides whether the order is netted
                    ' or moved to the no-VAT accounts, so it must not carry over from the previous
                    ' order.
                    PVNLikmeR = 0
                Else
                    ' A line whose product name contains "pvn" in any letter case is the VAT line;
                    ' every other line is a product line of type 1 on accounts 0 and 1.
                    If Convert.ToString(dt.Rows(i).Item("Product name")).ToLower.Contains("pvn") = False Then
                        ' Cena is the unit price; for example, a price of 30 with a quantity of 3
                        ' gives 10. Val returns 0 for a missing or non-numeric quantity, and
                        ' dividing a Decimal by zero raises an exception that stops the run.
                        Gramatojums.Hronokonts.Add(New Zalktis_C.Models.Zalktis.Hronokont With
                            {.DKonts = Rekini(0),
                            .KKonts = Rekini(1),
                            .Ddaudzums = Val(dt.Rows(i).Item("Product quantity")),
                            .PreceID = "0",
                            .SummaLVL = Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")),
                            .Summa = Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")),
                            .Texts = Convert.ToString(dt.Rows(i).Item("Product name")),
                            .Tips = 1,
                            .Rezerve1 = "",
                            .Rezerve2 = "",
                            .Rezerve3 = Convert.ToString(dt.Rows(i).Item("Product SKU")),
                            .Cena = Dažādi.Apalot(Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")) / CDec(Val(dt.Rows(i).Item("Product quantity"))), 4),
                            .PVN = "",
                            .Partija = "",
                            .AkcizeMarka = ""
                        })
                    Else
                        ' Takes the rate from the product name: "PVN 21%" becomes "pvn 21%", then
                        ' "pvn 21", then " 21", and trims to 21. A name with any other text in it
                        ' fails Convert.ToDecimal and stops the run.
                        PVNLikmeR = Convert.ToDecimal(Convert.ToString(dt.Rows(i).Item("Product name")).ToLower.Replace("%", "").Replace("pvn", "").Trim)
                        ' The VAT line is of type 3, uses accounts 2 and 3, and stores the rate as
                        ' both its text and its PVN value.
                        Gramatojums.Hronokonts.Add(New Zalktis_C.Models.Zalktis.Hronokont With
                            {.DKonts = Rekini(2),
                            .KKonts = Rekini(3),
                            .Ddaudzums = Convert.ToDecimal(Val(dt.Rows(i).Item("Product quantity"))),
                            .PreceID = "0",
                            .SummaLVL = Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")),
                            .Summa = Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")),
                            .Texts = PVNLikmeR.ToString(),
                            .Tips = 3,
                            .Rezerve1 = "",
                            .Rezerve2 = "",
                            .Rezerve3 = Convert.ToString(dt.Rows(i).Item("Product SKU")),
                            .Cena = Dažādi.CipObjToDec(dt.Rows(i).Item("Product price")),
                            .PVN = PVNLikmeR.ToString(),
                            .Partija = "",
                            .AkcizeMarka = ""
                        })
                    End If
                End If

            Next
            ' The loop saves an order only when the next order begins, so the last order is saved
            ' here.
            SaveGramatojumsWithVATCorrect(Gramatojums, Total, PVNLikmeR)
            MessageBox.Show("Iegrāmatošana ir pabeigta ar " & gr & " grāmatojumiem!", "",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("Button2_Click: ierakstuskaits:" & gr, ex)
        Finally
            Cursor = Cursors.Default
            ' Runs on success, on error and on every Exit Sub, so the imported data is always
            ' discarded after a booking attempt.
            dt.Rows.Clear()
            dt.Columns.Clear()
            ' Mono's grid keeps its columns when dt's are cleared: with none left, the emptied grid has nothing to scroll sideways.
            Dgv.Columns.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Books one order. With a VAT rate, product lines are turned from gross to net and the first
    ''' line absorbs any rounding gap to the order total. Without one, every line is moved to the
    ''' no-VAT accounts. Errors are logged and rethrown, so the caller stops the run and reports
    ''' the error.
    ''' </summary>
    Private Sub SaveGramatojumsWithVATCorrect(ByVal Gramatojums As Zalktis_C.Models.Zalktis.Hrono, ByVal Total As Decimal, ByVal PVNLikme As Decimal)
        Dim SummaS As Decimal
        Dim TrCSummaBezPvn As String() = Nothing
        Dim DokID As Integer
        Try
            TrCSummaBezPvn = Nothing
            ' These are the same keys as positions 4 and 5 of the caller's settings, and they are
            ' read again here for orders without VAT.
            TrCSummaBezPvn = DatuIegūšana.GetMultiKeyValues({"Mozellorekini-pakprecebezpvn-debets", "Mozellorekini-pakprecebezpvn-kredits"})
            If PVNLikme > 0 Then
                For Each hr In Gramatojums.Hronokonts
                    If hr.Tips = 1 Then
                        ' Product lines hold gross prices. At a rate of 21, a line of 121 becomes
                        ' 121 / 1.21 = 100. VAT lines are summed unchanged.
                        hr.Summa = Dažādi.Apalot(hr.Summa / (1 + PVNLikme / 100))
                        hr.SummaLVL = Dažādi.Apalot(hr.SummaLVL / (1 + PVNLikme / 100))
                        SummaS = SummaS + hr.SummaLVL
                    Else
                        SummaS = SummaS + hr.SummaLVL
                    End If
                Next
                'Pārkontējam iepriekš atrasto kontējumu kradīta vērtību 
                If Total <> SummaS Then
                    SummaS = Total - SummaS
                    Gramatojums.Hronokonts(0).SummaLVL += SummaS
                    Gramatojums.Hronokonts(0).Summa += SummaS
                End If
            Else
                ' With no VAT line in the order, the rate stays 0 and every line keeps its amounts
                ' but is moved to the no-VAT accounts.
                For Each hk In Gramatojums.Hronokonts
                    hk.DKonts = TrCSummaBezPvn(0)
                    hk.KKonts = TrCSummaBezPvn(1)
                Next
            End If

            ' The form's Name is passed as the first argument, and Datums fills both date
            ' parameters. The returned document id links each line written below.
            DokID = DatuIevade.AddHrono(Name, -1, Gramatojums.Kontets, Gramatojums.Datums, Gramatojums.Datums, Gramatojums.Dateterm, Gramatojums.Tips,
            Gramatojums.DocName, Gramatojums.Docnr, Gramatojums.Valutaskods, Gramatojums.PersonalID, Gramatojums.Pamatojums, Gramatojums.Rezerve1,
            Gramatojums.Rezerve2, Gramatojums.Rezerve3, Gramatojums.Fadr, Gramatojums.Kadr, Gramatojums.ProjektsID)
            For Each hr In Gramatojums.Hronokonts
                ' Lines are written in list order, with the first line already carrying any
                ' rounding correction.
                DatuIevade.AddHronoKont(-1, DokID, hr.DKonts, hr.Ddaudzums, hr.KKonts, hr.PreceID, hr.SummaLVL, hr.Summa, hr.Texts, hr.Tips,
                                              hr.Rezerve1, hr.Rezerve2, hr.Rezerve3, hr.Cena, hr.PVN, hr.Partija, hr.AkcizeMarka)
            Next
            ' Gramatojums is reused for the next order, so its lines are cleared after each save
            ' and also in the Catch, leaving the next order to start with no lines.
            Gramatojums.Hronokonts.Clear()
        Catch ex As Exception
            Gramatojums.Hronokonts.Clear()
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "SaveGramatojumsWithVATCorrect", Zalktis_Ex.Logs.Channels.FileDbPaz)
            ' Rethrowing sends the error to the caller's Catch, which stops the loop and shows its
            ' own error report.
            Throw
        End Try
    End Sub

End Class
