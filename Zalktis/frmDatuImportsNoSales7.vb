Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Datu imports no Sales7: sales invoices from a semicolon-separated text file whose first line
''' names the columns (the grid's column keys below, in any order; Datums as dd.MM.yyyy or
''' yyyy-MM-dd, amounts with "." or ","). Like the other sales document imports of this menu
''' (frmDatuImportsNoDAIS, frmDazaduDatuImportsEksports) the file carries the accounts of each
''' document, so the window has no settings. Nothing is posted until every row has a client code,
''' an open date and existing accounts; a missing client is added to the client list.
''' </summary>
Public Class frmDatuImportsNoSales7

    ''' <summary>The grid's columns: the names the file gives its columns.</summary>
    Protected Shared ReadOnly Kolonnas As String() = {"Datums", "Numurs", "Klients", "PVNkods", "Netosumma", "PVNsumma", "PrDebets", "PrKredits",
                                                      "PVNDebets", "PVNKredits", "Valuta", "Komentars", "Apmtermins"}

    ''' <summary>The columns a file must have; the others may be left out.</summary>
    Protected Shared ReadOnly Obligatas As String() = {"Datums", "Numurs", "Klients", "PVNkods", "Netosumma", "PrDebets", "PrKredits"}

    Protected Overridable ReadOnly Property FailaVirsraksts As String = "Sales7 rēķinu saraksta faila izvēle importēšanai"
    Protected Overridable ReadOnly Property FailaFiltrs As String = "Datu fails (*.txt;*.csv)|*.txt;*.csv"
    Protected Overridable ReadOnly Property Sistema As String = "Sales7"

    Private Sub frmDatuImportsNoSales7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.ReadOnly = True
            For Each Kolonna In Kolonnas
                IGrid1.Cols.Add(Kolonna, Kolonna)
            Next
            IGrid1.Cols("Datums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("Apmtermins").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("Netosumma").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("PVNsumma").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("Netosumma").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            IGrid1.Cols("PVNsumma").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        Catch ex As Exception
            ErrorSystem.KludaEx(Me.Name & " Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen file into the grid; a file without the columns named above is refused by
    ''' NolasitFailu and leaves the grid empty. Unknown clients are marked yellow and dates in a
    ''' locked period green, as frmDatuImportsNoDAIS does.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            IGrid1.Rows.Clear()
            Dim Fails As String = FailuSistēma.GetExistOpenFile(FailaVirsraksts, FailaFiltrs, "")
            If Not IO.File.Exists(Fails) Then
                MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim Dati As DataTable = NolasitFailu(Fails)
            If Dati Is Nothing Then Exit Sub
            For Each Rinda As DataRow In Dati.Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                For Each Kolonna In Kolonnas
                    IGrid1.Cells(i, Kolonna).Value = If(Dati.Columns.Contains(Kolonna), Convert.ToString(Rinda(Kolonna)).Trim, "")
                Next
                IGrid1.Cells(i, "Datums").Value = Datums(CStr(IGrid1.Cells(i, "Datums").Value))
                IGrid1.Cells(i, "Apmtermins").Value = If(CStr(IGrid1.Cells(i, "Apmtermins").Value) = "", IGrid1.Cells(i, "Datums").Value, Datums(CStr(IGrid1.Cells(i, "Apmtermins").Value)))
                IGrid1.Cells(i, "Netosumma").Value = Dažādi.CipTxtToDec(CStr(IGrid1.Cells(i, "Netosumma").Value))
                IGrid1.Cells(i, "PVNsumma").Value = Dažādi.CipTxtToDec(CStr(IGrid1.Cells(i, "PVNsumma").Value))
                If CStr(IGrid1.Cells(i, "Valuta").Value) = "" Then IGrid1.Cells(i, "Valuta").Value = DatuIegūšana.GetAtslega("Bilancesvaluta")
            Next
            IGrid1.Rows.AutoHeight()
            IGrid1.Cols.AutoWidth()

            Dim Jauni As Boolean = False
            Dim Slegti As Boolean = False
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If KlientaID(CStr(IGrid1.Cells(i, "PVNkods").Value)) = -1 Then
                    IGrid1.Cells(i, "PVNkods").BackColor = Color.Yellow
                    Jauni = True
                End If
                If DatuPārbaude.IrBloketsDatums(IGrid1.Cells(i, "Datums").Value) Then
                    IGrid1.Cells(i, "Datums").BackColor = Color.LightGreen
                    Slegti = True
                End If
            Next
            If Jauni Then
                MessageBox.Show("Ar dzeltenu krāsu atzīmētie klienti nav ievadīti Zalktis datubāzē, klientu sarakstā. Saglabājot tie tiks pievienoti klientu sarakstam.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If Slegti Then
                MessageBox.Show("Ar zaļu krāsu atzīmētie datumi ir bloķētos datumos un nav iespējama iegrāmatošana.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx(Me.Name & " Button1_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The file's rows as text, one column per name of its header line; Nothing, after telling the
    ''' user, when the file is empty or lacks one of the columns every document needs.
    ''' </summary>
    Protected Overridable Function NolasitFailu(Fails As String) As DataTable
        Using Reader As New TextFieldParser(Fails, System.Text.Encoding.UTF8)
            Reader.TextFieldType = FieldType.Delimited
            Reader.SetDelimiters(";")
            Reader.HasFieldsEnclosedInQuotes = True
            Dim Dati As New DataTable
            If Not Reader.EndOfData Then
                For Each Nosaukums In Reader.ReadFields()
                    If Nosaukums.Trim <> "" AndAlso Not Dati.Columns.Contains(Nosaukums.Trim) Then Dati.Columns.Add(Nosaukums.Trim)
                Next
            End If
            If Not PareizasKolonnas(Dati) Then Return Nothing
            Do While Not Reader.EndOfData
                Dim Lauki As String() = Reader.ReadFields()
                If Lauki.All(Function(l) l.Trim = "") Then Continue Do
                Dim Rinda As DataRow = Dati.Rows.Add()
                For j As Integer = 0 To Math.Min(Lauki.Length, Dati.Columns.Count) - 1
                    Rinda(j) = Lauki(j)
                Next
            Loop
            Return Dati
        End Using
    End Function

    ''' <summary>False, after the program's message, when a column every document needs is missing.</summary>
    Protected Function PareizasKolonnas(Dati As DataTable) As Boolean
        Dim Trukst = Obligatas.Where(Function(k) Not Dati.Columns.Contains(k)).ToArray()
        If Trukst.Length = 0 Then Return True
        MessageBox.Show("Šis nav " & Sistema & " datu fails: tajā nav kolonnu " & String.Join(", ", Trukst) & ".", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Private Shared Function Datums(Teksts As String) As Date
        Return Date.ParseExact(Teksts.Trim, {"dd.MM.yyyy", "d.M.yyyy", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None)
    End Function

    ''' <summary>The client with this registration number (a leading "LV" dropped) or VAT number; -1 when none.</summary>
    Private Shared Function KlientaID(Kods As String) As Integer
        Dim ID As Integer = DatuPārbaude.KlientsNMREksiste(If(Kods.StartsWith("LV"), Kods.Substring(2), Kods))
        If ID = -1 AndAlso Kods <> "" Then ID = DatuPārbaude.KlientsPVNnrEksiste(Kods)
        Return ID
    End Function

    ''' <summary>
    ''' Checks every row first (client code, open date, accounts), then posts each row as a sales
    ''' invoice: the net amount on the row's accounts and, when there is VAT, the VAT on its VAT
    ''' accounts; amounts in another currency are converted at the rate of the document date.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                If CStr(IGrid1.Cells(i, "PVNkods").Value) = "" Then
                    MessageBox.Show("Jums sarakstā ir klienti, kam nav reģistrācijas vai PVN reģ.numura. Saglabāšana nav iespējama!", "", MessageBoxButtons.OK)
                    Exit Sub
                End If
                If DatuPārbaude.IrBloketsDatums(IGrid1.Cells(i, "Datums").Value) Then
                    MessageBox.Show("Jums sarakstā ir datumi, kas ir nobloķētajos datumos. Saglabāšana nav iespējama!", "", MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim Konti As New List(Of String) From {CStr(IGrid1.Cells(i, "PrDebets").Value), CStr(IGrid1.Cells(i, "PrKredits").Value)}
                If CDec(IGrid1.Cells(i, "PVNsumma").Value) <> 0 Then
                    Konti.Add(CStr(IGrid1.Cells(i, "PVNDebets").Value))
                    Konti.Add(CStr(IGrid1.Cells(i, "PVNKredits").Value))
                End If
                For Each Konts In Konti
                    If Not DatuPārbaude.KontsEksiste(Konts) Then
                        MessageBox.Show("Pārtraukta iegrāmatošana datubāzē" & vbCrLf & "Datubāzē nav tāda konta: " & Konts)
                        Exit Sub
                    End If
                Next
            Next

            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim Kods As String = CStr(IGrid1.Cells(i, "PVNkods").Value)
                Dim Klients As Integer = KlientaID(Kods)
                If Klients = -1 Then
                    Dim NMR As String = If(Kods.StartsWith("LV"), Kods.Substring(2), Kods)
                    Klients = DatuIevade.AddPersonal(-1, CStr(IGrid1.Cells(i, "Klients").Value), "", "", "", "", "", "", "", NMR, If(Kods.StartsWith("LV"), Kods, ""), "", 0, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                End If
                Dim Datums As Date = CDate(IGrid1.Cells(i, "Datums").Value)
                Dim Valuta As String = CStr(IGrid1.Cells(i, "Valuta").Value)
                Dim Kurss As Decimal = DatuIegūšana.Valkurss(Valuta, Datums)
                Dim Neto As Decimal = Dažādi.Apalot(CDec(IGrid1.Cells(i, "Netosumma").Value))
                Dim PVN As Decimal = Dažādi.Apalot(CDec(IGrid1.Cells(i, "PVNsumma").Value))
                Dim HronoID As Integer = DatuIevade.AddHrono(Me.Name, -1, 1, Datums, Datums, CDate(IGrid1.Cells(i, "Apmtermins").Value), 8, "Rēķins", CStr(IGrid1.Cells(i, "Numurs").Value),
                                                             Valuta, Klients, CStr(IGrid1.Cells(i, "Komentars").Value), "", "", "", "", "", -1)
                DatuIevade.AddHronoKont(-1, HronoID, CStr(IGrid1.Cells(i, "PrDebets").Value), 0, CStr(IGrid1.Cells(i, "PrKredits").Value), "0", Dažādi.Apalot(Neto * Kurss), Neto,
                                        CStr(IGrid1.Cells(i, "Komentars").Value), 1, "", "", "", 0, "", "", "")
                If PVN <> 0 Then
                    DatuIevade.AddHronoKont(-1, HronoID, CStr(IGrid1.Cells(i, "PVNDebets").Value), 0, CStr(IGrid1.Cells(i, "PVNKredits").Value), "0", Dažādi.Apalot(PVN * Kurss), PVN,
                                            "PVN", 3, "", "", "", 0, "", "", "")
                End If
            Next
            IGrid1.Rows.Clear()
            MessageBox.Show("Iegrāmatošana ir pabeigta !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx(Me.Name & " Button2_Click", ex)
        End Try
    End Sub

End Class
