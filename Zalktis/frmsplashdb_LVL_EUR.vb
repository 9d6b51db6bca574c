' Converts a bookkeeping database kept in LVL into a new EUR database file. The user picks an LVL
' source file listed on frmSplash, ticks which type-0 accounts should be split by person, and
' starts the run. Closing balances of every Sinan = 1 account at one fixed closing moment are read
' from the source and buffered as rows in the form's parallel hashtables through htAddItem. The
' source connection is then closed, the copied file is opened on the same shared DBcnn, and it is
' emptied of Hrono, Hronokont, log, currency-rate and other tables. Its salary and price columns
' are divided by 0.702804, and the buffered rows are converted and written back as the only Hrono
' entries. Combo1 must have filled Text2 and the grid before ToolStripButton1 runs, and a finished
' or failed run ends the whole application.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Holds the pending opening-balance rows between the source-reading phase and the writing phase of
''' ToolStripButton1, since both phases share the single DBcnn connection and cannot have both files
''' open at once.
''' </summary>
Friend Class frmsplashdb_LVL_EUR
    ''' <summary>
    ''' Each ht table is one column of the pending rows, and all of them share the same Integer key.
    ''' htAddItem adds row i to every table under key i, starting at 0, so the write loop can read
    ''' row i from each table with Item(i) for i = 0 To htKontets.Count - 1.
    ''' </summary>
    Dim htKontets As New Hashtable
    Dim htTips As New Hashtable
    Dim htDatums As New Hashtable
    Dim htDocName As New Hashtable
    Dim htDocNr As New Hashtable
    Dim htPersonalID As New Hashtable
    ''' <summary>
    ''' Holds the currency code taken from the account, or "LVL" for product rows. The conversion
    ''' loop switches every "LVL" entry to "EUR", and that switch decides whether the row's amount
    ''' is divided by 0.702804.
    ''' </summary>
    Dim htValutaskods As New Hashtable
    ''' <summary>
    ''' Every balance row starts as "Konta atlikums". Converted LVL rows get a note appended that
    ''' states the original LVL amount and the divisor, so the written text records how the EUR
    ''' figure was obtained.
    ''' </summary>
    Dim htPamatojums As New Hashtable
    Dim htRezerve1 As New Hashtable
    Dim htRezerve2 As New Hashtable
    Dim htRezerve3 As New Hashtable
    Dim htDateterm As New Hashtable
    Dim htFadr As New Hashtable
    Dim htKadr As New Hashtable
    ''' <summary>
    ''' Only one of htDKonts and htKKonts holds the real account for a row, and the other holds "0".
    ''' The sign of the base balance chooses the side: a net debit goes to DKonts, and a net credit
    ''' goes to KKonts.
    ''' </summary>
    Dim htDKonts As New Hashtable
    ''' <summary>
    ''' Holds the product quantity on the debit side. It is filled with a nonzero value only by the
    ''' product (Tips 4) branch, and every other branch passes 0.
    ''' </summary>
    Dim htDDaudzums As New Hashtable
    Dim htKKonts As New Hashtable
    ''' <summary>
    ''' Holds the product id as text. Account balance rows pass "0", and product rows pass the
    ''' PreceID read from the Prece table.
    ''' </summary>
    Dim htPreceID As New Hashtable
    ''' <summary>
    ''' This value is overwritten for every row in the conversion loop. The base amount finally
    ''' written is derived from htSumma for LVL and EUR rows, and from the LVL base for other rows.
    ''' </summary>
    Dim htSummaLVL As New Hashtable
    ''' <summary>
    ''' Holds the amount in the row's own currency, which the write loop stores as the second amount
    ''' of the HronoKont entry. For an LVL row of 100, the conversion loop stores Apalot(100 /
    ''' 0.702804) = Apalot(about 142.287) here and in htSummaLVL.
    ''' </summary>
    Dim htSumma As New Hashtable
    Dim htText As New Hashtable
    Dim htTipsH As New Hashtable
    Dim htRezerve1H As New Hashtable
    Dim htRezerve2H As New Hashtable
    Dim htRezerve3H As New Hashtable
    ''' <summary>
    ''' Holds the unit price for product rows, as value divided by quantity with four decimals kept
    ''' through the 10000 scaling. Every other row stores 0.
    ''' </summary>
    Dim htCena As New Hashtable


    ''' <summary>
    ''' Runs when a source file is picked. It validates the file, opens it through Zalktis_DAL,
    ''' shows the company name stored under the key "Company", and proposes the output name. It then
    ''' lists every Sinan = 1, Tips = 0 account in the grid with its split-by-person box unticked.
    ''' For "firma.zal" the proposed name is "firma_EUR.zal", because the last four characters are
    ''' cut off before "_EUR.zal" is added.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Starts as Nothing so that the error handler can tell whether a reader was ever opened
        ' before it tries to close it.
        Dim OleDbDataReader1 As OleDb.OleDbDataReader = Nothing
10:     On Error GoTo ErrorHandler

20:     Using OleDbCommand1 As New OleDb.OleDbCommand("", DBcnn)

50:         Text2.Text = ""
60:         IGrid1.Rows.Clear()


70:         If (Zalktis_Citi.Dažādi.ExistFile(Combo1.Text) = False) Then
80:             Label6.Text = "Fails nav pieejams, uzņēmuma nosaukums nav zināms!"
90:             MessageBox.Show("Šis fails nav pieejams!, nevar veikt tālākās operācijas ar šo failu !", "Neiespējamā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
91:             Exit Sub
            End If
100:        If Combo1.SelectedIndex = -1 Then
101:            Label6.Text = "Fails nav pieejams, uzņēmuma nosaukums nav zināms!"
102:            MessageBox.Show("Fails nav izvēlēts !", "Neiespējamā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
103:            Exit Sub
            End If

111:        Zalktis_DAL.DAL.OpenAccessDBConnection(Me.Name & "err:111", Combo1.Text)
113:        Label6.Text = "Uzņēmums: " & Zalktis_DB.DatuIegūšana.GetAtslega("Company")

180:        Text2.Text = VB.Left(Combo1.Text, Len(Combo1.Text) - 4) & "_EUR.zal"

210:        OleDbCommand1.CommandText = " SELECT * " & _
                "FROM Account " & _
                "WHERE Sinan= 1 AND Tips = 0 " & _
                "ORDER BY Konts"
220:        OleDbDataReader1 = OleDbCommand1.ExecuteReader
230:        Do While OleDbDataReader1.Read
240:            IGrid1.Rows.Add()
245:            IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CheckState.Unchecked
250:            IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CStr(OleDbDataReader1.Item("Konts"))
255:            IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(OleDbDataReader1.Item("Nosaukums"))
270:        Loop
280:        OleDbDataReader1.Close()
290:    End Using

300:    DBcnn.Close()

320:    IGrid1.Cols.AutoWidth()
350:    IGrid1.Header.AutoHeight()
360:    IGrid1.Rows.AutoHeight()

9200:   Exit Sub

' Reports the failure with the numbered line label from Erl, then releases the reader and
' connection, so that a failed selection leaves DBcnn closed just as the success path does.
ErrorHandler:
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Combo1_SelectedIndexChanged", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
        ' The reader is still Nothing if the failure came before ExecuteReader. It can already be
        ' closed if the failure came after the Read loop.
        If OleDbDataReader1 IsNot Nothing AndAlso Not OleDbDataReader1.IsClosed Then
            OleDbDataReader1.Close()
        End If
        ' OpenAccessDBConnection may have opened DBcnn before the failure, and the success path
        ' closes it too. Leaving it open would clash with the connection-string change that
        ' ToolStripButton1 makes.
        If DBcnn.State = ConnectionState.Open Then
            DBcnn.Close()
        End If
9240:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Performs the whole conversion. It checks that Text2 names a new ".zal" file, copies the
    ''' source onto it, and reopens the source to confirm that its "versija" key equals the program
    ''' build number. It then reads the balances of every Sinan = 1 account into the hashtables,
    ''' reconnects to the copy, rewrites its settings and tables, and converts and writes the
    ''' buffered rows. Finally it records the new file in the first empty "Faili1".."Faili100"
    ''' setting and stops the application with End, so the form is never reused after a run.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Drives the loop over the Account table of the source file. It stays open while the
        ' per-product and per-person readers run inside it.
        Dim OleDbDataReader1 As OleDb.OleDbDataReader
        ' Reused for every product account and every split account. It is closed after each inner
        ' loop, before OleDbCommand2 is given the next query.
        Dim OleDbDataReader2 As OleDb.OleDbDataReader
        ' Serves as both the start and end date passed to every Saldoapr and product-balance call,
        ' and as the document and term date of every generated row. Every opening entry in the new
        ' file therefore carries this one moment.
        Dim beigbilance1 As Date = New Date(2013, 12, 31, 15, 0, 0)
        ' Holds the trimmed account number of the current Account row. It is re-read in the Tips 4
        ' and Tips 0 branches before use.
        Dim konts As String
        ' KSD and KSK are the "DTB" and "KTB" results of Saldoapr in the "Ls" base, and KS_S is
        ' their difference.
        Dim KSD, KSK As Decimal
        ' KaD and KaK are the "DTB" and "KTB" results in the account's own currency. In the
        ' product branch, KaD instead holds a product's value and KaK its unit price.
        Dim KaD, KaK As Decimal
        ' Holds a product's remaining quantity at the closing moment, from
        ' Precu_daudzuma_atlikums.
        Dim DD As Decimal
        ' Holds the net balance in the account's own currency (KaD - KaK). It becomes the row's
        ' summa, so for an LVL account it is later divided by 0.702804.
        Dim DDi As Decimal
        ' Holds the net base balance. Its sign picks the debit or credit side, and its absolute
        ' value becomes SummaLVL, so KSD 150 and KSK 200 give -50, which yields KKonts = konts,
        ' DKonts = "0" and an amount of 50.
        Dim KS_S As Decimal
        ' i is reused as the grid, row and settings index. j receives the id returned by AddHrono,
        ' which links each HronoKont line to its Hrono header.
        Dim i, j As Integer
        ' Starts at -1 for each type-0 account and becomes 0 when the grid holds that account with
        ' its box ticked (value 1). 0 selects the per-person branch, and -1 selects one summary
        ' row.
        Dim DDDD As Integer

10:     On Error GoTo ErrorHandler

20:     Using OleDbCommand1 As New OleDb.OleDbCommand("", DBcnn)
21:         Using OleDbCommand2 As New OleDb.OleDbCommand("", DBcnn)

91:             MessageBox.Show("Jaunas datubāzes sagatavošana var ieilgt no 5 sekundēm līdz 5 minūtēm atkarībā no jūsu datubāzes lieluma." & vbNewLine & "Nospied pogu OK, lai turpinātu apstrādi !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

100:            If (Zalktis_Citi.Dažādi.ExistFile(Text2.Text) = True) Then
110:                MessageBox.Show("Jauna datubāzes faila veidošana pārtraukta." & vbNewLine & "Jauns fails eksistē:" & Text2.Text & vbCrLf & "Izvēlieties citu faila nosaukumu !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:                Exit Sub
                End If

200:            If (VB.Right(Text2.Text, 4) = ".zal" = False) Then
210:                MessageBox.Show("Jauna datubāzes faila veidošana pārtraukta." & vbNewLine & "Jauns fails nebeidzas ar .zal", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
220:                Exit Sub
                End If

240:            Me.Cursor = Cursors.WaitCursor
245:            Application.DoEvents()

250:            IGrid1.Enabled = False
260:            Combo1.Enabled = False
270:            Text2.Enabled = False


2050:           System.IO.File.Copy(Combo1.Text, Text2.Text)
2200:           DBcnn.ConnectionString = "Data Source=" & Combo1.Text & ";Jet OLEDB:Database Password=" & Parole & ";Provider=""Microsoft.Jet.OLEDB.4.0"";Mode=Share Deny None;"
2201:           DBcnn.Open()
2202:           If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("versija"))) <> My.Application.Info.Version.Build Then
2203:               MessageBox.Show("LVL datubāzei ir cita versija(" & Zalktis_DB.DatuIegūšana.GetAtslega("versija") & ") nekā Zalktis programmas versijai(" & My.Application.Info.Version.Build.ToString & "). Lūdzu vispirms ar Zalkti pieslēdzies LVL datubāzei, lai datubāzei strutūra tiktu uzlabota atbilstoši Zalktis patreizējai versijai", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Error)
2204:               DBcnn.Close()
                    ' The copy was made before the version check. Deleting it here leaves no
                    ' half-prepared EUR file, and it lets a later attempt pass the "file exists"
                    ' test.
                    System.IO.File.Delete(Text2.Text)
                    Me.Cursor = Cursors.Default
                    IGrid1.Enabled = True
                    Combo1.Enabled = True
                    Text2.Enabled = True
2205:               Exit Sub
                End If

2210:           OleDbCommand1.CommandText = "SELECT * FROM Account Where Sinan = 1 ORDER BY Konts"
2211:           OleDbDataReader1 = OleDbCommand1.ExecuteReader
2220:           Do While OleDbDataReader1.Read = True
                    'Cikls uz visiem kontuplāna kontiem
2230:               konts = Trim(OleDbDataReader1.Item("Konts"))
2240:               Select Case CInt(OleDbDataReader1.Item("Tips"))
                        ' Asset and liability accounts get one row each. A row is skipped only
                        ' when both the base and the currency net balance are zero. For example,
                        ' KS_S = 300 and DDi = 0 on an EUR account still gives a row with DKonts =
                        ' konts, SummaLVL 300 and summa 0.
                        Case 1, 2 'Aktīva vai pasīva konts
                            'Iegūst konta noslēguma atlikumus
2260:                       KSD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, "Ls", -1)
2270:                       KSK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, "Ls", -1)
2280:                       KS_S = KSD - KSK

2290:                       KaD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), -1)
2300:                       KaK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), -1)
2310:                       DDi = KaD - KaK

2320:                       If KS_S = 0 And DDi = 0 Then
2330:                       Else
2340:                           Call htAddItem(1, 100, beigbilance1, "Konta atlikums", ".", Zalktis_DB.DatuIegūšana.PasuPersonalID(), Trim(OleDbDataReader1.Item("Valuta")), "Konta atlikums", "", "", "", beigbilance1, "", "", IIf(KS_S >= 0, konts, "0"), 0, IIf(KS_S >= 0, "0", konts), "0", Math.Abs(KS_S), Math.Abs(DDi), "", 0, "", "", "", 0)
2400:                       End If
2410:
                        ' Every product in Prece is checked against this account, and products
                        ' with zero quantity and zero value are skipped. For a value of 1000 and a
                        ' quantity of 3, the unit price is Apalot(1000 / 3 * 10000) scaled back by
                        ' 0.0001, and a quantity of 0 gives a price of 0 instead of a division.
                        ' The row is tagged "LVL", so its value is divided by 0.702804 in the
                        ' conversion loop.
                        Case 4 'Mantiska konts - Precēm noslēguma atlikumu aizpildīšana NAS_Mant jau nepieciešamas !!!
2420:                       OleDbCommand2.CommandText = "SELECT * FROM Prece Order BY PreceID"
2430:                       OleDbDataReader2 = OleDbCommand2.ExecuteReader

2440:                       konts = Trim(OleDbDataReader1.Item("Konts"))

2450:                       Do While OleDbDataReader2.Read
                                'cikls uz visām precēm
2470:                           DD = Zalktis_DB.DatuIegūšana.Precu_daudzuma_atlikums(beigbilance1, konts, OleDbDataReader2.Item("PreceID"))
2480:                           KaD = Zalktis_DB.DatuIegūšana.Precu_vertibas_atlikums(beigbilance1, konts, OleDbDataReader2.Item("PreceID"))

2490:                           If KaD = 0 And DD = 0 Then
2500:                           Else
2501:                               If DD = 0 Then
2502:                                   KaK = 0
2503:                               Else
                                        'NBP_Mers
2504:                                   KaK = Zalktis_Citi.Dažādi.Apalot(KaD / DD * 10000) * 0.0001
2505:                               End If

2510:                               Call htAddItem(1, 100, beigbilance1, "Konta atlikums", ".", Zalktis_DB.DatuIegūšana.PasuPersonalID(), "LVL", "Konta atlikums", "", "", "", beigbilance1, "", "", konts, DD, "0", CStr(OleDbDataReader2.Item("PreceID")), KaD, KaD, "", 0, "", "", "", CDbl(KaK))
2520:                           End If
2540:                       Loop
2550:                       OleDbDataReader2.Close()
2560:
                        ' Type-0 accounts are the ones listed in the grid. Unticked accounts get
                        ' one summary row. Ticked accounts get one row per person in Personal
                        ' whose Tips is not 10, with the person id as PersonalID. In both cases an
                        ' LVL account with a zero base balance is skipped even when its currency
                        ' balance is not zero. For ticked LVL accounts, summa is taken from the
                        ' base balance |KS_S|, not from DDi.
                        Case 0
2570:                       konts = Trim(OleDbDataReader1.Item("Konts"))
2590:                       DDDD = -1

2600:                       For i = 0 To IGrid1.Rows.Count - 1
2610:                           If konts = CStr(IGrid1.Cells(i, "2").Value) And CInt(IGrid1.Cells(i, "1").Value) = 1 Then
2620:                               DDDD = 0
2630:                           End If
2640:                       Next i

2650:                       If DDDD = -1 Then
2660:                           KSD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, "Ls", -1)
2670:                           KSK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, "Ls", -1)
2680:                           KS_S = KSD - KSK

2690:                           KaD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), -1)
2700:                           KaK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), -1)
2710:                           DDi = KaD - KaK

2720:                           If KS_S = 0 And DDi = 0 Then
2721:                           ElseIf KS_S = 0 And CStr(OleDbDataReader1.Item("Valuta")) = "LVL" Then
2730:                           Else
2740:                               Call htAddItem(1, 100, beigbilance1, "Konta atlikums", ".", Zalktis_DB.DatuIegūšana.PasuPersonalID(), Trim(OleDbDataReader1.Item("Valuta")), "Konta atlikums", "", "", "", beigbilance1, "", "", IIf(KS_S >= 0, konts, "0"), 0, IIf(KS_S >= 0, "0", konts), "0", Math.Abs(KS_S), Math.Abs(DDi), "", 0, "", "", "", 0)
2750:                           End If
2760:                       Else
                                'Personīgiem atšifrējumiem
2770:                           OleDbCommand2.CommandText = "SELECT PersonalID FROM Personal WHERE Tips <> 10 Order BY PersonalID"
3780:                           OleDbDataReader2 = OleDbCommand2.ExecuteReader

3790:                           Do While OleDbDataReader2.Read
3800:                               KSD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, "Ls", OleDbDataReader2.Item("PersonalID"))
3810:                               KSK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, "Ls", OleDbDataReader2.Item("PersonalID"))
3820:                               KS_S = KSD - KSK

3830:                               KaD = Zalktis_DB.DatuIegūšana.Saldoapr("DTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), OleDbDataReader2.Item("PersonalID"))
3840:                               KaK = Zalktis_DB.DatuIegūšana.Saldoapr("KTB", konts, beigbilance1, beigbilance1, OleDbDataReader1.Item("Valuta"), OleDbDataReader2.Item("PersonalID"))
3850:                               DDi = KaD - KaK

3860:                               If KS_S = 0 And DDi = 0 Then
3861:                               ElseIf KS_S = 0 And CStr(OleDbDataReader1.Item("Valuta")) = "LVL" Then
3862:                               ElseIf KS_S <> 0 And CStr(OleDbDataReader1.Item("Valuta")) = "LVL" Then
3863:                                   Call htAddItem(1, 100, beigbilance1, "Konta atlikums", ".", CInt(OleDbDataReader2.Item("PersonalID")), Trim(OleDbDataReader1.Item("Valuta")), "Konta atlikums", "", "", "", beigbilance1, "", "", IIf(KS_S >= 0, konts, "0"), 0, IIf(KS_S >= 0, "0", konts), "0", Math.Abs(KS_S), Math.Abs(KS_S), "", 0, "", "", "", 0)
3870:                               Else
3880:                                   Call htAddItem(1, 100, beigbilance1, "Konta atlikums", ".", CInt(OleDbDataReader2.Item("PersonalID")), Trim(OleDbDataReader1.Item("Valuta")), "Konta atlikums", "", "", "", beigbilance1, "", "", IIf(KS_S >= 0, konts, "0"), 0, IIf(KS_S >= 0, "0", konts), "0", Math.Abs(KS_S), Math.Abs(DDi), "", 0, "", "", "", 0)
3890:                               End If
3910:                           Loop
                                ' Closed after the last person of this account, before the outer
                                ' loop moves on and OleDbCommand2 is given the next account's
                                ' query.
                                OleDbDataReader2.Close()
3920:                       End If
4600:
                        ' An unexpected account type only produces a message. The account gets no
                        ' row, and the loop carries on with the next account.
                        Case Else
4620:                       MessageBox.Show("Kas tas par kontuplāna konta tipu: " & CInt(OleDbDataReader1.Item("Tips")) & " ????", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
4630:
                    End Select
4650:           Loop
4660:           OleDbDataReader1.Close()


4690:           DBcnn.Close()

4700:           DBcnn.ConnectionString = "Data Source=" & Text2.Text & ";Jet OLEDB:Database Password=" & Parole & ";Provider=""Microsoft.Jet.OLEDB.4.0"";Mode=Share Deny None;"
4701:           DBcnn.Open()

4705:           Zalktis_DB.DatuIevade.SetAtslega("Bilancesvaluta", "EUR")
4706:           Zalktis_DB.DatuIevade.SetAtslega("PVNlikme", "21")
4707:           Zalktis_DB.DatuIevade.SetAtslega("Beigbilance", "2013/12/01")

                'Iztīra laika koda datus
4710:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Hronokont", Me.Name)
4711:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Hrono", Me.Name)

                'Iztīra algu un gada sarakstu datus bez aktuāliem datiem.
4740:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Alga WHERE AlgassarakstsID IN (SELECT AlgassarakstsID FROM Algassaraksts WHERE AprMenesis < #12/31/2012 04:00:00 PM#)", Me.Name)
4750:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Algassaraksts WHERE AprMenesis < #12/31/2012 04:00:00 PM#", Me.Name)

                'EUR = LVL / 0.702804
5760:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Faktalgasdiena=ROUND(Faktalgasdiena/0.702804,2)", Me.Name)
5770:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET PlanAlgasdiena=ROUND(PlanAlgasdiena/0.702804,2)", Me.Name)
5780:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Faktalgasstunda=ROUND(Faktalgasstunda/0.702804,2)", Me.Name)
5790:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET PlanAlgasstunda=ROUND(PlanAlgasstunda/0.702804,2)", Me.Name)
5800:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Piemaksa=ROUND(Piemaksa/0.702804,2)", Me.Name)
5810:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET PiemaksaNakts=ROUND(PiemaksaNakts/0.702804,2)", Me.Name)
5820:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET PiemaksaVirsSt=ROUND(PiemaksaVirsSt/0.702804,2)", Me.Name)
5830:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Atvalin=ROUND(Atvalin/0.702804,2)", Me.Name)
5840:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Slimiba=ROUND(Slimiba/0.702804,2)", Me.Name)
5850:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekmin=ROUND(Neapliekmin/0.702804,2)", Me.Name)
5860:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekinval=ROUND(Neapliekinval/0.702804,2)", Me.Name)
5870:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekapg=ROUND(Neapliekapg/0.702804,2)", Me.Name)
5880:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Socnem=ROUND(Socnem/0.702804,2)", Me.Name)
5890:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Socdev=ROUND(Socdev/0.702804,2)", Me.Name)
5900:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET IIN=ROUND(IIN/0.702804,2)", Me.Name)
5910:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Atvilkumi=ROUND(Atvilkumi/0.702804,2)", Me.Name)
5920:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Avanss=ROUND(Avanss/0.702804,2)", Me.Name)
5930:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekien=ROUND(Neapliekien/0.702804,2)", Me.Name)
5940:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekpolrep=ROUND(Neapliekpolrep/0.702804,2)", Me.Name)
5950:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neaplieknacpretkd=ROUND(Neaplieknacpretkd/0.702804,2)", Me.Name)
5960:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Attaisnotieizdev=ROUND(Attaisnotieizdev/0.702804,2)", Me.Name)
5970:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Iempensijuf=ROUND(Iempensijuf/0.702804,2)", Me.Name)
5980:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Neapliekiempensijuf=ROUND(Neapliekiempensijuf/0.702804,2)", Me.Name)
5990:           Zalktis_DB.Apkope.SQLizpilde("UPDATE Alga SET Citiienakumi=ROUND(Citiienakumi/0.702804,2)", Me.Name)
6000:           Zalktis_DB.Apkope.SQLizpilde("UPDATE PLdati SET PLsumplus = ROUND(PLsumplus/0.702804,2)", Me.Name)
6010:           Zalktis_DB.Apkope.SQLizpilde("UPDATE PLdati SET PLsumminus = ROUND(PLsumminus/0.702804,2)", Me.Name)
6020:           Zalktis_DB.Apkope.SQLizpilde("UPDATE KomSaimn SET KSCena = ROUND(KSCena/0.702804,2)", Me.Name)
6030:           Zalktis_DB.Apkope.SQLizpilde("UPDATE KomSaimnBerns SET KSBCena = ROUND(KSBCena/0.702804,2)", Me.Name)

                'Tiek iztīrīts Log fails un noņemta Nauda un Naudaskurss tabula, jo nākotnē visām finansēm ir jābūt EUR, un lai neradīu TKS neprecizitawtes, tad to visu neglabāju.
6040:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Log", Me.Name)
6050:           Zalktis_DB.Apkope.SQLizpilde("Delete FROM Nauda WHERE Kods='LVL'", Me.Name)
6060:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Nauda WHERE Kods='EUR'", Me.Name)
6070:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Naudaskurss", Me.Name)

                'Iztīra nealgas aprēķinu datus
6080:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Nealga", Me.Name)
6140:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Sasaite", Me.Name)

6150:           Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Sistemzurnals", Me.Name)

                'Ieraksta sistēmas žurnālā
6160:           Zalktis_DB.DatuIevade.AddSistemzurnals(Sistēmdati.LietName, "Izveidots EUR DB fails no faila " & Combo1.Text)
6170:           Zalktis_DB.DatuIevade.SetAtslega("DB_ID", Guid.NewGuid.ToString)
6180:           Zalktis_DB.DatuIevade.AddSistemzurnals(Sistēmdati.LietName, "DB ID:" & Zalktis_DB.DatuIegūšana.GetAtslega("DB_ID"))
6190:           Zalktis_DB.Apkope.SQLizpilde("UPDATE ACCOUNT SET Valuta = 'EUR' WHERE Valuta ='LVL'", Me.Name)
6200:           Zalktis_DB.DatuIevade.SetAtslega("Bilancesvaluta_1", "EUR")


7010:           'Pārveido LVL saistītos datus uz EUR
7020:           For i = 0 To htKontets.Count - 1
7030:               If CStr(htValutaskods.Item(i)) = "LVL" Then
7040:                   htValutaskods.Item(i) = "EUR"
7050:                   htPamatojums.Item(i) = CStr(htPamatojums.Item(i)) & "Summa aprēķināts no " & CDec(htSumma.Item(i)).ToString & " LVL / 0.702804"
7060:                   htSummaLVL.Item(i) = Zalktis_Citi.Dažādi.Apalot(CDec(htSumma.Item(i)) / 0.702804D)
7070:                   htSumma.Item(i) = Zalktis_Citi.Dažādi.Apalot(CDec(htSumma.Item(i)) / 0.702804D)

7090:               Else
                        ' Non-LVL rows keep their currency and amount. EUR rows set the base
                        ' amount to the rounded htSumma, other rows convert the LVL base to EUR.
                        If CStr(htValutaskods.Item(i)) = "EUR" Then
7100:                       htSummaLVL.Item(i) = Zalktis_Citi.Dažādi.Apalot(htSumma.Item(i))
7110:                   Else
7120:                       htSummaLVL.Item(i) = Zalktis_Citi.Dažādi.Apalot(CDec(htSummaLVL.Item(i)) / 0.702804D)
7130:                   End If
                    End If
                Next i

8020:           For i = 0 To htKontets.Count - 1
8030:               j = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, htKontets.Item(i), CDate(htDatums.Item(i)), CDate(htDatums.Item(i)), htDateterm.Item(i), htTips.Item(i), CStr(htDocName.Item(i)), CType(htDocNr.Item(i), String), CStr(htValutaskods.Item(i)), htPersonalID.Item(i), CStr(htPamatojums.Item(i)), CStr(htRezerve1.Item(i)), CStr(htRezerve2.Item(i)), CStr(htRezerve3.Item(i)), CType(htFadr.Item(i), String), CType(htKadr.Item(i), String), -1)
8040:               Zalktis_DB.DatuIevade.AddHronoKont(-1, j, CStr(htDKonts.Item(i)), CDec(htDDaudzums.Item(i)), CStr(htKKonts.Item(i)), CStr(htPreceID.Item(i)), CDec(htSummaLVL.Item(i)), CDec(htSumma.Item(i)), CStr(htText.Item(i)), CDec(htTipsH.Item(i)), CStr(htRezerve1H.Item(i)), CStr(htRezerve2H.Item(i)), CStr(htRezerve3H.Item(i)), CDbl(htCena.Item(i)), "", "", "")
8050:           Next i
8060:       End Using
8070:   End Using
8080:   DBcnn.Close()
8090:   Me.Cursor = Cursors.Default

        'ieraksta iestatījumu reģistros jauno vēsturiski tikko izveidoto datubāzes faila nosaukumu
        Dim X As String
8110:   For i = 1 To 100
8120:       X = GetSetting("Zalktis", "frmSplash", "Faili" & Trim(i), "")
8130:       If X = "" Then
8140:           SaveSetting("Zalktis", "frmSplash", "Faili" & Trim(i), Text2.Text)
8150:           Exit For
8160:       End If
8170:   Next

8171:   MessageBox.Show("Pabeigta jauna datubāzes sagatavošana." & vbNewLine & "Jauns fails pievienots pie datubāžu saraksta.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
8172:   MessageBox.Show("Tagad Zalktis tiek aizvērts!" & vbNewLine & "Varat vēlreiz palaist Zalkti, lai strādātu ar datubāzēm.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
8280:   End
9200:   Exit Sub


' Closes the connection, deletes the target file so no partial EUR database remains, reports the
' failing label through Kluda, and then ends the application, just as the success path does.
ErrorHandler:
        ' The failure may have happened while either the source or the copy was open on DBcnn.
        ' File.Delete on the copy below needs the connection to the copy released first.
        If DBcnn.State = ConnectionState.Open Then
            DBcnn.Close()
        End If
9210:   System.IO.File.Delete(Text2.Text)
9220:   Me.Cursor = Cursors.Default
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9240:   Err.Clear()
9250:   If DBcnn.State = ConnectionState.Open Then
            DBcnn.Close()
        End If
9260:   End
    End Sub

    ''' <summary>
    ''' Appends one pending row to every column table under the key equal to the current
    ''' htKontets.Count, which makes the keys 0, 1, 2 and so on in call order. All values are passed
    ''' straight through and stored unchanged. The LVL-to-EUR conversion happens only later, in the
    ''' button handler.
    ''' </summary>
    Private Sub htAddItem(ByRef Kontets As Integer, ByRef tips As Integer, ByRef Datums As Date, ByRef DocName As String, ByRef DocNr As String, ByRef PersonalID As Decimal, ByRef Valutaskods As String, ByRef Pamatojums As String, ByRef Rezerve1 As String, ByRef Rezerve2 As String, ByRef Rezerve3 As String, ByRef Dateterm As Date, ByRef Fadr As String, ByRef Kadr As String, ByRef DKonts As String, ByRef DDaudzums As Decimal, ByRef KKonts As String, ByRef PreceID As String, ByRef SummaLVL As Decimal, ByRef summa As Decimal, ByRef Teksts As String, ByRef TipsH As Integer, ByRef Rezerve1H As String, ByRef Rezerve2H As String, ByRef Rezerve3H As String, ByRef Cena As Double)
        Dim i As Integer
10:     On Error GoTo ErrorHandler

        ' Count is read once before any Add, so every table receives the same key for this row.
        ' Hashtable.Add raises an error if that key already exists in a table.
        i = htKontets.Count()
3800:   Call htKontets.Add(i, Kontets)
3810:   Call htTips.Add(i, tips)
3820:   Call htDatums.Add(i, Datums)
3830:   Call htDocName.Add(i, DocName)
3840:   Call htDocNr.Add(i, DocNr)
3850:   Call htPersonalID.Add(i, PersonalID)
3860:   Call htValutaskods.Add(i, Valutaskods)
3870:   Call htPamatojums.Add(i, Pamatojums)
3880:   Call htRezerve1.Add(i, Rezerve1)
3890:   Call htRezerve2.Add(i, Rezerve2)
3900:   Call htRezerve3.Add(i, Rezerve3)
3910:   Call htDateterm.Add(i, Dateterm)
3920:   Call htFadr.Add(i, Fadr)
3930:   Call htKadr.Add(i, Kadr)
3940:   Call htDKonts.Add(i, DKonts)
3950:   Call htDDaudzums.Add(i, DDaudzums)
3960:   Call htKKonts.Add(i, KKonts)
3980:   Call htPreceID.Add(i, PreceID)
3990:   Call htSummaLVL.Add(i, SummaLVL)
4000:   Call htSumma.Add(i, summa)
4010:   Call htText.Add(i, Teksts)
4040:   Call htTipsH.Add(i, TipsH)
4050:   Call htRezerve1H.Add(i, Rezerve1H)
4060:   Call htRezerve2H.Add(i, Rezerve2H)
4070:   Call htRezerve3H.Add(i, Rezerve3H)
4080:   Call htCena.Add(i, Cena)

9200:   Exit Sub

' Reports the failing label and returns to the caller, whose account or product loop then carries
' on with the next row.
ErrorHandler:
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub htAddItem", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Sizes the window, offers as sources only the file paths on frmSplash's grid whose DBvaluta
    ''' is "LVL", and builds the three grid columns. Their keys "1", "2" and "3" are the names that
    ''' Combo1 and ToolStripButton1 use to read and write cells.
    ''' </summary>
    Private Sub frmsplashdb_LVL_EUR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler
        Dim i As Integer

80:     If Me.WindowState = FormWindowState.Normal Then
            ' The bounds are forced only in the Normal state, so a maximized or minimized window
            ' keeps its state.
            SetBounds(0, 0, 921, 657)
        End If

200:    For i = 0 To frmSplash.IGrid1.Rows.Count - 1
210:        If CStr(frmSplash.IGrid1.Cells(i, "DBvaluta").Value) = "LVL" Then
220:            Combo1.Items.Add(CStr(frmSplash.IGrid1.Cells(i, "FailaCels").Value))
230:        End If
240:    Next i

906:    Label6.Text = ""

1000:   IGrid1.Rows.Clear()
1010:   IGrid1.Cols.Add("1", "Sadalīt pa klientiem")
1020:   IGrid1.Cols.Add("2", "Konts")
1030:   IGrid1.Cols.Add("3", "Konta nosaukums")
1040:   IGrid1.Cols(0).CellStyle.Type = TenTec.Windows.iGridLib.iGCellType.Check

1080:   IGrid1.Cols(0).CellStyle.BackColor = Drawing.Color.Blue

1090:   IGrid1.Header.AllowPress = False

9200:   Exit Sub

' Restores the default cursor and reports the failing label, and the form stays open with whatever
' columns and items were already added.
ErrorHandler:
9220:   System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Handles edit requests for the grid. For any column other than the tick column "1", it sets
    ''' e.DoDefault to True. For the tick column, the event arguments are left as delivered.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit
10:     On Error GoTo ErrorHandler
100:    If e.ColIndex <> IGrid1.Cols("1").Index Then
            e.DoDefault = True
        End If

9200:   Exit Sub

' Restores the default cursor and reports the failing label under the name "iGrid1_RequestEdit".
ErrorHandler:
9220:   System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
9230:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_RequestEdit", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9240:   Err.Clear()
    End Sub

End Class
