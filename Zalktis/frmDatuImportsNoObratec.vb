''' <summary>
''' Datu imports no Obratec: asks the Obratec invoicing service (ObdeNia.ObratecClient) for the
''' sales invoices changed since a date, lists them and posts each as a sales invoice: its amount
''' without VAT and its VAT on the accounts set in this window. The service's address, the client
''' code and key and the four accounts are company settings (Atslega), kept when the window reads
''' or saves.
''' </summary>
Public Class frmDatuImportsNoObratec

    ''' <summary>
    ''' Fetches sales invoices from the Obratec service and posts them. Button1 first saves the
    ''' seven settings fields, then calls the service and fills the grid. Button2 saves the fields
    ''' again, checks the four accounts and writes each grid row as a document with its postings,
    ''' then clears the grid. The grid is the only state shared by the two steps, so posting always
    ''' uses the rows of the last fetch. Atslegas(i) is the setting shown in Lauki()(i): the first
    ''' three are the connection settings and the last four are the posting accounts.
    ''' </summary>
    Private ReadOnly Atslegas As String() = {"Obratec-adrese", "Obratec-klientakods", "Obratec-klientaatslega",
                                             "Obratecrekini-pakprece-debets", "Obratecrekini-pakprece-kredits",
                                             "Obratecrekini-pvn-debets", "Obratecrekini-pvn-kredits"}

    ''' <summary>
    ''' Builds a new array on each call, in the same order as Atslegas. Load and
    ''' SaglabatIestatijumus index the two together, so the orders must match.
    ''' </summary>
    Private Function Lauki() As TextBox()
        Return {txtAdrese, txtKods, txtAtslega, txtDebets, txtKredits, txtPVNDebets, txtPVNKredits}
    End Function

    Private Sub frmDatuImportsNoObratec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Vertibas As String() = DatuIegūšana.GetMultiKeyValues(Atslegas)
            For i As Integer = 0 To Atslegas.Length - 1
                Lauki()(i).Text = Vertibas(i)
            Next
            ' The start date defaults to the first day of the current month, so a search covers
            ' the month so far.
            DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
            ' Button1 adds row values by position in this column order, while Button2 reads them
            ' back by these names. A renamed or reordered column must be changed in both.
            For Each Kolonna In {"Numurs", "Datums", "Termins", "Klients", "RegNr", "PVNNr", "Valuta", "Neto", "PVN", "Kopa"}
                Dgv.Columns.Add(Kolonna, Kolonna)
            Next
            Dgv.Columns("Datums").DefaultCellStyle.Format = "dd.MM.yyyy"
            Dgv.Columns("Termins").DefaultCellStyle.Format = "dd.MM.yyyy"
            For Each Kolonna In {"Neto", "PVN", "Kopa"}
                Dgv.Columns(Kolonna).DefaultCellStyle.Format = "0.00"
                Dgv.Columns(Kolonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoObratec_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before fetching and before posting, so the typed values are kept even when that step
    ''' then stops on an error or a failed check.
    ''' </summary>
    Private Sub SaglabatIestatijumus()
        For i As Integer = 0 To Atslegas.Length - 1
            DatuIevade.SetAtslega(Atslegas(i), Lauki()(i).Text)
        Next
    End Sub

    ''' <summary>
    ''' Lists the invoices the service returns; a refusal or no answer at all is shown with the
    ''' service's own message where it gave one.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Clearing first keeps rows from an earlier search from being posted together with the
            ' new ones.
            Dgv.Rows.Clear()
            SaglabatIestatijumus()
            If txtAdrese.Text.Trim = "" Then
                MessageBox.Show("Nav norādīta Obratec pakalpojuma adrese!", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The start date is sent as text in yyyy-MM-dd form, whatever the local date format
            ' is.
            Dim Atbilde As DataSet = New ObdeNia.ObratecClient(txtAdrese.Text.Trim, txtKods.Text.Trim, txtAtslega.Text.Trim).SearchSalesInvoices(DateTimePicker1.Value.ToString("yyyy-MM-dd"), CheckBox1.Checked)
            Me.Cursor = Cursors.Default
            ' A reply without a "data" table counts as a failure. When the service sent a
            ' RootObject with a message column, the message in its first row is appended to the
            ' text shown.
            If Atbilde Is Nothing OrElse Not Atbilde.Tables.Contains("data") Then
                Dim Teksts As String = "Obratec rēķinus nolasīt neizdevās!"
                If Atbilde IsNot Nothing AndAlso Atbilde.Tables.Contains("RootObject") AndAlso Atbilde.Tables("RootObject").Columns.Contains("message") Then
                    Teksts &= vbCrLf & Convert.ToString(Atbilde.Tables("RootObject").Rows(0)("message"))
                End If
                MessageBox.Show(Teksts, Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim Rekini As DataTable = Atbilde.Tables("data")
            For Each r As DataRow In Rekini.Rows
                ' Customer and Total are child rows that the reply relates to the invoice row.
                ' When one is missing, Berns returns Nothing and Lauks then gives "" for its
                ' fields.
                Dim Klients As DataRow = Berns(Atbilde, r, "Customer")
                Dim Summas As DataRow = Berns(Atbilde, r, "Total")
                ' Uses ShipmentStartDate, or Created if that is missing or not a date, or today if
                ' neither can be read.
                Dim Datums As Date = DatumsNo(Lauks(r, "ShipmentStartDate"), DatumsNo(Lauks(r, "Created"), Today))
                Dim Neto As Decimal = Dažādi.CipTxtToDec(Lauks(Summas, "total_excl_vat"))
                Dim Kopa As Decimal = Dažādi.CipTxtToDec(Lauks(Summas, "total_incl_vat"))
                Dim Valuta As String = Lauks(r, "CurrencyCode")
                ' The VAT column is derived as total minus net; for example, 121.00 with VAT and
                ' 100.00 without gives 21.00. The due date falls back to the invoice date, and an
                ' empty currency becomes EUR.
                Dgv.Rows.Add(Lauks(r, "Number"), Datums, DatumsNo(Lauks(r, "PaymentDueDate"), Datums), Lauks(Klients, "Name"), Lauks(Klients, "RegistrationNo"),
                             Lauks(Klients, "VATRegistrationNo"), If(Valuta = "", "EUR", Valuta), Neto, Kopa - Neto, Kopa)
            Next
            If Dgv.Rows.Count = 0 Then
                MessageBox.Show("Kopš " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & " Obratec nav neviena rēķina.", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Resets the cursor here, because an exception thrown after the wait cursor was set
            ' skips the reset that follows the call.
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("frmDatuImportsNoObratec Button1_Click", ex)
        End Try
    End Sub

    ''' <summary>The first row of the child table Nosaukums that the reply nests in Rinda; Nothing when none.</summary>
    Private Shared Function Berns(Atbilde As DataSet, Rinda As DataRow, Nosaukums As String) As DataRow
        ' Looks only at relations whose parent is the row's own table. It returns the first child
        ' row of the first matching relation that has any.
        For Each Saite As DataRelation In Atbilde.Relations
            If Saite.ParentTable Is Rinda.Table AndAlso Saite.ChildTable.TableName = Nosaukums Then
                Dim Rindas = Rinda.GetChildRows(Saite)
                If Rindas.Length > 0 Then Return Rindas(0)
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function Lauks(Rinda As DataRow, Kolonna As String) As String
        ' A missing row or column gives "" instead of an exception. Convert.ToString also turns
        ' DBNull into "".
        If Rinda Is Nothing OrElse Not Rinda.Table.Columns.Contains(Kolonna) Then Return ""
        Return Convert.ToString(Rinda(Kolonna)).Trim
    End Function

    Private Shared Function DatumsNo(Teksts As String, Citadi As Date) As Date
        Dim d As Date
        ' Parses with the invariant culture and drops any time part. Text that is empty or cannot
        ' be parsed yields Citadi.
        If Date.TryParse(Teksts, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d.Date
        Return Citadi
    End Function

    ''' <summary>
    ''' Posts the listed invoices once the four accounts exist. The client is found by registration
    ''' number, VAT number or name, in that order, and added when none matches.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If Dgv.Rows.Count = 0 Then
                MessageBox.Show("Nav nolasīts neviens rēķins!", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            SaglabatIestatijumus()
            ' All four accounts are checked before any invoice is written, so an invalid account
            ' stops the run with nothing posted.
            For Each Konts In {txtDebets.Text, txtKredits.Text, txtPVNDebets.Text, txtPVNKredits.Text}
                If Not DatuPārbaude.KontsEksiste(Konts.Trim) Then
                    MessageBox.Show("Rēķinu grāmatošanai norādītais konts '" & Konts & "' nav derīgs!" & vbCrLf & "Saglabāšana ir pārtraukta.", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            Dim Skaits As Integer = 0
            For Each r As DataGridViewRow In Dgv.Rows
                Dim RegNr As String = Convert.ToString(r.Cells("RegNr").Value)
                Dim PVNNr As String = Convert.ToString(r.Cells("PVNNr").Value)
                Dim Nosaukums As String = Convert.ToString(r.Cells("Klients").Value)
                Dim Klients As Integer = -1
                ' -1 means no client was found. The registration number is tried first, then the
                ' VAT number, then the name, each only when the previous attempts found nothing
                ' and the value is not empty.
                If RegNr <> "" Then Klients = DatuPārbaude.KlientsNMREksiste(RegNr)
                If Klients = -1 AndAlso PVNNr <> "" Then Klients = DatuPārbaude.KlientsPVNnrEksiste(PVNNr)
                If Klients = -1 AndAlso Nosaukums <> "" Then Klients = DatuPārbaude.KlientsNosaukumsEksiste(Nosaukums, "")
                If Klients = -1 Then
                    ' Adds the client with the row's name, registration number and VAT number; the
                    ' new id is used for the document.
                    Klients = DatuIevade.AddPersonal(-1, Nosaukums, "", "", "", "", "", "", "", RegNr, PVNNr, "", 0, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                End If
                Dim Datums As Date = CDate(r.Cells("Datums").Value)
                Dim Valuta As String = Convert.ToString(r.Cells("Valuta").Value)
                ' The exchange rate for the invoice currency on the invoice date. Each posting
                ' passes the amount times this rate, rounded, and the amount in the invoice's own
                ' currency.
                Dim Kurss As Decimal = DatuIegūšana.Valkurss(Valuta, Datums)
                Dim Neto As Decimal = Dažādi.Apalot(CDec(r.Cells("Neto").Value))
                Dim PVN As Decimal = Dažādi.Apalot(CDec(r.Cells("PVN").Value))
                ' The returned HronoID ties the postings below to this document.
                Dim HronoID As Integer = DatuIevade.AddHrono(Me.Name, -1, 1, Datums, Datums, CDate(r.Cells("Termins").Value), 8, "Rēķins", Convert.ToString(r.Cells("Numurs").Value),
                                                             Valuta, Klients, "Obratec rēķins " & Convert.ToString(r.Cells("Numurs").Value), "", "", "", "", "", -1)
                DatuIevade.AddHronoKont(-1, HronoID, txtDebets.Text.Trim, 0, txtKredits.Text.Trim, "0", Dažādi.Apalot(Neto * Kurss), Neto, "Rēķins", 1, "", "", "", 0, "", "", "")
                ' A VAT posting is written only when VAT is not zero. For example, an invoice
                ' whose total equals its net amount gets only the net posting.
                If PVN <> 0 Then
                    DatuIevade.AddHronoKont(-1, HronoID, txtPVNDebets.Text.Trim, 0, txtPVNKredits.Text.Trim, "0", Dažādi.Apalot(PVN * Kurss), PVN, "PVN", 3, "", "", "", 0, "", "", "")
                End If
                Skaits += 1
            Next
            ' Clearing the grid means a second click finds no rows and posts nothing. If an
            ' exception is raised mid-loop, the invoices already posted remain and the grid keeps
            ' all of its rows.
            Dgv.Rows.Clear()
            MessageBox.Show("Visi " & Skaits & " rēķini saglabāti!", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDatuImportsNoObratec Button2_Click", ex)
        End Try
    End Sub

End Class
