''' <summary>
''' One utility of frmkomunalrek (its name is setting kr&lt;n&gt;): the services it bills to its clients
''' (table KomSaimn, KSKods = n), one row each with the meter reading from and to, the price, the
''' VAT rate and the revenue account. Invoicing makes one utility invoice (Hrono Tips 17, as
''' frmunirekins opens and arkomunrek1 prints it) per client with a line per service of quantity
''' above 0, debited to setting frmkomunrek-debkopej, with a VAT line per rate credited to
''' frmkomunrek-kredpvn&lt;rate&gt;; each billed reading goes to KomSaimnBerns and the reading to
''' becomes the next reading from.
''' </summary>
Friend Class frmkomunalrek1

    ''' <summary>
    ''' The utility's number n (key kr&lt;n&gt;).
    ''' </summary>
    Friend Kods As Integer
    ''' <summary>
    ''' KomSaimn rows removed from the grid, deleted at the next save.
    ''' </summary>
    Private ReadOnly Dzēstie As New List(Of Integer)
    ''' <summary>
    ''' The invoices the last invoicing made, for printing.
    ''' </summary>
    Friend Rēķini As New List(Of Integer)

    Private Sub frmkomunalrek1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The invoice date defaults to today. DateTimePicker2, the third date each invoice
            ' gets in AddHrono, defaults to two weeks later.
            DateTimePicker1.Value = Date.Now
            DateTimePicker2.Value = Date.Now.AddDays(14)
            IGrid1.Cols.Add("ID", "ID", 40)
            IGrid1.Cols.Add("Klients", "Klients", 180)
            IGrid1.Cols.Add("Nosaukums", "Pakalpojums", 160)
            IGrid1.Cols.Add("Mervieniba", "Mērv.", 50)
            IGrid1.Cols.Add("No", "Rādījums no", 80)
            IGrid1.Cols.Add("Lidz", "Rādījums līdz", 80)
            IGrid1.Cols.Add("Daudzums", "Daudzums", 70)
            IGrid1.Cols.Add("Cena", "Cena", 70)
            IGrid1.Cols.Add("PVN", "PVN %", 50)
            IGrid1.Cols.Add("Konts", "Ieņēmumu konts", 90)
            IGrid1.Cols.Add("Summa", "Summa", 80)
            ' ID comes from KomSaimn, and Daudzums and Summa are set by Aprekinat, so editing them
            ' would only be overwritten.
            IGrid1.Cols("ID").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("Daudzums").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("Summa").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.True
            IGrid1.Cols("Summa").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("Konts").CellStyle.BackColor = System.Drawing.Color.Lime

            Dim klienti As New TenTec.Windows.iGridLib.iGDropDownList
            ' Only persons with Tips < 5 are offered. The item value is PersonalID, which the
            ' checks and invoicing read with CInt.
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards").Rows
                klienti.Items.Add(CInt(rinda("PersonalID")), CStr(rinda("Name")) & " " & CStr(rinda("Vards")))
            Next
            klienti.AutoWidth = True
            klienti.MaxVisibleRowCount = 15
            ' Typing filters the list down to the names that start with the typed text.
            klienti.SearchAsType.DropDownMode = TenTec.Windows.iGridLib.iGSearchAsTypeMode.Filter
            klienti.SearchAsType.MatchRule = TenTec.Windows.iGridLib.iGMatchRule.StartsWith
            IGrid1.Cols("Klients").CellStyle.DropDownControl = klienti
            IGrid1.Cols("Klients").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue

            Dim likmes As New TenTec.Windows.iGridLib.iGDropDownList
            ' The rates come from settings PVNLikmes1 to PVNLikmes<count>, where the count is
            ' PVNLikmjuSkaits. The value is Val of the setting and the text is the setting as
            ' stored, so a setting "21" gives value 21. A missing count gives 0 and an empty list.
            For i As Integer = 1 To CInt(Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits")))
                likmes.Items.Add(CInt(Val(DatuIegūšana.GetAtslega("PVNLikmes" & i))), DatuIegūšana.GetAtslega("PVNLikmes" & i))
            Next
            IGrid1.Cols("PVN").CellStyle.DropDownControl = likmes
            IGrid1.Cols("PVN").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue

            Dim konti As New TenTec.Windows.iGridLib.iGDropDownList
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts").Rows
                konti.Items.Add(CStr(rinda("Konts")), CStr(rinda("Konts")) & " " & CStr(rinda("Nosaukums")))
            Next
            konti.AutoWidth = True
            konti.MaxVisibleRowCount = 15
            IGrid1.Cols("Konts").CellStyle.DropDownControl = konti
            IGrid1.Cols("Konts").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
        Catch ex As Exception
            ' Errors are reported under the name "Form_Load".
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the services of utility n (the 1-based number frmkomunalrek passes).
    ''' </summary>
    Public Sub uzstadijumi(ByVal n As Integer)
        Try
            ' Kods is set first because PārbaudītSarakstu refuses a zero Kods and both saving and
            ' invoicing store it.
            Kods = n
            ' The integer converts to text, so n = 3 reads key "kr3".
            Label1.Text = DatuIegūšana.GetAtslega("kr" & Trim(n))
            Me.Text = "Komunālā rēķinvedība - " & Label1.Text
            ' Deletions still pending belong to the previously shown utility, so they are dropped,
            ' not carried over.
            Dzēstie.Clear()
            IGrid1.Rows.Clear()
            ' Rows are ordered by client, then by ID, so each client's services stay together, and
            ' Command2_Click can copy the client from the row above.
            For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT * FROM KomSaimn WHERE KSKods = ? ORDER BY KSPersonalID, KomSaimnID", New String() {"@KSKods"}, New Object() {n}).Rows
                IGrid1.Rows.Add()
                Dim r As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(r, "ID").Value = CInt(rinda("KomSaimnID"))
                IGrid1.Cells(r, "Klients").Value = CInt(rinda("KSPersonalID"))
                IGrid1.Cells(r, "Nosaukums").Value = CStr(rinda("KSNosaukums"))
                IGrid1.Cells(r, "Mervieniba").Value = CStr(rinda("KSMervieniba"))
                IGrid1.Cells(r, "No").Value = CDec(rinda("KSDaudzumsNo"))
                IGrid1.Cells(r, "Lidz").Value = CDec(rinda("KSDaudzumsLidz"))
                IGrid1.Cells(r, "Cena").Value = CDec(rinda("KSCena"))
                IGrid1.Cells(r, "PVN").Value = CInt(rinda("KSPVNLikme"))
                IGrid1.Cells(r, "Konts").Value = CStr(rinda("KSKonts"))
            Next
            ' Fills Daudzums and Summa, which are not read from the table.
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstadijumi; n=" & n, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Quantity of each row = reading to − reading from; sum = Apalot(quantity × price).
    ''' </summary>
    Private Sub Aprekinat()
        For r As Integer = 0 To IGrid1.Rows.Count - 1
            ' A reading from 120.5 to 134 at price 0.85 gives quantity 13.5 and sum
            ' Apalot(11.475).
            Dim daudzums As Decimal = Dažādi.CipObjToDec(IGrid1.Cells(r, "Lidz").Value) - Dažādi.CipObjToDec(IGrid1.Cells(r, "No").Value)
            IGrid1.Cells(r, "Daudzums").Value = daudzums
            IGrid1.Cells(r, "Summa").Value = Dažādi.Apalot(daudzums * Dažādi.CipObjToDec(IGrid1.Cells(r, "Cena").Value))
        Next
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' Every committed edit recalculates all rows, so Daudzums and Summa always match the
        ' readings and prices.
        Aprekinat()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' ID −1 marks a row not yet in KomSaimn. SaglabatSarakstu passes it to AddKomSaimn and
        ' writes back the ID that call returns.
        IGrid1.Rows.Add()
        Dim r As Integer = IGrid1.Rows.Count - 1
        IGrid1.Cells(r, "ID").Value = -1
        IGrid1.Cells(r, "Nosaukums").Value = ""
        IGrid1.Cells(r, "Mervieniba").Value = ""
        IGrid1.Cells(r, "No").Value = 0D
        IGrid1.Cells(r, "Lidz").Value = 0D
        IGrid1.Cells(r, "Cena").Value = 0D
        ' The default rate is setting PVNlikme.
        IGrid1.Cells(r, "PVN").Value = CInt(Val(DatuIegūšana.GetAtslega("PVNlikme")))
        IGrid1.Cells(r, "Konts").Value = ""
        ' A new row takes the client of the current row, as services come in groups per client.
        If r > 0 Then IGrid1.Cells(r, "Klients").Value = IGrid1.Cells(r - 1, "Klients").Value
        Aprekinat()
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dim ID As Integer = CInt(Val(IGrid1.Cells(IGrid1.CurRow.Index, "ID").Value))
        ' Only rows with a positive ID are in KomSaimn; an unsaved row (−1) just disappears. The
        ' deletion waits for the next save.
        If ID > 0 Then Dzēstie.Add(ID)
        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
    End Sub

    ''' <summary>
    ''' What stops the services from being saved, in the words shown to the user; "" when they may
    ''' be.
    ''' </summary>
    Friend Function PārbaudītSarakstu() As String
        ' Kods is 0 until uzstadijumi has run.
        If Kods <= 0 Then Return "Nav izvēlēta komunālā saimniecība!"
        For r As Integer = 0 To IGrid1.Rows.Count - 1
            ' Checks run row by row and return the first failure, with a 1-based row number: a
            ' second row without a client gives "Rindā 2 …".
            If IsNothing(IGrid1.Cells(r, "Klients").Value) OrElse CInt(IGrid1.Cells(r, "Klients").Value) <= 0 Then Return "Rindā " & (r + 1) & " nav norādīts klients!"
            If Trim(CStr(IGrid1.Cells(r, "Nosaukums").Value)) = "" Then Return "Rindā " & (r + 1) & " nav ievadīts pakalpojuma nosaukums!"
            If Not DatuPārbaude.KontsEksiste(CStr(IGrid1.Cells(r, "Konts").Value)) Then Return "Rindā " & (r + 1) & " nav norādīts ieņēmumu konts no kontu plāna!"
            ' Daudzums is only as current as the last Aprekinat, which SaglabatSarakstu runs just
            ' before this check.
            If CDec(IGrid1.Cells(r, "Daudzums").Value) < 0 Then Return "Rindā " & (r + 1) & " rādījums līdz ir mazāks par rādījumu no!"
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Writes the grid to KomSaimn. Returns False when a check refuses it.
    ''' </summary>
    Friend Function SaglabatSarakstu() As Boolean
        ' Recalculating first makes the negative-quantity check see the current readings.
        Aprekinat()
        Dim kļūda As String = PārbaudītSarakstu()
        If kļūda <> "" Then
            MessageBox.Show(kļūda, "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        ' Deletions run before the writes, and the list is emptied afterwards, so a later save
        ' does not repeat them.
        For Each ID As Integer In Dzēstie
            DAL.CRUD(Me.Name, "DELETE FROM KomSaimn WHERE KomSaimnID = ?", New String() {"@KomSaimnID"}, New Object() {ID})
        Next
        Dzēstie.Clear()
        For r As Integer = 0 To IGrid1.Rows.Count - 1
            ' Writing the returned ID back means a later save passes the stored ID instead of −1.
            ' Both date arguments are the invoice date.
            IGrid1.Cells(r, "ID").Value = DatuIevade.AddKomSaimn(CInt(Val(IGrid1.Cells(r, "ID").Value)), 0, Kods, CInt(IGrid1.Cells(r, "Klients").Value),
                DateTimePicker1.Value, DateTimePicker1.Value, CStr(IGrid1.Cells(r, "Nosaukums").Value), CStr(IGrid1.Cells(r, "Mervieniba").Value),
                Dažādi.CipObjToDec(IGrid1.Cells(r, "No").Value), Dažādi.CipObjToDec(IGrid1.Cells(r, "Lidz").Value), Dažādi.CipObjToDec(IGrid1.Cells(r, "Cena").Value),
                CInt(Val(IGrid1.Cells(r, "PVN").Value)), CStr(IGrid1.Cells(r, "Konts").Value))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Saves the services, then makes the invoices as the class summary says. Returns the invoices'
    ''' HronoIDs (none when refused).
    ''' </summary>
    Friend Function IzrakstitRekinus() As List(Of Integer)
        ' A new list each run makes printing show only this run's invoices. A refused run returns
        ' it empty.
        Rēķini = New List(Of Integer)
        Try
            ' Saving first gives every row its KomSaimnID, which the reading history below is
            ' keyed by.
            If Not SaglabatSarakstu() Then Return Rēķini
            Dim debets As String = DatuIegūšana.GetAtslega("frmkomunrek-debkopej")
            Dim kļūda As String = ""
            ' Each later check runs only while kļūda is still empty, so only the first problem is
            ' shown: debit account, then a VAT account for each rate used by a row with positive
            ' quantity, then the blocked date.
            If Not DatuPārbaude.KontsEksiste(debets) Then kļūda = "Nav norādīts komunālo rēķinu debeta konts kontējumu shēmās (" & debets & ")!"
            For r As Integer = 0 To IGrid1.Rows.Count - 1
                Dim likme As Integer = CInt(Val(IGrid1.Cells(r, "PVN").Value))
                If kļūda = "" And likme <> 0 And CDec(IGrid1.Cells(r, "Daudzums").Value) > 0 AndAlso Not DatuPārbaude.KontsEksiste(DatuIegūšana.GetAtslega("frmkomunrek-kredpvn" & likme)) Then
                    kļūda = "Nav norādīts PVN " & likme & "% kredīta konts komunālo rēķinu kontējumu shēmās!"
                End If
            Next
            ' The blocked-period check uses the invoice date, which every invoice and line is
            ' booked on.
            If kļūda = "" And DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then kļūda = "Nav iespējams iegrāmatojums noblokētā laika periodā." & vbCrLf & "Parametru izmainīšanai skatieties Administratora rīkos !"
            If kļūda <> "" Then
                MessageBox.Show(kļūda, "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Rēķini
            End If

            ' Each client is taken once, in grid order, and only if a row of theirs has positive
            ' quantity: rows A(5), B(0), A(2) give one invoice, for A.
            Dim klienti As New List(Of Integer)
            For r As Integer = 0 To IGrid1.Rows.Count - 1
                Dim klients As Integer = CInt(IGrid1.Cells(r, "Klients").Value)
                If CDec(IGrid1.Cells(r, "Daudzums").Value) > 0 And Not klienti.Contains(klients) Then klienti.Add(klients)
            Next
            For Each klients As Integer In klienti
                ' The HronoID passed as −1 asks for a new invoice. Its number comes from
                ' KomunrekGadaID for the invoice date, and its currency is the balance currency.
                Dim ID As Integer = DatuIevade.AddHrono(Me.Name, -1, 1, DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker2.Value, 17, "Rēķins",
                                                        CStr(DatuIegūšana.KomunrekGadaID(DateTimePicker1.Value)), Sistēmdati.BilancesValuta, klients,
                                                        Trim(Text2.Text), "", "", Trim(Text1.Text), "", "", -1)
                ' When no invoice is created, that client gets no lines, no history rows and no
                ' moved readings.
                If ID = -1 Then Continue For
                ' The sorted keys make the VAT lines come out in rising rate order.
                Dim pvnSummas As New SortedDictionary(Of Integer, Decimal)
                For r As Integer = 0 To IGrid1.Rows.Count - 1
                    Dim daudzums As Decimal = CDec(IGrid1.Cells(r, "Daudzums").Value)
                    If CInt(IGrid1.Cells(r, "Klients").Value) <> klients Or daudzums <= 0 Then Continue For
                    Dim summa As Decimal = CDec(IGrid1.Cells(r, "Summa").Value)
                    Dim cena As Decimal = Dažādi.CipObjToDec(IGrid1.Cells(r, "Cena").Value)
                    Dim likme As Integer = CInt(Val(IGrid1.Cells(r, "PVN").Value))
                    ' Each service line debits frmkomunrek-debkopej and credits the row's revenue
                    ' account with the row sum, and it carries quantity, unit, price and rate.
                    DatuIevade.AddHronoKont(-1, ID, debets, daudzums, CStr(IGrid1.Cells(r, "Konts").Value), "0", summa, summa, CStr(IGrid1.Cells(r, "Nosaukums").Value), 1, "",
                                            CStr(IGrid1.Cells(r, "Mervieniba").Value), "", cena, CStr(likme), "", "")
                    ' Net sums are totalled per rate: two 21% lines of 10.00 and 5.50 give 15.50.
                    ' Rate 0 gets no VAT line.
                    If likme <> 0 Then pvnSummas(likme) = If(pvnSummas.ContainsKey(likme), pvnSummas(likme), 0D) + summa
                    Dim KomSaimnID As Integer = CInt(IGrid1.Cells(r, "ID").Value)
                    ' Records the billed readings and price for the row's KomSaimnID under the
                    ' invoice date.
                    DatuIevade.AddKomSaimnBerns(KomSaimnID, DateTimePicker1.Value, Dažādi.CipObjToDec(IGrid1.Cells(r, "No").Value), Dažādi.CipObjToDec(IGrid1.Cells(r, "Lidz").Value), cena)
                    ' The reading moves only in the grid. The SaglabatSarakstu after the loop
                    ' stores it, and its Aprekinat sets these rows' quantity to 0 until new
                    ' readings are entered.
                    IGrid1.Cells(r, "No").Value = IGrid1.Cells(r, "Lidz").Value
                Next
                For Each likme As Integer In pvnSummas.Keys
                    ' VAT is rounded once per rate on the total: 15.50 × 21 / 100 = 3.255, passed
                    ' to Apalot.
                    Dim pvn As Decimal = Dažādi.Apalot(pvnSummas(likme) * likme / 100D)
                    DatuIevade.AddHronoKont(-1, ID, debets, 0D, DatuIegūšana.GetAtslega("frmkomunrek-kredpvn" & likme), "0", pvn, pvn, CStr(likme), 3, "", "", "", 0.0, CStr(likme), "", "")
                Next
                ' Only invoices that were actually created are listed for printing.
                Rēķini.Add(ID)
            Next
            ' The readings billed now are the next readings from.
            SaglabatSarakstu()
        Catch ex As Exception
            ' After an exception, the invoices made before it stay in Rēķini and are still
            ' returned.
            ErrorSystem.KludaEx("IzrakstitRekinus", ex)
        End Try
        Return Rēķini
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Saves the services without invoicing.
        SaglabatSarakstu()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Cursor = Cursors.WaitCursor
        ' A refused run has already shown its own message, so the count is shown only when
        ' invoices were made.
        Dim izrakstīti As List(Of Integer) = IzrakstitRekinus()
        Cursor = Cursors.Default
        If izrakstīti.Count > 0 Then MessageBox.Show("Izrakstīti " & izrakstīti.Count & " rēķini.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows each invoice of the last invoicing in the preview.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' Each invoice opens in its own preview; arkomunrek1 reads the invoice by its HronoID.
            ' With no invoicing yet, nothing opens.
            For Each ID As Integer In Rēķini
                Dim F As New frmpirmsdruka
                Dim atskaite As New arkomunrek1
                atskaite.ID = ID
                atskaite.Run()
                F.Viewer1.Document = atskaite.Document
                Dažādi.ParaditF(F)
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

End Class
