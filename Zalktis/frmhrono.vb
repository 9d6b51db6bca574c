Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

''' <summary>
''' The chronological journal: every posting line (Hrono joined to Hronokont, Kontets = 1) of the
''' period, narrowed by client (IGrid1), document name (IGrid3), debit account (IGrid4), credit
''' account (IGrid5), project (ComboBox1) and a text (TextBox1), listed in IGrid2, which arhrono
''' prints. IGrid2 column keys "1" to "14" are the ones arhrono reads.
''' </summary>
Friend Class frmhrono

    ''' <summary>
    ''' The filters start at "all" (-1 for the client and the project, "-1" for the text values);
    ''' the period starts on the first day of the current month, as in frmklientapgr.
    ''' </summary>
    Private Sub frmhrono_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Adding 1 minus the day of the month steps back to the 1st: on the 17th it adds -16
            ' days. The time of day carries over, but AprekinatSQL formats only the date.
            DateTimePicker1.Value = DateAdd(DateInterval.Day, 1 - DateTime.Now.Day, DateTime.Now)
            DateTimePicker2.Value = DateTime.Now

            ' Each picker starts with an "all" item. Its value is the integer -1 for clients and
            ' the string "-1" for documents and accounts. AprekinatSQL and Parametri test these
            ' values with CInt and CStr respectively.
            Dim Klienti As New iGDropDownList
            Klienti.Items.Add(-1, "<visi klienti>")
            Dim Dokumenti As New iGDropDownList
            Dokumenti.Items.Add("-1", "<visi dokumenti>")
            Dim DKonti As New iGDropDownList
            DKonti.Items.Add("-1", "<visi konti>")
            Dim KKonti As New iGDropDownList
            KKonti.Items.Add("-1", "<visi konti>")

            ' One command runs three queries. Each reader is disposed by its Using before the
            ' command text changes and the command runs again.
            Using DBcmd1 As New OleDbCommand("", DBcnn)
                DBcmd1.CommandText = "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards"
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        Klienti.Items.Add(CInt(DBreader1.Item("PersonalID")), CStr(DBreader1.Item("Name")) & " " & CStr(DBreader1.Item("Vards")))
                    Loop
                End Using

                ' Document names come from every Hrono row of any Tips, and GROUP BY lists each
                ' name once.
                DBcmd1.CommandText = "SELECT DocName FROM Hrono GROUP BY DocName ORDER BY DocName"
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        Dokumenti.Items.Add(CStr(DBreader1.Item("DocName")), CStr(DBreader1.Item("DocName")))
                    Loop
                End Using

                ' Only accounts with Sinan = 1 are listed. The debit and credit pickers get two
                ' separate lists with the same items.
                DBcmd1.CommandText = "SELECT Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts"
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        DKonti.Items.Add(CStr(DBreader1.Item("Konts")), CStr(DBreader1.Item("Konts")) & " " & CStr(DBreader1.Item("Nosaukums")))
                        KKonti.Items.Add(CStr(DBreader1.Item("Konts")), CStr(DBreader1.Item("Konts")) & " " & CStr(DBreader1.Item("Nosaukums")))
                    Loop
                End Using
            End Using

            ' The pickers start on their "all" value, so no filter applies until the user picks
            ' something.
            Izvele(IGrid1, Klienti, -1)
            Izvele(IGrid3, Dokumenti, "-1")
            Izvele(IGrid4, DKonti, "-1")
            Izvele(IGrid5, KKonti, "-1")

            ' A row with ProjektsID -1 is inserted at index 0. Selecting index 0 gives a
            ' SelectedValue of -1, which makes AprekinatSQL and Parametri skip the project
            ' condition.
            Dim Projekti As DataTable = DAL.GetDataTable(Me.Name, "SELECT ProjektsID, Kods + ' ' + Nosaukums AS Projekts FROM Projekts ORDER BY Kods")
            Dim Visi As DataRow = Projekti.NewRow()
            Visi("ProjektsID") = -1
            Visi("Projekts") = "<visi projekti>"
            Projekti.Rows.InsertAt(Visi, 0)
            ComboBox1.ValueMember = "ProjektsID"
            ComboBox1.DisplayMember = "Projekts"
            ComboBox1.DataSource = Projekti
            ComboBox1.SelectedIndex = 0

            IGrid2.Rows.Clear()
            IGrid2.ReadOnly = True
            IGrid2.RowMode = True
            ' Command1_Click fills these columns by key, and arhrono reads them the same way.
            IGrid2.Cols.Add("1", "Unik.k.nr.")
            IGrid2.Cols.Add("2", "Gada k.nr.")
            IGrid2.Cols.Add("3", "Datums")
            IGrid2.Cols.Add("4", "Dokuments")
            IGrid2.Cols.Add("5", "Sērija")
            IGrid2.Cols.Add("6", "Numurs")
            IGrid2.Cols.Add("7", "Pamatojums")
            IGrid2.Cols.Add("8", "Debets")
            IGrid2.Cols.Add("9", "Kredīts")
            IGrid2.Cols.Add("10", "Summa")
            IGrid2.Cols.Add("11", "Valūta")
            IGrid2.Cols.Add("12", "Summa," & Sistēmdati.BilancesValuta)
            IGrid2.Cols.Add("13", "Klients")
            IGrid2.Cols.Add("14", "Piezīmes")
            IGrid2.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid2.Cols("10").CellStyle.FormatString = "{0:0.00}"
            IGrid2.Cols("10").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            IGrid2.Cols("12").CellStyle.FormatString = "{0:0.00}"
            IGrid2.Cols("12").CellStyle.TextAlign = iGContentAlignment.MiddleRight
            ' Only column 12 is summed because its amounts are all in the balance currency. Column
            ' 10 holds each line's amount in its own currency (column 11), which can differ from
            ' row to row. The "Kopā:" label sits in column 9, next to the sum.
            IGrid2.Footer.Visible = True
            IGrid2.Footer.Cells(0, "9").Value = "Kopā:"
            IGrid2.Footer.Cells(0, "12").AggregateFunction = iGAggregateFunction.Sum
            ' Header presses are off, so the rows keep the ORDER BY of the query.
            IGrid2.Header.AllowPress = False

        Catch ex As Exception
            ErrorSystem.KludaEx("frmhrono_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a one-cell grid a drop-down picker (as the client and account pickers of frmklientapgr
    ''' are) holding Sakums.
    ''' </summary>
    Private Sub Izvele(Rezgis As iGrid, Saraksts As iGDropDownList, Sakums As Object)
        ' The grid gets one column and one row, both keyed "0", sized one pixel short of the grid,
        ' with scroll bars hidden. The whole grid then works as a single drop-down field read
        ' through Cells(0, 0).
        Rezgis.Cols.Add("0", "0")
        Rezgis.Rows.Add()
        Rezgis.Rows(0).Key = "0"
        Rezgis.Header.Visible = False
        Saraksts.AutoWidth = True
        Saraksts.MaxVisibleRowCount = 20
        ' Typing opens the list and narrows it to items whose text contains what was typed,
        ' anywhere in the text.
        Saraksts.SearchAsType.DropDownMode = iGSearchAsTypeMode.DropDownAsFound
        Saraksts.SearchAsType.MatchRule = iGMatchRule.Contains
        Rezgis.Cols("0").CellStyle.DropDownControl = Saraksts
        Rezgis.SelCellsBackColorNoFocus = System.Drawing.Color.White
        ' With ComboPreferValue the cell stores the chosen item's value (ID, code or "-1") and
        ' shows its text. AprekinatSQL and Parametri compare that stored value.
        Rezgis.Cols("0").CellStyle.TypeFlags = iGCellTypeFlags.ComboPreferValue
        Rezgis.Cols("0").CellStyle.SingleClickEdit = iGBool.True
        Rezgis.Cols("0").Width = Rezgis.Width - 1
        Rezgis.Rows("0").Height = Rezgis.Height - 1
        Rezgis.VScrollBar.Visibility = iGScrollBarVisibility.Hide
        Rezgis.HScrollBar.Visibility = iGScrollBarVisibility.Hide
        ' Sakums must have the same type and value as the list's "all" item, so that the "-1"
        ' comparisons match before any pick.
        Rezgis.Cells(0, 0).Value = Sakums
    End Sub

    ''' <summary>
    ''' The posting lines of the period: after 14:00 of the first day and before 16:00 of the last
    ''' (postings are stamped 15:00), the same bounds DatuIegūšana.Saldoapr uses for turnover. Each
    ''' chosen filter adds one condition; the filter values go in as parameters, in the order
    ''' Parametri returns them.
    ''' </summary>
    Public Function AprekinatSQL() As String
        Dim DK As String
        DK = "SELECT Hrono.HronoID AS Hr, GadaID, Datums, DocName, Hrono.Rezerve1 AS Serija, Docnr, Pamatojums, "
        DK += " DKonts, KKonts, Summa, Valutaskods, SummaLVL, Name, Vards, Hronokont.[Text] AS Piezimes "
        DK += " FROM Hrono, Hronokont, Personal "
        DK += " WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Hrono.Kontets = 1 "
        ' The "\/" escapes force a literal slash whatever the culture's date separator, giving the
        ' month-first #...# date literal of the Access SQL dialect. Example: a line stamped 15:00
        ' on the 1st passes "> 14:00 on the 1st". A line from the day before fails that bound.
        DK += " AND Hrono.Datums > #" & DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# "
        DK += " AND Hrono.Datums < #" & DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# "
        ' OleDb binds "?" placeholders by position, not by name. These conditions must therefore
        ' stay in the same order as the values Parametri adds.
        If CInt(IGrid1.Cells(0, 0).Value) <> -1 Then DK += " AND Hrono.PersonalID = ? "
        If CStr(IGrid3.Cells(0, 0).Value) <> "-1" Then DK += " AND DocName = ? "
        If CStr(IGrid4.Cells(0, 0).Value) <> "-1" Then DK += " AND DKonts = ? "
        If CStr(IGrid5.Cells(0, 0).Value) <> "-1" Then DK += " AND KKonts = ? "
        If CInt(ComboBox1.SelectedValue) <> -1 Then DK += " AND Hrono.ProjektsID = ? "
        ' This condition has three placeholders, so Parametri adds the text pattern three times.
        If Trim(TextBox1.Text) <> "" Then DK += " AND (Pamatojums LIKE ? OR Docnr LIKE ? OR Hronokont.[Text] LIKE ?) "
        DK += " ORDER BY Datums, Hrono.HronoID, HronokontID"
        Return DK
    End Function

    Private Function Parametri() As List(Of Object)
        Dim P As New List(Of Object)
        ' Example: client 5 and the text "abc" give {5, "%abc%", "%abc%", "%abc%"}. This fills
        ' "PersonalID = ?" and then the three LIKE placeholders, in order.
        If CInt(IGrid1.Cells(0, 0).Value) <> -1 Then P.Add(CInt(IGrid1.Cells(0, 0).Value))
        If CStr(IGrid3.Cells(0, 0).Value) <> "-1" Then P.Add(CStr(IGrid3.Cells(0, 0).Value))
        If CStr(IGrid4.Cells(0, 0).Value) <> "-1" Then P.Add(CStr(IGrid4.Cells(0, 0).Value))
        If CStr(IGrid5.Cells(0, 0).Value) <> "-1" Then P.Add(CStr(IGrid5.Cells(0, 0).Value))
        If CInt(ComboBox1.SelectedValue) <> -1 Then P.Add(CInt(ComboBox1.SelectedValue))
        If Trim(TextBox1.Text) <> "" Then
            For i As Integer = 1 To 3
                ' The % on both sides makes LIKE match the text anywhere in the field.
                P.Add("%" & Trim(TextBox1.Text) & "%")
            Next
        End If
        Return P
    End Function

    ''' <summary>
    ''' Fills IGrid2 with the posting lines the filters choose.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            IGrid2.Rows.Clear()

            ' Parametri is read with the same filter values as AprekinatSQL, so the placeholder
            ' count and the value count match.
            Using DBcmd1 As New OleDbCommand(AprekinatSQL(), DBcnn)
                For Each V As Object In Parametri()
                    ' The names @P0, @P1 and so on only keep the parameters distinct. Binding
                    ' follows the order in which they are added.
                    DBcmd1.Parameters.AddWithValue("@P" & DBcmd1.Parameters.Count, V)
                Next
                Using DBreader1 As OleDbDataReader = DBcmd1.ExecuteReader
                    Do While DBreader1.Read
                        Dim r As Integer = IGrid2.Rows.Count
                        IGrid2.Rows.Add()
                        IGrid2.Cells(r, "1").Value = CInt(DBreader1.Item("Hr"))
                        IGrid2.Cells(r, "2").Value = CInt(DBreader1.Item("GadaID"))
                        IGrid2.Cells(r, "3").Value = CDate(DBreader1.Item("Datums"))
                        IGrid2.Cells(r, "4").Value = CStr(DBreader1.Item("DocName"))
                        ' Rezerve1 can be empty in the database. Convert.ToString turns DBNull
                        ' into an empty string, where CStr would throw.
                        IGrid2.Cells(r, "5").Value = Convert.ToString(DBreader1.Item("Serija"))
                        IGrid2.Cells(r, "6").Value = CStr(DBreader1.Item("Docnr"))
                        IGrid2.Cells(r, "7").Value = CStr(DBreader1.Item("Pamatojums"))
                        IGrid2.Cells(r, "8").Value = CStr(DBreader1.Item("DKonts"))
                        IGrid2.Cells(r, "9").Value = CStr(DBreader1.Item("KKonts"))
                        IGrid2.Cells(r, "10").Value = CDec(DBreader1.Item("Summa"))
                        IGrid2.Cells(r, "11").Value = CStr(DBreader1.Item("Valutaskods"))
                        IGrid2.Cells(r, "12").Value = CDec(DBreader1.Item("SummaLVL"))
                        ' Trim drops the trailing space when Vards is empty.
                        IGrid2.Cells(r, "13").Value = Trim(CStr(DBreader1.Item("Name")) & " " & CStr(DBreader1.Item("Vards")))
                        IGrid2.Cells(r, "14").Value = CStr(DBreader1.Item("Piezimes"))
                    Loop
                End Using
            End Using

            ' Widths and heights are fitted after all rows are in, and the Finally block restores
            ' the cursor whether the query succeeds or fails.
            For i As Integer = 0 To IGrid2.Cols.Count - 1
                IGrid2.Cols(i).AutoWidth()
            Next
            IGrid2.Rows.AutoHeight()

        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the chosen line's document in its own form (Dažādi.AtvertGramatojumu picks the form
    ''' by Hrono.Tips); btnLabot opens it for editing, btnSkatit for viewing.
    ''' </summary>
    Private Sub btnLabot_Click(sender As Object, e As EventArgs) Handles btnLabot.Click
        If IsNothing(IGrid2.CurRow) Then Exit Sub
        ' Column "1" holds the Hrono ID. A posting with several lines shows in several rows, and
        ' each of them opens the same document.
        Dažādi.AtvertGramatojumu(CInt(IGrid2.Cells(IGrid2.CurRow.Index, "1").Value), True)
    End Sub

    Private Sub btnSkatit_Click(sender As Object, e As EventArgs) Handles btnSkatit.Click
        If IsNothing(IGrid2.CurRow) Then Exit Sub
        Dažādi.AtvertGramatojumu(CInt(IGrid2.Cells(IGrid2.CurRow.Index, "1").Value), False)
    End Sub

    ''' <summary>
    ''' Prints the listed lines through arhrono in the preview form.
    ''' </summary>
    Private Sub btnDrukat_Click(sender As Object, e As EventArgs) Handles btnDrukat.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ParaditF As New frmpirmsdruka
            Dim Hrono As New arhrono()
            ' arhrono reads its rows and filters from this form through Uzstadijumi, which must
            ' run before Run. The Document is taken only after Run.
            Hrono.Uzstadijumi(Me)
            Hrono.Run()
            ParaditF.Viewer1.Document = Hrono.Document
            ' The cursor is reset before the preview opens, and in the Catch block when building
            ' the report fails.
            Me.Cursor = Cursors.Default
            Dažādi.ParaditF(ParaditF)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ErrorSystem.KludaEx("btnDrukat_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A changed filter discards the listed lines, so the list always belongs to the filters shown.
    ''' </summary>
    Private Sub Filtrs_Changed(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged, DateTimePicker2.ValueChanged, TextBox1.TextChanged, ComboBox1.SelectedIndexChanged
        IGrid2.Rows.Clear()
    End Sub

    ''' <summary>
    ''' A picker's value changes only when its edit is committed, so the list is discarded at that
    ''' point, the same way Filtrs_Changed does for the other filters.
    ''' </summary>
    Private Sub Izvele_AfterCommitEdit(sender As Object, e As iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit, IGrid3.AfterCommitEdit, IGrid4.AfterCommitEdit, IGrid5.AfterCommitEdit
        IGrid2.Rows.Clear()
    End Sub

End Class
