''' <summary>
''' Builds a VAT journal grid for one chosen month from posted accounting documents and offers
''' printable reports of it. Command1_Click builds one Access SQL query whose amount columns come
''' from Aprekinatsub1. That helper turns the accounts configured for each report line into a
''' conditional SUM. The matching rows are loaded into IGrid1, which frmPVNzurn_v2_Load lays out as
''' 34 columns keyed "1" to "34", so key n sits at index n-1. Parekinat_kopsummas then adds per-row
''' totals and a final totals row. The edit handlers rely on that totals row always being the last
''' row.
''' </summary>
Friend Class frmPVNzurn_v2
    ''' <summary>
    ''' Refills the grid for the month in DateTimePicker1, numbers documents continuously from
    ''' January of that year, and finally appends the totals row through Parekinat_kopsummas.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        On Error GoTo ErrorHandler

        Cursor = Cursors.WaitCursor

        ' Clearing here also removes the previous totals row, so Parekinat_kopsummas can append a
        ' fresh one at the end.
        IGrid1.Rows.Clear()

        Dim R, i As Integer
        Dim SQL1 As String
        Dim savaR As OleDb.OleDbDataReader = Nothing
        Dim gridUpdating As Boolean = False

        ' This command runs only the main query; each Aprekinatsub1 call opens and closes its own
        ' command and reader while SQL1 is being assembled, before savaR is opened.
        Using cmd As New OleDb.OleDbCommand("", DBcnn)

            ' Resets the Tag of column indexes 6 through 23, which are the columns keyed "7" to
            ' "24".
            For R = 6 To 23
                IGrid1.Cols(R).Tag = 0D
            Next

            ' R is reused from here on as the running sequence number written to column "1".
            R = 0

            ' The non-amount columns are also listed in GROUP BY below, so the query yields one
            ' row per Hrono document with its Hronokont lines summed.
            SQL1 = "SELECT Hrono.HronoID AS HronoID, Datums, Sagdatums, Name, Vards, PvnNr, Pamatojums, " &
                " Hrono.Rezerve1 AS Serija, Docnr, DocName, "

            SQL1 = SQL1 & Aprekinatsub1(8, "KKonts", "R8") & ", "
            SQL1 = SQL1 & Aprekinatsub1(9, "KKonts", "R9") & ", "
            SQL1 = SQL1 & Aprekinatsub1(10, "KKonts", "R10") & ", "
            SQL1 = SQL1 & Aprekinatsub1(12, "KKonts", "R12") & ", "
            SQL1 = SQL1 & Aprekinatsub1(13, "KKonts", "R13") & ", "
            SQL1 = SQL1 & Aprekinatsub1(14, "KKonts", "R14") & ", "
            SQL1 = SQL1 & Aprekinatsub1(15, "KKonts", "R15") & ", "
            SQL1 = SQL1 & Aprekinatsub1(16, "KKonts", "R16") & ", "
            SQL1 = SQL1 & Aprekinatsub1(17, "KKonts", "R17") & ", "
            SQL1 = SQL1 & Aprekinatsub1(18, "KKonts", "R18") & ", "
            SQL1 = SQL1 & Aprekinatsub1(19, "KKonts", "R19") & ", "
            SQL1 = SQL1 & Aprekinatsub1(20, "DKonts", "R20") & ", "
            SQL1 = SQL1 & Aprekinatsub1(22, "DKonts", "R22") & ", "
            SQL1 = SQL1 & Aprekinatsub1(23, "DKonts", "R23") & ", "
            SQL1 = SQL1 & Aprekinatsub1(24, "DKonts", "R24") & ", "
            SQL1 = SQL1 & Aprekinatsub1(25, "DKonts", "R25") & ", "
            SQL1 = SQL1 & Aprekinatsub1(26, "DKonts", "R26") & ", "
            SQL1 = SQL1 & Aprekinatsub1(27, "DKonts", "R27") & ", "
            SQL1 = SQL1 & Aprekinatsub1(28, "DKonts", "R28") & ", "
            SQL1 = SQL1 & Aprekinatsub1(29, "DKonts", "R29") & ", "
            SQL1 = SQL1 & Aprekinatsub1(30, "DKonts", "R30")

            ' The filter takes every posted document (Kontets = 1) of the selected year up to and
            ' including the selected month; for a March selection it returns January, February and
            ' March, compared as two-digit month strings.
            SQL1 = SQL1 & " FROM Hrono, Hronokont, Personal " &
            " WHERE Hrono.HronoID = Hronokont.HronoID " &
            " AND FORMAT(Datums,'YYYY') = '" & DateTimePicker1.Value.ToString("yyyy") & "'" &
            "  AND FORMAT(Datums,'MM') <= '" & DateTimePicker1.Value.ToString("MM") & "'" &
            "  AND Kontets = 1" &
            " AND Hrono.PersonalID = Personal.PersonalID " &
            " GROUP BY Hrono.HronoID, Datums, Sagdatums, Name, Vards, PvnNr, Pamatojums, " &
        " Hrono.Rezerve1, Docnr, DocName, Kontets " &
            " ORDER BY Datums, Hrono.HronoID"

            ' gridUpdating records that BeginUpdate is active, so the error handler knows whether
            ' EndUpdate still has to be called.
            IGrid1.BeginUpdate()
            gridUpdating = True

            cmd.CommandText = SQL1
            savaR = cmd.ExecuteReader

            While savaR.Read
                ' A document is kept only if at least one report line is nonzero; absolute values
                ' stop amounts from cancelling out, so +100 in R8 and -100 in R16 give 200, not 0.
                If Math.Abs(CDec(savaR("R8"))) + Math.Abs(CDec(savaR("R9"))) + Math.Abs(CDec(savaR("R10"))) + Math.Abs(CDec(savaR("R12"))) + Math.Abs(CDec(savaR("R13"))) + Math.Abs(CDec(savaR("R14"))) + Math.Abs(CDec(savaR("R15"))) + Math.Abs(CDec(savaR("R16"))) + Math.Abs(CDec(savaR("R17"))) + Math.Abs(CDec(savaR("R18"))) + Math.Abs(CDec(savaR("R19"))) + Math.Abs(CDec(savaR("R20"))) + Math.Abs(CDec(savaR("R22"))) + Math.Abs(CDec(savaR("R23"))) + Math.Abs(CDec(savaR("R24"))) + Math.Abs(CDec(savaR("R25"))) + Math.Abs(CDec(savaR("R26"))) + Math.Abs(CDec(savaR("R27"))) + Math.Abs(CDec(savaR("R28"))) + Math.Abs(CDec(savaR("R29"))) + Math.Abs(CDec(savaR("R30"))) > 0 Then
                    ' The counter advances for qualifying documents of earlier months too. If
                    ' January and February yield 5 such documents, the first March row is numbered
                    ' 6.
                    R = R + 1
                    ' Only documents whose month and year equal the picker's are shown; earlier
                    ' months only advance R.
                    If DateTimePicker1.Value.ToString("MMyyyy") = CDate(savaR("Datums")).ToString("MMyyyy") Then
                        IGrid1.Rows.Add()

                        ' Loop indexes are column positions, not keys: index 7 to 30 covers keys
                        ' "8" to "31", and index 10 (key "11", a String column) is left unset.
                        For i = 7 To 30
                            If i <> 10 Then IGrid1.Cells(IGrid1.Rows.Count - 1, i).Value = 0D
                        Next i

                        ' Key "33" lies outside the loop range, so it is zeroed separately.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "33").Value = 0D

                        IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CDec(R)

                        IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDate(savaR("Datums"))

                        ' The document column joins name, series and number, followed by the
                        ' document date (Sagdatums) as dd.MM.yyyy.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(savaR("DocName")) & " " & CStr(savaR("Serija")) & " " & CStr(savaR("DocNr")) & ", " & CDate(savaR("Sagdatums")).ToString("dd.MM.yyyy")


                        IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = CStr(savaR("Name")) & " " & CStr(savaR("Vards"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = CStr(savaR("PVNnr"))

                        IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = savaR("Pamatojums").ToString

                        ' The document ID is stored as text in the String column "7".
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = CStr(savaR("HronoID"))
                        '****** Aprēķināt ieņēmumus bez PVN
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = CDec(savaR("R8"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CDec(savaR("R9"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = CDec(savaR("R10"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "12").Value = CDec(savaR("R12"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "13").Value = CDec(savaR("R13"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "14").Value = CDec(savaR("R14"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "15").Value = CDec(savaR("R15"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "16").Value = CDec(savaR("R16"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "17").Value = CDec(savaR("R17"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "18").Value = CDec(savaR("R18"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "19").Value = CDec(savaR("R19"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "20").Value = CDec(savaR("R20"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "22").Value = CDec(savaR("R22"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "23").Value = CDec(savaR("R23"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "24").Value = CDec(savaR("R24"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "25").Value = CDec(savaR("R25"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "26").Value = CDec(savaR("R26"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "27").Value = CDec(savaR("R27"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "28").Value = CDec(savaR("R28"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "29").Value = CDec(savaR("R29"))
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "30").Value = CDec(savaR("R30"))

                        ' The two free-text columns start empty.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "32").Value = ""
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "34").Value = ""

                    End If
                End If
            End While
            ' Row totals and the summary row are added while BeginUpdate is still active, so the
            ' grid repaints once.
            Parekinat_kopsummas()


            IGrid1.EndUpdate()
            gridUpdating = False

            ' The reader is closed before the Using block disposes its command.
            savaR.Close()
        End Using

        ' Widths and heights are fitted only after all rows, including the totals row, exist.
        IGrid1.Cols("1").AutoWidth()
        IGrid1.Cols("2").AutoWidth()
        IGrid1.Rows.AutoHeight()

Ending:
        Cursor = Cursors.Default
        Exit Sub

' On failure the cursor is restored and the error is logged. A grid update still open is ended,
' and a reader still open is closed, so the form stays usable.
ErrorHandler:
        Cursor = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
        If gridUpdating Then IGrid1.EndUpdate()
        If savaR IsNot Nothing AndAlso Not savaR.IsClosed Then savaR.Close()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns one SELECT-list expression for report line Parskveids of report code 206. It sums
    ''' SummaLVL over posting lines whose konts column holds one of the accounts configured for that
    ''' line, aliased as rinda.
    ''' </summary>
    Function Aprekinatsub1(ByRef Parskveids As Integer, ByRef konts As String, ByRef rinda As String) As String
        On Error GoTo ErrorHandler
        Dim Teksts As String

        Using cmd As New OleDb.OleDbCommand("", DBcnn)

            ' Lists the configured accounts of this report line by joining each report header
            ' (Parskats) to its lines (ParskChild).
            Dim SQLstr As String = "Select Parskkonts FROM Parskats, Parskchild" _
        + " WHERE Parskats.ParskID = ParskChild.ParskID" _
        + " And Parskveids = " & CStr(Parskveids) &
        " And Parskatkods = 206"

            cmd.CommandText = SQLstr
            Dim rst1 As OleDb.OleDbDataReader = cmd.ExecuteReader

            ' With no accounts configured, the column is the constant ccur(0), so the alias still
            ' exists for the reader in Command1_Click.
            If rst1.HasRows = False Then
                Teksts = " ccur(0) As " & rinda & " "
            Else
                Dim pp As String = ""
                While rst1.Read()
                    ' Builds a quoted, comma-separated list with embedded quotes doubled; accounts
                    ' 5721 and 5722 give '5721', '5722'.
                    pp = pp & IIf((pp = ""), "", ", ") & "'" & Replace(CStr(rst1("Parskkonts")), "'", "''") & "'"
                End While
                ' For 8, "KKonts", "R8" this yields SUM(IIF(Hronokont.KKonts IN ('5721',
                ' '5722'),SummaLVL,0)) AS R8.
                Teksts = " SUM(IIF(Hronokont." & konts & " IN (" & pp & "),SummaLVL,0)) AS " & rinda & " "
            End If

            rst1.Close()
        End Using
        Aprekinatsub1 = Teksts

Ending:
        Exit Function

' The error is raised again, so Command1_Click's handler logs it and stops the load.
ErrorHandler:
        Cursor = Cursors.Default
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Sizes the form, chooses a default month, and builds all grid columns with their types,
    ''' alignment and display formats.
    ''' </summary>
    Private Sub frmPVNzurn_v2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        If Me.WindowState = FormWindowState.Normal Then
            ' Bounds are set only when the form is not maximized or minimized.
            Me.SetBounds(0, 0, 716, 455)
        End If

        ' Moves back to the first of the current month; on the 17th, 1 - 17 = -16 days are added.
        ' Ending later sets the value to Now.
        DateTimePicker1.Value = DateAdd(DateInterval.Day, (1 - DateAndTime.Day(Now)), Now)

        ' Columns are rebuilt on each load. Code elsewhere addresses them both by key and by index
        ' (key n = index n-1), so the order of the Add calls matters.
        IGrid1.Rows.Clear()
        IGrid1.Cols.Clear()

        ' One selected whole row at a time; the grid is read-only.
        IGrid1.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.One
        IGrid1.RowMode = True
        IGrid1.ReadOnly = True

        IGrid1.ScrollBarSettings.Opacity = 0.8

        IGrid1.Cols.Add("1", "Kārta")
        IGrid1.Cols.Add("2", "Datums")
        IGrid1.Cols.Add("3", "Nosaukums, nr, datums")
        IGrid1.Cols.Add("4", "Dok. autors")
        IGrid1.Cols.Add("5", "Darījuma partn.PVN reģ.nr.")
        IGrid1.Cols.Add("6", "Apraksts")
        IGrid1.Cols.Add("7", "Anal.r.n.")
        IGrid1.Cols.Add("8", "DV, ar stand.PVN apl.dar.")
        IGrid1.Cols.Add("9", "DV, ar samaz.PVN apl.dar.")
        IGrid1.Cols.Add("10", "DV, ar PVN 0% apl.dar.")
        ' Column "11" is text, so numeric loops and the edit check skip it.
        IGrid1.Cols.Add("11", "DV, ar PVN 0% apl.dar.veids")
        IGrid1.Cols.Add("12", "DV, citās valstīs veikti dar.")
        IGrid1.Cols.Add("13", "DV, neapliek.dar.")
        IGrid1.Cols.Add("14", "DV, ar stand.PVN likmi apl. no ES saņ.pr.")
        IGrid1.Cols.Add("15", "DV, ar samaz.PVN apl. no ES saņ.pr.")
        IGrid1.Cols.Add("16", "PVN, ar stand.PVN apl.dar.")
        IGrid1.Cols.Add("17", "PVN, ar samaz.PVN apl.dar.")
        IGrid1.Cols.Add("18", "PVN, par saņ. pakalp.")
        IGrid1.Cols.Add("19", "PVN, ar stand.PVN no ES saņ.pr.")
        IGrid1.Cols.Add("20", "PVN, ar samaz.PVN no ES saņ.pr.")
        ' Column "21" is not queried; Parekinat_kopsummas fills it.
        IGrid1.Cols.Add("21", "PVN, Kopā")
        IGrid1.Cols.Add("22", "DV, import.pr.")
        IGrid1.Cols.Add("23", "DV, saņ.pr. un pak.iekšz.")
        IGrid1.Cols.Add("24", "DV, saņ.pak. par kuriem PVN jāmaksā saņ.")
        IGrid1.Cols.Add("25", "DV, preces, kas saņ. no ES")
        IGrid1.Cols.Add("26", "PrN par import.pr.")
        IGrid1.Cols.Add("27", "PrN, nod.rēķ.uzr.PVN par pr.un pak.iekšz.")
        IGrid1.Cols.Add("28", "PrN, par saņ.pak.,lik. 92.p. 1.d. 4.p.")
        IGrid1.Cols.Add("29", "PrN, par precēm, kas saņ. no ES")
        IGrid1.Cols.Add("30", "PrN, lauks.izmaksatā PVN 14% ")
        ' Column "31" is likewise computed by Parekinat_kopsummas.
        IGrid1.Cols.Add("31", "PrN, Kopā")
        IGrid1.Cols.Add("32", "Atz.par sam, MU datums un nr.")
        IGrid1.Cols.Add("33", "Atz.par sam., sam.summa ar PVN")
        IGrid1.Cols.Add("34", "Cita info")

        ' Value types make the grid sort and format cells as numbers and dates rather than text.
        IGrid1.Cols("1").CellStyle.ValueType = GetType(Integer)
        IGrid1.Cols("2").CellStyle.ValueType = GetType(Date)
        IGrid1.Cols("3").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("4").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("5").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("6").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("7").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("8").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("9").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("10").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("11").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("12").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("13").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("14").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("15").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("16").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("17").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("18").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("19").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("20").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("21").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("22").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("23").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("24").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("25").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("26").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("27").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("28").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("29").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("30").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("31").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("32").CellStyle.ValueType = GetType(String)
        IGrid1.Cols("33").CellStyle.ValueType = GetType(Decimal)
        IGrid1.Cols("34").CellStyle.ValueType = GetType(String)

        ' Amount columns are right-aligned; column "32" is text and is left out.
        IGrid1.Cols("8").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("9").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("10").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("12").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("13").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("14").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("15").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("16").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("17").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("18").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("19").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("20").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("21").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("22").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("23").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("24").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("25").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("26").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("27").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("28").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("29").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("30").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("31").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        IGrid1.Cols("33").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        ' Backslashes escape the dots so they print literally, for example 05.03.2024.
        IGrid1.Cols("2").CellStyle.FormatString = "{0:dd\.MM\.yyyy}"
        ' Three format sections: positive, negative and zero. 12.5 shows as 12.50, -3 as -3.00,
        ' and 0 as a blank, so zero amounts leave cells empty.
        IGrid1.Cols("8").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("9").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("10").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("12").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("13").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("14").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("15").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("16").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("17").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("18").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("19").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("20").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("21").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("22").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("23").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("24").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("25").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("26").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("27").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("28").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("29").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("30").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("31").CellStyle.FormatString = "{0:0.00;-0.00; }"
        IGrid1.Cols("33").CellStyle.FormatString = "{0:0.00;-0.00; }"

' Reached only after a successful load, since the error handler ends the Sub itself. It sets the
' picker to today and limits how far back a month can be chosen.
Ending:
        DateTimePicker1.Value = Now
        DateTimePicker1.MinDate = #1/1/2013#
        Exit Sub

' Load errors are logged and cleared; the form still opens, possibly with an incomplete column
' layout.
ErrorHandler:
        Cursor = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the row totals "21" and "31" for every row, then appends a lime totals row summing all
    ''' numeric columns. Callers must remove any earlier totals row first, or it would be counted
    ''' again.
    ''' </summary>
    Private Sub Parekinat_kopsummas()
        Dim kolonnasSumma As Decimal
        Dim Kolonna, AR2 As Integer
        On Error GoTo ErrorHandler

        For AR2 = 0 To IGrid1.Rows.Count - 1
            IGrid1.Cells(AR2, "21").Value = CDec(IGrid1.Cells(AR2, "8").Value) + CDec(IGrid1.Cells(AR2, "9").Value) + CDec(IGrid1.Cells(AR2, "10").Value) + CDec(IGrid1.Cells(AR2, "12").Value) + CDec(IGrid1.Cells(AR2, "13").Value) + CDec(IGrid1.Cells(AR2, "14").Value) + CDec(IGrid1.Cells(AR2, "15").Value) + CDec(IGrid1.Cells(AR2, "16").Value) + CDec(IGrid1.Cells(AR2, "17").Value) + CDec(IGrid1.Cells(AR2, "18").Value) + CDec(IGrid1.Cells(AR2, "19").Value) + CDec(IGrid1.Cells(AR2, "20").Value)
            IGrid1.Cells(AR2, "31").Value = CDec(IGrid1.Cells(AR2, "22").Value) + CDec(IGrid1.Cells(AR2, "23").Value) + CDec(IGrid1.Cells(AR2, "24").Value) + CDec(IGrid1.Cells(AR2, "25").Value) + CDec(IGrid1.Cells(AR2, "26").Value) + CDec(IGrid1.Cells(AR2, "27").Value) + CDec(IGrid1.Cells(AR2, "28").Value) + CDec(IGrid1.Cells(AR2, "29").Value) + CDec(IGrid1.Cells(AR2, "30").Value)
        Next

        ' The new row is always last, which is what IGrid1_AfterCommitEdit relies on when removing
        ' it.
        IGrid1.Rows.Add()
        IGrid1.Rows(IGrid1.Rows.Count - 1).CellStyle.BackColor = System.Drawing.Color.Lime

        IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = "Kopā apgrozījums"
        ' Columns "8" to "10" are summed separately so text column "11" is skipped. The inner loop
        ' stops at Count - 2 to leave out the new row.
        For Kolonna = 8 To 10
            For AR2 = 0 To IGrid1.Rows.Count - 2
                kolonnasSumma = kolonnasSumma + CDec(IGrid1.Cells(AR2, Kolonna.ToString).Value)
            Next
            IGrid1.Cells(IGrid1.Rows.Count - 1, Kolonna.ToString).Value = kolonnasSumma
            ' The accumulator is reset per column; otherwise each total would include the previous
            ' columns.
            kolonnasSumma = 0
        Next
        ' The range includes the computed columns "21" and "31"; columns "32" to "34" get no
        ' total.
        For Kolonna = 12 To 31
            For AR2 = 0 To IGrid1.Rows.Count - 2
                kolonnasSumma = kolonnasSumma + CDec(IGrid1.Cells(AR2, Kolonna.ToString).Value)
            Next
            IGrid1.Cells(IGrid1.Rows.Count - 1, Kolonna.ToString).Value = kolonnasSumma
            kolonnasSumma = 0
        Next

Ending:
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Parekinat", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' After a cell edit, the totals row is removed and rebuilt, so row and column totals reflect
    ''' the new value.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        On Error GoTo ErrorHandler

        ' Assumes the last row is the totals row from Parekinat_kopsummas. With a data row in last
        ' place, that data row would be removed instead.
        IGrid1.Rows.RemoveAt(IGrid1.Rows.Count - 1)
        Parekinat_kopsummas()

Ending:
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_AfterCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()


    End Sub

    ''' <summary>
    ''' Normalises edited amounts before they are stored: non-numeric text becomes 0, and numeric
    ''' text goes through Apalot.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit

        On Error GoTo ErrorHandler

        ' Indexes 7 to 30 are keys "8" to "31"; the column keyed "11" keeps free text.
        If e.ColIndex > 6 And e.ColIndex < 31 And e.ColIndex <> IGrid1.Cols("11").Index Then
            ' Exactly one of these two branches runs, so an empty entry stores 0 instead of text
            ' in a Decimal column.
            If Not IsNumeric(e.NewText) Then
                e.NewValue = 0D
            End If

            If IsNumeric(e.NewText) Then
                e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
            End If
        End If


Ending:
        Exit Sub

ErrorHandler:
        Cursor = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid1_BeforeCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Runs the ArPVNzurn_v2 report and shows its rendered document in a frmpirmsdruka viewer form.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        On Error GoTo ErrorHandler

        Dim frmPrint As New frmpirmsdruka
        Dim tmpReport As New ArPVNzurn_v2
        tmpReport.Run()
        frmPrint.Viewer1.Document = tmpReport.Document
        Zalktis_Citi.Dažādi.ParaditF(frmPrint)
        Exit Sub

ErrorHandler:
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Runs two reports and shows each in its own viewer form, with a wait cursor while both
    ''' render.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        On Error GoTo ErrorHandler

        Cursor.Current = Cursors.WaitCursor

        Dim frmPrint As New frmpirmsdruka
        Dim frmPrint2 As New frmpirmsdruka

        Dim tmpReport As New arpvnzurn_v2_1
        Dim tmpReport2 As New arpvnzurn_v2_2

        ' Both reports finish before either form is shown, so the cursor is restored before the
        ' first viewer appears.
        tmpReport.Run()
        tmpReport2.Run()

        frmPrint.Viewer1.Document = tmpReport.Document
        frmPrint2.Viewer1.Document = tmpReport2.Document
        Cursor.Current = Cursors.Default

        Zalktis_Citi.Dažādi.ParaditF(frmPrint)
        Zalktis_Citi.Dažādi.ParaditF(frmPrint2)
        Exit Sub

ErrorHandler:
        Cursor.Current = Cursors.Default
        Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub
End Class
