' Computes and posts the exchange-rate difference for one foreign-currency account on a chosen
' date. Load builds a fixed six-row result grid, a client picker and the account list. Choosing an
' account or date runs Aprekinat, which reads the account's balance in its own currency and in
' "Ls", converts the first at that day's rate and writes the difference and its posting into the
' grid. The save button reads those grid cells back rather than recomputing, so it relies on
' Aprekinat having run for the current account and date. Saving reuses or creates a type-99 Hrono
' record, clears its lines and writes one line for the difference; uzstadijumi fills the form from
' an existing record.
Imports TenTec.Windows.iGridLib
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DAL

''' <summary>
''' IGrid1 rows 0 to 5 hold, in order, the currency balance, the "Ls" balance, the rate, the value
''' at that rate, the difference and the posting text. Column 1 holds values and column 2 holds
''' currency codes, and every method addresses these cells by fixed index.
''' </summary>
Friend Class frmvalkurss
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads date, account and client from one Hrono record joined to its Hronokont lines. Only the
    ''' first joined row is read, so a record with several lines gives the values of whichever row
    ''' the database returns first. Nothing happens if no row matches.
    ''' </summary>
    Sub uzstadijumi(ByRef IDE As Integer)

        Try

            Using Komandina = New OleDbCommand("", DBcnn)

                Komandina.CommandText = " SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & IDE

                Dim Lasitajs As OleDbDataReader

                Lasitajs = Komandina.ExecuteReader()

                If Lasitajs.Read Then
                    DateTimePicker1.Value = CDate(Lasitajs.Item("Datums"))
                    ' Both sides go through Val, so "2620" and "2620 - Name" compare as equal. The
                    ' loop does not stop at a match, so if several items match, the last one is
                    ' selected.
                    Dim Pamatojums As String = Trim(Val(CStr(Lasitajs.Item("Pamatojums"))))

                    For i As Integer = 0 To Combo1.Items.Count - 1
                        If Pamatojums = Trim(Val(Combo1.Items(i).ToString)) Then
                            Combo1.SelectedIndex = i
                        End If
                    Next

                    ' Setting the account above can fire Combo1_SelectedIndexChanged and a
                    ' recalculation before the client cell is updated here.
                    Me.IGrid2.Cells(0, 0).Value = CInt(Lasitajs.Item("PersonalID"))
                End If

                Lasitajs.Close()

            End Using

        Catch ex As Exception
            ErrorSystem.KludaEx("uzstadijum; ide=" & IDE.ToString, ex)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Fills IGrid1 column 1 for the selected account, currency and date. It is called on account
    ''' change, date change and activation, and the save button depends on its results.
    ''' </summary>
    Private Sub Aprekinat()

        Try

            Dim Saldo As Decimal
            Dim SaldoL As Decimal
            Dim PersonalID As Integer

            Dim Tips As Integer = DAL.SelectScalar(Me.Name, "Select Tips From Account Where Accountid=" & ComboIeraksts.IegūtComboIerakstsID(Me.Combo1), New String() {}, New Object() {})

            Dim Statuss As Boolean = True

            If Me.Combo1.Items.Count = 0 Then
                MessageBox.Show("Kontu plānā nav neviena valūtas konta, tad jums nevajag izmantot šo valūtu kursu starpības grāmatošanas formu.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' A zero rate marks the rate cell red and makes the later rows be blanked, but the
            ' zero rate itself is still written to the grid.
            If DatuIegūšana.Valkurss(Label5.Text, DateTimePicker1.Value) = 0 Then
                Statuss = False
                IGrid1.Cells(2, 1).BackColor = Color.Red
            Else
                IGrid1.Cells(2, 1).BackColor = Color.Wheat
            End If

            ' Any nonzero Tips counts as True here. Balances are then computed with PersonalID -1,
            ' and no client is required.
            If Tips Then
                PersonalID = -1
            Else
                ' -1 is the "<visi klienti>" entry added in Load. An account with Tips 0 needs a
                ' specific client, so -1 invalidates the result.
                If CInt(Me.IGrid2.Cells(0, 0).Value) = -1 Then
                    PersonalID = -1
                    Statuss = False
                Else
                    PersonalID = CInt(Me.IGrid2.Cells(0, 0).Value)
                End If

            End If

            ' Saldo is the "DTS" total minus the "KTS" total for the account in the currency shown
            ' in Label5. Both date arguments are the picker date. The lines below repeat this with
            ' "Ls".
            Saldo = DatuIegūšana.Saldoapr("DTS", Trim(Val(Me.Combo1.Text)), DateTimePicker1.Value, DateTimePicker1.Value, Label5.Text, PersonalID)
            Saldo = Saldo - DatuIegūšana.Saldoapr("KTS", Trim(Val(Me.Combo1.Text)), DateTimePicker1.Value, DateTimePicker1.Value, Label5.Text, PersonalID)
            SaldoL = DatuIegūšana.Saldoapr("DTS", Trim(Val(Me.Combo1.Text)), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", PersonalID)
            SaldoL = SaldoL - DatuIegūšana.Saldoapr("KTS", Trim(Val(Me.Combo1.Text)), DateTimePicker1.Value, DateTimePicker1.Value, "Ls", PersonalID)

            IGrid1.Cells(0, 1).Value = Saldo
            IGrid1.Cells(1, 1).Value = SaldoL
            IGrid1.Cells(2, 1).Value = CDbl(DatuIegūšana.Valkurss(Label5.Text, DateTimePicker1.Value))
            ' Example: Saldo 1000 and rate 0.7 give Apalot(700). If that returns 700 and SaldoL is
            ' 720, row 4 becomes 720 - 700 = 20.
            IGrid1.Cells(3, 1).Value = Dažādi.Apalot(Saldo * DatuIegūšana.Valkurss(Label5.Text, DateTimePicker1.Value))
            IGrid1.Cells(4, 1).Value = CDec(IGrid1.Cells(1, 1).Value) - CDec(IGrid1.Cells(3, 1).Value)
            ' A negative difference debits the account and credits the Valpelna account. Zero or
            ' positive debits Valzaudej and credits the account. The save button repeats this
            ' rule.
            If CDec(IGrid1.Cells(4, 1).Value) < 0 Then
                IGrid1.Cells(5, 1).Value = "D" & Trim(Val(Combo1.Text)) & " K" & DatuIegūšana.GetAtslega("Valpelna")
            Else
                IGrid1.Cells(5, 1).Value = "D" & DatuIegūšana.GetAtslega("Valzaudej") & " K" & Trim(Val(Combo1.Text))
            End If

            ' Blanks the amounts and posting text so that an invalid case shows zero difference.
            ' The save button then refuses to post because of that zero.
            If Statuss = False Then
                IGrid1.Cells(0, 1).Value = 0D
                IGrid1.Cells(1, 1).Value = 0D
                IGrid1.Cells(3, 1).Value = 0D
                IGrid1.Cells(4, 1).Value = 0D
                IGrid1.Cells(5, 1).Value = ""
            End If

            IGrid1.Cols(1).AutoWidth()

        Catch ex As Exception
            ErrorSystem.KludaEx("Aprekinat", ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the currency label, the currency cells and the client picker's visibility for the
    ''' chosen account, then recalculates.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try

            Dim Tips As Integer = DAL.SelectScalar(Me.Name, "Select Tips From Account Where Accountid=" & ComboIeraksts.IegūtComboIerakstsID(Me.Combo1), New String() {}, New Object() {})

            Using Komandina2 = New OleDbCommand("", DBcnn)

                ' With no selection, the currency label is cleared and the method returns before
                ' Aprekinat runs.
                If Combo1.SelectedIndex = -1 Then
                    Label5.Text = ""
                    Exit Sub
                End If

                ' Val takes the leading number of the item text, so "2620 - Name" looks up Konts
                ' '2620'.
                Komandina2.CommandText = "SELECT * FROM Account WHERE Konts = '" & Val(Combo1.Text) & "'"

                Dim Lasitajs2 As OleDbDataReader

                Lasitajs2 = Komandina2.ExecuteReader()

                If Lasitajs2.Read Then
                    Label5.Text = CStr(Lasitajs2.Item("Valuta"))

                    IGrid1.Cells(0, 2).Value = CStr(Lasitajs2.Item("Valuta"))
                    IGrid1.Cells(2, 2).Value = DatuIegūšana.GetAtslega("Bilancesvaluta") & " / " & CStr(Lasitajs2.Item("Valuta"))
                End If

                Lasitajs2.Close()

            End Using

            ' Only accounts with Tips 0 are tracked per client, so the client picker is shown only
            ' for them.
            If Tips = 0 Then
                IGrid2.Enabled = True
                IGrid2.Visible = True
                Label3.Visible = True
            Else
                IGrid2.Visible = False
                IGrid2.Enabled = False
                Label3.Visible = False
            End If

            Aprekinat()

        Catch ex As Exception
            ErrorSystem.KludaEx("Combo1.SelectedIndexChanged", ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Opens frmValuta preset to this form's currency and date, with the rate field focused, so a
    ''' missing rate can be entered. The numbered lines feed Erl() in the handler.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:         On Error GoTo ErrorHandler

120:        Call Dažādi.ParaditF(frmValuta)
130:        Application.DoEvents()
140:        frmValuta.Option2.Checked = True
150:        Call frmValuta.uzstadijumi(Label5.Text)
160:        frmValuta.DateTimePicker1.Value = DateTimePicker1.Value
170:        Application.DoEvents()
180:        Call frmValuta.txtkurss.Focus()

9999:       Exit Sub
' Reports the failing line number from Erl() along with the error details, then clears the error.
ErrorHandler:
10020:      Call ErrorSystem.Kluda(Me.Name, "Command2_Click", Erl(), Err.Number, Err.Source, Err.Description)
10030:      Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Recalculates each time the form regains focus, so a rate entered in the frmValuta form
    ''' opened by Command2 shows up on return.
    ''' </summary>
    Private Sub frmvalkurss_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        Try

            If Me.Combo1.Items.Count > 0 Then
                Aprekinat()
            End If

        Catch ex As Exception
            ErrorSystem.KludaEx("MyBase.Activated", ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Sets up both grids, fills the client and account lists, then sets the date. The account list
    ''' is built last because selecting its first item already triggers a calculation.
    ''' </summary>
    Private Sub frmvalkurss_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            Using Komandina1 = New OleDbCommand("", DBcnn)

                Me.IGrid1.Rows.Clear()
                Me.IGrid1.Cols.Add("1", "Posteņi")
                Me.IGrid1.Cols.Add("2", "Vērtība")
                Me.IGrid1.Cols.Add("3", "Valūta")
                Me.IGrid1.Cols("3").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
                Me.IGrid1.ReadOnly = True
                Me.IGrid1.RowMode = True
                Me.IGrid1.SelectionMode = iGSelectionMode.One
                ' The row count must stay six, because Aprekinat and the save button write to and
                ' read from rows 0 to 5 by index.
                Me.IGrid1.Rows.Count = 6

                Me.IGrid1.Cells(0, 0).Value = "Kontā valūtas atlikums"
                Me.IGrid1.Cells(1, 0).Value = "Kontā bilances val.atlikums"
                Me.IGrid1.Cells(2, 0).Value = "Valūtas kurss"
                Me.IGrid1.Cells(3, 0).Value = "Pēc kursa faktiskā vērtība"
                Me.IGrid1.Cells(4, 0).Value = "Kursa starpība"
                Me.IGrid1.Cells(5, 0).Value = "Starpības kontējums"
                Me.IGrid1.Cells(1, 2).Value = DatuIegūšana.GetAtslega("Bilancesvaluta")
                Me.IGrid1.Cells(3, 2).Value = DatuIegūšana.GetAtslega("Bilancesvaluta")
                Me.IGrid1.Cells(4, 2).Value = DatuIegūšana.GetAtslega("Bilancesvaluta")
                Me.IGrid1.Cols(0).AutoWidth()
                Me.IGrid1.Rows.AutoHeight()
                Me.IGrid1.Header.AllowPress = False

                Me.IGrid2.Cols.Add("0", "0")
                Me.IGrid2.Rows.Add()
                Me.IGrid2.Rows(0).Key = "0"
                Me.IGrid2.Header.Visible = False

                Dim Lasitajs As OleDbDataReader
                Dim dropdownList1 As New iGDropDownList()

                ' The -1 entry is the "all clients" value that Aprekinat and the save button treat
                ' as "no client chosen".
                dropdownList1.Items.Add(-1, "<visi klienti>")
                Komandina1.CommandText = "SELECT Name, Vards, PersonalID FROM Personal WHERE Tips < 5 ORDER BY Name, Vards"
                Lasitajs = Komandina1.ExecuteReader()

                While (Lasitajs.Read)
                    dropdownList1.Items.Add(CInt(Lasitajs.Item("PersonalID")), CStr(Lasitajs.Item("Name")) & " " & CStr(Lasitajs.Item("Vards")))
                End While
                Lasitajs.Close()

                dropdownList1.AutoWidth = True
                dropdownList1.MaxVisibleRowCount = 15
                dropdownList1.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
                dropdownList1.SearchAsType.MatchRule = iGMatchRule.StartsWith

                Me.IGrid2.Cols("0").CellStyle.DropDownControl = dropdownList1
                Me.IGrid2.SelCellsBackColorNoFocus = Color.White
                Me.IGrid2.Cols("0").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
                Me.IGrid2.Cols("0").CellStyle.SingleClickEdit = iGBool.True
                Me.IGrid2.Cols("0").Width = Me.IGrid2.Width - 1
                Me.IGrid2.Rows("0").Height = Me.IGrid2.Height - 1
                Me.IGrid2.VScrollBar.Visibility = iGScrollBarVisibility.OnDemand
                Me.IGrid2.HScrollBar.Visibility = iGScrollBarVisibility.OnDemand
                Me.IGrid2.Cells(0, 0).Value = -1

                Lasitajs.Close()

                If dropdownList1.Items.Count > 0 Then
                    ' Items(0) is the -1 entry added first, so the client cell starts as "all
                    ' clients".
                    Me.IGrid2.Cells(0, 0).Value = dropdownList1.Items(0).Value
                End If

                Me.Combo1.Items.Clear()

                ' Lists only accounts with Sinan = 1 whose currency differs from the configured
                ' balance currency. Each item keeps the AccountID for the Tips lookups and the
                ' Konts code.
                Komandina1.CommandText = "SELECT AccountID, Konts, Nosaukums, Tips FROM Account WHERE Sinan = 1 AND Valuta <> '" & DatuIegūšana.GetAtslega("Bilancesvaluta") & "' ORDER BY Konts"
                Lasitajs = Komandina1.ExecuteReader()

                While (Lasitajs.Read)
                    Me.Combo1.Items.Add(New ComboIeraksts(CInt(Lasitajs.Item("AccountID")), CStr(Lasitajs.Item("Konts")) & " - " & CStr(Lasitajs.Item("Nosaukums")), CStr(Lasitajs.Item("Konts"))))
                End While
                Lasitajs.Close()

                If Me.Combo1.Items.Count > 0 Then
                    ' Selecting index 0 fires SelectedIndexChanged, which sets the currency and
                    ' runs Aprekinat with the picker's current date. The date change below can run
                    ' it again.
                    Me.Combo1.SelectedIndex = 0
                End If

            End Using

            DateTimePicker1.Value = Date.Now

            If Me.Combo1.Items.Count = 0 Then
                MessageBox.Show("Kontu plāna nav neviena valūtas konta, tad jums nevajag izmantot šo valūtu kursu starpības gramatošanas formu.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ErrorSystem.KludaEx("MyBase.Load", ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Each date change recomputes the balances and rate for the new day.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Aprekinat()
    End Sub

    ''' <summary>
    ''' Posts the difference shown in IGrid1 as a type-99 journal entry. It runs the checks in order
    ''' and stops at the first one that fails, then replaces any earlier posting for the same
    ''' account, date and, for Tips 0, client.
    ''' </summary>
    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

        Dim SQL As String
        Dim PersonalID As Integer
        Dim HronoID As Integer
        Dim DebKonts As String
        Dim KredKonts As String
        Dim Sakums As Integer

        Try
            Sakums = 20

            Using Komandina2 = New OleDbCommand("", DBcnn)

                Sakums = 21

                Dim Lasitajs3 As OleDbDataReader

                Dim Tips As Integer = DAL.SelectScalar(Me.Name, "Select Tips From Account Where Accountid=" & ComboIeraksts.IegūtComboIerakstsID(Me.Combo1), New String() {}, New Object() {})

                Sakums = 100
                If Combo1.SelectedIndex = -1 Then
                    Sakums = 110
                    MessageBox.Show("Nav izvēlēts konts! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 120
                    Exit Sub
                End If

                Sakums = 200
                ' A client is required only for Tips 0 accounts, matching the rule in Aprekinat.
                If CInt(IGrid2.Cells(0, 0).Value) = -1 And Tips = 0 Then
                    Sakums = 210
                    MessageBox.Show("Nav izvēlēts klients! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 220
                    Exit Sub
                End If

                Sakums = 300
                ' Reads the rate Aprekinat wrote to the grid and does not query it again.
                If CDec(IGrid1.Cells(2, 1).Value) = 0 Then
                    Sakums = 310
                    MessageBox.Show("Valūtas kurss nav ievadīts! " & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 320
                    Exit Sub
                End If

                Sakums = 350
                ' A zero difference covers both a true zero and the zeroed result of an invalid
                ' calculation.
                If CDec(IGrid1.Cells(4, 1).Value) = 0 Then
                    Sakums = 360
                    MessageBox.Show("Nav valūtas starpības! Nav vajadzības grāmatot !" & vbNewLine & "Grāmatojums netiek saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 370
                    Exit Sub
                End If

                Sakums = 400
                If DatuPārbaude.KontsEksiste(DatuIegūšana.GetAtslega("Valzaudej")) = False Then
                    Sakums = 410
                    MessageBox.Show("Neeksistējošais valūtas zaudējumu norakstīšanas konts " & DatuIegūšana.GetAtslega("Valzaudej") & " !" & vbNewLine & "Pārbaudiet caur administatora rīkiem parametru uzstādījumos", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 420
                    Exit Sub
                End If

                Sakums = 440

                Sakums = 450
                If DatuPārbaude.KontsEksiste(DatuIegūšana.GetAtslega("Valpelna")) = False Then
                    Sakums = 460
                    MessageBox.Show("Neeksistējošais valūtas starpības peļņas konts " & DatuIegūšana.GetAtslega("Valpelna") & vbNewLine & "Pārbaudiet caur administatora rīkiem parametra uzstādījumos", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 470
                    Exit Sub
                End If

                Sakums = 490
                If Tips = 0 Then
                    Sakums = 491
                    PersonalID = CInt(Me.IGrid2.Cells(0, 0).Value)
                    Sakums = 495
                Else
                    ' Accounts with Tips other than 0 are posted under the PersonalID from
                    ' PasuPersonalID instead of a chosen client.
                    PersonalID = DatuIegūšana.PasuPersonalID()
                    Sakums = 610

                End If

                Sakums = 750
                If DatuPārbaude.IrBloketsDatums(DateTimePicker1.Value) Then
                    Sakums = 760
                    MessageBox.Show("Grāmatojums netiek gramatots nobloķētā laika periodā !" & vbNewLine & "Pārbaudiet caur administatora rīkiem parametra uzstādījumos", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Sakums = 770
                    Exit Sub
                End If

                Sakums = 1000
                Sakums = 1010
                Sakums = 1020

                ' Finds an existing type-99 record on the same day with the account on either
                ' side. The date is compared as MM/dd/yyyy text, so the time of day is ignored.
                SQL = "SELECT * FROM Hrono, Hronokont " & _
                      " WHERE Hrono.HronoID = Hronokont.HronoID " & _
                      " AND Hrono.Tips = 99 " & _
                      " AND FORMAT(Datums, ""MM\/DD\/YYYY"") = '" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & "' " & _
                      " AND (DKonts = '" & Trim(Val(Me.Combo1.Text)) & "' OR KKonts = '" & Trim(Val(Me.Combo1.Text)) & "') "

                Sakums = 1030
                If Tips = 0 Then
                    Sakums = 1040
                    SQL = SQL & " AND PersonalID = " & PersonalID
                    Sakums = 1070
                End If

                Sakums = 1100
                Komandina2.CommandText = SQL
                Sakums = 1101

                Lasitajs3 = Komandina2.ExecuteReader()

                Sakums = 1110
                ' The first matching record's id is reused. Otherwise -1 is passed on to AddHrono.
                If Lasitajs3.Read() = False Then
                    Sakums = 1120
                    HronoID = -1
                    Sakums = 1130
                Else
                    Sakums = 1140
                    HronoID = CInt(Lasitajs3.Item("Hrono.HronoID"))
                    Sakums = 1150
                End If

                Sakums = 1160
                Lasitajs3.Close()
                Sakums = 1170

            End Using

            Sakums = 2000

            ' The id found above, or -1, goes to AddHrono, and its return value becomes the id
            ' used for the lines. The document number comes from GetDokumentaNumuru for type 99.
            HronoID = DatuIevade.AddHrono(Me.Name, HronoID, 1, DateTimePicker1.Value, DateTimePicker1.Value, DateTimePicker1.Value, _
                               99, "Val.kurss", DatuIegūšana.GetDokumentaNumuru(99, ""), Label5.Text, PersonalID, _
                               Trim(Val(Me.Combo1.Text)) & " konta valūtas kursa starpība", "", "", "", "", "", -1)

            Sakums = 2010
            Sakums = 2020
            ' Deletes all lines of the record before adding the new one, so saving twice leaves a
            ' single difference line.
            SQL = "DELETE FROM Hronokont WHERE HronoID = " & HronoID
            Sakums = 2030
            Call Apkope.SQLizpilde(SQL, Me.Name)
            Sakums = 2040

            Sakums = 2050
            ' Example: a difference of -15 debits the account and credits Valpelna with 15. A
            ' difference of 20 debits Valzaudej and credits the account with 20.
            If CDec(IGrid1.Cells(4, 1).Value) < 0 Then
                Sakums = 2060
                Sakums = 2070
                DebKonts = Trim(Val(Combo1.Text))
                Sakums = 2080
                KredKonts = DatuIegūšana.GetAtslega("Valpelna")
                Sakums = 2090
            Else
                Sakums = 2100
                DebKonts = DatuIegūšana.GetAtslega("Valzaudej")
                Sakums = 2110
                KredKonts = Trim(Val(Combo1.Text))
                Sakums = 2120
            End If

            Sakums = 2200
            Sakums = 2210
            ' The amount is the absolute value of the difference, because the direction is already
            ' given by the choice of debit and credit accounts.
            DatuIevade.AddHronoKont(-1, HronoID, DebKonts, 0D, KredKonts, "0", Math.Abs(CDec(IGrid1.Cells(4, 1).Value)), 0D, "", _
                                0D, "", "", "", 0.0, "", ".", "")
            Sakums = 2300
            MessageBox.Show("Valūtu kursa starpības grāmatojums jau saglabāts !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripDropDownButton1.Click", ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Builds the arvalkurss report and shows it in the preview form. Run must finish before its
    ''' Document is given to the viewer.
    ''' </summary>
    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton2.Click
        Dim Sakums As Integer = 10

        Try
            Sakums = 20
            Me.Cursor = Cursors.WaitCursor

            Sakums = 100
            Dim F As frmpirmsdruka = New frmpirmsdruka
            Sakums = 110
            Dim Rep As arvalkurss = New arvalkurss

            Sakums = 120
            Rep.Run()

            Sakums = 140
            F.Viewer1.Document = Rep.Document

            Sakums = 150
            ' The wait cursor is reset before the preview form is shown.
            Me.Cursor = Cursors.Default

            Sakums = 170
            Call Dažādi.ParaditF(F)

            Sakums = 200
            Sakums = 210
            Sakums = 220

        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripDropDownButton2.Click", ex)
        Finally

        End Try

    End Sub

End Class
