''' <summary>
''' Fills IGrid1 with a journal of posted documents for a chosen year and month. It has a
''' carry-forward row, one row per document of that month, a month turnover row and a closing
''' balance row. Load must run first: it defines the 25 grid columns, their number formats and the
''' default period. Command1_Click then runs one grouped query whose amount columns come from
''' Aprekinatsub1, which turns each type number's account list under report code 204 into a SQL SUM
''' expression. Documents dated earlier in the same year are folded into the carry-forward row,
''' whose cash columns come from Zalktis_DB.DatuIegūšana.Saldoapr instead. Edited amount cells are
''' coerced to numbers, and two buttons run print reports into preview forms.
''' </summary>
Friend Class frmSaimnZurnals_2022
  Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
    ' Any failure below jumps to Errors, which closes an open reader, ends a pending BeginUpdate
    ' and reports through Zalktis_Citi.ErrorSystem.Kluda, so the grid is left partly filled.
    On Error GoTo Errors

    Dim rindaNR As Integer, i As Integer, k As Integer
    Dim Summa As Decimal
    Dim SQL As String
    ' DPeriods is the first day of the selected month. CBgads.Text must parse as an integer and
    ' the month combo must hold an ID from 1 to 12, or the constructor throws before the grid is
    ' touched.
    Dim DPeriods As New Date(CInt(CBgads.Text), Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(CBmenesis), 1)
    Dim DateText2 As String
    Dim SqlR As String
    Dim Rs As OleDb.OleDbDataReader = Nothing
    Dim Atjauno As Boolean = False

    Cursor = Cursors.WaitCursor
    '==================================================================

    IGrid1.Rows.Clear()

    ' Row 0 is the carry-forward row. Integer column index 4 is the column keyed "5", so the label
    ' lands in the description column.
    IGrid1.Rows.Add()
    IGrid1.Rows(0).CellStyle.BackColor = Color.Lime
    IGrid1.Cells(0, 4).Value = "PĀRNESUMS, " & Sistēmdati.BilancesValutaKods

    '------------------------------------
    Using CMD As New OleDb.OleDbCommand("", DBcnn)
      ' Integer indices 6 to 24 are the amount columns, from key "7" through "24", including
      ' "IenApgr" at index 15. Keys "1" to "15" sit at index key minus one, but from "16" on key
      ' and index are equal; the loops below use indices while the rows use keys. Zeroing first
      ' lets later CDec reads and sums work on every amount cell.
      For i = 6 To 24
        IGrid1.Cells(0, i).Value = 0D
      Next

      ' rindaNR counts every non-zero document from the start of the year, not only those shown.
      ' If five such documents fall in January and February, March's first row gets entry number
      ' 6.
      rindaNR = 0

      'ATVĒRTĀM HRONO
      DateText2 = "Hrono.Rezerve1 AS Serija, Docnr, DocName, "

      ' Each call runs its own lookup and returns either a SUM(IIF(...)) expression or a constant
      ' zero, aliased R7 to R23. R18 has no fragment because key "18" is computed in code. These
      ' calls finish before CMD opens its reader below.
      DateText2 = DateText2 + Aprekinatsub1(1, "DKonts", "R7") + ", "
      DateText2 = DateText2 + Aprekinatsub1(1, "KKonts", "R8") + ", "
      DateText2 = DateText2 + Aprekinatsub1(2, "DKonts", "R9") + ", "
      DateText2 = DateText2 + Aprekinatsub1(2, "KKonts", "R10") + ", "
      DateText2 = DateText2 + Aprekinatsub1(3, "DKonts", "R11") + ", "
      DateText2 = DateText2 + Aprekinatsub1(3, "KKonts", "R12") + ", "

      DateText2 = DateText2 + Aprekinatsub1(4, "KKonts", "R13") + ", "
      DateText2 = DateText2 + Aprekinatsub1(5, "KKonts", "R14") + ", "
      DateText2 = DateText2 + Aprekinatsub1(6, "KKonts", "R15") + ", "
      DateText2 = DateText2 + Aprekinatsub1(7, "KKonts", "R16") + ", "

      DateText2 = DateText2 + Aprekinatsub1(8, "KKonts", "R17") + ", "

      DateText2 = DateText2 + Aprekinatsub1(9, "DKonts", "R19") + ", "
      DateText2 = DateText2 + Aprekinatsub1(10, "DKonts", "R20") + ", "
      DateText2 = DateText2 + Aprekinatsub1(11, "DKonts", "R21") + ", "
      DateText2 = DateText2 + Aprekinatsub1(12, "DKonts", "R22") + ", "
      DateText2 = DateText2 + Aprekinatsub1(13, "DKonts", "R23")
      Cursor = Cursors.WaitCursor
      ' Grouping by the Hrono fields gives one row per document, with each R column summed over
      ' its Hronokont lines. The month filter compares zero-padded text, so "03" <= "05" holds as
      ' it would for numbers, and every month from January up to the selected one is returned.
      SqlR = "SELECT Hrono.HronoID AS HronoID, Datums, Name, Vards, " &
             "PvnNr, Pamatojums, " &
             DateText2 & " FROM Hrono, Hronokont, Personal " &
             "WHERE Hrono.HronoID = Hronokont.HronoID " &
             "AND FORMAT(Datums,'YYYY') = '" & DPeriods.Year & "' AND " &
             "FORMAT(Datums,'MM') <= '" & DPeriods.Month.ToString("00") & "' AND " &
             "Kontets = 1 AND " &
             "Hrono.PersonalID = Personal.PersonalID " &
             "GROUP BY Hrono.HronoID, Datums, Name, Vards, PvnNr, Pamatojums, Hrono.Rezerve1, Docnr, DocName, Kontets " &
             "ORDER BY Datums, Hrono.HronoID"

      ' Atjauno records that BeginUpdate is active, so the error handler knows to call EndUpdate.
      IGrid1.BeginUpdate()
      Atjauno = True

      CMD.CommandText = SqlR
      Rs = CMD.ExecuteReader
      While (Rs.Read())
        ' A document whose sixteen R columns are all zero is skipped entirely and does not use up
        ' an entry number.
        If Math.Abs(CDec(Rs("R7"))) + Math.Abs(CDec(Rs("R8"))) + Math.Abs(CDec(Rs("R9"))) + Math.Abs(CDec(Rs("R10"))) + Math.Abs(CDec(Rs("R11"))) + Math.Abs(CDec(Rs("R12"))) + Math.Abs(CDec(Rs("R13"))) + Math.Abs(CDec(Rs("R14"))) + Math.Abs(CDec(Rs("R15"))) + Math.Abs(CDec(Rs("R16"))) + Math.Abs(CDec(Rs("R17"))) + Math.Abs(CDec(Rs("R19"))) + Math.Abs(CDec(Rs("R20"))) + Math.Abs(CDec(Rs("R21"))) + Math.Abs(CDec(Rs("R22"))) + Math.Abs(CDec(Rs("R23"))) > 0 Then
          rindaNR = rindaNR + 1
          ' Only documents in the selected month get their own row; earlier months of the year go
          ' to the Else branch and add into row 0.
          If CDate(Rs("Datums")).ToString("yyyyMM") = DPeriods.ToString("yyyyMM") Then
            IGrid1.Rows.Add()
            For k = 6 To 24
              IGrid1.Cells(IGrid1.Rows.Count - 1, k).Value = 0D
            Next
            IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CDec(rindaNR)
            IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDate(Rs("Datums"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = Rs("DocName") & " " & Rs("Serija") & " " & Rs("DocNr")
            IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = Rs("Name") & " " & Rs("Vards")
            IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = Rs("Pamatojums").ToString()
            ' The HronoID is stored as text in the column keyed "6". That is integer index 5,
            ' outside the numeric edit range in IGrid1_BeforeCommitEdit1.
            IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = CStr(Rs("HronoID"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(Rs("R7"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = CDec(Rs("R8"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(Rs("R9"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = CDec(Rs("R10"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "11").Value = CDec(Rs("R11"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "12").Value = CDec(Rs("R12"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value = CDec(Rs("R13"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value = CDec(Rs("R14"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value = CDec(Rs("R15"))
            ' "IenApgr" is the sum of keys 13 to 15. For R13 = 100, R14 = 50 and R15 = 0 it is
            ' 150.
            IGrid1.Cells(IGrid1.Rows.Count - 1, "IenApgr").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value) +
                                                                   CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value) +
                                                                   CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value)
            IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value = CDec(Rs("R16"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "17").Value = CDec(Rs("R17"))
            ' Key "18" adds keys 16 and 17 to the same three, so with R16 = 20 and R17 = 0 the
            ' example row shows 170.
            IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "17").Value)
            IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value = CDec(Rs("R19"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value = CDec(Rs("R20"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value = CDec(Rs("R21"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value = CDec(Rs("R22"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "23").Value = CDec(Rs("R23"))
            ' Key "24" totals the expense columns, keys 19 to 23.
            IGrid1.Cells(IGrid1.Rows.Count - 1, "24").Value = CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "21").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value) +
                                                              CDec(IGrid1.Cells(IGrid1.Rows.Count - 1, "23").Value)
          Else
            ' Only the income and expense keys 13 to 24 are accumulated from earlier months. The
            ' cash keys 7 to 12 of row 0 are set separately after the loop, and the derived totals
            ' are recomputed from the running sums after each document.
            IGrid1.Cells(0, "13").Value = CDec(Rs("R13")) + CDec(IGrid1.Cells(0, "13").Value)
            IGrid1.Cells(0, "14").Value = CDec(Rs("R14")) + CDec(IGrid1.Cells(0, "14").Value)
            IGrid1.Cells(0, "15").Value = CDec(Rs("R15")) + CDec(IGrid1.Cells(0, "15").Value)
            IGrid1.Cells(0, "IenApgr").Value = CDec(IGrid1.Cells(0, "13").Value) +
                                               CDec(IGrid1.Cells(0, "14").Value) +
                                               CDec(IGrid1.Cells(0, "15").Value)
            IGrid1.Cells(0, "16").Value = CDec(Rs("R16")) + CDec(IGrid1.Cells(0, "16").Value)
            IGrid1.Cells(0, "17").Value = CDec(Rs("R17")) + CDec(IGrid1.Cells(0, "17").Value)
            IGrid1.Cells(0, "18").Value = CDec(IGrid1.Cells(0, "13").Value) +
                                                              CDec(IGrid1.Cells(0, "14").Value) +
                                                              CDec(IGrid1.Cells(0, "15").Value) +
                                                              CDec(IGrid1.Cells(0, "16").Value) +
                                                              CDec(IGrid1.Cells(0, "17").Value)
            IGrid1.Cells(0, "19").Value = CDec(Rs("R19")) + CDec(IGrid1.Cells(0, "19").Value)
            IGrid1.Cells(0, "20").Value = CDec(Rs("R20")) + CDec(IGrid1.Cells(0, "20").Value)
            IGrid1.Cells(0, "21").Value = CDec(Rs("R21")) + CDec(IGrid1.Cells(0, "21").Value)
            IGrid1.Cells(0, "22").Value = CDec(Rs("R22")) + CDec(IGrid1.Cells(0, "22").Value)
            IGrid1.Cells(0, "23").Value = CDec(Rs("R23")) + CDec(IGrid1.Cells(0, "23").Value)
            IGrid1.Cells(0, "24").Value = CDec(IGrid1.Cells(0, "19").Value) +
                                                              CDec(IGrid1.Cells(0, "20").Value) +
                                                              CDec(IGrid1.Cells(0, "21").Value) +
                                                              CDec(IGrid1.Cells(0, "22").Value) +
                                                              CDec(IGrid1.Cells(0, "23").Value)
          End If
        End If
      End While

      ' EndUpdate runs before the reader is closed, and Atjauno is cleared so the error handler
      ' will not end the update a second time.
      IGrid1.EndUpdate()
      Atjauno = False
      Rs.Close()
      '=====

      '=====
      SQL = "SELECT Parskkonts FROM Parskats, Parskchild " &
            "WHERE Parskats.ParskID = ParskChild.ParskID AND " &
            "Parskveids = 1 AND " &
            "Parskatkods = 204"
      CMD.CommandText = SQL
      ' The row 0 value for key "7" is the sum over every account of type 1 of the "DTS" result
      ' minus the "KTS" result from Saldoapr, each for the period DPeriods. If no accounts are
      ' configured it stays 0.
      Rs = CMD.ExecuteReader
      While (Rs.Read())
        IGrid1.Cells(0, "7").Value =
                  CDec(IGrid1.Cells(0, "7").Value) +
                  Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1)
      End While
      Rs.Close()
      '=====
      SQL = "SELECT Parskkonts FROM Parskats, Parskchild " &
            "WHERE Parskats.ParskID = ParskChild.ParskID AND " &
            "Parskveids = 2 AND " &
            "Parskatkods = 204"
      CMD.CommandText = SQL
      ' Same balance sum for the accounts of type 2, stored in key "9".
      Rs = CMD.ExecuteReader
      While (Rs.Read())
        IGrid1.Cells(0, "9").Value =
                 CDec(IGrid1.Cells(0, "9").Value) +
                 Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1)
      End While
      Rs.Close()
      '=====
      SQL = "SELECT Parskkonts FROM Parskats, Parskchild " &
            "WHERE Parskats.ParskID = ParskChild.ParskID AND " &
            "Parskveids = 3 AND " &
            "Parskatkods = 204"
      CMD.CommandText = SQL
      ' Same balance sum for the accounts of type 3, stored in key "11".
      Rs = CMD.ExecuteReader
      While (Rs.Read())
        IGrid1.Cells(0, "11").Value =
                 CDec(IGrid1.Cells(0, "11").Value) +
                 Zalktis_DB.DatuIegūšana.Saldoapr("DTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1) - Zalktis_DB.DatuIegūšana.Saldoapr("KTS", CStr(Rs("Parskkonts")), DPeriods, DPeriods, "Ls", -1)
      End While
      Rs.Close()
      '=====
    End Using

    ' The paired keys 8, 10 and 12 of the carry-forward row are forced to zero, because only one
    ' balance figure is kept per cash group.
    IGrid1.Cells(0, "8").Value = 0D
    IGrid1.Cells(0, "10").Value = 0D
    IGrid1.Cells(0, "12").Value = 0D

    ' The turnover row sums rows 1 to Count-2, which skips row 0 and the new row itself. With
    ' three month rows, rows 1 to 3 are summed into row 4.
    IGrid1.Rows.Add()
    IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
    IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = "APGROZĪJUMS MĒNESĪ, " & Sistēmdati.BilancesValutaKods
    For k = 6 To 24
      Summa = 0
      For i = 1 To IGrid1.Rows.Count - 2
        Summa = Summa + CDec(IGrid1.Cells(i, k).Value)
      Next i
      IGrid1.Cells(IGrid1.Rows.Count - 1, k).Value = Summa
    Next k

    ' In the closing row, Rows.Count-2 is the turnover row. Each cash balance is the carry-forward
    ' plus the received column minus the paid column. For 500 carried, 200 received and 150 paid
    ' the result is 550. Keys 8, 10 and 12 are left unset here.
    IGrid1.Rows.Add()
    IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = Color.Lime
    IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = "ATLIKUMS, " & Sistēmdati.BilancesValutaKods
    IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CDec(IGrid1.Cells(0, "7").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "7").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "8").Value)
    IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(IGrid1.Cells(0, "9").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "9").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "10").Value)
    IGrid1.Cells(IGrid1.Rows.Count - 1, "11").Value = CDec(IGrid1.Cells(0, "11").Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "11").Value) - CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, "12").Value)
    ' From index 12, which is key "13", onward, the closing value is the carry-forward plus the
    ' month turnover, which gives a year-to-month total.
    For k = 12 To 24
      IGrid1.Cells(IGrid1.Rows.Count - 1, k).Value = CDec(IGrid1.Cells(0, k).Value) + CDec(IGrid1.Cells(IGrid1.Rows.Count - 2, k).Value)
    Next k

    '==================================================================
    IGrid1.Cols(0).AutoWidth()
    IGrid1.Cols(1).AutoWidth()
    IGrid1.Rows.AutoHeight()


    Cursor = Cursors.Default
    Exit Sub
Errors:
    Cursor = Cursors.Default
    ' Rs may be Nothing if the failure came before the first ExecuteReader, so it is checked
    ' before closing.
    If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then Rs.Close()
    If Atjauno Then IGrid1.EndUpdate()
    Zalktis_Citi.ErrorSystem.Kluda(Name, "Sub Command1_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    Err.Clear()
  End Sub
  ''' <summary>
  ''' Builds one select-list fragment aliased as rinda from the accounts of type Parskveids under
  ''' report code 204. With accounts 5310 and 5320 and konts "DKonts" it returns
  ''' SUM(IIF(Hronokont.DKonts IN ('5310', '5320'),SummaLVL,0)). With no accounts it returns
  ''' ccur(0), so the alias still exists for the caller's reads.
  ''' </summary>
  Function Aprekinatsub1(ByRef Parskveids As Integer, ByRef konts As String, ByRef rinda As String) As String
    On Error GoTo Errors
    Dim SQL As String, SQLstring As String
    Dim CMDSub1 As New OleDb.OleDbCommand("", DBcnn)
    '=====
    SQL = "SELECT Parskkonts FROM Parskats, Parskchild " &
          "WHERE Parskats.ParskID = ParskChild.ParskID AND " &
          "Parskveids = " & Parskveids & " AND " &
          "Parskatkods = 204"
    CMDSub1.CommandText = SQL
    Dim RsSub1 As OleDb.OleDbDataReader = CMDSub1.ExecuteReader
    If RsSub1.HasRows = False Then
      SQLstring = " ccur(0) AS " & rinda & " "
    Else
      Dim tt As String = ""
      While RsSub1.Read()
        ' Each account is wrapped in single quotes and joined with ", ". The first item gets no
        ' separator because tt is still empty.
        tt = tt & IIf(tt = "", "", ", ") & "'" & RsSub1("Parskkonts") & "'"

      End While

      SQLstring = " SUM(IIF(Hronokont." & konts & " IN (" & tt & "),SummaLVL,0)) AS " & rinda & " "
    End If
    RsSub1.Close()

    CMDSub1.Dispose()
    Aprekinatsub1 = SQLstring

    Cursor = Cursors.Default
    Exit Function
' The error is re-raised with its number, source and description, so the failure reaches
' Command1_Click's own handler instead of producing a partial query.
Errors:
    Cursor = Cursors.Default
    Err.Raise(Err.Number, Err.Source, Err.Description)
  End Function
  ''' <summary>
  ''' Recreates every column on each load. The adds must stay in this order, because the code
  ''' elsewhere reaches the same columns both by key and by integer index.
  ''' </summary>
  Private Sub frmSaimnZurnals_2022_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Dim iCol As Integer
    Dim i As Integer
    Dim k As Integer
    Try
      iCol = 21
      iCol = 30
      IGrid1.Rows.Clear()
      iCol = 31
      IGrid1.Cols.Clear()

      iCol = 40
      IGrid1.Cols.Add("1", "Ieraksta Nr.")
      iCol = 50
      IGrid1.Cols.Add("2", "Datums")
      iCol = 60
      IGrid1.Cols.Add("3", "Dokumenta  nosaukums, numurs un datums")
      iCol = 70
      IGrid1.Cols.Add("4", "Dokumenta autors, darījuma partneris")
      iCol = 80
      IGrid1.Cols.Add("5", "Saimnieciskā darījuma apraksts")
      iCol = 90
      IGrid1.Cols.Add("6", "Anal. uzsk. reģ. Nr.")
      iCol = 100
      IGrid1.Cols.Add("7", "Kase saņemts")
      iCol = 110
      IGrid1.Cols.Add("8", "Kase izsniegts")
      iCol = 120
      IGrid1.Cols.Add("9", "Maksājumu konts saņemts")
      iCol = 130
      IGrid1.Cols.Add("10", "Maksājumu konts izsniegts")
      iCol = 140
      IGrid1.Cols.Add("11", "Citi maks. līdz. saņemts")
      iCol = 150
      IGrid1.Cols.Add("12", "Citi maks. līdz. izsniegts")
      iCol = 160
      IGrid1.Cols.Add("13", "Ieņēmumi no lauks. ražošanas")
      iCol = 170
      IGrid1.Cols.Add("14", "Ieņēmyumi no citiem saimn. d. veidiem")
      iCol = 180
      IGrid1.Cols.Add("15", "Subsīdijas")

      iCol = 181
      IGrid1.Cols.Add("IenApgr", "apgrozījums")

      iCol = 190
      IGrid1.Cols.Add("16", "Neapliekamie ienākumi")
      iCol = 200
      IGrid1.Cols.Add("17", "Ieņēmumi, kas nav att. uz ien. nod. aprēķ.")
      iCol = 210
      IGrid1.Cols.Add("18", "KOPĀ")
      iCol = 220
      IGrid1.Cols.Add("19", "Izdevumi, kas saistīti ar lauksaimn. ražošanu")

      iCol = 230
      IGrid1.Cols.Add("20", "Izdevumi, kas saistīti ar citiem saimn. d. veidiem")
      iCol = 240
      IGrid1.Cols.Add("21", "Proporc. sadalāmie izdevumi")
      iCol = 250
      IGrid1.Cols.Add("22", "ar saimn. darbību nesaistītās izmaksas")
      iCol = 260
      IGrid1.Cols.Add("23", "Izdevumi, kas nav attiec. uz ienāk. nod. aprēķ.")
      iCol = 270
      IGrid1.Cols.Add("24", "KOPĀ")


      iCol = 280
      ' Each amount column, indices 6 to 24, gets a decimal zero as its tag.
      For k = 6 To 24
        iCol = 290
        IGrid1.Cols(k).Tag = 0D
        iCol = 300
      Next k


      iCol = 415
      IGrid1.Header.AllowPress = False

      iCol = 440
      IGrid1.Header.AutoHeight()

      '=======formati
      iCol = 470
      For k = 6 To 24
        iCol = 480
        IGrid1.Cols(k).CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        iCol = 490
        ' The third format section is a space, so zero amounts show as blank cells while negatives
        ' show a leading minus.
        IGrid1.Cols(k).CellStyle.FormatString = "{0:0.00;-0.00; }"
        iCol = 500
      Next k

      iCol = 510
      IGrid1.Cols("IenApgr").CellStyle.BackColor = Color.Lime
      iCol = 520
      IGrid1.Cols("18").CellStyle.BackColor = Color.Lime
      iCol = 530
      IGrid1.Cols("24").CellStyle.BackColor = Color.Yellow

      iCol = 560
      ' Integer index 1 is the column keyed "2", which holds the document date.
      IGrid1.Cols(1).CellStyle.FormatString = "{0:dd.MM.yyyy}"
      '==================
      iCol = 1010
      ' The year list runs from 2022 to next year.
      For i = 2022 To Now.Year + 1
        iCol = 1011
        CBgads.Items.Add(CStr(i))
        iCol = 1012
      Next i
      ' The default period is the previous calendar month: in January that is December of the year
      ' before, otherwise the current year and the month before.
      If Now.Month = 1 Then
        CBgads.Text = Now.Year - 1
      Else
        CBgads.Text = Now.Year
      End If
      For i = 1 To 12
        CBmenesis.Items.Add(New Zalktis_Citi.ComboIeraksts(i, Zalktis_Citi.Dažādi.Menesis(i)))
      Next i
      iCol = 1033
      If Now.Month = 1 Then
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(CBmenesis, 12)
      Else
        Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(CBmenesis, Now.Month - 1)
      End If

    Catch ex As Exception
      Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Load", Zalktis_Ex.Logs.Channels.FileDbPaz)
    End Try
  End Sub

  Private Sub IGrid1_BeforeCommitEdit1(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
    Dim iCol As Integer
    Try
      iCol = 20
      ' Indices above 5 are the amount columns. Non-numeric text commits as 0, and numeric text is
      ' converted to Decimal and passed through Zalktis_Citi.Dažādi.Apalot before it is stored.
      If e.ColIndex > 5 Then
        iCol = 30
        If Not IsNumeric(e.NewText) Then e.NewValue = 0D
        iCol = 40
        If IsNumeric(e.NewText) Then e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
        iCol = 50
      End If
    Catch ex As Exception
      ' The log record carries the column index and the raw text so the failing input can be
      ' traced.
      Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Colindex=" & e.ColIndex & "; e.newtext=" & e.NewText, Zalktis_Ex.Logs.Channels.FileDbPaz)
    End Try
  End Sub

  Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
    Close()
  End Sub

  Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
    Dim iCol As Integer
    Try
      Cursor.Current = Cursors.WaitCursor
      iCol = 100
      ' Runs the arSaimnZurnals_2022 report and shows its document in a new frmpirmsdruka preview
      ' through Zalktis_Citi.Dažādi.ParaditF. Finally restores the default cursor whether or not
      ' this fails.
      Dim frmDruka As New frmpirmsdruka
      iCol = 110
      Dim Report As New arSaimnZurnals_2022
      iCol = 120
      Report.Run()
      iCol = 130
      frmDruka.Viewer1.Document = Report.Document
      iCol = 150
      Zalktis_Citi.Dažādi.ParaditF(frmDruka)
      Cursor.Current = Cursors.WaitCursor
      iCol = 200
      iCol = 210
      iCol = 220
    Catch ex As Exception
      Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "print", Zalktis_Ex.Logs.Channels.FileDbPaz)

    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Dim iCol As Integer

    Try
      iCol = 20
      Cursor.Current = Cursors.WaitCursor
      iCol = 100
      ' Runs two reports, arSaimnZurnals1_2022 and arSaimnZurnals2_2022, each into its own preview
      ' form. Both reports run before either form is shown, so a failure in the second report
      ' means neither preview appears.
      Dim frmDruka As New frmpirmsdruka
      iCol = 101
      Dim frmDruka1 As New frmpirmsdruka
      iCol = 110
      Dim Report As New arSaimnZurnals1_2022
      iCol = 111
      Dim Report1 As New arSaimnZurnals2_2022
      iCol = 120
      Report.Run()
      iCol = 121
      Report1.Run()
      iCol = 140
      frmDruka.Viewer1.Document = Report.Document
      iCol = 141
      frmDruka1.Viewer1.Document = Report1.Document
      iCol = 170
      Zalktis_Citi.Dažādi.ParaditF(frmDruka)
      iCol = 171
      Zalktis_Citi.Dažādi.ParaditF(frmDruka1)
      Cursor.Current = Cursors.WaitCursor
      iCol = 200
      iCol = 201
      iCol = 210
      iCol = 211
      iCol = 220
      iCol = 221
    Catch ex As Exception
      Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "print", Zalktis_Ex.Logs.Channels.FileDbPaz)

    Finally
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  '=====================================================================================================================================================

End Class
