' Fills a VAT grid for one chosen period and derives its totals from the filled cells. The year
' comes from ComboBox1's text and the period from ComboBox2's index. AprekinatPVN turns these into
' a start and end date and fills each report row with the result of DatuIegūšana.Atskrindsumma for
' those dates. It then calls AprekinatPVNkopsummas, which reads only the cells just written, so
' the totals always follow the fill. Both methods log failures through
' Zalktis_Citi.ErrorSystem.Kluda instead of raising them.
#Region "Imports laiks; datums 08.04.2009 13:54"
Imports System.Data.SqlClient 'Datubāzes klase
Imports Zalktis_Library.Komponentes
Imports TenTec.Windows
Imports Zalktis.Zalktis_DB
#End Region

Partial Friend Class VatReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The period selector, read only by its SelectedIndex: 0 to 11 are months, 12 to 15 are
    ''' quarters and 16 to 17 are half-years.
    ''' </summary>
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its Text is passed as the year to the Date constructors, so text that does not convert to a
    ''' valid year raises an error that goes to ErrorHandler.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Rows are addressed by string keys such as "41" or "P-S". Values go in column 2, 4 or 6,
    ''' depending on the row group.
    ''' </summary>
    Friend WithEvents IGridPVN As TenTec.Windows.iGridLib.iGrid

#Region "Pašsagatavotās funkcijas"

#Region "PVN aprēķināšana"
    ''' <summary>
    ''' Works out the period's first and last date, fills every report row for that range, then runs
    ''' the totals. The grid stays disabled while the cells are written.
    ''' </summary>
    Private Sub AprekinatPVN()
10:     On Error GoTo ErrorHandler

39:     Dim DateFrom, DateTo As Date
40:
41:     Select Case ComboBox2.SelectedIndex
            ' The start month comes from the index. For months it is index+1. For quarters it is
            ' 3*(index-11)-2, so 12→1, 13→4, 14→7 and 15→10. For half-years it is 6*(index-15)-5,
            ' so 16→1 and 17→7.
            Case 0 To 11 'Mēneši
42:             DateFrom = New Date(ComboBox1.Text, ComboBox2.SelectedIndex + 1, 1)
43:         Case 12 To 15 'Ceturksnis
44:             DateFrom = New Date(ComboBox1.Text, 3 * (ComboBox2.SelectedIndex - 11) - 2, 1)
45:         Case 16 To 17 ' Pusgadi
46:             DateFrom = New Date(ComboBox1.Text, 6 * (ComboBox2.SelectedIndex - 15) - 5, 1)
47:         Case Else
48:             MessageBox.Show("Kļūda case izvēlē !!!!")
                ' Leaving here, before the grid is disabled, means an index outside 0 to 17 (for
                ' example -1 when nothing is selected) queries nothing and leaves the grid usable.
                Exit Sub
49:     End Select

60:
61:     Select Case ComboBox2.SelectedIndex
            ' The end date is chosen separately from the start date. Every index that reaches this
            ' point already passed the first Select, so one of the listed cases always matches.
            Case 0 To 11 'Mēneši
62:             Dim A As New Date(ComboBox1.Text, ComboBox2.SelectedIndex + 1, 1)
                ' Moving to the first day of the next month and then stepping back one day gives
                ' the true month end, leap years included. For February 2008 this gives 1 March,
                ' then 29 February.
                A = A.AddMonths(1)
                ' For quarters and half-years the end dates below are fixed calendar month ends.
                ' Only months are calculated this way.
                DateTo = A.AddDays(-1)
63:         Case 12 ' 1 ceturksnis
64:             DateTo = New Date(ComboBox1.Text, 3, 31)
65:         Case 13 ' 2 ceturksnis
66:             DateTo = New Date(ComboBox1.Text, 6, 30)
67:         Case 14 ' 3 ceturksnis
68:             DateTo = New Date(ComboBox1.Text, 9, 30)
69:         Case 15 '4 ceturksnis
70:             DateTo = New Date(ComboBox1.Text, 12, 31)
71:         Case 16 ' 1. pusgads
72:             DateTo = New Date(ComboBox1.Text, 6, 30)
73:         Case 17 ' 2. pusgads
74:             DateTo = New Date(ComboBox1.Text, 12, 31)
75:         Case Else
76:             MessageBox.Show("Kļūda case izvēlē !!!!")
77:     End Select

80:     Me.IGridPVN.Enabled = False 'Atslēdzu tabulu

100:    Me.IGridPVN.Cells("41", 2).Value = DatuIegūšana.Atskrindsumma(103, 41, "41", "41.rinda", DateFrom, DateTo)
101:    Me.IGridPVN.Cells("4101", 2).Value = DatuIegūšana.Atskrindsumma(103, 4101, "41'", "41'.rinda", DateFrom, DateTo)
110:    Me.IGridPVN.Cells("42", 2).Value = DatuIegūšana.Atskrindsumma(103, 42, "42", "42.rinda", DateFrom, DateTo)
111:    Me.IGridPVN.Cells("43", 2).Value = DatuIegūšana.Atskrindsumma(103, 43, "43", "43.rinda", DateFrom, DateTo)
120:    Me.IGridPVN.Cells("44", 2).Value = DatuIegūšana.Atskrindsumma(103, 44, "44", "44.rinda", DateFrom, DateTo)
130:    Me.IGridPVN.Cells("45", 2).Value = DatuIegūšana.Atskrindsumma(103, 45, "45", "45.rinda", DateFrom, DateTo)
140:    Me.IGridPVN.Cells("46", 2).Value = DatuIegūšana.Atskrindsumma(103, 46, "46", "46.rinda", DateFrom, DateTo)
150:    Me.IGridPVN.Cells("47", 2).Value = DatuIegūšana.Atskrindsumma(103, 47, "47", "47.rinda", DateFrom, DateTo)
160:    Me.IGridPVN.Cells("48", 2).Value = DatuIegūšana.Atskrindsumma(103, 48, "48", "48.rinda", DateFrom, DateTo)
161:    Me.IGridPVN.Cells("4801", 2).Value = DatuIegūšana.Atskrindsumma(103, 4801, "48'", "48'.rinda", DateFrom, DateTo)
162:    Me.IGridPVN.Cells("4802", 2).Value = DatuIegūšana.Atskrindsumma(103, 4802, "48²", "48².rinda", DateFrom, DateTo)
170:    Me.IGridPVN.Cells("49", 2).Value = DatuIegūšana.Atskrindsumma(103, 49, "49", "49.rinda", DateFrom, DateTo)
180:    Me.IGridPVN.Cells("50", 2).Value = DatuIegūšana.Atskrindsumma(103, 50, "50", "50.rinda", DateFrom, DateTo)
190:    Me.IGridPVN.Cells("51", 2).Value = DatuIegūšana.Atskrindsumma(103, 51, "51", "51.rinda", DateFrom, DateTo)
191:    Me.IGridPVN.Cells("52", 6).Value = DatuIegūšana.Atskrindsumma(103, 52, "52", "52.rinda", DateFrom, DateTo)
192:    Me.IGridPVN.Cells("53", 6).Value = DatuIegūšana.Atskrindsumma(103, 53, "53", "53.rinda", DateFrom, DateTo)
200:    Me.IGridPVN.Cells("54", 6).Value = DatuIegūšana.Atskrindsumma(103, 54, "54", "54.rinda", DateFrom, DateTo)
201:    Me.IGridPVN.Cells("55", 6).Value = DatuIegūšana.Atskrindsumma(103, 55, "55", "55.rinda", DateFrom, DateTo)
202:    Me.IGridPVN.Cells("56", 6).Value = DatuIegūšana.Atskrindsumma(103, 56, "56", "56.rinda", DateFrom, DateTo)
210:    Me.IGridPVN.Cells("67-57", 6).Value = DatuIegūšana.Atskrindsumma(103, 57, "57", "57.rinda", DateFrom, DateTo)


230:    Me.IGridPVN.Cells("61", 4).Value = DatuIegūšana.Atskrindsumma(103, 61, "61", "61.rinda", DateFrom, DateTo)
240:    Me.IGridPVN.Cells("62", 4).Value = DatuIegūšana.Atskrindsumma(103, 62, "62", "62.rinda", DateFrom, DateTo)
250:    Me.IGridPVN.Cells("63", 4).Value = DatuIegūšana.Atskrindsumma(103, 63, "63", "63.rinda", DateFrom, DateTo)
260:    Me.IGridPVN.Cells("64", 4).Value = DatuIegūšana.Atskrindsumma(103, 64, "64", "64.rinda", DateFrom, DateTo)
270:    Me.IGridPVN.Cells("65", 4).Value = DatuIegūšana.Atskrindsumma(103, 65, "65", "65.rinda", DateFrom, DateTo)
280:    Me.IGridPVN.Cells("66", 4).Value = DatuIegūšana.Atskrindsumma(103, 66, "66", "66.rinda", DateFrom, DateTo)
290:    Me.IGridPVN.Cells("67-57", 4).Value = DatuIegūšana.Atskrindsumma(103, 67, "67", "67.rinda", DateFrom, DateTo)

310:    AprekinatPVNkopsummas()

320:    Me.IGridPVN.Enabled = True 'Atstadzu tabulu

9000:   Exit Sub
' The numeric statement labels let Erl report which step failed. The error is cleared so it does
' not reach the caller.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn07", "AprekinatPVN", Erl.ToString, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
        ' Turning the grid back on here keeps a failure partway through the fill from leaving the
        ' table disabled.
        Me.IGridPVN.Enabled = True
    End Sub
#End Region

#Region "Iegūto PVN datu kopēšana"

    ''' <summary>
    ''' Derives the summary rows from the filled cells, treating any non-numeric cell as 0. Row 40
    ''' (column 2) adds 41, 4101, 42, 43, 4802 and 49. Row 60 (column 4) adds 61 to 65. "P-S" column
    ''' 4 is 60 − 66 + 67, and "P-S" column 6 is 52 to 56 plus 57. The steps must run in this order,
    ''' because each one reads cells written by the one before. Rows 70 and 80 hold the positive
    ''' difference in one direction or the other, and the other stays 0. For example, 500 and 320
    ''' give 180 in row 70 and 0 in row 80.
    ''' </summary>
    Private Sub AprekinatPVNkopsummas()
10:     On Error GoTo ErrorHandler
29:     '1 Ceturkšņa periods ; Summas par 1 mēnesi
30:     Me.IGridPVN.Cells("40", 2).Value = CDec(IIf(IsNumeric(Me.IGridPVN.Cells("41", 2).Value), Me.IGridPVN.Cells("41", 2).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("4101", 2).Value), Me.IGridPVN.Cells("4101", 2).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("42", 2).Value), Me.IGridPVN.Cells("42", 2).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("43", 2).Value), Me.IGridPVN.Cells("43", 2).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("4802", 2).Value), Me.IGridPVN.Cells("4802", 2).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("49", 2).Value), Me.IGridPVN.Cells("49", 2).Value, 0))

80:     Me.IGridPVN.Cells("60", 4).Value = CDec(IIf(IsNumeric(Me.IGridPVN.Cells("61", 4).Value), Me.IGridPVN.Cells("61", 4).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("62", 4).Value), Me.IGridPVN.Cells("62", 4).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("63", 4).Value), Me.IGridPVN.Cells("63", 4).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("64", 4).Value), Me.IGridPVN.Cells("64", 4).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("65", 4).Value), Me.IGridPVN.Cells("65", 4).Value, 0))

89:
90:     IGridPVN.Cells("P-S", 4).Value = CDec(Me.IGridPVN.Cells("60", 4).Value) - (CDec(IIf(IsNumeric(Me.IGridPVN.Cells("66", 4).Value), Me.IGridPVN.Cells("66", 4).Value, 0))) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("67-57", 4).Value), Me.IGridPVN.Cells("67-57", 4).Value, 0))

99:
100:    Me.IGridPVN.Cells("P-S", 6).Value = CDec(IIf(IsNumeric(Me.IGridPVN.Cells("52", 6).Value), Me.IGridPVN.Cells("52", 6).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("53", 6).Value), Me.IGridPVN.Cells("53", 6).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("54", 6).Value), Me.IGridPVN.Cells("54", 6).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("55", 6).Value), Me.IGridPVN.Cells("55", 6).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("56", 6).Value), Me.IGridPVN.Cells("56", 6).Value, 0)) + CDec(IIf(IsNumeric(Me.IGridPVN.Cells("67-57", 6).Value), Me.IGridPVN.Cells("67-57", 6).Value, 0))

109:
110:    Me.IGridPVN.Cells("70", 4).Value = CDec(IIf(CDec(Me.IGridPVN.Cells("P-S", 4).Value) - CDec(Me.IGridPVN.Cells("P-S", 6).Value) >= 0, CDec(Me.IGridPVN.Cells("P-S", 4).Value) - CDec(Me.IGridPVN.Cells("P-S", 6).Value), 0))
119:
120:    Me.IGridPVN.Cells("80", 6).Value = CDec(IIf(CDec(Me.IGridPVN.Cells("P-S", 6).Value) - CDec(Me.IGridPVN.Cells("P-S", 4).Value) >= 0, CDec(Me.IGridPVN.Cells("P-S", 6).Value) - CDec(Me.IGridPVN.Cells("P-S", 4).Value), 0))

200:    Me.IGridPVN.Cols.AutoWidth()

9000:   Exit Sub
' Errors are logged and cleared here, not passed on, so when called from AprekinatPVN that method
' still reaches the line that re-enables the grid.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("frmpvn07", "AprekinatPVNkopsummas", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

#End Region
#End Region


End Class
