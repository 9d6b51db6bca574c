Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

''' <summary>
''' The declaration's own lines (report code 103) and the command that fills the declaration and all
''' its annexes at once, as the form's note tells the user; the prints of the declaration (arpvn08pvn)
''' and of the PVN 2 annex (IntraEuSalesReport), which read this form. AprekinatPVN and
''' AprekinatPVNkopsummas are written after frmpvn09's, whose declaration grid has the same row keys.
''' </summary>
Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the return rows for the period d1..d2 and then recomputes the totals. The grid is
    ''' re-enabled only when every step succeeds. Row key "67-57" holds two lines: 57 in column 6
    ''' and 67 in column 4.
    ''' </summary>
    Private Sub AprekinatPVN()
10:     On Error GoTo obr
        Dim d1, d2 As Date
39:
40:     Select Case ComboBox2.SelectedIndex
            ' The start month is derived from the index. For quarters, index 13 gives (13-11)*3-2
            ' = 4, so the quarter starts in April. For half-years, index 17 gives (17-15)*6-5 = 7,
            ' so it starts in July.
            Case 0 To 11 'mēnešiem
42:             d1 = New Date(CInt(ComboBox1.Text), ComboBox2.SelectedIndex + 1, 1)
43:         Case 12 To 15 'ceturkšņiem
44:             d1 = New Date(CInt(ComboBox1.Text), (ComboBox2.SelectedIndex - 11) * 3 - 2, 1)
45:         Case 16 To 17 'pusgadiem 
46:             d1 = New Date(CInt(ComboBox1.Text), (ComboBox2.SelectedIndex - 15) * 6 - 5, 1)
47:         Case Else
48:             MessageBox.Show("Kļūda case izvēlē !!!!")
                Exit Sub
49:     End Select
60:     Select Case ComboBox2.SelectedIndex
            Case 0 To 11 'mēnešiem
62:             Dim d As New Date(CInt(ComboBox1.Text), ComboBox2.SelectedIndex + 1, 1)
                ' Taking the first day of the next month and stepping back one day gives the true
                ' month end. In a leap year February ends on the 29th, and December rolls into
                ' January of the next year before stepping back to 31 December.
                d = d.AddMonths(1)
                d2 = d.AddDays(-1)
63:         Case 12 'ceturksnis
64:             d2 = New Date(CInt(ComboBox1.Text), 3, 31)
65:         Case 13 'ceturksnis
66:             d2 = New Date(CInt(ComboBox1.Text), 6, 30)
67:         Case 14 'ceturksnis
68:             d2 = New Date(CInt(ComboBox1.Text), 9, 30)
69:         Case 15
70:             d2 = New Date(CInt(ComboBox1.Text), 12, 31)
71:         Case 16
72:             d2 = New Date(CInt(ComboBox1.Text), 6, 30)
73:         Case 17
74:             d2 = New Date(CInt(ComboBox1.Text), 12, 31)
75:         Case Else
76:             MessageBox.Show("Kļūda case izvēlē !!!!")
77:     End Select

80:     IGridPVN.Enabled = False

100:    IGridPVN.Cells("41", 2).Value = DatuIegūšana.Atskrindsumma(103, 41, "41", "41.rinda", d1, d2)
101:    IGridPVN.Cells("4101", 2).Value = DatuIegūšana.Atskrindsumma(103, 4101, "41'", "41'.rinda", d1, d2)

110:    IGridPVN.Cells("42", 2).Value = DatuIegūšana.Atskrindsumma(103, 42, "42", "42.rinda", d1, d2)
111:    IGridPVN.Cells("4201", 2).Value = DatuIegūšana.Atskrindsumma(103, 4201, "42'", "42'.rinda", d1, d2)
112:    IGridPVN.Cells("43", 2).Value = DatuIegūšana.Atskrindsumma(103, 43, "43", "43.rinda", d1, d2)

120:    IGridPVN.Cells("44", 2).Value = DatuIegūšana.Atskrindsumma(103, 44, "44", "44.rinda", d1, d2)

130:    IGridPVN.Cells("45", 2).Value = DatuIegūšana.Atskrindsumma(103, 45, "45", "45.rinda", d1, d2)
131:    IGridPVN.Cells("4501", 2).Value = DatuIegūšana.Atskrindsumma(103, 4501, "45'", "45'.rinda", d1, d2)

140:    IGridPVN.Cells("46", 2).Value = DatuIegūšana.Atskrindsumma(103, 46, "46", "46.rinda", d1, d2)

150:    IGridPVN.Cells("47", 2).Value = DatuIegūšana.Atskrindsumma(103, 47, "47", "47.rinda", d1, d2)

160:    IGridPVN.Cells("48", 2).Value = DatuIegūšana.Atskrindsumma(103, 48, "48", "48.rinda", d1, d2)
161:    IGridPVN.Cells("4801", 2).Value = DatuIegūšana.Atskrindsumma(103, 4801, "48'", "48'.rinda", d1, d2)
162:    IGridPVN.Cells("4802", 2).Value = DatuIegūšana.Atskrindsumma(103, 4802, "48²", "48².rinda", d1, d2)

170:    IGridPVN.Cells("49", 2).Value = DatuIegūšana.Atskrindsumma(103, 49, "49", "49.rinda", d1, d2)

180:    IGridPVN.Cells("50", 2).Value = DatuIegūšana.Atskrindsumma(103, 50, "50", "50.rinda", d1, d2)

190:    IGridPVN.Cells("51", 2).Value = DatuIegūšana.Atskrindsumma(103, 51, "51", "51.rinda", d1, d2)
191:    IGridPVN.Cells("5101", 2).Value = DatuIegūšana.Atskrindsumma(103, 5101, "51'", "51'.rinda", d1, d2)

192:    IGridPVN.Cells("52", 6).Value = DatuIegūšana.Atskrindsumma(103, 52, "52", "52.rinda", d1, d2)
193:    IGridPVN.Cells("53", 6).Value = DatuIegūšana.Atskrindsumma(103, 53, "53", "53.rinda", d1, d2)
194:    IGridPVN.Cells("5301", 6).Value = DatuIegūšana.Atskrindsumma(103, 5301, "53'", "53'.rinda", d1, d2)
200:    IGridPVN.Cells("54", 6).Value = DatuIegūšana.Atskrindsumma(103, 54, "54", "54.rinda", d1, d2)
201:    IGridPVN.Cells("55", 6).Value = DatuIegūšana.Atskrindsumma(103, 55, "55", "55.rinda", d1, d2)
202:    IGridPVN.Cells("56", 6).Value = DatuIegūšana.Atskrindsumma(103, 56, "56", "56.rinda", d1, d2)
203:    IGridPVN.Cells("5601", 6).Value = DatuIegūšana.Atskrindsumma(103, 5601, "56'", "56'.rinda", d1, d2)
210:    IGridPVN.Cells("67-57", 6).Value = DatuIegūšana.Atskrindsumma(103, 57, "57", "57.rinda", d1, d2)

230:    IGridPVN.Cells("61", 4).Value = DatuIegūšana.Atskrindsumma(103, 61, "61", "61.rinda", d1, d2)
240:    IGridPVN.Cells("62", 4).Value = DatuIegūšana.Atskrindsumma(103, 62, "62", "62.rinda", d1, d2)
250:    IGridPVN.Cells("63", 4).Value = DatuIegūšana.Atskrindsumma(103, 63, "63", "63.rinda", d1, d2)
260:    IGridPVN.Cells("64", 4).Value = DatuIegūšana.Atskrindsumma(103, 64, "64", "64.rinda", d1, d2)
270:    IGridPVN.Cells("65", 4).Value = DatuIegūšana.Atskrindsumma(103, 65, "65", "65.rinda", d1, d2)
280:    IGridPVN.Cells("66", 4).Value = DatuIegūšana.Atskrindsumma(103, 66, "66", "66.rinda", d1, d2)
290:    IGridPVN.Cells("67-57", 4).Value = DatuIegūšana.Atskrindsumma(103, 67, "67", "67.rinda", d1, d2)

310:    AprekinatPVNkopsummas()
320:    IGridPVN.Enabled = True
9000:   Exit Sub
' The numeric line labels let Erl report which row failed. Rows already written keep their values.
obr:
9030:   ErrorSystem.Kluda("frmpvn08", "AprekinatPVN", Erl.ToString, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Cells that are empty or not numeric count as 0. Row 40 is 41+41'+42+42'+43+48²+49 in column
    ''' 2. Row 60 is 61..65 in column 4. P-S in column 4 is 60-66+67, and P-S in column 6 is
    ''' 52+53+53'+54+55+56+56'+57. Rows 70 and 80 show only a non-negative difference, so at most
    ''' one is non-zero. For example, with 120 against 150, row 70 gets 0 and row 80 gets 30.
    ''' </summary>
    Private Sub AprekinatPVNkopsummas()
10:     On Error GoTo obr
29:
30:     IGridPVN.Cells("40", 2).Value = (CDec(IIf(IsNumeric(IGridPVN.Cells("41", 2).Value), IGridPVN.Cells("41", 2).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("4101", 2).Value), IGridPVN.Cells("4101", 2).Value, 0)) + _
                                        CDec(IIf(IsNumeric(IGridPVN.Cells("42", 2).Value), IGridPVN.Cells("42", 2).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("4201", 2).Value), IGridPVN.Cells("4201", 2).Value, 0)) + _
                                        CDec(IIf(IsNumeric(IGridPVN.Cells("43", 2).Value), IGridPVN.Cells("43", 2).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("4802", 2).Value), IGridPVN.Cells("4802", 2).Value, 0)) + _
                                        CDec(IIf(IsNumeric(IGridPVN.Cells("49", 2).Value), IGridPVN.Cells("49", 2).Value, 0)))
80:     IGridPVN.Cells("60", 4).Value = (CDec(IIf(IsNumeric(IGridPVN.Cells("61", 4).Value), IGridPVN.Cells("61", 4).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("62", 4).Value), IGridPVN.Cells("62", 4).Value, 0)) + _
                                        CDec(IIf(IsNumeric(IGridPVN.Cells("63", 4).Value), IGridPVN.Cells("63", 4).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("64", 4).Value), IGridPVN.Cells("64", 4).Value, 0)) + _
                                         CDec(IIf(IsNumeric(IGridPVN.Cells("65", 4).Value), IGridPVN.Cells("65", 4).Value, 0)))
89:
90:     IGridPVN.Cells("P-S", 4).Value = CDec(IGridPVN.Cells("60", 4).Value) - CDec(IIf(IsNumeric(IGridPVN.Cells("66", 4).Value), IGridPVN.Cells("66", 4).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("67-57", 4).Value), IGridPVN.Cells("67-57", 4).Value, 0))
99:
100:    IGridPVN.Cells("P-S", 6).Value = (CDec(IIf(IsNumeric(IGridPVN.Cells("52", 6).Value), IGridPVN.Cells("52", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("53", 6).Value), IGridPVN.Cells("53", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("5301", 6).Value), IGridPVN.Cells("5301", 6).Value, 0)) + _
                                        CDec(IIf(IsNumeric(IGridPVN.Cells("54", 6).Value), IGridPVN.Cells("54", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("55", 6).Value), IGridPVN.Cells("55", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("56", 6).Value), IGridPVN.Cells("56", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("5601", 6).Value), IGridPVN.Cells("5601", 6).Value, 0)) + CDec(IIf(IsNumeric(IGridPVN.Cells("67-57", 6).Value), IGridPVN.Cells("67-57", 6).Value, 0)))  '57 pievienots
109:
110:    IGridPVN.Cells("70", 4).Value = CDec(IIf((CDec(IGridPVN.Cells("P-S", 4).Value) - CDec(IGridPVN.Cells("P-S", 6).Value) >= 0), CDec(IGridPVN.Cells("P-S", 4).Value) - CDec(IGridPVN.Cells("P-S", 6).Value), 0))
119:
120:    IGridPVN.Cells("80", 6).Value = CDec(IIf((CDec(IGridPVN.Cells("P-S", 6).Value) - CDec(IGridPVN.Cells("P-S", 4).Value) >= 0), CDec(IGridPVN.Cells("P-S", 6).Value) - CDec(IGridPVN.Cells("P-S", 4).Value), 0))
200:    IGridPVN.Cols.AutoWidth()
9000:   Exit Sub
' Totals written before a failure stay in the grid, and the logged error is cleared.
obr:
9030:   ErrorSystem.Kluda("frmpvn08", "AprekinatPVNkopsummas", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Aprēķināt: the declaration lines, then each annex from the ledger for the chosen period.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrorHandler
100:    Cursor = Cursors.WaitCursor
110:    AprekinatPVN()
120:    AprekinatPVN1I()
130:    AprekinatPVN1II()
140:    AprekinatPVN1III()
150:    AprekinatPVN2()
160:    Cursor = Cursors.Default
9000:   Exit Sub
ErrorHandler:
9010:   Cursor = Cursors.Default
9020:   ErrorSystem.Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo ErrorHandler
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New arpvn08pvn
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
10:     On Error GoTo ErrorHandler
100:    Dim Druka As New frmpirmsdruka
110:    Dim Rep As New IntraEuSalesReport
120:    Rep.Run()
130:    Druka.Viewer1.Document = Rep.Document
150:    Dažādi.ParaditF(Druka)
9000:   Exit Sub
ErrorHandler:
9010:   ErrorSystem.Kluda(Me.Name, "ToolStripButton4_Click", Erl(), Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Sub
End Class
