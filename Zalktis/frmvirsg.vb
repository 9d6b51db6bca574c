Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The general ledger of a period: for every analytic account (Sinan = 1) with a balance or
''' turnover, its opening balance, turnover and closing balance in the balance currency (IGrid1
''' column keys "1" to "8") and its closing balance in the currency chosen in ComboBox1
''' ("ValutasAileD", "ValutasAileK"); the totals in IGrid2. arvirsgr, arVirsgramata and
''' arVirsgramata2 print IGrid1 of the default instance; arvirsgr1 prints the turnover by
''' counter-account that AprekinatSQL selects.
''' </summary>
Friend Class frmvirsg

    Private Sub frmvirsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = DateAdd(DateInterval.Day, 1 - DateTime.Now.Day, DateTime.Now)
            DateTimePicker2.Value = DateTime.Now

            ' The balance currency is the first item, as in the currency lists of frmkvits.
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add(Sistēmdati.BilancesValuta)
            Using DBcmd1 As New OleDbCommand("SELECT Kods FROM Nauda ORDER BY Kods", DBcnn)
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        If CStr(DBreader1.Item("Kods")) <> Sistēmdati.BilancesValuta Then ComboBox1.Items.Add(CStr(DBreader1.Item("Kods")))
                    Loop
                End Using
            End Using
            ComboBox1.SelectedIndex = 0

            IGrid1.Rows.Clear()
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            IGrid1.Cols.Add("1", "Konts")
            IGrid1.Cols.Add("2", "Konta nosaukums")
            IGrid1.Cols.Add("3", "Sāk.saldo D")
            IGrid1.Cols.Add("4", "Sāk.saldo K")
            IGrid1.Cols.Add("5", "Apgrozījums D")
            IGrid1.Cols.Add("6", "Apgrozījums K")
            IGrid1.Cols.Add("7", "Beigu saldo D")
            IGrid1.Cols.Add("8", "Beigu saldo K")
            IGrid1.Cols.Add("ValutasAileD", "Beigu saldo D")
            IGrid1.Cols.Add("ValutasAileK", "Beigu saldo K")
            For i As Integer = 2 To 9
                IGrid1.Cols(i).CellStyle.FormatString = "{0:0.00}"
                IGrid1.Cols(i).CellStyle.TextAlign = iGContentAlignment.MiddleRight
            Next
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
            IGrid2.Rows.Count = 3
            IGrid2.Cells(0, 0).Value = "Sākuma saldo," & Sistēmdati.BilancesValuta
            IGrid2.Cells(1, 0).Value = "Apgrozījums," & Sistēmdati.BilancesValuta
            IGrid2.Cells(2, 0).Value = "Beigu saldo," & Sistēmdati.BilancesValuta
            IGrid2.Header.AllowPress = False

        Catch ex As Exception
            ErrorSystem.KludaEx("frmvirsg_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' One row per account through DatuIegūšana.Saldoapr (exact account, all clients): the opening
    ''' and closing balances netted onto one side as in frmklientapgr, the turnover as both sums.
    ''' The currency columns hold the closing balance in the ComboBox1 currency of the accounts
    ''' kept in that currency, and 0 for the others. Accounts with nothing on them are left out.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            IGrid1.Rows.Clear()

            Dim Konti As DataTable = DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Valuta FROM Account WHERE Sinan = 1 ORDER BY Konts")
            Dim Valuta As String = ComboBox1.Text
            Dim Kopa(5) As Decimal

            For Each Rinda As DataRow In Konti.Rows
                Dim Konts As String = Trim(CStr(Rinda("Konts")))
                Dim V(5) As Decimal
                Dim DS, KS As Decimal
                DS = DatuIegūšana.Saldoapr("DTS", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                KS = DatuIegūšana.Saldoapr("KTS", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                V(0) = If(DS > KS, DS - KS, 0D)
                V(1) = If(DS < KS, KS - DS, 0D)
                V(2) = DatuIegūšana.Saldoapr("DTA", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                V(3) = DatuIegūšana.Saldoapr("KTA", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                DS = DatuIegūšana.Saldoapr("DTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                KS = DatuIegūšana.Saldoapr("KTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, "Ls", -1)
                V(4) = If(DS > KS, DS - KS, 0D)
                V(5) = If(DS < KS, KS - DS, 0D)

                If V.All(Function(x) x = 0D) Then Continue For

                Dim ValD As Decimal = 0D, ValK As Decimal = 0D
                If Valuta = Sistēmdati.BilancesValuta Then
                    ValD = V(4)
                    ValK = V(5)
                ElseIf CStr(Rinda("Valuta")) = Valuta Then
                    DS = DatuIegūšana.Saldoapr("DTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, Valuta, -1)
                    KS = DatuIegūšana.Saldoapr("KTB", Konts, DateTimePicker1.Value, DateTimePicker2.Value, Valuta, -1)
                    ValD = If(DS > KS, DS - KS, 0D)
                    ValK = If(DS < KS, KS - DS, 0D)
                End If

                Dim r As Integer = IGrid1.Rows.Count
                IGrid1.Rows.Add()
                IGrid1.Cells(r, "1").Value = Konts
                IGrid1.Cells(r, "2").Value = CStr(Rinda("Nosaukums"))
                For i As Integer = 0 To 5
                    IGrid1.Cells(r, CStr(i + 3)).Value = V(i)
                    Kopa(i) += V(i)
                Next
                IGrid1.Cells(r, "ValutasAileD").Value = ValD
                IGrid1.Cells(r, "ValutasAileK").Value = ValK
            Next

            For i As Integer = 0 To 2
                IGrid2.Cells(i, 1).Value = Kopa(2 * i)
                IGrid2.Cells(i, 2).Value = Kopa(2 * i + 1)
            Next

            IGrid1.Cols("ValutasAileD").Text = "Beigu saldo D," & Valuta
            IGrid1.Cols("ValutasAileK").Text = "Beigu saldo K," & Valuta
            IGrid1.Cols("ValutasAileD").Visible = Valuta <> Sistēmdati.BilancesValuta
            IGrid1.Cols("ValutasAileK").Visible = Valuta <> Sistēmdati.BilancesValuta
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
    ''' The expanded ledger for arvirsgr1: one row per account (Mama) and counter-account (Berns)
    ''' with the turnover between them in the period (DS, KS), and, repeated on each of the
    ''' account's rows, its opening balance (DSsaldo, KSsaldo), turnover (Dapgr, Kapgr) and closing
    ''' balance (DBsaldo, KBsaldo), in the balance currency, sorted by account. T sums each
    ''' account's lines before the period (D0, K0) and in it (DA, KA); P sums them by
    ''' counter-account. The date bounds are those of DatuIegūšana.Saldoapr.
    ''' </summary>
    Public Function AprekinatSQL() As String
        Dim S As String = "#" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM#"
        Dim B As String = "#" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM#"
        Dim Rindas As String = " FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.Kontets = 1 AND Hrono.Datums < " & B

        Dim T As String = "SELECT Konts, SUM(D0) AS SD0, SUM(K0) AS SK0, SUM(DA) AS SDA, SUM(KA) AS SKA FROM (" &
            "SELECT Hronokont.DKonts AS Konts, IIf(Hrono.Datums < " & S & ", Hronokont.SummaLVL, 0) AS D0, 0 AS K0, IIf(Hrono.Datums > " & S & ", Hronokont.SummaLVL, 0) AS DA, 0 AS KA" & Rindas &
            " UNION ALL SELECT Hronokont.KKonts AS Konts, 0 AS D0, IIf(Hrono.Datums < " & S & ", Hronokont.SummaLVL, 0) AS K0, 0 AS DA, IIf(Hrono.Datums > " & S & ", Hronokont.SummaLVL, 0) AS KA" & Rindas &
            ") GROUP BY Konts"

        Dim P As String = "SELECT Konts, Pretkonts, SUM(D) AS SD, SUM(K) AS SK FROM (" &
            "SELECT Hronokont.DKonts AS Konts, Hronokont.KKonts AS Pretkonts, Hronokont.SummaLVL AS D, 0 AS K" & Rindas & " AND Hrono.Datums > " & S &
            " UNION ALL SELECT Hronokont.KKonts AS Konts, Hronokont.DKonts AS Pretkonts, 0 AS D, Hronokont.SummaLVL AS K" & Rindas & " AND Hrono.Datums > " & S &
            ") GROUP BY Konts, Pretkonts"

        ' The account columns are named as Jet names the columns two aliases of one table share.
        Return "SELECT Mama.Konts AS [Mama.Konts], Mama.Nosaukums AS [Mama.Nosaukums], P.Pretkonts AS pretkonts, Berns.Nosaukums AS [Berns.nosaukums], " &
            " IIf(T.SD0 > T.SK0, T.SD0 - T.SK0, 0) AS DSsaldo, IIf(T.SK0 > T.SD0, T.SK0 - T.SD0, 0) AS KSsaldo, " &
            " P.SD AS DS, P.SK AS KS, T.SDA AS Dapgr, T.SKA AS Kapgr, " &
            " IIf(T.SD0 + T.SDA > T.SK0 + T.SKA, T.SD0 + T.SDA - T.SK0 - T.SKA, 0) AS DBsaldo, " &
            " IIf(T.SK0 + T.SKA > T.SD0 + T.SDA, T.SK0 + T.SKA - T.SD0 - T.SDA, 0) AS KBsaldo " &
            " FROM Account AS Mama, Account AS Berns, (" & T & ") AS T, (" & P & ") AS P " &
            " WHERE Mama.Konts = T.Konts AND Mama.Konts = P.Konts AND Berns.Konts = P.Pretkonts " &
            " ORDER BY Mama.Konts, P.Pretkonts"
    End Function

    ''' <summary>
    ''' The reports read the default instance of this form, so they print what it shows.
    ''' </summary>
    Private Sub Paradit(Atskaite As GrapeCity.ActiveReports.SectionReport)
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ParaditF As New frmpirmsdruka
            Atskaite.Run()
            ParaditF.Viewer1.Document = Atskaite.Document
            Me.Cursor = Cursors.Default
            Dažādi.ParaditF(ParaditF)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("Paradit; " & Atskaite.GetType.Name, ex)
        End Try
    End Sub

    Private Sub btnDrukat_Click(sender As Object, e As EventArgs) Handles btnDrukat.Click
        Paradit(New arvirsgr())
    End Sub

    Private Sub btnDrukat2_Click(sender As Object, e As EventArgs) Handles btnDrukat2.Click
        Paradit(New arVirsgramata())
    End Sub

    Private Sub btnValuta_Click(sender As Object, e As EventArgs) Handles btnValuta.Click
        Paradit(New arVirsgramata2())
    End Sub

    Private Sub btnIzversta_Click(sender As Object, e As EventArgs) Handles btnIzversta.Click
        Paradit(New arvirsgr1())
    End Sub

    Private Sub Izvele_Changed(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged, ComboBox1.SelectedIndexChanged
        IGrid1.Rows.Clear()
    End Sub

End Class
