' Shows a profit-and-loss style statement in an editable grid, with one amount column for a chosen
' date range and one for the same range a year earlier. Load builds the fixed rows, each keyed by
' its item number and carrying a code. Command1_Click fills the leaf rows from
' Zalktis_DB.DatuIegūšana.Atskrindsumma, and Parekinat then derives the subtotal and result rows.
' Hand edits pass through BeforeCommitEdit for numeric cleanup and trigger Parekinat again, while
' RequestEdit keeps the three descriptive columns from being edited. The report buttons copy the
' grid row by row into a DataSet table named Tabula01 and hand it, with company parameters, to a
' FastReport template or to a separate report form.
Imports TenTec.Windows.iGridLib
#Disable Warning IDE1006 ' Benennungsstile
''' <summary>
''' Column order is fixed in Load as Nr, Postenis, Kods, then the two amount columns, which are
''' added fourth and fifth and are reached elsewhere by the indexes 3 and 4 as well as by key.
''' </summary>
Friend Class frmpar001v3
#Enable Warning IDE1006 ' Benennungsstile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows the main form, so frmMain must be
    ''' obtainable through My.Forms whenever this form is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Reloads both amount columns from the database and then recalculates. Only leaf rows are
    ''' fetched; rows 1, 3, 8, 9, 10, 12, 13, 15 and 18 are left for Parekinat. On any exception the
    ''' cursor is reset and the error is logged to the FileDbPaz channel, and the cells filled so
    ''' far stay as they are.
    ''' </summary>
    Private Sub Command1_Click(eventSender As Object, eventArgs As EventArgs) Handles Command1.Click
        Try
            Dim dtm1,
                dtm2 As Date
            dtm1 = DateTimePicker1.Value
            dtm2 = DateTimePicker2.Value

            Me.Cursor = Cursors.WaitCursor
            ' Check2 chooses the display style. With "{0:0.00;-0.00;-}", 1234.4 shows as 1234.40,
            ' -3 as -3.00 and zero as a dash. With "{0:0;-0;-}" the same values show as 1234, -3
            ' and a dash.
            If Check2.Checked = False Then
                IGrid1.Cols("Parskgbeigas").CellStyle.FormatString = "{0:0.00;-0.00;-}"
                IGrid1.Cols("Ieprgbeigas").CellStyle.FormatString = "{0:0.00;-0.00;-}"
            Else
                IGrid1.Cols("Parskgbeigas").CellStyle.FormatString = "{0:0;-0;-}"
                IGrid1.Cols("Ieprgbeigas").CellStyle.FormatString = "{0:0;-0;-}"
            End If

            ' Column 3 gets the picked range and column 4 the same calendar days one year earlier
            ' through AddYears(-1). AddYears maps 29 February to 28 February when the earlier year
            ' is not a leap year.
            For i = 3 To 4

                If i = 3 Then
                    dtm1 = DateTimePicker1.Value
                    dtm2 = DateTimePicker2.Value
                End If
                If i = 4 Then
                    dtm1 = DateTimePicker1.Value.AddYears(-1)
                    dtm2 = DateTimePicker2.Value.AddYears(-1)
                End If

                ' When Check1 is ticked, the end date is moved back one day after the year shift.
                ' This applies to both columns, so each range ends the day before the picked end
                ' date.
                If Check1.CheckState = CheckState.Checked Then
                    dtm2 = dtm2.AddDays(-1)
                End If
                ' The second argument passed to Atskrindsumma equals the row's Kods from Load
                ' without its leading zero: row 1a has Kods 020 and gets 20. A new fetched row
                ' therefore has to match in both places, and its key must be one that Parekinat
                ' reads.
                If Check2.Checked = False Then
                    IGrid1.Cells("1a", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 20, dtm1, dtm2)
                    IGrid1.Cells("1b", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 25, dtm1, dtm2)
                    IGrid1.Cells("1c", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 30, dtm1, dtm2)
                    IGrid1.Cells("2", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 40, dtm1, dtm2)
                    IGrid1.Cells("4", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 60, dtm1, dtm2)
                    IGrid1.Cells("5", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 70, dtm1, dtm2)
                    IGrid1.Cells("6", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 80, dtm1, dtm2)
                    IGrid1.Cells("7", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 90, dtm1, dtm2)
                    IGrid1.Cells("8a", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 110, dtm1, dtm2)
                    IGrid1.Cells("8b", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 120, dtm1, dtm2)
                    IGrid1.Cells("8c", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 130, dtm1, dtm2)
                    IGrid1.Cells("9a", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 150, dtm1, dtm2)
                    IGrid1.Cells("9b", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 160, dtm1, dtm2)
                    IGrid1.Cells("10a", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 180, dtm1, dtm2)
                    IGrid1.Cells("10b", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 190, dtm1, dtm2)
                    IGrid1.Cells("11", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 200, dtm1, dtm2)
                    IGrid1.Cells("12a", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 220, dtm1, dtm2)
                    IGrid1.Cells("12b", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 230, dtm1, dtm2)
                    IGrid1.Cells("14", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 250, dtm1, dtm2)
                    IGrid1.Cells("16", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 270, dtm1, dtm2)
                    IGrid1.Cells("17", i).Value = Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 280, dtm1, dtm2)
                Else
                    IGrid1.Cells("1a", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 20, dtm1, dtm2))
                    IGrid1.Cells("1b", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 25, dtm1, dtm2))
                    IGrid1.Cells("1c", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 30, dtm1, dtm2))
                    IGrid1.Cells("2", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 40, dtm1, dtm2))
                    IGrid1.Cells("4", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 60, dtm1, dtm2))
                    IGrid1.Cells("5", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 70, dtm1, dtm2))
                    IGrid1.Cells("6", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 80, dtm1, dtm2))
                    IGrid1.Cells("7", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 90, dtm1, dtm2))
                    IGrid1.Cells("8a", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 110, dtm1, dtm2))
                    IGrid1.Cells("8b", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 120, dtm1, dtm2))
                    IGrid1.Cells("8c", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 130, dtm1, dtm2))
                    IGrid1.Cells("9a", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 150, dtm1, dtm2))
                    IGrid1.Cells("9b", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 160, dtm1, dtm2))
                    IGrid1.Cells("10a", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 180, dtm1, dtm2))
                    IGrid1.Cells("10b", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 190, dtm1, dtm2))
                    IGrid1.Cells("11", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 200, dtm1, dtm2))
                    IGrid1.Cells("12a", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 220, dtm1, dtm2))
                    IGrid1.Cells("12b", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 230, dtm1, dtm2))
                    IGrid1.Cells("14", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 250, dtm1, dtm2))
                    IGrid1.Cells("16", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 270, dtm1, dtm2))
                    IGrid1.Cells("17", i).Value = 100 * Zalktis_Citi.Dažādi.Apalot(0.01D * Zalktis_DB.DatuIegūšana.Atskrindsumma(211, 280, dtm1, dtm2))
                End If
            Next
            ' Totals are derived only after both columns are filled, because Parekinat reads the
            ' leaf cells of columns 3 and 4.
            Parekinat()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Command1_Click", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the grid from scratch: first the columns, then every row with its key, number,
    ''' caption, code and zero amounts, then the default date range and the sizing. Later code
    ''' addresses rows by key, so the keys used here must match those in Command1_Click and
    ''' Parekinat.
    ''' </summary>
    Private Sub frmpar001v3_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Try

120:        If WindowState = FormWindowState.Normal Then
                ' Only a form in the normal window state is resized. It is placed at 5,5 and made
                ' 100 pixels narrower and shorter than its parent form; a maximized or minimized
                ' form keeps its state.
                Me.SetBounds((5), (5), ParentForm.Width - 100, ParentForm.Height - 100)
            End If

130:        IGrid1.Rows.Clear() 'izdzēš visas rindas
140:        IGrid1.Cols.Clear() 'izdzēš visus stabus
150:        IGrid1.Cols.Add("Nr", "Nr")
160:        IGrid1.Cols.Add("Postenis", "Posteņa nosaukums")
180:        IGrid1.Cols.Add("Kods", "Rindas" & vbNewLine & "kods")
190:        IGrid1.Cols.Add("Parskgbeigas", "Pārskata gada" & vbNewLine & "beigās")
200:        IGrid1.Cols.Add("Ieprgbeigas", "Iepriekšējā pārskata" & vbNewLine & "gada beigās")
201:        IGrid1.Header.Cells(0, "Parskgbeigas").TextAlign = iGContentAlignment.MiddleCenter
202:        IGrid1.Header.Cells(0, "Ieprgbeigas").TextAlign = iGContentAlignment.MiddleCenter
210:        IGrid1.Header.AllowPress = False 'lai kliķis uz kolonas virsraksta nekārtotu pēc tās
220:        IGrid1.SelectionMode = iGSelectionMode.One 'viena šūna pēc klikšķa
230:        IGrid1.RowMode = False
240:        IGrid1.Header.AutoHeight()  'pēc vajadzības paaugstina galvenes augstumu
250:        IGrid1.ReadOnly = False

            ' Column moving is turned off for all five columns, so the displayed order stays the
            ' order in which they were added.
            IGrid1.Cols("Nr").AllowMoving = False
            IGrid1.Cols("Postenis").AllowMoving = False
            IGrid1.Cols("Kods").AllowMoving = False
            IGrid1.Cols("Parskgbeigas").AllowMoving = False
            IGrid1.Cols("Ieprgbeigas").AllowMoving = False

270:        IGrid1.Cols("Nr").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
280:        IGrid1.Cols("Postenis").CellStyle.TextAlign = iGContentAlignment.MiddleLeft
290:        IGrid1.Cols("Kods").CellStyle.TextAlign = iGContentAlignment.MiddleCenter
300:        IGrid1.Cols("Parskgbeigas").CellStyle.TextAlign = iGContentAlignment.MiddleRight
310:        IGrid1.Cols("Ieprgbeigas").CellStyle.TextAlign = iGContentAlignment.MiddleRight
320:        IGrid1.Cols("Parskgbeigas").CellStyle.FormatString = "{0:0.00;-0.00;-}"
330:        IGrid1.Cols("Ieprgbeigas").CellStyle.FormatString = "{0:0.00;-0.00;-}"

            ' Each row is appended and its key is set through the last index, Rows.Count - 1; all
            ' later cell access uses that key. Amount cells start as Decimal zero, so CDec in
            ' Parekinat and in the report code gets a number even before any data is loaded.
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "1"
350:        IGrid1.Cells("1", "Nr").Value = "1"
360:        IGrid1.Cells("1", "Postenis").Value = "Neto apgrozījums"
370:        IGrid1.Cells("1", "Kods").Value = "010"
380:        IGrid1.Cells("1", "Parskgbeigas").Value = 0D
390:        IGrid1.Cells("1", "Ieprgbeigas").Value = 0D
400:        IGrid1.Rows.Add()
            ' Sub-rows get a blank Nr, so only main items show a number; their amounts feed the
            ' parent row in Parekinat.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "1a"
401:        IGrid1.Cells("1a", "Nr").Value = " "
402:        IGrid1.Cells("1a", "Postenis").Value = "a) no lauksaimnieciskās darbības"
403:        IGrid1.Cells("1a", "Kods").Value = "020"
404:        IGrid1.Cells("1a", 3).Value = 0D
405:        IGrid1.Cells("1a", 4).Value = 0D
406:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "1b"
            IGrid1.Cells("1b", "Nr").Value = " "
            IGrid1.Cells("1b", "Postenis").Value = "b) no sniegtajiem būvniecības pakalpojumiem"
            IGrid1.Cells("1b", "Kods").Value = "025"
            IGrid1.Cells("1b", 3).Value = 0D
            IGrid1.Cells("1b", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "1c"
407:        IGrid1.Cells("1c", "Nr").Value = " "
408:        IGrid1.Cells("1c", "Postenis").Value = "c) no citiem pamatdarbības veidiem"
409:        IGrid1.Cells("1c", "Kods").Value = "030"
410:        IGrid1.Cells("1c", 3).Value = 0D
411:        IGrid1.Cells("1c", 4).Value = 0D
412:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "2"
413:        IGrid1.Cells("2", "Nr").Value = "2"
414:        IGrid1.Cells("2", "Postenis").Value = "Pārdotās prod. ražošanas pašizmaksa, pārdoto preču vai sniegto pak.ieg.izmaksas"
415:        IGrid1.Cells("2", "Kods").Value = "040"
416:        IGrid1.Cells("2", 3).Value = 0D
417:        IGrid1.Cells("2", 4).Value = 0D
418:        IGrid1.Rows.Add()
            ' Row 3 is a derived row with a bold caption, and Parekinat overwrites its amounts
            ' from rows 1 and 2.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "3"
470:        IGrid1.Cells("3", "Nr").Value = "3"
480:        IGrid1.Cells("3", "Postenis").Value = "Bruto peļņa vai zaudējumi"
490:        IGrid1.Cells("3", "Postenis").Font = New Font(Me.IGrid1.Font, FontStyle.Bold)
500:        IGrid1.Cells("3", "Kods").Value = "050"
510:        IGrid1.Cells("3", 3).Value = 0D
520:        IGrid1.Cells("3", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "4"
550:        IGrid1.Cells("4", "Nr").Value = "4"
560:        IGrid1.Cells("4", "Postenis").Value = "Pārdošanas izmaksas"
570:        IGrid1.Cells("4", "Kods").Value = "060"
580:        IGrid1.Cells("4", 3).Value = 0D
590:        IGrid1.Cells("4", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "5"
600:        IGrid1.Cells("5", "Nr").Value = "5"
610:        IGrid1.Cells("5", "Postenis").Value = "Administrācijas izmaksas"
620:        IGrid1.Cells("5", "Kods").Value = "070"
630:        IGrid1.Cells("5", 3).Value = 0D
            IGrid1.Cells("5", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "6"
640:        IGrid1.Cells("6", "Nr").Value = "6"
650:        IGrid1.Cells("6", "Postenis").Value = "Pārējie saimnieciskās darbības ieņēmumi"
660:        IGrid1.Cells("6", "Kods").Value = "080"
670:        IGrid1.Cells("6", 3).Value = 0D
680:        IGrid1.Cells("6", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "7"
690:        IGrid1.Cells("7", "Nr").Value = "7"
700:        IGrid1.Cells("7", "Postenis").Value = "Pārējās saimnieciskās darbības izmaksas"
710:        IGrid1.Cells("7", "Kods").Value = "090"
720:        IGrid1.Cells("7", 3).Value = 0D
730:        IGrid1.Cells("7", 4).Value = 0D
740:        IGrid1.Rows.Add()
            ' Row 8 holds the sum of 8a, 8b and 8c. A value typed into it is accepted, but it is
            ' replaced when Parekinat runs after the edit.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "8"
750:        IGrid1.Cells("8", "Nr").Value = "8"
760:        IGrid1.Cells("8", "Postenis").Value = "Ieņēmumi no līdzdalības:"
770:        IGrid1.Cells("8", "Kods").Value = "100"
780:        IGrid1.Cells("8", 3).Value = 0D
790:        IGrid1.Cells("8", 4).Value = 0D

            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "8a"
791:        IGrid1.Cells("8a", "Nr").Value = " "
792:        IGrid1.Cells("8a", "Postenis").Value = "a) radniecīgo sabiedrību kapitālā"
793:        IGrid1.Cells("8a", "Kods").Value = "110"
794:        IGrid1.Cells("8a", 3).Value = 0D
795:        IGrid1.Cells("8a", 4).Value = 0D
796:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "8b"
797:        IGrid1.Cells("8b", "Nr").Value = " "
798:        IGrid1.Cells("8b", "Postenis").Value = "b) asociēto sabiedrību kapitālā"
799:        IGrid1.Cells("8b", "Kods").Value = "120"
800:        IGrid1.Cells("8b", 3).Value = 0D
801:        IGrid1.Cells("8b", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "8c"
802:        IGrid1.Cells("8c", "Nr").Value = " "
803:        IGrid1.Cells("8c", "Postenis").Value = "c) citu sabiedrību kapitālā"
804:        IGrid1.Cells("8c", "Kods").Value = "130"
805:        IGrid1.Cells("8c", 3).Value = 0D
806:        IGrid1.Cells("8c", 4).Value = 0D

808:        IGrid1.Rows.Add()
            ' Row 9 is recomputed as 9a plus 9b, in the same way as row 8.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "9"
809:        IGrid1.Cells("9", "Nr").Value = "9"
810:        IGrid1.Cells("9", "Postenis").Value = "Ieņēmumi no pārējiem vērtspapīriem un aizdevumiem, kas veidojuši ilgtermiņa fin.ieguldījumus:"
820:        IGrid1.Cells("9", "Kods").Value = "140"
830:        IGrid1.Cells("9", 3).Value = 0D
840:        IGrid1.Cells("9", 4).Value = 0D
850:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "9a"
851:        IGrid1.Cells("9a", "Nr").Value = " "
852:        IGrid1.Cells("9a", "Postenis").Value = "a) no radniecīgajām sabiedrībām"
853:        IGrid1.Cells("9a", "Kods").Value = "150"
854:        IGrid1.Cells("9a", 3).Value = 0D
855:        IGrid1.Cells("9a", 4).Value = 0D
856:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "9b"
857:        IGrid1.Cells("9b", "Nr").Value = " "
858:        IGrid1.Cells("9b", "Postenis").Value = "b) no asociētajām sabiedrībām un citām sabiedrībām, kā arī no vērtsp. un citiem ilgt.debitoriem"
859:        IGrid1.Cells("9b", "Kods").Value = "160"
860:        IGrid1.Cells("9b", 3).Value = 0D
861:        IGrid1.Cells("9b", 4).Value = 0D
            IGrid1.Rows.Add()
            ' Row 10 is recomputed as 10a plus 10b.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "10"
869:        IGrid1.Cells("10", "Nr").Value = "10"
870:        IGrid1.Cells("10", "Postenis").Value = "Pārējie procentu ieņēmumi un tamlīdzīgi ieņēmumi:"
880:        IGrid1.Cells("10", "Kods").Value = "170"
890:        IGrid1.Cells("10", 3).Value = 0D
900:        IGrid1.Cells("10", 4).Value = 0D
910:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "10a"
911:        IGrid1.Cells("10a", "Nr").Value = " "
912:        IGrid1.Cells("10a", "Postenis").Value = "a) no radniecīgajām sabiedrībām"
913:        IGrid1.Cells("10a", "Kods").Value = "180"
914:        IGrid1.Cells("10a", 3).Value = 0D
915:        IGrid1.Cells("10a", 4).Value = 0D
916:        IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "10b"
917:        IGrid1.Cells("10b", "Nr").Value = " "
918:        IGrid1.Cells("10b", "Postenis").Value = "b) no citām personām"
919:        IGrid1.Cells("10b", "Kods").Value = "190"
920:        IGrid1.Cells("10b", 3).Value = 0D
921:        IGrid1.Cells("10b", 4).Value = 0D
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "11"
929:        IGrid1.Cells("11", "Nr").Value = "11"
930:        IGrid1.Cells("11", "Postenis").Value = "Ilgtermiņa un īstermiņa finansu ieguldījumu vērtības samazinājuma korekcijas"
940:        IGrid1.Cells("11", "Kods").Value = "200"
950:        IGrid1.Cells("11", 3).Value = 0D
960:        IGrid1.Cells("11", 4).Value = 0D
            IGrid1.Rows.Add()
            ' Row 12 is recomputed as 12a plus 12b before row 13 reads it.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "12"
970:        IGrid1.Cells("12", "Nr").Value = "12"
980:        IGrid1.Cells("12", "Postenis").Value = "Procentu maksājumi un tamlīdzīgas izmaksas:"
990:        IGrid1.Cells("12", "Kods").Value = "210"
1000:       IGrid1.Cells("12", 3).Value = 0D
1010:       IGrid1.Cells("12", 4).Value = 0D
1020:       IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "12a"
1021:       IGrid1.Cells("12a", "Nr").Value = " "
1022:       IGrid1.Cells("12a", "Postenis").Value = "a) radniecīgajām sabiedrībām"
1023:       IGrid1.Cells("12a", "Kods").Value = "220"
1024:       IGrid1.Cells("12a", 3).Value = 0D
1025:       IGrid1.Cells("12a", 4).Value = 0D
1026:       IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "12b"
1027:       IGrid1.Cells("12b", "Nr").Value = " "
1028:       IGrid1.Cells("12b", "Postenis").Value = "b) citām personām"
1029:       IGrid1.Cells("12b", "Kods").Value = "230"
1030:       IGrid1.Cells("12b", 3).Value = 0D
1031:       IGrid1.Cells("12b", 4).Value = 0D
1032:       IGrid1.Rows.Add()
            ' Row 13 is bold and is computed from rows 3 through 12.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "13"
1039:       IGrid1.Cells("13", "Nr").Value = "13"
1040:       IGrid1.Cells("13", "Postenis").Value = "Peļņa vai zaudējumi pirms uzņēmumu ienākuma nodokļa"
1050:       IGrid1.Cells("13", "Postenis").Font = New Font(Me.IGrid1.Font, FontStyle.Bold)
1060:       IGrid1.Cells("13", "Kods").Value = "240"
1070:       IGrid1.Cells("13", 3).Value = 0D
1080:       IGrid1.Cells("13", 4).Value = 0D
1090:       IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "14"
1100:       IGrid1.Cells("14", "Nr").Value = "14"
1110:       IGrid1.Cells("14", "Postenis").Value = "Uzņēmumu ienākuma nodoklis par pārskata gadu"
1120:       IGrid1.Cells("14", "Kods").Value = "250"
1130:       IGrid1.Cells("14", 3).Value = 0D
1140:       IGrid1.Cells("14", 4).Value = 0D
            IGrid1.Rows.Add()
            ' Row 15 has no bold caption but is still derived, as row 13 plus row 14.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "15"
1150:       IGrid1.Cells("15", "Nr").Value = "15"
1160:       IGrid1.Cells("15", "Postenis").Value = "Peļņa vai zaudējumi pēc uzņēmumu ienakuma nodokļa aprēķināšanas"
1170:       IGrid1.Cells("15", "Kods").Value = "260"
1180:       IGrid1.Cells("15", 3).Value = 0D
1190:       IGrid1.Cells("15", 4).Value = 0D
1200:       IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "16"
1210:       IGrid1.Cells("16", "Nr").Value = "16"
1220:       IGrid1.Cells("16", "Postenis").Value = "Ieņēmumi vai izmaksas no atliktā nodokļa aktīvu vai saistību atlikumu izmaiņām"
1240:       IGrid1.Cells("16", "Kods").Value = "270"
1250:       IGrid1.Cells("16", 3).Value = 0D
1260:       IGrid1.Cells("16", 4).Value = 0D
1270:       IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "17"
1280:       IGrid1.Cells("17", "Nr").Value = "17"
1290:       IGrid1.Cells("17", "Postenis").Value = "Ārkārtas dividendes"
1300:       IGrid1.Cells("17", "Kods").Value = "280"
1310:       IGrid1.Cells("17", 3).Value = 0D
1320:       IGrid1.Cells("17", 4).Value = 0D
1460:       IGrid1.Rows.Add()
            ' Row 18 is the final result: the sum of rows 15, 16 and 17.
            IGrid1.Rows(IGrid1.Rows.Count - 1).Key = "18"
1470:       IGrid1.Cells("18", "Nr").Value = "18"
1480:       IGrid1.Cells("18", "Postenis").Value = "Pārskata gada peļņa vai zaudējumi"
1490:       IGrid1.Cells("18", "Postenis").Font = New Font(Me.IGrid1.Font, FontStyle.Bold)
1500:       IGrid1.Cells("18", "Kods").Value = "290"
1510:       IGrid1.Cells("18", 3).Value = 0D
1520:       IGrid1.Cells("18", 4).Value = 0D

1530:       DateTimePicker2.Value = Date.Now
1540:       DateTimePicker1.Value = New Date(Now.Year, 1, 1)
1550:       IGrid1.Cols("Nr").AutoWidth()
1560:       IGrid1.Cols("Postenis").AutoWidth()
1580:       IGrid1.Cols("Kods").AutoWidth()
1590:       IGrid1.Cols(3).AutoWidth()
1600:       IGrid1.Cols(4).AutoWidth()

            ' Row heights are recalculated after the column widths are set, so long captions get
            ' the room they need.
            IGrid1.Rows.AutoHeight()

        Catch ex As Exception
            ' A failure during the build is logged, and the form stays open with whatever rows
            ' were created.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Load", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes every derived row in both amount columns by plain addition, so cost rows have to
    ''' carry their own sign. With 1a=100, 1b=50, 1c=0 and row 2=-90, row 1 becomes 150 and row 3
    ''' becomes 60. CDec turns an empty cell into 0. Cell text that is not a number throws, the
    ''' error is logged, and the rows after it keep their old totals.
    ''' </summary>
    Private Sub Parekinat()
        Try
            For col As Integer = 3 To 4
                IGrid1.Cells("1", col).Value = CDec(IGrid1.Cells("1a", col).Value) + CDec(IGrid1.Cells("1b", col).Value) + CDec(IGrid1.Cells("1c", col).Value)
                IGrid1.Cells("8", col).Value = CDec(IGrid1.Cells("8a", col).Value) + CDec(IGrid1.Cells("8b", col).Value) + CDec(IGrid1.Cells("8c", col).Value)
                IGrid1.Cells("9", col).Value = CDec(IGrid1.Cells("9a", col).Value) + CDec(IGrid1.Cells("9b", col).Value)
                IGrid1.Cells("10", col).Value = CDec(IGrid1.Cells("10a", col).Value) + CDec(IGrid1.Cells("10b", col).Value)
                IGrid1.Cells("12", col).Value = CDec(IGrid1.Cells("12a", col).Value) + CDec(IGrid1.Cells("12b", col).Value)

                ' Order matters: subtotals 1, 8, 9, 10 and 12 come first because rows 3 and 13
                ' read them, then 13 feeds 15 and 15 feeds 18. In another order, a total would be
                ' built from values left by the previous run.
                IGrid1.Cells("3", col).Value = CDec(IGrid1.Cells("1", col).Value) + CDec(IGrid1.Cells("2", col).Value)
                IGrid1.Cells("13", col).Value = CDec(IGrid1.Cells("3", col).Value) + CDec(IGrid1.Cells("4", col).Value) + CDec(IGrid1.Cells("5", col).Value) + CDec(IGrid1.Cells("6", col).Value) + CDec(IGrid1.Cells("7", col).Value) + CDec(IGrid1.Cells("8", col).Value) + CDec(IGrid1.Cells("9", col).Value) + CDec(IGrid1.Cells("10", col).Value) + CDec(IGrid1.Cells("11", col).Value) + CDec(IGrid1.Cells("12", col).Value)

                IGrid1.Cells("15", col).Value = CDec(IGrid1.Cells("13", col).Value) + CDec(IGrid1.Cells("14", col).Value)
                IGrid1.Cells("18", col).Value = CDec(IGrid1.Cells("15", col).Value) + CDec(IGrid1.Cells("16", col).Value) + CDec(IGrid1.Cells("17", col).Value)
            Next
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Parekinat", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the start no later than the end by pushing the end date up to the start date. Setting
    ''' DateTimePicker2 here raises its own ValueChanged, which finds the two dates equal and
    ''' changes nothing.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the start-date handler: an end date earlier than the start pulls the start down to
    ''' it.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker2.Value < DateTimePicker1.Value Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs after every committed cell edit, so the derived rows reflect the new value at once.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        Parekinat()
    End Sub

    ''' <summary>
    ''' Cleans values typed into the amount columns before they are stored. Text that IsNumeric
    ''' rejects becomes 0, and numeric text is converted with CDec and passed through Apalot. The
    ''' descriptive columns are skipped, and RequestEdit already keeps them from opening an editor.
    ''' </summary>
    Private Sub IGrid1_BeforeCommitEdit1(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGBeforeCommitEditEventArgs) Handles IGrid1.BeforeCommitEdit
        Try
            If IGrid1.Cols(e.ColIndex).Key = "Nr" Or IGrid1.Cols(e.ColIndex).Key = "Postenis" Or IGrid1.Cols(e.ColIndex).Key = "Kods" Then
            Else
                If Not IsNumeric(e.NewText) Then e.NewValue = 0
                If IsNumeric(e.NewText) Then
                    e.NewValue = Zalktis_Citi.Dažādi.Apalot(CDec(e.NewText))
                End If

            End If
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "e.colindex" & e.ColIndex.ToString() & "; e.NewText=" & e.NewText, Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Cancels the default edit for Nr, Postenis and Kods, so only the two amount columns can be
    ''' edited; derived rows remain editable, but Parekinat overwrites them.
    ''' </summary>
    Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid1.RequestEdit

        Try
            If IGrid1.Cols(e.ColIndex).Key = "Nr" Or IGrid1.Cols(e.ColIndex).Key = "Postenis" Or IGrid1.Cols(e.ColIndex).Key = "Kods" Then
                e.DoDefault = False
            End If

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "e.colindex=" & e.ColIndex, Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

    End Sub


    ''' <summary>
    ''' Loads the template stored under the key fr_par001v3, fills Tabula01 from the grid and passes
    ''' the report to ReportSystem.FReport_Design with the same key. Amounts are copied as the
    ''' cells' formatted Text, so the report receives exactly what the grid shows, including a dash
    ''' for zero and the decimal style chosen by Check2.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim lWord As String
            lWord = "fr_par001v3"
            Dim pw As String
            pw = Zalktis_Citi.ReportSystem.GetFileString(lWord)
            Dim rp As New FastReport.Report
            rp.LoadFromString(pw)

            Dim DS As New DataSet
            DS.Tables.Add(New DataTable)
            DS.Tables(0).TableName = "Tabula01"
            DS.Tables("Tabula01").Columns.Add("nr", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Postenis", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Kods", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Parskgbeigas", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Ieprgbeigas", Type.GetType("System.String"))

            Dim DR As DataRow
            ' Rows are read by index from 0 to Count - 1, so the report follows the grid's row
            ' order.
            For i = 0 To IGrid1.Rows.Count - 1
                DR = DS.Tables("Tabula01").NewRow
                DR("Nr") = Convert.ToString(IGrid1.Cells(i, "Nr").Value)
                DR("Postenis") = Convert.ToString(IGrid1.Cells(i, "Postenis").Value)
                DR("Kods") = Convert.ToString(IGrid1.Cells(i, "Kods").Value)
                DR("Parskgbeigas") = IGrid1.Cells(i, "Parskgbeigas").Text
                DR("Ieprgbeigas") = IGrid1.Cells(i, "Ieprgbeigas").Text
                DS.Tables("Tabula01").Rows.Add(DR)
            Next
            ' RegisterData only adds the DataSet to the report; enabling the Tabula01 data source
            ' makes it usable by the template's bands.
            rp.RegisterData(DS)
            rp.GetDataSource("Tabula01").Enabled = True

            ' Header values come from GetAtslega lookups. The address joins street, city and
            ' postal code with commas, and the period prints both picker dates in the dd.MM.yyyy
            ' pattern.
            rp.SetParameterValue("Name", Zalktis_DB.DatuIegūšana.GetAtslega("Company"))
            rp.SetParameterValue("Adrese", "Adrese:" & Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID"))
            rp.SetParameterValue("Regnr", "Reģistrācijas numurs: " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR"))
            rp.SetParameterValue("Periods", "Periods no " & DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & DateTimePicker2.Value.ToString("dd.MM.yyyy"))

            Zalktis_Citi.ReportSystem.FReport_Design(lWord, rp)

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Button4_Click", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the report arpar001v3_atsifr, runs it and shows its document in a frmpirmsdruka
    ''' viewer through ParaditF. Error handling uses On Error GoTo, which jumps to L0, instead of
    ''' Try.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

10:     On Error GoTo L0

100:    Dim fr As New frmpirmsdruka

110:    Dim rp As New arpar001v3_atsifr

120:    rp.Run()

130:    fr.Viewer1.Document = rp.Document

150:    Zalktis_Citi.Dažādi.ParaditF(fr)


9000:   Exit Sub
' Passes the form name, a label, Erl and the Err fields to Kluda, then clears the error state so
' the Sub ends normally.
L0:
9010:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)

9020:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Sends the Tabula01 data straight to the printer with rp.Print, with no design step. Unlike
    ''' Button1_Click, the amount columns are Decimal and are filled from the cell Value through
    ''' CDec, so formatting is left to the template and an empty cell becomes 0.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        '===============Drukā

        Try
            Dim lWord As String
            lWord = "fr_par001v3"
            Dim pw As String
            pw = Zalktis_Citi.ReportSystem.GetFileString(lWord)
            Dim rp As New FastReport.Report
            rp.LoadFromString(pw)

            Dim DS As New DataSet
            DS.Tables.Add(New DataTable)
            DS.Tables(0).TableName = "Tabula01"
            DS.Tables("Tabula01").Columns.Add("nr", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Postenis", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("Kods", Type.GetType("System.String"))
            DS.Tables("Tabula01").Columns.Add("parskgbeigas", Type.GetType("System.Decimal"))
            DS.Tables("Tabula01").Columns.Add("ieprgbeigas", Type.GetType("System.Decimal"))


            Dim DR As DataRow
            For i = 0 To IGrid1.Rows.Count - 1
                DR = DS.Tables("Tabula01").NewRow
                DR("Nr") = Convert.ToString(IGrid1.Cells(i, "Nr").Value)
                DR("Postenis") = Convert.ToString(IGrid1.Cells(i, "Postenis").Value)
                DR("Kods") = Convert.ToString(IGrid1.Cells(i, "Kods").Value)
                DR("Parskgbeigas") = CDec(IGrid1.Cells(i, "Parskgbeigas").Value)
                DR("Ieprgbeigas") = CDec(IGrid1.Cells(i, "Ieprgbeigas").Value)
                DS.Tables("Tabula01").Rows.Add(DR)
            Next
            rp.RegisterData(DS)
            rp.GetDataSource("Tabula01").Enabled = True

            rp.SetParameterValue("Name", Zalktis_DB.DatuIegūšana.GetAtslega("Company"))
            rp.SetParameterValue("Adrese", "Adrese:" & Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID"))
            rp.SetParameterValue("Regnr", "Reģistrācijas numurs: " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR"))
            rp.SetParameterValue("Periods", "Periods no " & DateTimePicker1.Value.AddDays(1).ToString("dd.MM.yyyy") & " līdz " & DateTimePicker2.Value.AddDays(1).ToString("dd.MM.yyyy"))

            rp.Print()

        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Button2_Click", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
