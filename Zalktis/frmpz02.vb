''' <summary>
''' Preču kustības pārskats: every goods line of the period received into (debit) or issued from
''' (credit) the warehouse accounts, with its document. The selection works as in frmpz01; the
''' report arpz02 prints IGrid1 columns "0" to "14".
''' </summary>
Friend Class frmpz02

    ''' <summary>
    ''' Starts with the period from the first of this month to today and fills the four selection
    ''' lists through frmpz01, so both reports offer the same choices. It then adds fifteen columns
    ''' whose keys are their indexes as strings, "0" to "14".
    ''' </summary>
    Private Sub frmpz02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
            frmpz01.AizpilditAtlasi(Combo1, Combo2, Combo3, Combo4)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            Dim virsraksti As String() = {"Unik.k.nr.", "Gada k.nr.", "Datums", "Kontēts", "Dok. numurs", "Klients", "Preces kods", "Preces nosaukums", "Mērv.", "Cena", "Saņemts daudz.", "Saņemts summa", "Izsniegts daudz.", "Izsniegts summa", "Piezīmes"}
            For i As Integer = 0 To virsraksti.Length - 1
                ' Aizpildit writes cells by these keys, so adding or moving a header shifts every
                ' key after it.
                IGrid1.Cols.Add(CStr(i), virsraksti(i))
            Next
            IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            ' Only price, quantities and amounts are right-aligned; the notes column "14" keeps
            ' the default alignment.
            For Each k As String In New String() {"9", "10", "11", "12", "13"}
                IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
            Next
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' One row per goods line touching the warehouse; a move between two warehouse accounts shows
    ''' as received and issued on the same row.
    ''' </summary>
    Private Sub Aizpildit()
        ' Holds the one account chosen in Combo1, or every listed warehouse account when the "all"
        ' entry is selected.
        Dim konti As List(Of String) = frmpz01.NoliktavuKonti(Combo1)
        ' The selected goods are keyed by code. The dictionary filters lines by the goods and
        ' group lists, and it supplies each row's name and unit.
        Dim preces As New Dictionary(Of String, DataRow)
        For Each p As DataRow In frmpz01.AtlasitasPreces(Combo3, Combo4).Rows
            preces(CStr(p("PreceID"))) = p
        Next
        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        Using cmd As New OleDbCommand("", DBcnn)
            ' OLE DB parameters are positional, so these two must match the order of the ? marks.
            ' Nosacijumi may append a third for the client. The upper bound is the day after the
            ' chosen end. For example, an end of 31.03 gives Datums < 01.04, which keeps all of
            ' the 31st.
            cmd.Parameters.AddWithValue("@No", DateTimePicker1.Value.Date)
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker2.Value.Date.AddDays(1))
            ' The inner join with Personal leaves out documents whose PersonalID has no Personal
            ' row.
            Dim sql As String = "SELECT Hrono.HronoID AS ID, GadaID, Datums, Kontets, Hrono.Rezerve1 AS Serija, Docnr, Name, Vards, Pamatojums, Hronokont.PreceID AS Kods, DKonts, KKonts, DDaudzums, SummaLVL, Cena FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Datums >= ? AND Datums < ?"
            ' Rows come in date order, and within a document in line order.
            cmd.CommandText = sql & frmpz01.Nosacijumi(Check1, Check2, Combo2, cmd) & " ORDER BY Datums, Hrono.HronoID, HronokontID"
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    Dim debets As Boolean = konti.Contains(Convert.ToString(r("DKonts")).Trim)
                    Dim kredits As Boolean = konti.Contains(Convert.ToString(r("KKonts")).Trim)
                    Dim kods As String = CStr(r("Kods"))
                    ' A line must credit or debit a warehouse account and carry one of the
                    ' selected goods.
                    If (Not debets And Not kredits) OrElse Not preces.ContainsKey(kods) Then Continue While
                    Dim n As Integer = IGrid1.Rows.Add().Index
                    IGrid1.Cells(n, "0").Value = CInt(r("ID"))
                    IGrid1.Cells(n, "1").Value = CInt(r("GadaID"))
                    IGrid1.Cells(n, "2").Value = CDate(r("Datums"))
                    ' Only 1 counts as posted; any other value shows "Nē".
                    IGrid1.Cells(n, "3").Value = IIf(CInt(r("Kontets")) = 1, "Jā", "Nē")
                    ' Trimming removes the leading space when the series is empty.
                    IGrid1.Cells(n, "4").Value = (Convert.ToString(r("Serija")) & " " & CStr(r("Docnr"))).Trim
                    IGrid1.Cells(n, "5").Value = (Convert.ToString(r("Name")) & " " & Convert.ToString(r("Vards"))).Trim
                    IGrid1.Cells(n, "6").Value = kods
                    IGrid1.Cells(n, "7").Value = CStr(preces(kods)("Nosaukums"))
                    IGrid1.Cells(n, "8").Value = Convert.ToString(preces(kods)("Mervieniba"))
                    IGrid1.Cells(n, "9").Value = CDec(r("Cena"))
                    ' IIf evaluates both branches, so each quantity and sum is converted even on
                    ' the side that gets 0. When both accounts are warehouse accounts, the same
                    ' amount fills the received and issued columns.
                    IGrid1.Cells(n, "10").Value = IIf(debets, CDec(r("DDaudzums")), 0D)
                    IGrid1.Cells(n, "11").Value = IIf(debets, CDec(r("SummaLVL")), 0D)
                    IGrid1.Cells(n, "12").Value = IIf(kredits, CDec(r("DDaudzums")), 0D)
                    IGrid1.Cells(n, "13").Value = IIf(kredits, CDec(r("SummaLVL")), 0D)
                    IGrid1.Cells(n, "14").Value = Convert.ToString(r("Pamatojums"))
                End While
            End Using
        End Using
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    ''' <summary>
    ''' The Finally block restores the cursor whether filling succeeds or fails; a failure is only
    ''' logged.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Cursor = Cursors.WaitCursor
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Preču kustības pārskats"}
            Dim Atskaite = New arpz02
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
