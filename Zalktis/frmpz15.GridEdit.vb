' Grid event handlers for a form with two iGrid controls: IGrid1 holds item rows, and IGrid2 holds
' keyed summary rows (rindaNeto, rindaPVN, rindaUzcenojums, rindaBruto). The RequestEdit handlers
' decide which cells may be edited and, for IGrid1, build the drop-down lists of prices. The
' AfterCommitEdit handlers then act on the committed value. For IGrid1 they look up product data
' over the shared OleDb connection DBcnn and convert prices using the rate from Valkurss. For
' IGrid2 they recompute VAT, markup and gross amounts. Both paths finish by calling Parrekinat.
' The handlers share the form's currency (ComboBox1), date (DateTimePicker1) and Combo3 inputs.
' Each handler catches its own exceptions and logs them to the FileDbPaz channel, so a failure can
' leave a row partly updated and shows no message.
Imports System.Windows.Forms
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Msg


Partial Class frmpz15
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Passes the committed cell's row and column on, so that only the recalculations tied to that
    ''' cell run, while the gross totals are refreshed on every edit.
    ''' </summary>
    Private Sub IGrid2_AfterCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
        Uzstadīt_PVN_kontejumu(e.RowIndex, e.ColIndex)

    End Sub
    ''' <summary>
    ''' Refreshes the summary grid after a cell edit: VAT accounts, markup and VAT amounts in both
    ''' currencies, and gross totals. Local = Apalot(kurss * foreign), e.g. 0.70 * 100.00 = 70.00.
    ''' There is no zero check here, so a zero rate gives zero local amounts.
    ''' </summary>
    Private Sub Uzstadīt_PVN_kontejumu(ro As Integer, co As Integer)

        Dim j As Integer
        Dim kurss As Decimal

        Try

            j = 50

            ' The rate is read before any branch runs, so if Valkurss throws, the Catch logs it
            ' and no summary cell changes.
            kurss = Zalktis_DB.DatuIegūšana.Valkurss(ComboBox1.Text, DateTimePicker1.Value)

            j = 100

            ' This branch is selected by fixed positions (row 2, column 0), unlike the keyed
            ' lookups below. A Postenis of -1 resets the VAT row's debit and credit cells to "0".
            If co = 0 And ro = 2 Then

                j = 110

                If CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
                    j = 111
                    IGrid2.Cells("rindaPVN", "Debets").Value = "0"
                    j = 112
                Else
                    j = 115
                    ' For any other Postenis value, the debit account is read from a stored
                    ' setting through GetAtslega.
                    IGrid2.Cells("rindaPVN", "Debets").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
                    j = 116
                End If


                ' Kredīta daļas postenti

                j = 120

                If CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then

                    IGrid2.Cells("rindaPVN", "Kredits").Value = "0"
                End If

                j = 130

                ' The credit key is built by appending the integer Postenis, e.g. 21 gives
                ' "frmpzpar-izejppr-kredpvn21". A value between -1 and 0, such as -0.5, matches
                ' neither test and leaves Kredits unchanged.
                If CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) >= 0 Then

                    IGrid2.Cells("rindaPVN", "Kredits").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn" & CInt(IGrid2.Cells("rindaPVN", "Postenis").Value))
                End If
                j = 170

            End If

            '  Šī koda daļa tiek izpildīta pēc uzcenojuma summas correct:

            j = 180

            ' After a markup amount is edited in the foreign-currency column, the item grid is
            ' recalculated for the NolCena column first, and then the local markup is derived from
            ' the rate.
            If ro = IGrid2.Rows("rindaUzcenojums").Index And co = IGrid2.Cols("SummaVAL").Index Then
                j = 190
                Parrekinat(0, IGrid1.Cols("NolCena").Index)
                j = 191
                IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value = Zalktis_Citi.Dažādi.Apalot(kurss * CDec(IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value))
                j = 192
            End If

            j = 200

            ' VB's And evaluates every operand, so CDec(Postenis) runs on every call. A
            ' non-numeric Postenis therefore throws and is logged even when another cell was
            ' edited. Example: Postenis 21 and Neto 200.00 give 21 / 100 * 200.00 = 42.00; at rate
            ' 0.70 the local VAT is 29.40.
            If ro = IGrid2.Rows("rindaPVN").Index And co = IGrid2.Cols("Postenis").Index And CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) <> -1 Then

                j = 201
                IGrid2.Cells("rindaPVN", "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) / 100 * CDec(IGrid2.Cells("rindaNeto", "SummaVAL").Value))
                j = 202
                IGrid2.Cells("rindaPVN", "SummaLVL").Value = Zalktis_Citi.Dažādi.Apalot(kurss * CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value))
                j = 203
            End If


            j = 204

            ' A VAT amount typed in by hand only updates its local amount; Postenis is left as it
            ' is.
            If ro = IGrid2.Rows("rindaPVN").Index And co = IGrid2.Cols("SummaVAL").Index Then
                j = 205
                IGrid2.Cells("rindaPVN", "SummaLVL").Value = Zalktis_Citi.Dažādi.Apalot(kurss * CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value))
                j = 206
            End If

            j = 210

            ' Gross = net + VAT in each currency, recomputed on every call whichever cell changed,
            ' e.g. 200.00 + 42.00 = 242.00.
            IGrid2.Cells("rindaBruto", "SummaVAL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaVAL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value)
            j = 211
            IGrid2.Cells("rindaBruto", "SummaLVL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaLVL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaLVL").Value)

            j = 220

            ' Skipped when the item grid is empty, where row 0 does not exist.
            If IGrid1.Rows.Count > 0 Then
                Parrekinat(0, 100)
            End If
            j = 300

            IGrid2.Cols.AutoWidth()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try


    End Sub

    ''' <summary>
    ''' Only the markup row and the VAT row of IGrid2 can be edited.
    ''' </summary>
    Private Sub IGrid2_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid2.RequestEdit
        Dim j As Integer
        Try
            j = 20
            ' Editing is denied first, so every other row, and any exception thrown before a
            ' match, leaves the cell read-only.
            e.DoDefault = False
            j = 30
            If Me.IGrid2.Rows(e.RowIndex).Key = "rindaUzcenojums" Then

                e.DoDefault = True

            End If
            j = 40
            If Me.IGrid2.Rows(e.RowIndex).Key = "rindaPVN" Then

                e.DoDefault = True

            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try

    End Sub


    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit

        Dim j As Integer

        Try

            j = 20

            Dim vl As Decimal = Zalktis_DB.DatuIegūšana.Valkurss(ComboBox1.Text, DateTimePicker1.Value)

            j = 50

            ' A zero rate stops processing before any cell changes. This also keeps the divisions
            ' by vl further down from running. The committed value stays in the grid without
            ' recalculation.
            If vl = 0 Then
                j = 60
                DMsg.ShowMessage(ZalktisVersija(), _
                       "Valūtas kurss nav noteikts!" & Environment.NewLine & _
                       "Cenu aprēķini par pavadzīmi netiek veikta! Lūdzu parbaudiet valūtas kursu!", _
                       DMsg.MsgButtons.Ok, _
                       DMsg.MsgIcons.Stop, _
                       "")
                j = 70
                Exit Sub
            End If

            j = 100

            j = 110

            ' The CenasCombo value is a Decimal item from the price list built in
            ' IGrid1_RequestEdit; it is copied into Cena.
            If e.ColIndex = IGrid1.Cols("CenasCombo").Index Then

                j = 120

                IGrid1.Cells(e.RowIndex, "Cena").Value = CType(IGrid1.Cells(e.RowIndex, "CenasCombo").Value, Decimal)
                j = 130
            End If

            j = 140

            j = 150

            ' The Combo value is the item built in IGrid1_RequestEdit and is copied into NolCena.
            If e.ColIndex = IGrid1.Cols("Combo").Index Then
                j = 160
                IGrid1.Cells(e.RowIndex, "NolCena").Value = CType(IGrid1.Cells(e.RowIndex, "Combo").Value, Decimal)
                j = 170
            End If

            j = 300

            j = 310

            ' A quantity of zero becomes 1. An empty cell does too, since CDec(Nothing) is 0.
            If CDec(IGrid1.Cells(e.RowIndex, "Daudzums").Value) = 0 Then

                IGrid1.Cells(e.RowIndex, "Daudzums").Value = 1D

            End If

            j = 311



            ' One command object on the shared DBcnn serves both lookup branches. Its parameters
            ' are cleared before each use, and the Finally block closes the reader if an exception
            ' leaves it open.
            Using Komanda As OleDbCommand = New OleDbCommand("", DBcnn)
                Dim DtReader As OleDbDataReader = Nothing
                Try

                j = 312

                j = 320

                ' Ša ir mainīta kolona – nosaukums
                j = 330

                ' The Nosaukums cell's text is used as the PreceID parameter of the Prece lookup.
                If e.ColIndex = IGrid1.Cols("Nosaukums").Index Then

                    j = 335

                    ' PreceID is cleared before the query, so a product that is not found leaves
                    ' it empty. The row's other cells keep their previous values.
                    IGrid1.Cells(e.RowIndex, "PreceID").Value = ""
                    j = 350
                    Komanda.CommandText = "SELECT * FROM Prece Where PreceID = ?"
                    Komanda.Parameters.Clear()
                    Komanda.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value))

                    j = 351
                    DtReader = Komanda.ExecuteReader
                    j = 360
                    If DtReader.Read = True Then
                        j = 365
                        IGrid1.Cells(e.RowIndex, "PreceID").Value = CStr(DtReader("PreceID"))
                        j = 370
                        IGrid1.Cells(e.RowIndex, "Mervieniba").Value = CStr(DtReader("Mervieniba"))
                        j = 371
                        ' The balance price is divided by the rate and multiplied by 10000 before
                        ' Apalot, then multiplied by 0.0001, which moves Apalot's rounding four
                        ' decimal places to the right. Example: a price of 10 and a rate of 3 give
                        ' 33333.33… going into Apalot.
                        IGrid1.Cells(e.RowIndex, "NolCena").Value = Zalktis_Citi.Dažādi.Apalot(Zalktis_DB.DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, CStr(Val(Combo3.Text)).Trim, CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value)) / vl * 10000) * 0.0001
                        j = 372
                        IGrid1.Cells(e.RowIndex, "Derigums").Value = CStr(DtReader("Rezerve1"))
                        j = 373
                        IGrid1.Cells(e.RowIndex, "Temperatura").Value = CStr(DtReader("Rezerve2"))

                        j = 374
                        IGrid1.Cells(e.RowIndex, "Svitrkods").Value = CStr(DtReader("Svitrkods"))
                        j = 375
                        IGrid1.Cells(e.RowIndex, "Svars").Value = CStr(DtReader("Svars"))

                        j = 376
                        IGrid1.Cells(e.RowIndex, "Materials").Value = CStr(DtReader("Materials"))

                        j = 377
                        ' Any nonzero PartijaPazime becomes True. A DBNull value makes CInt throw,
                        ' after the earlier cells have already been filled.
                        IGrid1.Cells(e.RowIndex, "PartijaPazime").Value = CBool(IIf(CInt(DtReader("PartijaPazime")) = 0, False, True))

                        j = 378
                        ' Batch-column visibility and colouring are re-evaluated over all rows,
                        ' because the flag just changed.
                        Igrid1ColPartijaKontrole()
                        j = 380
                    End If

                    j = 390
                    DtReader.Close()
                    j = 391
                End If
                j = 400
                ' Ja ir mainīti Preces ID tad
                If e.ColIndex = IGrid1.Cols("PreceID").Index Then
                    j = 401
                    Komanda.CommandText = "SELECT * FROM Prece Where PreceID = ?"
                    Komanda.Parameters.Clear()
                    Komanda.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, "PreceID").Value))

                    j = 410
                    DtReader = Komanda.ExecuteReader

                    j = 413
                    If DtReader.Read = True Then
                        j = 414
                        IGrid1.Cells(e.RowIndex, "PreceID").Value = CStr(DtReader("PreceID"))
                        j = 415
                        ' Nosaukums is set to the ID before the price line below, because that
                        ' line reads Nosaukums for the balance-price lookup.
                        IGrid1.Cells(e.RowIndex, "Nosaukums").Value = CStr(DtReader("PreceID"))
                        j = 416
                        IGrid1.Cells(e.RowIndex, "Mervieniba").Value = Convert.ToString(DtReader("Mervieniba"))
                        j = 417
                        IGrid1.Cells(e.RowIndex, "NolCena").Value = Zalktis_Citi.Dažādi.Apalot(Zalktis_DB.DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, CStr(Val(Combo3.Text)).Trim, CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value)) / vl * 10000) * 0.0001
                        j = 418
                        IGrid1.Cells(e.RowIndex, "Derigums").Value = CStr(DtReader("Rezerve1"))
                        j = 419
                        IGrid1.Cells(e.RowIndex, "Temperatura").Value = CStr(DtReader("Rezerve2"))

                        j = 420
                        IGrid1.Cells(e.RowIndex, "Svitrkods").Value = Convert.ToString(DtReader("Svitrkods"))
                        j = 421
                        IGrid1.Cells(e.RowIndex, "Svars").Value = Convert.ToString(DtReader("Svars"))
                        j = 422
                        IGrid1.Cells(e.RowIndex, "Materials").Value = Convert.ToString(DtReader("Materials"))

                        j = 423
                        IGrid1.Cells(e.RowIndex, "PartijaPazime").Value = CBool(IIf(CInt(DtReader("PartijaPazime")) = 0, False, True))

                        j = 424
                        Igrid1ColPartijaKontrole()

                        j = 425
                    Else


                        ' When the product is not found, the ID, name, unit and batch flag are
                        ' cleared; NolCena and the other descriptive cells keep their old values.
                        j = 426
                        IGrid1.Cells(e.RowIndex, "PreceID").Value = ""

                        j = 427
                        IGrid1.Cells(e.RowIndex, "Nosaukums").Value = ""
                        j = 428
                        IGrid1.Cells(e.RowIndex, "Mervieniba").Value = ""
                        j = 429
                        IGrid1.Cells(e.RowIndex, "PartijaPazime").Value = False
                        j = 430
                        Igrid1ColPartijaKontrole()
                        j = 431

                    End If
                    j = 432
                    DtReader.Close()
                    j = 433
                End If


                j = 450
                Finally
                    If DtReader IsNot Nothing AndAlso Not DtReader.IsClosed Then DtReader.Close()
                End Try

            End Using
            j = 500

            ' The edited column is recalculated first, then NolCena, which either branch above may
            ' have changed.
            Parrekinat(e.RowIndex, e.ColIndex)

            j = 501

            Parrekinat(e.RowIndex, IGrid1.Cols("NolCena").Index)


            j = 510
            ' Column widths and row heights are refitted to the newly written content.
            IGrid1.Cols("PreceID").AutoWidth()
            j = 520
            j = 530
            IGrid1.Cols("Mervieniba").AutoWidth()
            j = 540
            IGrid1.Cols("Daudzums").AutoWidth()
            j = 550
            IGrid1.Cols("Cena").AutoWidth()
            j = 560
            IGrid1.Cols("CenasCombo").AutoWidth()
            j = 570
            IGrid1.Cols("Summa").AutoWidth()
            j = 580
            IGrid1.Cols("Atlaide").AutoWidth()
            j = 581
            IGrid1.Cols("Summaaratl").AutoWidth()
            j = 582
            IGrid1.Cols("Debets").AutoWidth()
            j = 590
            IGrid1.Cols("Kredits").AutoWidth()
            j = 600
            IGrid1.Cols("NolCena").AutoWidth()
            j = 610
            IGrid1.Cols("NolSumma").AutoWidth()
            j = 620
            IGrid1.Cols("NolDebets").AutoWidth()
            j = 630
            IGrid1.Cols("NolKredits").AutoWidth()
            j = 631
            IGrid1.Cols("Partija").AutoWidth()
            j = 632
            IGrid1.Cols("AkcizeMarka").AutoWidth()
            j = 640
            IGrid1.Rows.AutoHeight()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)

        End Try
    End Sub
    ''' <summary>
    ''' Shows the Partija column when at least one row is flagged for batches. Flagged rows get a
    ''' white batch cell; unflagged rows get a grey, emptied one. Every row is scanned on each call.
    ''' </summary>
    Private Sub Igrid1ColPartijaKontrole()
        Dim j As Integer

        Try

            j = 100
            ' Begin/EndUpdate hold back redrawing while every row's cells are restyled.
            Me.IGrid1.BeginUpdate()
            j = 110
            ' The column is hidden first and shown again only if the loop finds a flagged row.
            IGrid1.Cols("Partija").Visible = False
            j = 200
            For I = 0 To Me.IGrid1.Rows.Count - 1
                j = 210
                If CBool(Me.IGrid1.Cells(I, "PartijaPazime").Value) = True Then
                    j = 220
                    IGrid1.Cols("Partija").Visible = True
                    j = 230
                    Me.IGrid1.Cells(I, "Partija").BackColor = Color.White
                    j = 240

                Else
                    j = 250
                    Me.IGrid1.Cells(I, "Partija").BackColor = Color.LightGray
                    j = 260
                    ' Unflagged rows lose any batch value they held, as well as being greyed.
                    Me.IGrid1.Cells(I, "Partija").Value = ""
                    j = 270
                End If
                j = 1260
            Next
            j = 2000
            Me.IGrid1.EndUpdate()
        Catch ex As Exception
            j = 9010
            ' EndUpdate is repeated in the Catch so the grid is not left frozen after a failure.
            Me.IGrid1.EndUpdate()
            j = 9020
            Cursor.Current = Cursors.Default
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the drop-down lists for the price columns each time editing starts, and blocks batch
    ''' entry on rows without the batch flag.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit

        Dim j As Integer

        Try

            j = 21
            ' The rate is not checked for zero here. If it is zero, the division in the Combo
            ' branch throws, the Catch logs it, and the Partija check is skipped.
            Dim vl As Decimal = Zalktis_DB.DatuIegūšana.Valkurss(ComboBox1.Text, DateTimePicker1.Value)
            j = 25
            ' Both lists are created anew on each request, so they reflect the current product,
            ' currency and date.
            Dim IGridDropList1 As TenTec.Windows.iGridLib.iGDropDownList = New TenTec.Windows.iGridLib.iGDropDownList()
            j = 26
            Dim Igriddroplist2 As TenTec.Windows.iGridLib.iGDropDownList = New TenTec.Windows.iGridLib.iGDropDownList()

            j = 30
            Using Komanda As OleDbCommand = New OleDbCommand("", DBcnn)
                j = 40
                Dim dtReader As OleDbDataReader = Nothing
                Try

                j = 100
                If e.ColIndex = IGrid1.Cols("CenasCombo").Index And CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) <> "" Then

                    j = 120
                    ' Prece is joined to PreceCena by ID = PreceSarakstsID and filtered by product
                    ' and currency; only the first matching row is read.
                    Komanda.CommandText = "SELECT * FROM Prece, PreceCena Where ID=PreceSarakstsID AND PreceID = ? AND ValutaKods = ?"
                    Komanda.Parameters.Clear()
                    Komanda.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value))
                    Komanda.Parameters.AddWithValue("@ValutaKods", ComboBox1.Text)

                    j = 130
                    dtReader = Komanda.ExecuteReader

                    j = 140
                    If dtReader.Read = True Then
                        j = 150
                        ' Each item carries the Decimal price as its value and formatted text,
                        ' e.g. 12.5 is shown as "12.50" and 1.234567 as "1.234567".
                        IGridDropList1.Items.Add(CType(dtReader("Cena_iep"), Decimal), CDec(dtReader("Cena_iep")).ToString("0.00####") + "  (Iepirkšanas cena)")

                        j = 160
                        IGridDropList1.Items.Add(CType(dtReader("Cena_pard"), Decimal), CDec(dtReader("Cena_pard")).ToString("0.00####") + "  (Pārdošanas cena)")
                        j = 170
                        IGridDropList1.Items.Add(CType(dtReader("Cena_1"), Decimal), CDec(dtReader("Cena_1")).ToString("0.00####") + "  (1.cena)")
                        j = 180
                        IGridDropList1.Items.Add(CType(dtReader("Cena_2"), Decimal), CDec(dtReader("Cena_2")).ToString("0.00####") + "  (2.cena)")
                        j = 190
                        IGridDropList1.Items.Add(CType(dtReader("Cena_3"), Decimal), CDec(dtReader("Cena_3")).ToString("0.00####") + "  (3.cena)")

                        j = 191
                    Else


                        j = 200
                    End If

                    j = 210
                    dtReader.Close()

                    j = 230
                End If

                j = 240
                ' This setup runs on every edit request, whatever the column. The CenasCombo
                ' column's drop-down is replaced each time, and it is empty unless the branch
                ' above filled it.
                IGridDropList1.AutoWidth = True 'Ja ir vairākas kolonnas
                j = 260
                IGridDropList1.MaxVisibleRowCount = 15
                j = 270
                IGridDropList1.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                j = 280
                IGridDropList1.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                j = 290
                CType(IGrid1.Cols("CenasCombo").CellStyle, TenTec.Windows.iGridLib.iGStyleBase).DropDownControl = IGridDropList1
                j = 300
                ' NoTextEdit limits the cell to choosing from the list, and SingleClickEdit opens
                ' the list on one click.
                IGrid1.Cols("CenasCombo").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit
                j = 310
                IGrid1.Cols("CenasCombo").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
                j = 350
                Finally
                    If dtReader IsNot Nothing AndAlso Not dtReader.IsClosed Then dtReader.Close()
                End Try
            End Using


            j = 500
            If e.ColIndex = IGrid1.Cols("Combo").Index Then
                j = 520
                If CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) <> "" Then
                    j = 530
                    ' The item's value uses the same four-decimal rounding as the product lookups
                    ' in IGrid1_AfterCommitEdit. Its text shows the unrounded quotient with up to
                    ' six decimals. The balance-price lookup runs twice here.
                    Igriddroplist2.Items.Add(0.0001D * Apalot(Zalktis_DB.DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, CStr(Val(Combo3.Text)).Trim, CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value)) / vl * 10000), (Zalktis_DB.DatuIegūšana.Bilancescenasnoteiksanaprecei(DateTimePicker1.Value, CStr(Val(Combo3.Text)).Trim, CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value)) / vl).ToString("0.######") & " - Nolikt. svērtās cenās")
                    j = 540
                End If
                j = 550
                Igriddroplist2.AutoWidth = True 'Ja ir vairākas kolonnas
                j = 560
                Igriddroplist2.MaxVisibleRowCount = 15
                j = 570
                Igriddroplist2.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
                j = 580
                Igriddroplist2.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
                j = 590
                CType(IGrid1.Cols("Combo").CellStyle, TenTec.Windows.iGridLib.iGStyleBase).DropDownControl = Igriddroplist2
                j = 600
                IGrid1.Cols("Combo").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.NoTextEdit
                j = 610
                IGrid1.Cols("Combo").CellStyle.SingleClickEdit = TenTec.Windows.iGridLib.iGBool.True
                j = 660
            End If

            j = 700

            ' Editing the batch cell is refused on rows whose PartijaPazime is False, in line with
            ' the grey cells set by Igrid1ColPartijaKontrole.
            If e.ColIndex = IGrid1.Cols("Partija").Index And Not CBool(IGrid1.Cells(e.RowIndex, "PartijaPazime").Value) Then

                e.DoDefault = False

            End If


        Catch ex As Exception

            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try

    End Sub

End Class
