Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi
Imports Msg.DMsg

''' <summary>
''' Sistēma → Grāmatojumu izmaiņu reģistrs → Reģistrs: the rows DatuIevade.AddHronoKont writes to
''' the Log table for each posting line it adds or changes, in the month of DateTimePicker1 (and
''' for one posting when TextBox1 holds its unique number), grouped by posting. arierlog prints
''' IGrid1 as it stands.
''' </summary>
Public Class frmierlog

    ''' <summary>
    ''' Load adds the columns before the first fill, because Sarakstuaizpilde writes each cell by
    ''' the keys "1" to "12" and needs them to be there.
    ''' </summary>
    Private Sub frmierlog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                ' arierlog reads the cells by these keys; "1" is its group.
                .Cols.Add("1", "Kārtas(ier.) nr.")
                .Cols.Add("2", "Dok.datums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
                .Cols.Add("3", "Dok. nosaukums")
                .Cols.Add("4", "Dok.numurs")
                .Cols.Add("5", "Operācija")
                .Cols.Add("6", "Summa").CellStyle.FormatString = "{0:0.00}"
                .Cols.Add("7", "Valūta")
                .Cols.Add("8", "Summa bil.vērt.").CellStyle.FormatString = "{0:0.00}"
                .Cols.Add("9", "Debets")
                .Cols.Add("10", "Kredīts")
                .Cols.Add("11", "Iegrāmatojuma veicējs")
                .Cols.Add("12", "Iegrāmatojuma laiks").CellStyle.FormatString = "{0:dd.MM.yyyy HH:mm:ss}"
                .ReadOnly = True
                .RowMode = True
            End With
            ' Setting the date before the fill makes the first list show the current month.
            DateTimePicker1.Value = Date.Today
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmierlog_Load", ex)
        End Try
    End Sub

    Friend Sub Sarakstuaizpilde()
        Try
            ' The period is half-open: for a picker on the 17th of a month, Sākums is the 1st of
            ' that month and the end bound is the 1st of the next month. A record at the last
            ' minute of the month is included, and one at midnight of the next month is not.
            Dim Sākums As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
            Dim SQL As String = "SELECT Log.HronoID, Hrono.Datums, Hrono.DocName, Hrono.Docnr, Log.Operacija, Log.Summa, Log.Valuta, Log.SummaLVL, " &
                                "Log.Debets, Log.Kredits, Log.Ierakstaliet, Log.Ierakstadat " &
                                "FROM Log LEFT JOIN Hrono ON Log.HronoID = Hrono.HronoID " &
                                "WHERE Log.Ierakstadat >= ? AND Log.Ierakstadat < ?"
            ' Each name pairs with the value at the same index. The values follow the order of the
            ' ? marks in SQL, so the HronoID filter must be added after both dates.
            Dim Nosaukumi As New List(Of String) From {"Sakums", "Beigas"}
            Dim Vertibas As New List(Of Object) From {Sākums, Sākums.AddMonths(1)}
            ' An empty TextBox1 lists the whole month. Non-numeric text stops with a warning and
            ' leaves the grid as it was, because Rows.Clear runs only later.
            If TextBox1.TextLength > 0 Then
                If Not IsNumeric(TextBox1.Text) Then
                    ShowMessage(Dažādi.ZalktisVersija(), "Unikālajam kārtas numuram jābūt skaitlim!", MsgButtons.OK, MsgIcons.Warning, "")
                    Exit Sub
                End If
                SQL &= " AND Log.HronoID = ?"
                Nosaukumi.Add("HronoID")
                Vertibas.Add(CInt(TextBox1.Text))
            End If
            ' HronoID comes first so that all rows of one posting stay together for the grouping.
            ' Within a posting, rows go by time, and LogID orders records that share a timestamp.
            SQL &= " ORDER BY Log.HronoID, Log.Ierakstadat, Log.LogID"

            IGrid1.Rows.Clear()
            Dim DT As DataTable = DAL.GetDataTable(Me.Name, SQL, Nosaukumi.ToArray(), Vertibas.ToArray())
            For Each RW As DataRow In DT.Rows
                IGrid1.Rows.Add()
                ' i is the index of the row just added.
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = RW("HronoID")
                ' A posting deleted since then has no Hrono row left.
                IGrid1.Cells(i, "2").Value = If(IsDBNull(RW("Datums")), Nothing, RW("Datums"))
                IGrid1.Cells(i, "3").Value = If(IsDBNull(RW("DocName")), "(dzēsts)", RW("DocName"))
                IGrid1.Cells(i, "4").Value = If(IsDBNull(RW("Docnr")), "", RW("Docnr"))
                ' Operacija 1 counts as a new line and any other value as a change, the same split
                ' frmierlogpamatinfo counts by.
                IGrid1.Cells(i, "5").Value = If(CInt(RW("Operacija")) = 1, "Jauns ieraksts", "Labojums")
                IGrid1.Cells(i, "6").Value = RW("Summa")
                IGrid1.Cells(i, "7").Value = RW("Valuta")
                IGrid1.Cells(i, "8").Value = RW("SummaLVL")
                IGrid1.Cells(i, "9").Value = RW("Debets")
                IGrid1.Cells(i, "10").Value = RW("Kredits")
                IGrid1.Cells(i, "11").Value = RW("Ierakstaliet")
                IGrid1.Cells(i, "12").Value = RW("Ierakstadat")
            Next
            ' Widths are fitted after the fill, so they follow the contents shown.
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("Sarakstuaizpilde", ex)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Sarakstuaizpilde()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim F As New frmpirmsdruka
            Dim R As New arierlog
            ' Run builds the report's pages before its Document is handed to the preview that
            ' ParaditF shows.
            R.Run()
            F.Viewer1.Document = R.Document
            Dažādi.ParaditF(F)
        Catch ex As Exception
            ErrorSystem.KludaEx("Button2_Click", ex)
        End Try
    End Sub

End Class
