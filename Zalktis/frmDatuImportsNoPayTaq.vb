' Imports invoice rows from a comma-separated export, shows them in a grid, and then posts them to
' the accounting database. The first button fills the shared DataTable dt from the chosen file.
' The first line of the file gives the column names and each later line gives one row, and dt is
' bound to the grid Dgv. The second button reads dt and takes the accounts from stored settings.
' It matches or creates a partner for each row, then adds one document and its postings per row.
' dt must therefore be loaded by Button1 before Button2 runs. Button2 always empties dt when it
' ends, so the next posting needs a fresh import.
Imports System.IO
Imports Msg.DMsg
Imports Zalktis.Zalktis_Citi
Public Class frmDatuImportsNoPayTaq
    ''' <summary>
    ''' Shared by both buttons and bound to Dgv: Button1 rebuilds it from the file, Button2 adds a
    ''' KlientsID column to it and clears it afterwards.
    ''' </summary>
    Public dt As New DataTable

    ''' <summary>
    ''' Loads the file into dt. Every value is stored as text, and the grid is rebound only after
    ''' the whole file has been read.
    ''' </summary>
    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dgv.ReadOnly = True
        ' Rows and columns are both cleared, so a file with different headers fully replaces the
        ' previous one.
        dt.Clear()
        dt.Columns.Clear()
        Dim Lauki() As String
        Dim HeadersTrue As Boolean = False
        Dim vertiba As String
        Dim LaukuSkaits As Integer
        ' When the user picks no file, the path fails the File.Exists test below and nothing is
        ' loaded.
        Dim strMeklet As String = Zalktis_Citi.FailuSistēma.GetExistOpenFile("PayTraq rēķinu saraksta csv faila izvēle importēšanai", "CSV fails (*.csv)|*.csv", "csv")

        Dim Kursors As Integer = 140
        If File.Exists(strMeklet) = False Then
            Kursors = 150
            MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Kursors = 160
            Exit Sub
        End If

        Try
            Using sr As New StreamReader(strMeklet)

                ' Splits only on commas that have an even number of quote characters after them,
                ' which are the commas outside quoted fields; for example a,"b,c",d gives a, "b,c"
                ' and d.
                Dim rex As New System.Text.RegularExpressions.Regex(",(?=(?:[^\""]*\""[^\""]*\"")*(?![^\""]*\""))")
                Dim ir_teksts As String
                While sr.Peek >= 0
                    ir_teksts = sr.ReadLine()
                    Lauki = rex.Split(ir_teksts)

                    ' HeadersTrue starts False, so only the first line read becomes column names.
                    If Not HeadersTrue Then     'pirmā rindiņa sadaļa virsraksti
                        For Each ir_teksts In Lauki
                            ir_teksts = ir_teksts.Trim
                            ' Only one outer pair of quotes is removed, so "SIA A, B" becomes SIA
                            ' A, B, and any quotes inside the value are left as they are.
                            If ir_teksts.StartsWith("""") And ir_teksts.EndsWith("""") Then
                                ir_teksts = ir_teksts.Remove(0, 1)                  'noņem pirmo pēdiņu
                                ir_teksts = ir_teksts.Remove(ir_teksts.Length - 1, 1)          'noņem gala pēdiņu
                            End If
                            ' A repeated header name makes DataTable raise an exception, which
                            ' ends the load in the Catch below.
                            dt.Columns.Add(ir_teksts)
                        Next
                        HeadersTrue = True
                    Else 'datu rindas
                        ' The new empty row is filled by position. A line with fewer fields leaves
                        ' the last columns empty, while a line with more fields than headers makes
                        ' Item(i) throw and ends the load.
                        dt.Rows.Add()
                        LaukuSkaits = Lauki.Length - 1

                        For i = 0 To LaukuSkaits
                            vertiba = (Lauki(i)).Trim
                            If vertiba.StartsWith("""") And vertiba.EndsWith("""") Then
                                vertiba = vertiba.Remove(0, 1)                  'noņem pirmo pēdiņu
                                vertiba = vertiba.Remove(vertiba.Length - 1, 1)          'noņem gala pēdiņu
                            End If
                            dt.Rows(dt.Rows.Count - 1).Item(i) = vertiba
                        Next
                    End If
                    Erase Lauki
                End While
            End Using
            ' The grid takes the new columns of dt only when it is bound again.
            Dgv.DataSource = Nothing
            Dgv.DataSource = dt
            ' Sorting is turned off on every column after binding, so the grid keeps the rows in
            ' file order.
            For i As Integer = 0 To Dgv.Columns.Count - 1
                Dgv.Columns(i).SortMode() = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            ' Any read or parse error is reported here. The rows already added stay in dt, but the
            ' grid is not rebound.
            ErrorSystem.KludaEx("", ex)
            Exit Sub
        End Try

    End Sub

    Private Sub frmDatuImportsNoPayTaq_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Opens the settings form frmDatuImportsNoPayTaqUzstadijumi through Dažādi.ParaditF.
        Dažādi.ParaditF(frmDatuImportsNoPayTaqUzstadijumi)
    End Sub

    ''' <summary>
    ''' Posts every row of dt. The column that names the partner decides between the client set and
    ''' the supplier set of account settings. Each row is given a partner ID, then a document
    ''' header, and then one or two account postings. Rows posted before an exception stay in the
    ''' database.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Kursors As Integer = 0
        Dim ID As Integer
        Dim Skaits As Integer = 0
        Dim strDokumentaVeids As String
        Dim konti() As String = Nothing
        Dim atrib As String
        Dim klients As Boolean

        ' Added before the Try. If dt is still empty at this point, the table ends up with only
        ' this column and the branch test below shows the data error.
        dt.Columns.Add("KlientsID", GetType(Integer))

        Me.Cursor = Cursors.WaitCursor
        Try
            ' A header named Klients picks the client settings, and a header named Piegādātājs
            ' picks the supplier settings. When the file has both, Klients wins.
            If dt.Columns.Contains("Klients") Then   'ir klients , nē piegādātājs  tas pats kods, bet ar klientiem

                klients = True
                ' Index order matters below: 0 and 1 are the account pair for rows with tax, 2 and
                ' 3 are the tax pair, 4 and 5 are the pair for tax-free rows, and 6 is the text
                ' passed to every document.
                konti = Zalktis_DB.DatuIegūšana.GetMultiKeyValues(New String() {"PayTaqrekini-pakprece-debets", "PayTaqrekini-pakprece-kredits", "PayTaqrekini-pvn-debets", "PayTaqrekini-pvn-kredits", "PayTaqrekini-pakprecebezpvn-debets", "PayTaqrekini-pakprecebezpvn-kredits", "PayTaqrekini-pamatojums"})     'iegūstam kontus

                If IsNothing(konti) Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu konti nav ievadīti!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                ' The first six values must each be an existing account, and the first invalid one
                ' stops the whole posting before any row is written.
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(0)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu debeta konts " & konti(0) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(1)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu kredīta konts " & konti(1) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(2)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu debeta konts " & konti(2) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(3)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu kredīta konts " & konti(3) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(4)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu debeta konts " & konti(4) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(5)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu kredīta konts " & konti(5) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                ' The seventh value is only checked for being non-empty, not against the accounts.
                If konti(6) = "" Then
                    ShowMessage(Dažādi.ZalktisVersija, "Uzstādījumos nav visi lauki aizpildīti, lūdzu aizpildiet!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                atrib = konti(6)

                ' Partner matching per row: -1 is used as "not found", lookup by VAT number comes
                ' first, then by name, and a new partner is added only when both fail.
                For i = 0 To dt.Rows.Count - 1
                    dt.Rows(i).Item("KlientsID") = -1

                    ' Values of three characters or fewer are not searched. For example, an empty
                    ' cell or "LV" skips straight to the name lookup.
                    If Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")).Length > 3 Then       'meklē pēc PVN nr.
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(dt.Rows(i).Item("PVN reģistrācijas Nr."))     'pārbauda vai eksistē , atgriež ID
                    End If
                    If CInt(dt.Rows(i).Item("KlientsID")) = -1 And Convert.ToString(dt.Rows(i).Item("Klients")).Length > 3 Then   'meklē pēc vārda
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(dt.Rows(i).Item("Klients"), "")     'pārbauda vai eksistē , atgriež ID
                    End If
                    If CInt(dt.Rows(i).Item("KlientsID")) = -1 Then          'ja tomēr neko neatrada , tad pievido klientu sarakstā uz vietas
                        ' The VAT number column is passed in two argument positions, and the
                        ' partner's name comes from the Klients column.
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuIevade.AddPersonal(-1, Convert.ToString(dt.Rows(i).Item("Klients")), "", "", "", "", "", "", "", Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")), Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                    End If

                Next
            ElseIf dt.Columns.Contains("Piegādātājs") Then 'ir piegādātājs
                ' Mirrors the client branch with the purchase setting keys and the Piegādātājs
                ' column as the partner name.
                klients = False
                konti = Zalktis_DB.DatuIegūšana.GetMultiKeyValues(New String() {"PayTaqrekini-pirkspakprece-debets", "PayTaqrekini-pirkspakprece-kredits", "PayTaqrekini-pirkspvn-debets", "PayTaqrekini-pirkspvn-kredits", "PayTaqrekini-pirkspakprecebezpvn-debets", "PayTaqrekini-pirkspakprecebezpvn-kredits", "PayTaqrekini-pirkspamatojums"})     'iegūstam kontus

                If IsNothing(konti) Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu konti nav ievadīti!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(0)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu debeta konts " & konti(0) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(1)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu kontējumu kredīta konts " & konti(1) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(2)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu debeta konts " & konti(2) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(3)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu kredīta konts " & konti(3) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(4)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu debeta konts " & konti(4) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If Zalktis_DB.DatuPārbaude.KontsEksiste(konti(5)) = False Then
                    ShowMessage(Dažādi.ZalktisVersija, "Rēķinu PVN kontējumu kredīta konts " & konti(5) & " nav derīgs!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                If konti(6) = "" Then
                    ShowMessage(Dažādi.ZalktisVersija, "Uzstādījumos nav visi lauki aizpildīti, lūdzu aizpildiet!" & Environment.NewLine & "Lūdzu ievadīt caur Uzstādījumiem!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If
                atrib = konti(6)


                For i = 0 To dt.Rows.Count - 1
                    dt.Rows(i).Item("KlientsID") = -1

                    If Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")).Length > 3 Then       'meklē pēc PVN nr.
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuPārbaude.KlientsPVNnrEksiste(dt.Rows(i).Item("PVN reģistrācijas Nr."))     'pārbauda vai eksistē , atgriež ID
                    End If
                    If CInt(dt.Rows(i).Item("KlientsID")) = -1 And Convert.ToString(dt.Rows(i).Item("Piegādātājs")).Length > 3 Then   'meklē pēc vārda
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuPārbaude.KlientsNosaukumsEksiste(dt.Rows(i).Item("Piegādātājs"), "")     'pārbauda vai eksistē , atgriež ID
                    End If
                    If CInt(dt.Rows(i).Item("KlientsID")) = -1 Then          'ja tomēr neko neatrada , tad pievido klientu sarakstā uz vietas
                        dt.Rows(i).Item("KlientsID") = Zalktis_DB.DatuIevade.AddPersonal(-1, Convert.ToString(dt.Rows(i).Item("Piegādātājs")), "", "", "", "", "", "", "", Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")), Convert.ToString(dt.Rows(i).Item("PVN reģistrācijas Nr.")), "", 1, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
                    End If
                Next
            Else
                ' The Exit Sub still runs the Finally, so dt is emptied here too and the file must
                ' be imported again.
                ShowMessage(Dažādi.ZalktisVersija, "Datos gan nav klientu, gan nav piegadātāju! Datu kļūda!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If

            strDokumentaVeids = "-1"
            ID = -1
            For i = 0 To dt.Rows.Count - 1
                ' IIf evaluates both of its value arguments, so the Veids column is read even for
                ' client files and must exist in them. Clients get type 8 with the text "Rēķins",
                ' and suppliers get type 9 with their own Veids text.
                ID = Zalktis_DB.DatuIevade.AddHrono(Me.Name, -1, 1, dt.Rows(i).Item("Datums"), dt.Rows(i).Item("Datums"), #1/1/1900#, IIf(klients, 8, 9), IIf(klients, "Rēķins", CStr(dt.Rows(i).Item("Veids"))), dt.Rows(i).Item("Dokumenta Nr."), "EUR", dt.Rows(i).Item("KlientsID"), atrib, "", "", "", "", "", -1)
                ' Counted right after the header is added, so the count in the Catch message
                ' includes a document whose postings then failed.
                Skaits = Skaits + 1
                ' Nodoklis and Kopā bez PVN are CSV strings, read with a dot or a comma as the decimal
                ' separator, whatever the culture. An empty value gives 0.
                If Dažādi.CipObjToDec(dt.Rows(i).Item("Nodoklis")) = 0 Then
                    ' With zero tax, one posting uses the tax-free pair konti(4)/konti(5) for the
                    ' full net amount.
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, ID, konti(4), 1, konti(5), "0", Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), "Rēķins", 1, "", "", "", Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), "", "", "")
                Else
                    ' With tax, the net amount goes to konti(0)/konti(1) and the tax amount goes
                    ' to konti(2)/konti(3) as a separate posting.
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, ID, konti(0), 1, konti(1), "0", Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), "Rēķins", 1, "", "", "", Dažādi.CipObjToDec(dt.Rows(i).Item("Kopā bez PVN")), "", "", "")
                    Zalktis_DB.DatuIevade.AddHronoKont(-1, ID, konti(2), 0, konti(3), "0", Dažādi.CipObjToDec(dt.Rows(i).Item("Nodoklis")), Dažādi.CipObjToDec(dt.Rows(i).Item("Nodoklis")), "PVN", 3, "", "", "", 0, "21", "", "")
                End If
                Kursors = 1020
            Next
            ' Skaits equals the number of rows in dt when no exception occurred.
            MessageBox.Show("Iegrāmatošana ir pabeigta ar " & Skaits & " grāmatojumiem!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("Button2_Click: ierakstuskaits:" & Skaits, ex)
            Exit Sub
        Finally
            ' Finally also runs after each Exit Sub in the Try, so every path restores the cursor
            ' and empties dt. Because Dgv is bound to dt, the grid is emptied too.
            Me.Cursor = Cursors.Default
            dt.Rows.Clear()
            dt.Columns.Clear()

        End Try

    End Sub
End Class
