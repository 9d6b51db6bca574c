''' <summary>
''' Realizācijas apgrozījumu pārskats: the goods sold on outgoing waybills (frmpz15, Hrono.Tips 10)
''' in the period, each line at the warehouse price it was written off at (its Hronokont.Tips 4
''' line) and at the sales price without VAT (its Tips 1 line). The warehouse in Combo1 is the
''' write-off's credit account. The report arpz03 prints IGrid1 columns 0 to 13.
''' </summary>
Friend Class frmpz03

    Private Sub frmpz03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePicker2.Value = Now
            ' The frmpz01 helper fills the selection lists that Aizpildit later hands back to
            ' frmpz01.
            frmpz01.AizpilditAtlasi(Combo1, Combo2, Combo3, Combo4)
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True
            ' Column keys are the index strings "0" to "13" in title order, and Aizpildit writes
            ' cells by those indices.
            Dim virsraksti As String() = {"Unik.k.nr.", "Gada k.nr.", "Datums", "Kontēts", "Dok. numurs", "Klients", "Preces kods", "Preces nosaukums", "Nolikt. cena", "Daudz.", "Nolikt. summa", "Realiz. cena", "Daudz.", "Realiz. summa"}
            For i As Integer = 0 To virsraksti.Length - 1
                IGrid1.Cols.Add(CStr(i), virsraksti(i))
            Next
            IGrid1.Cols(2).CellStyle.FormatString = "{0:dd.MM.yyyy}"
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' The n-th sales line of a waybill goes with its n-th write-off line, the order frmpz15 saves
    ''' them in.
    ''' </summary>
    Private Sub Aizpildit()
        Dim konti As List(Of String) = frmpz01.NoliktavuKonti(Combo1)
        ' Selected goods by PreceID, used both to filter lines and to name them; a repeated
        ' PreceID keeps its last row.
        Dim preces As New Dictionary(Of String, DataRow)
        For Each p As DataRow In frmpz01.AtlasitasPreces(Combo3, Combo4).Rows
            preces(CStr(p("PreceID"))) = p
        Next
        Dim rindas As New List(Of Object())
        ' The current waybill's sales and write-off lines; pabeigt pairs them into rindas and
        ' empties both.
        Dim pardosana As New List(Of Object()), norakstisana As New List(Of Object())
        ' -1 matches no ID, so the first row flushes empty lists, which adds nothing.
        Dim dokuments As Integer = -1
        Dim pabeigt = Sub()
                          ' Pairing is by position only: 3 sales lines with 2 write-off lines give
                          ' 2 pairs, and the third sales line is dropped.
                          For i As Integer = 0 To Math.Min(pardosana.Count, norakstisana.Count) - 1
                              rindas.Add({pardosana(i), norakstisana(i)})
                          Next
                          pardosana.Clear()
                          norakstisana.Clear()
                      End Sub
        Using cmd As New OleDbCommand("", DBcnn)
            ' OleDb binds by position, so these two must come before any parameters Nosacijumi
            ' adds, matching the first two ? marks.
            cmd.Parameters.AddWithValue("@No", DateTimePicker1.Value.Date)
            ' The exclusive bound one day past the end includes all of that day: an end of 31.03
            ' gives Datums < 01.04.
            cmd.Parameters.AddWithValue("@Lidz", DateTimePicker2.Value.Date.AddDays(1))
            Dim sql As String = "SELECT Hrono.HronoID AS ID, GadaID, Datums, Kontets, Hrono.Rezerve1 AS Serija, Docnr, Name, Vards, Hronokont.Tips AS KTips, Hronokont.PreceID AS Kods, KKonts, DDaudzums, SummaLVL FROM Hrono, Hronokont, Personal WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = Personal.PersonalID AND Hrono.Tips = 10 AND (Hronokont.Tips = 1 OR Hronokont.Tips = 4) AND Datums >= ? AND Datums < ?"
            ' HronoID order keeps each document's lines together for the change test below;
            ' HronokontID keeps their saved order for the pairing.
            cmd.CommandText = sql & frmpz01.Nosacijumi(Check1, Check2, Combo2, cmd) & " ORDER BY Datums, Hrono.HronoID, HronokontID"
            Using r As OleDbDataReader = cmd.ExecuteReader
                While r.Read
                    If CInt(r("ID")) <> dokuments Then pabeigt() : dokuments = CInt(r("ID"))
                    ' Indices follow the SELECT: 0 ID, 1 GadaID, 2 Datums, 3 Kontets, 4 Serija, 5
                    ' Docnr, 6 Name, 7 Vards, 8 KTips, 9 Kods, 10 KKonts, 11 DDaudzums, 12
                    ' SummaLVL.
                    Dim rinda(r.FieldCount - 1) As Object
                    r.GetValues(rinda)
                    If CInt(r("KTips")) = 1 Then pardosana.Add(rinda) Else norakstisana.Add(rinda)
                End While
            End Using
            ' The last document is never followed by an ID change, so it is flushed here.
            pabeigt()
        End Using

        IGrid1.BeginUpdate()
        IGrid1.Rows.Clear()
        ' Filters run after pairing, so a dropped pair cannot shift the pairing of the others.
        For Each pari As Object() In rindas
            Dim p As Object() = pari(0), n As Object() = pari(1)
            Dim kods As String = CStr(p(9))
            If Not preces.ContainsKey(kods) OrElse Not konti.Contains(Convert.ToString(n(10)).Trim) Then Continue For
            Dim daudzums As Decimal = CDec(p(11))
            Dim i As Integer = IGrid1.Rows.Add().Index
            IGrid1.Cells(i, 0).Value = CInt(p(0))
            IGrid1.Cells(i, 1).Value = CInt(p(1))
            IGrid1.Cells(i, 2).Value = CDate(p(2))
            IGrid1.Cells(i, 3).Value = IIf(CInt(p(3)) = 1, "Jā", "Nē")
            IGrid1.Cells(i, 4).Value = (Convert.ToString(p(4)) & " " & CStr(p(5))).Trim
            IGrid1.Cells(i, 5).Value = (Convert.ToString(p(6)) & " " & Convert.ToString(p(7))).Trim
            IGrid1.Cells(i, 6).Value = kods
            IGrid1.Cells(i, 7).Value = CStr(preces(kods)("Nosaukums"))
            ' Amount over quantity, multiplied by 10000 around Apalot and scaled back: 10 / 3
            ' enters Apalot as 33333.33...; zero quantity gives 0 instead of dividing.
            IGrid1.Cells(i, 8).Value = If(daudzums = 0, 0D, Apalot(CDec(n(12)) / daudzums * 10000) * 0.0001D)
            IGrid1.Cells(i, 9).Value = daudzums
            IGrid1.Cells(i, 10).Value = CDec(n(12))
            IGrid1.Cells(i, 11).Value = If(daudzums = 0, 0D, Apalot(CDec(p(12)) / daudzums * 10000) * 0.0001D)
            IGrid1.Cells(i, 12).Value = daudzums
            IGrid1.Cells(i, 13).Value = CDec(p(12))
        Next
        IGrid1.EndUpdate()
        IGrid1.Cols.AutoWidth()
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Finally restores the cursor even when Aizpildit throws.
            Aizpildit()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            Dim Forma = New frmpirmsdruka With {.DokumentsVeids = "Realizācijas apgrozījumu pārskats"}
            Dim Atskaite = New arpz03
            ' The report is built from the grid as it stands, so Command1 has to have filled it
            ' first.
            Atskaite.Run()
            Forma.Viewer1.Document = Atskaite.Document
            ParaditF(Forma)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
