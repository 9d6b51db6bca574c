''' <summary>
''' Preču kustības pārskats pa kontiem: the goods lines of the period grouped by warehouse account
''' (column 2), each as received into (debit) or issued from (credit) that account; a move between
''' two warehouse accounts shows under both. The report arpz04 groups on column 2 and prints
''' IGrid1 columns 0 to 13.
''' </summary>
Friend Class frmpz04

    Private Sub frmpz04_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
            frmpz01.AizpilditAtlasi(Combo1, Combo2, Combo3, Combo4)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Column keys are "0" to "13" in title order; Aizpildit fills them from a 14-slot
            ' array in the same order.
            Dim virsraksti As String() = {"Unik.k.nr.", "Gada k.nr.", "Konts", "Datums", "Kontēts", "Dok. numurs", "Klients", "Preces kods", "Preces nosaukums", "Cena", "Ienācis daudz.", "Ienācis summa", "Izsniegts daudz.", "Izsniegts summa"}
            For i As Integer = 0 To virsraksti.Length - 1
                IGrid1.Cols.Add(CStr(i), virsraksti(i))
            Next
            IGrid1.Cols(3).CellStyle.FormatString = "{0:dd.MM.yyyy}"
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Aizpildit()
        ' Warehouse account numbers, compared after Trim against both sides of each line.
        Dim konti As List(Of String) = frmpz01.NoliktavuKonti(Combo1)
        Dim preces As New Dictionary(Of String, DataRow)
        For Each p As DataRow In frmpz01.AtlasitasPreces(Combo3, Combo4).Rows
            preces(CStr(p("PreceID"))) = p
        Next
        Dim rindas As New List(Of Object())
        Using cmd As New OleDbCommand("", DBcnn)
            ' As in frmpz03, these must be added before Nosacijumi's parameters, since OleDb
            ' matches ? marks by position.
            cmd.Parameters.AddWithValue("@No", DateTimePicker1.Value.Date)
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker2.Value.Date.AddDays(1))
            ' No document or line type filter: every goods line of the period is a candidate, kept
            ' only if its goods are selected and one side is a chosen warehouse.
            Dim sql As String = "SELECT Hrono.HronoID AS ID, GadaID, Datums, Kontets, Hrono.Rezerve1 AS Serija, Docnr, Name, Vards, Hronokont.PreceID AS Kods, DKonts, KKonts, DDaudzums, SummaLVL, Cena FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Datums >= ? AND Datums < ?"
            cmd.CommandText = sql & frmpz01.Nosacijumi(Check1, Check2, Combo2, cmd) & " ORDER BY Datums, Hrono.HronoID, HronokontID"
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    If Not preces.ContainsKey(CStr(r("Kods"))) Then Continue While
                    ' Both sides are tried for each line: a move from one chosen warehouse to
                    ' another gives an issued row under the first and a received row under the
                    ' second, and a line touching no chosen account gives none.
                    For Each puse As String In New String() {"DKonts", "KKonts"}
                        Dim konts As String = Convert.ToString(r(puse)).Trim
                        If Not konti.Contains(konts) Then Continue For
                        Dim rinda(13) As Object
                        ' The debit side means the goods came in, so quantity and amount go to
                        ' columns 10 and 11, else to 12 and 13, with the other pair zero.
                        Dim ienacis As Boolean = puse = "DKonts"
                        ' Column 2 holds the account of the side matched, not the line's other
                        ' account.
                        rinda(0) = CInt(r("ID")) : rinda(1) = CInt(r("GadaID")) : rinda(2) = konts : rinda(3) = CDate(r("Datums"))
                        ' Kontets 1 shows Jā, anything else Nē.
                        rinda(4) = IIf(CInt(r("Kontets")) = 1, "Jā", "Nē")
                        rinda(5) = (Convert.ToString(r("Serija")) & " " & CStr(r("Docnr"))).Trim
                        rinda(6) = (Convert.ToString(r("Name")) & " " & Convert.ToString(r("Vards"))).Trim
                        ' The price is the line's own Cena, not derived from amount and quantity.
                        rinda(7) = CStr(r("Kods")) : rinda(8) = CStr(preces(CStr(r("Kods")))("Nosaukums")) : rinda(9) = CDec(r("Cena"))
                        rinda(10) = IIf(ienacis, CDec(r("DDaudzums")), 0D) : rinda(11) = IIf(ienacis, CDec(r("SummaLVL")), 0D)
                        rinda(12) = IIf(ienacis, 0D, CDec(r("DDaudzums"))) : rinda(13) = IIf(ienacis, 0D, CDec(r("SummaLVL")))
                        rindas.Add(rinda)
                    Next
                End While
            End Using
        End Using

        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        ' Ordered by account, then as dated, so the report's account groups stay together.
        For Each rinda As Object() In rindas.OrderBy(Function(x) CStr(x(2)), StringComparer.Ordinal)
            ' Each array already holds the 14 values in column order.
            Dim n As Integer = IGrid1.Rows.Add().Index
            For k As Integer = 0 To 13
                IGrid1.Cells(n, k).Value = rinda(k)
            Next
        Next
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Cursor = Cursors.WaitCursor
            ' The cursor is restored in Finally even on failure.
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Preču kustības pārskats pa kontiem"}
            Dim Atskaite = New arpz04
            ' Run builds the report from the grid as last filled.
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
