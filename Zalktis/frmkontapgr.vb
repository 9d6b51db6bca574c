Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The turnover of one account (cb_Account; with Check1 its sub-accounts too, by prefix) over a
''' period: opening balance, turnover and closing balance in IGrid2 and the posting lines in IGrid1,
''' optionally of one project (ComboBox1). arkontapgr prints IGrid1 with column keys "1" to "11"
''' and the balances of IGrid2 rows 0 and 2.
''' </summary>
Friend Class frmkontapgr

    ''' <summary>
    ''' Opens the period on the first day of the current month and closes it today. The account list
    ''' starts with nothing chosen, and the project list starts on its "all projects" row.
    ''' </summary>
    Private Sub frmkontapgr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Going back Day − 1 days lands on the 1st, keeping the time of day. On the 17th that
            ' is DateAdd(Day, -16, now).
            DateTimePicker1.Value = DateAdd(DateInterval.Day, 1 - DateTime.Now.Day, DateTime.Now)
            DateTimePicker2.Value = DateTime.Now

            ' Every account is listed, so that a synthetic account can be chosen with its
            ' sub-accounts.
            Dim Konti As DataTable = DAL.GetDataTable(Me.Name, "SELECT Konts, Konts + ' ' + Nosaukums AS Nosaukums FROM Account ORDER BY Konts")
            ' ValueMember and DisplayMember are set before DataSource, so binding the table shows
            ' the names straight away. SelectedIndex -1 then clears the choice, and Command1_Click
            ' refuses to run until an account is picked.
            cb_Account.ValueMember = "Konts"
            cb_Account.DisplayMember = "Nosaukums"
            cb_Account.DataSource = Konti
            cb_Account.SelectedIndex = -1

            Dim Projekti As DataTable = DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods + ' ' + Nosaukums AS Projekts FROM Projekts ORDER BY Kods")
            ' The extra row's ProjektsID of -1 is the value AprekinatSQL reads as "no project
            ' filter". Because it is inserted at index 0, selecting index 0 makes all projects the
            ' default.
            Dim Visi As DataRow = Projekti.NewRow()
            Visi("ProjektsID") = -1
            Visi("Projekts") = "<visi projekti>"
            Projekti.Rows.InsertAt(Visi, 0)
            ComboBox1.ValueMember = "ProjektsID"
            ComboBox1.DisplayMember = "Projekts"
            ComboBox1.DataSource = Projekti
            ComboBox1.SelectedIndex = 0

            IGrid1.Rows.Clear()
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Command1_Click fills these cells by key, and btnLabot_Click reads the posting's
            ' HronoID back from key "1". Renaming a key therefore breaks both of them as well as
            ' the report.
            IGrid1.Cols.Add("1", "Unik.k.nr.")
            IGrid1.Cols.Add("2", "Gada k.nr.")
            IGrid1.Cols.Add("3", "Datums")
            IGrid1.Cols.Add("4", "Klients")
            IGrid1.Cols.Add("5", "Dokuments")
            IGrid1.Cols.Add("6", "Dok. nr.")
            IGrid1.Cols.Add("7", "Pamatojums")
            IGrid1.Cols.Add("8", "Deb.konts")
            IGrid1.Cols.Add("9", "Kred.konts")
            IGrid1.Cols.Add("10", "Deb.summa," & Sistēmdati.BilancesValuta)
            IGrid1.Cols.Add("11", "Kr.summa," & Sistēmdati.BilancesValuta)
            IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("10").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("10").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            IGrid1.Cols("11").CellStyle.FormatString = "{0:0.00}"
            IGrid1.Cols("11").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            ' The footer sums of keys "10" and "11" cover every listed row. A line with the
            ' account on both sides counts in both totals.
            IGrid1.Footer.Visible = True
            IGrid1.Footer.Cells(0, "9").Value = "Kopā:"
            IGrid1.Footer.Cells(0, "10").AggregateFunction = iGAggregateFunction.Sum
            IGrid1.Footer.Cells(0, "11").AggregateFunction = iGAggregateFunction.Sum
            IGrid1.Header.AllowPress = False

            IGrid2.ReadOnly = True
            IGrid2.RowMode = True
            IGrid2.Cols.Add("1", "Posteņi")
            IGrid2.Cols.Add("2", "Debets")
            IGrid2.Cols.Add("3", "Kredīts")
            IGrid2.Cols("2").CellStyle.FormatString = "{0:0.00}"
            IGrid2.Cols("2").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            IGrid2.Cols("3").CellStyle.FormatString = "{0:0.00}"
            IGrid2.Cols("3").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            ' Row 0 is the opening balance, row 1 the turnover and row 2 the closing balance.
            ' Command1_Click writes their Debets and Kredīts cells in columns 1 and 2.
            IGrid2.Rows.Count = 3
            IGrid2.Cells(0, 0).Value = "Sākuma saldo," & Sistēmdati.BilancesValuta
            IGrid2.Cells(1, 0).Value = "Apgrozījums," & Sistēmdati.BilancesValuta
            IGrid2.Cells(2, 0).Value = "Beigu saldo," & Sistēmdati.BilancesValuta
            IGrid2.Header.AllowPress = False

        Catch ex As Exception
            ErrorSystem.KludaEx("frmkontapgr_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Balances come from DatuIegūšana.Saldoapr over the whole account ("T" exact, "L" by prefix
    ''' with Check1), in the balance currency and for all clients. Opening and closing balances
    ''' are netted onto one side as in frmklientapgr; the turnover keeps both sums. The project
    ''' narrows only the listed lines, whose sums the report prints as the turnover.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            If cb_Account.SelectedIndex = -1 Then
                MessageBox.Show("Nav izvēlēts konts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cb_Account.Focus()
                Exit Sub
            End If

            ' The Finally block restores the cursor on every path, including an exception from
            ' Saldoapr or the reader.
            Me.Cursor = Cursors.WaitCursor
            Dim Konts As String = Trim(CStr(cb_Account.SelectedValue))
            Dim V As String = If(Check1.Checked, "L", "T")
            Dim SIeks, SVid As Decimal

            ' The kind code is the side letter (D or K), then V, then S, A or B for the opening,
            ' turnover and closing row filled below. Every call passes project -1, so the balances
            ' ignore ComboBox1.
            SIeks = DatuIegūšana.Saldoapr("D" & V & "S", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            SVid = DatuIegūšana.Saldoapr("K" & V & "S", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            ' IIf returns Object, hence CDec. The larger side keeps the difference and the other
            ' side shows 0. Debit 500 and credit 300 give 200 | 0; equal sums give 0 | 0.
            IGrid2.Cells(0, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0D))
            IGrid2.Cells(0, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0D))

            SIeks = DatuIegūšana.Saldoapr("D" & V & "A", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            SVid = DatuIegūšana.Saldoapr("K" & V & "A", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            ' Turnover is shown gross. Debit 500 and credit 300 stay 500 and 300.
            IGrid2.Cells(1, 1).Value = SIeks
            IGrid2.Cells(1, 2).Value = SVid

            SIeks = DatuIegūšana.Saldoapr("D" & V & "B", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            SVid = DatuIegūšana.Saldoapr("K" & V & "B", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
            IGrid2.Cells(2, 1).Value = CDec(IIf(SIeks > SVid, SIeks - SVid, 0D))
            IGrid2.Cells(2, 2).Value = CDec(IIf(SIeks < SVid, SVid - SIeks, 0D))

            IGrid1.Rows.Clear()
            ' AprekinatSQL fills Parametri while it builds the command text, so the list is
            ' complete before this loop. OleDb binds "?" markers by position, so only the order
            ' counts. The names @P0, @P1 and so on are mere labels.
            Dim Parametri As New List(Of Object)
            Using DBcmd1 As New OleDbCommand(AprekinatSQL(Konts, Parametri), DBcnn)
                For Each P As Object In Parametri
                    DBcmd1.Parameters.AddWithValue("@P" & DBcmd1.Parameters.Count, P)
                Next
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        ' The count taken before Rows.Add is the index of the row about to be
                        ' added.
                        Dim r As Integer = IGrid1.Rows.Count
                        IGrid1.Rows.Add()
                        IGrid1.Cells(r, "1").Value = CInt(DBreader1.Item("Hr"))
                        IGrid1.Cells(r, "2").Value = CInt(DBreader1.Item("GadaID"))
                        IGrid1.Cells(r, "3").Value = CDate(DBreader1.Item("Datums"))
                        ' Trim removes the joining space when Vards is empty, e.g. "Company "
                        ' becomes "Company".
                        IGrid1.Cells(r, "4").Value = Trim(CStr(DBreader1.Item("Name")) & " " & CStr(DBreader1.Item("Vards")))
                        IGrid1.Cells(r, "5").Value = CStr(DBreader1.Item("Dokuments"))
                        ' Convert.ToString turns a DBNull Serija into "", so a document without a
                        ' series shows only its number.
                        IGrid1.Cells(r, "6").Value = Trim(Convert.ToString(DBreader1.Item("Serija")) & " " & CStr(DBreader1.Item("Numurs")))
                        IGrid1.Cells(r, "7").Value = CStr(DBreader1.Item("Saturs"))
                        IGrid1.Cells(r, "8").Value = CStr(DBreader1.Item("D_konts"))
                        IGrid1.Cells(r, "9").Value = CStr(DBreader1.Item("K_konts"))
                        IGrid1.Cells(r, "10").Value = CDec(DBreader1.Item("D_SummaLVL"))
                        IGrid1.Cells(r, "11").Value = CDec(DBreader1.Item("K_SummaLVL"))
                    Loop
                End Using
            End Using

            ' Widths are fitted after filling, so they match this run's data.
            For i As Integer = 0 To IGrid1.Cols.Count - 1
                IGrid1.Cols(i).AutoWidth()
            Next
            IGrid1.Rows.AutoHeight()
            IGrid2.Cols(0).AutoWidth()
            IGrid2.Cols(1).AutoWidth()
            IGrid2.Cols(2).AutoWidth()

        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The posting lines of the period in three UNION ALL branches, as frmklientapgr builds them:
    ''' the account only on the debit side, only on the credit side, and on both sides (that line
    ''' fills both sums). Konts and the project go in as parameters, added to Parametri in order.
    ''' </summary>
    Private Function AprekinatSQL(Konts As String, Parametri As List(Of Object)) As String
        ' With Check1 every comparison becomes a prefix match. "231" turns into LIKE '231%', which
        ' matches 231, 2310, 2315 and so on; otherwise only the exact account matches.
        Dim Salidz As String = If(Check1.Checked, " LIKE ? ", " = ? ")
        Dim KontaVertiba As String = If(Check1.Checked, Konts & "%", Konts)
        ' Zari(i) goes with Nosacijumi(i). A line whose debit and credit accounts both match falls
        ' only into the third branch, so it is listed once, with SummaLVL in both sums.
        Dim Zari() As String = {"Hronokont.SummaLVL AS D_SummaLVL, 0 AS K_SummaLVL", "0 AS D_SummaLVL, Hronokont.SummaLVL AS K_SummaLVL", "Hronokont.SummaLVL AS D_SummaLVL, Hronokont.SummaLVL AS K_SummaLVL"}
        Dim Nosacijumi() As String = {"DKonts" & Salidz & "AND NOT KKonts" & Salidz, "KKonts" & Salidz & "AND NOT DKonts" & Salidz, "DKonts" & Salidz & "AND KKonts" & Salidz}
        Dim DK As String = ""

        ' Each branch adds its own "?" markers in text order: two for the account, then the
        ' project's if one is chosen. With a project the list reads K, K, P three times, 9 values
        ' in all; without one it holds 6.
        For i As Integer = 0 To 2
            If i > 0 Then DK += " UNION ALL "
            DK += "SELECT Hrono.HronoID AS Hr, GadaID, Hrono.Datums AS Datums, Name, Vards, "
            DK += " Hrono.DocName AS Dokuments, Hrono.Docnr AS Numurs, Hrono.Rezerve1 AS Serija, Hrono.Pamatojums AS Saturs, "
            DK += " Hronokont.DKonts AS D_konts, Hronokont.KKonts AS K_konts, " & Zari(i)
            DK += " FROM Hrono, Hronokont, Personal WHERE " & Nosacijumi(i)
            DK += " AND Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Hrono.Kontets = 1 "
            ' The backslash makes "/" a literal, so the current culture's date separator cannot
            ' change the Access #MM/dd/yyyy# literal. Both bounds are strict and carry fixed
            ' times, so which lines of the first and last day fall inside depends on the time
            ' stored in Datums.
            DK += " AND Hrono.Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# "
            DK += " AND Hrono.Datums < #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# "
            Parametri.Add(KontaVertiba)
            Parametri.Add(KontaVertiba)
            ' -1 is the "<visi projekti>" row added in Load; any other project narrows only these
            ' lines.
            If CInt(ComboBox1.SelectedValue) <> -1 Then
                DK += " AND Hrono.ProjektsID = ? "
                Parametri.Add(CInt(ComboBox1.SelectedValue))
            End If
        Next

        ' Wrapping the union in a derived table lets a single ORDER BY sort all three branches
        ' together, by date and then by HronoID.
        Return "SELECT * FROM (" & DK & ") ORDER BY Datums, Hr"
    End Function

    Private Sub btnLabot_Click(sender As Object, e As EventArgs) Handles btnLabot.Click
        ' CurRow is Nothing when the list is empty or no row is current. Column "1" holds the
        ' HronoID of the posting that is opened.
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dažādi.AtvertGramatojumu(CInt(IGrid1.Cells(IGrid1.CurRow.Index, "1").Value), True)
    End Sub

    ''' <summary>
    ''' Prints IGrid1 and the balances through arkontapgr in the preview form.
    ''' </summary>
    Private Sub btnDrukat_Click(sender As Object, e As EventArgs) Handles btnDrukat.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ParaditF As New frmpirmsdruka
            Dim Kontapgr As New arkontapgr()
            ' Uzstadijumi must get the form before Run, because the report reads IGrid1 and IGrid2
            ' from it while it runs. An empty IGrid1 prints only the balances.
            Kontapgr.Uzstadijumi(Me)
            Kontapgr.Run()
            ParaditF.Viewer1.Document = Kontapgr.Document
            ' The cursor is reset before the preview is shown, and the Catch resets it again if
            ' building the report fails.
            Me.Cursor = Cursors.Default
            Dažādi.ParaditF(ParaditF)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("btnDrukat_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A changed choice discards the listed lines, as in frmklientapgr.
    ''' </summary>
    Private Sub Izvele_Changed(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged, cb_Account.SelectedIndexChanged, Check1.CheckedChanged, ComboBox1.SelectedIndexChanged
        ' Any change to the period, account, prefix option or project clears the lines, so IGrid1
        ' never shows lines for a choice other than the current one. IGrid2 keeps the previous
        ' balances until Command1 runs again. Binding the combo boxes in Load also raises this
        ' handler.
        IGrid1.Rows.Clear()
    End Sub

End Class
