Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The turnover of every client on one account (IGrid3) over a period: opening balance, turnover
''' and closing balance per client in IGrid1, whose column keys "1" to "7" arklientuapgr prints.
''' </summary>
Friend Class frmklientuapgr

    ''' <summary>
    ''' The account picker starts at "-1", no account chosen, as in frmklientapgr.
    ''' </summary>
    Private Sub frmklientuapgr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The period starts on the first day of the current month, keeping today's time of
            ' day: on the 17th, 1 − 17 = −16 days are added, which gives the 1st. The period ends
            ' now.
            DateTimePicker1.Value = DateAdd(DateInterval.Day, 1 - DateTime.Now.Day, DateTime.Now)
            DateTimePicker2.Value = DateTime.Now

            ' IGrid3 acts as a single searchable account field. It has one column and one row,
            ' both keyed "0", sized to fill the control, with header and scroll bars hidden.
            IGrid3.Cols.Add("0", "0")
            IGrid3.Rows.Add()
            IGrid3.Rows(0).Key = "0"
            IGrid3.Header.Visible = False
            Dim Dropdownlist1 As New iGDropDownList
            ' Each item's value is the account number and its text is the number followed by the
            ' name; only accounts with Sinan = 1 are offered.
            Using DBcmd1 As New OleDbCommand("SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts", DBcnn)
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        Dropdownlist1.Items.Add(CStr(DBreader1.Item("Konts")), CStr(DBreader1.Item("Konts")) & " " & CStr(DBreader1.Item("Nosaukums")))
                    Loop
                End Using
            End Using
            Dropdownlist1.AutoWidth = True
            Dropdownlist1.MaxVisibleRowCount = 20
            ' Typing opens the list at the first item containing the typed text anywhere, so part
            ' of a number or name is enough.
            Dropdownlist1.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownAsFound
            Dropdownlist1.SearchAsType.MatchRule = iGMatchRule.Contains
            IGrid3.Cols("0").CellStyle.DropDownControl = Dropdownlist1
            IGrid3.SelCellsBackColorNoFocus = System.Drawing.Color.White
            ' ComboPreferValue keeps the item value, the bare account number, in the cell;
            ' Command1_Click reads that value back.
            IGrid3.Cols("0").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
            IGrid3.Cols("0").CellStyle.SingleClickEdit = iGBool.True
            IGrid3.Cols("0").Width = IGrid3.Width - 1
            IGrid3.Rows("0").Height = IGrid3.Height - 1
            IGrid3.VScrollBar.Visibility = iGScrollBarVisibility.Hide
            IGrid3.HScrollBar.Visibility = iGScrollBarVisibility.Hide
            ' "-1" matches no item and is the marker Command1_Click refuses as "no account
            ' chosen".
            IGrid3.Cells(0, 0).Value = CStr(-1)

            IGrid1.Rows.Clear()
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid1.Cols.Add("1", "Klients")
            IGrid1.Cols.Add("2", "Sāk.saldo D")
            IGrid1.Cols.Add("3", "Sāk.saldo K")
            IGrid1.Cols.Add("4", "Apgrozījums D")
            IGrid1.Cols.Add("5", "Apgrozījums K")
            IGrid1.Cols.Add("6", "Beigu saldo D")
            IGrid1.Cols.Add("7", "Beigu saldo K")
            ' Columns 2 to 7 hold amounts: two decimals, right aligned, and summed in the footer,
            ' which gives the total of each column.
            For i As Integer = 2 To 7
                IGrid1.Cols(CStr(i)).CellStyle.FormatString = "{0:0.00}"
                IGrid1.Cols(CStr(i)).CellStyle.TextAlign = iGContentAlignment.MiddleRight
                IGrid1.Footer.Cells(0, CStr(i)).AggregateFunction = iGAggregateFunction.Sum
            Next
            IGrid1.Footer.Visible = True
            IGrid1.Footer.Cells(0, "1").Value = "Kopā," & Sistēmdati.BilancesValuta & ":"
            IGrid1.Header.AllowPress = False

        Catch ex As Exception
            ErrorSystem.KludaEx("frmklientuapgr_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every client with a posting on the account up to the end of the period, each with
    ''' DatuIegūšana.Saldoapr of that client in the balance currency: the opening and closing
    ''' balances netted onto one side as in frmklientapgr, the turnover as both sums. Clients with
    ''' nothing in any column are left out.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            ' Nothing can be computed until an account is picked; the cursor has not been changed
            ' yet, so leaving here needs no reset.
            If CStr(IGrid3.Cells(0, 0).Value) = "-1" Then
                MessageBox.Show("Nav izvēlēts konts !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                IGrid3.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            IGrid1.Rows.Clear()
            ' The trimmed account number is passed to both the query and every Saldoapr call.
            Dim Konts As String = Trim(CStr(IGrid3.Cells(0, 0).Value))
            ' OleDb binds "?" parameters by position, so the account is passed twice, once for the
            ' debit side and once for the credit side. The end date is written as a month/day/year
            ' literal; the escaped slashes stay "/" whatever the culture's date separator is.
            Dim Klienti As DataTable = DAL.GetDataTable(Me.Name,
                "SELECT PersonalID, Name, Vards FROM Personal WHERE PersonalID IN (SELECT Hrono.PersonalID FROM Hrono, Hronokont " &
                " WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.Kontets = 1 AND (Hronokont.DKonts = ? OR Hronokont.KKonts = ?) " &
                " AND Hrono.Datums < #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#) ORDER BY Name, Vards",
                New String() {"@DKonts", "@KKonts"}, New Object() {Konts, Konts})

            For Each Klients As DataRow In Klienti.Rows
                Dim ID As Integer = CInt(Klients("PersonalID"))
                ' V holds the six amounts in the order of columns 2 to 7.
                Dim V(5) As Decimal
                Dim D, K As Decimal
                ' Netting puts the difference on the larger side: D = 150 and K = 40 give V(0) =
                ' 110 and V(1) = 0. Equal sums give 0 on both sides.
                D = DatuIegūšana.Saldoapr("DTS", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                K = DatuIegūšana.Saldoapr("KTS", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                V(0) = If(D > K, D - K, 0D)
                V(1) = If(D < K, K - D, 0D)
                V(2) = DatuIegūšana.Saldoapr("DTA", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                V(3) = DatuIegūšana.Saldoapr("KTA", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                D = DatuIegūšana.Saldoapr("DTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                K = DatuIegūšana.Saldoapr("KTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", ID)
                V(4) = If(D > K, D - K, 0D)
                V(5) = If(D < K, K - D, 0D)
                ' A client whose postings net to zero before the period and who has no turnover
                ' within it gives six zeros and gets no row.
                If V.All(Function(x) x = 0D) Then Continue For

                ' The row count is read before Add, so r is the index of the new row.
                Dim r As Integer = IGrid1.Rows.Count
                IGrid1.Rows.Add()
                IGrid1.Cells(r, "1").Value = Trim(CStr(Klients("Name")) & " " & CStr(Klients("Vards")))
                For i As Integer = 0 To 5
                    IGrid1.Cells(r, CStr(i + 2)).Value = V(i)
                Next
            Next

            ' Widths and heights are fitted once, after all rows are in.
            For i As Integer = 0 To IGrid1.Cols.Count - 1
                IGrid1.Cols(i).AutoWidth()
            Next
            IGrid1.Rows.AutoHeight()

        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        Finally
            ' Runs on success and on error alike.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prints IGrid1 through arklientuapgr in the preview form.
    ''' </summary>
    Private Sub btnDrukat_Click(sender As Object, e As EventArgs) Handles btnDrukat.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Uzstadijumi receives this form, so the report works from the grid as it stands now;
            ' an empty grid prints empty.
            Dim ParaditF As New frmpirmsdruka
            Dim Klientuapgr As New arklientuapgr()
            Klientuapgr.Uzstadijumi(Me)
            Klientuapgr.Run()
            ParaditF.Viewer1.Document = Klientuapgr.Document
            ' The cursor is reset before the preview is shown, so it does not stay busy while the
            ' preview is open.
            Me.Cursor = Cursors.Default
            Dažādi.ParaditF(ParaditF)

        Catch ex As Exception
            ' This Try has no Finally, so the cursor must be reset here as well.
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("btnDrukat_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any change of period or account clears the results, so the grid never shows figures for
    ''' other choices than the ones shown.
    ''' </summary>
    Private Sub Izvele_Changed(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged
        IGrid1.Rows.Clear()
    End Sub

    Private Sub IGrid3_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid3.AfterCommitEdit
        IGrid1.Rows.Clear()
    End Sub

End Class
