' Keeps a document's line grid and its summary grid consistent. Parrekinat takes the row and
' column of an edited IGrid1 cell, recomputes that row's dependent amounts, then re-sums every row
' into the rindaNeto, rindaPVN and rindaBruto rows of IGrid2. The add and remove buttons change
' IGrid1's rows and then call Parrekinat(0, 0) so the totals follow the new row set. Command5 uses
' its own Tag as a two-state flag that switches both grids between a pricing layout and a layout
' showing the Debets/Kredits columns. Every handler logs failures through WriterExceptionLogRecord
' instead of letting them propagate.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex

Partial Friend Class frmpz15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its Tag is the layout flag read and flipped by Command5_Click: a value Val reads as 0 means
    ''' the pricing layout is showing and the next click switches to the Debets/Kredits layout; 1
    ''' means the reverse.
    ''' </summary>
    Public WithEvents Command5 As System.Windows.Forms.Button

    ''' <summary>
    ''' Each branch derives the row's other amounts from the column colins that was edited. Daudzums
    ''' or Cena edits rebuild Summa as Daudzums*Cena, and a Summa edit derives Cena back as
    ''' Summa/Daudzums. A Summaaratl edit derives Summa as Summaaratl/((100-Atlaide)*0.01), so 90 at
    ''' Atlaide 10 gives 100. Otherwise Summaaratl is Summa less Atlaide percent (7.50 at 10 gives
    ''' 6.75), and SummaLVL is Summaaratl*kursLVL. Cena and NolCena are scaled by 10000 before
    ''' Apalot and by 0.0001 after, so Apalot's rounding acts four decimal places finer than it does
    ''' on amounts.
    ''' </summary>
    Private Sub Parrekinat(ByRef rowis As Integer, ByRef colins As Integer)
10:     Try
30:
31:
32:         Dim Summap, SummapLVL As Decimal
33:         Dim k As Integer
            ' Fetched once so every branch uses one factor for ComboBox1's text at
            ' DateTimePicker1's date. If rowis is outside IGrid1, the method exits before any
            ' totals are rebuilt, so with an empty grid Parrekinat(0, 0) leaves IGrid2 unchanged.
            ' Atlaide is clamped to 0..100 first. A Daudzums of 0 in any branch that divides by
            ' it, or Atlaide at 100 on a Summaaratl edit, divides a Decimal by zero; that throws
            ' and skips all later steps, including the totals.
            Dim kursLVL As Decimal = Valkurss(ComboBox1.Text, DateTimePicker1.Value)

40:         If rowis > IGrid1.Rows.Count - 1 Or rowis < 0 Then
41:
42:             Exit Sub
            End If

            'Visu kopīgo sleģu parrēķini
45:         If CDec(IGrid1.Cells(rowis, "Atlaide").Value) > 100 Then IGrid1.Cells(rowis, "Atlaide").Value = 100D
46:         If CDec(IGrid1.Cells(rowis, "Atlaide").Value) < 0 Then IGrid1.Cells(rowis, "Atlaide").Value = 0D

50:         If colins = IGrid1.Cols("PreceID").Index Or
                colins = IGrid1.Cols("Nosaukums").Index Or
                colins = IGrid1.Cols("Mervieniba").Index Then
51:
52:
            End If

60:         If colins = IGrid1.Cols("Daudzums").Index Then
61:             IGrid1.Cells(rowis, "Summa").Value = Apalot(CDec(IGrid1.Cells(rowis, "Daudzums").Value) * CDec(IGrid1.Cells(rowis, "Cena").Value))
62:             IGrid1.Cells(rowis, "Summaaratl").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) - CDec(IGrid1.Cells(rowis, "Summa").Value) * CDec(IGrid1.Cells(rowis, "Atlaide").Value) * 0.01D)
63:             IGrid1.Cells(rowis, "SummaLVL").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) * kursLVL)
64:             IGrid1.Cells(rowis, "NolSumma").Value = Apalot(CDec(IGrid1.Cells(rowis, "Daudzums").Value) * CDec(IGrid1.Cells(rowis, "NolCena").Value))
65:
            End If

70:         If colins = IGrid1.Cols("Cena").Index Or
                colins = IGrid1.Cols("CenasCombo").Index Then
71:             IGrid1.Cells(rowis, "Summa").Value = Apalot(CDec(IGrid1.Cells(rowis, "Daudzums").Value) * CDec(IGrid1.Cells(rowis, "Cena").Value))
72:             IGrid1.Cells(rowis, "Summaaratl").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) - CDec(IGrid1.Cells(rowis, "Summa").Value) * CDec(IGrid1.Cells(rowis, "Atlaide").Value) * 0.01D)
73:             IGrid1.Cells(rowis, "SummaLVL").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) * kursLVL)
74:
            End If

80:         If colins = IGrid1.Cols("Summa").Index Then
81:             IGrid1.Cells(rowis, "Cena").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) / CDec(IGrid1.Cells(rowis, "Daudzums").Value) * 10000) * 0.0001D
82:             IGrid1.Cells(rowis, "Summaaratl").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) - CDec(IGrid1.Cells(rowis, "Summa").Value) * CDec(IGrid1.Cells(rowis, "Atlaide").Value) * 0.01D)
83:             IGrid1.Cells(rowis, "SummaLVL").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) * kursLVL)
84:
            End If

90:         If colins = IGrid1.Cols("Atlaide").Index Then
91:             IGrid1.Cells(rowis, "Summaaratl").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) - CDec(IGrid1.Cells(rowis, "Summa").Value) * CDec(IGrid1.Cells(rowis, "Atlaide").Value) * 0.01D)
92:             IGrid1.Cells(rowis, "SummaLVL").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) * kursLVL)
93:
            End If

100:        If colins = IGrid1.Cols("Summaaratl").Index Then
101:            IGrid1.Cells(rowis, "Summa").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) / ((100 - CDec(IGrid1.Cells(rowis, "Atlaide").Value)) * 0.01D))
102:            IGrid1.Cells(rowis, "Cena").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summa").Value) / CDec(IGrid1.Cells(rowis, "Daudzums").Value) * 10000) * 0.0001D
103:            IGrid1.Cells(rowis, "SummaLVL").Value = Apalot(CDec(IGrid1.Cells(rowis, "Summaaratl").Value) * kursLVL)
104:
            End If

110:        If colins = IGrid1.Cols("NolCena").Index Or
                colins = IGrid1.Cols("Combo").Index Then
111:            IGrid1.Cells(rowis, "NolSumma").Value = Apalot(CDec(IGrid1.Cells(rowis, "Daudzums").Value) * CDec(IGrid1.Cells(rowis, "NolCena").Value))
112:
            End If

120:        If colins = IGrid1.Cols("NolSumma").Index Then
121:            IGrid1.Cells(rowis, "NolCena").Value = Apalot(CDec(IGrid1.Cells(rowis, "NolSumma").Value) / CDec(IGrid1.Cells(rowis, "Daudzums").Value) * 10000) * 0.0001D
122:
            End If

200:        For k = 0 To IGrid1.Rows.Count - 1
210:            Summap += CDec(IGrid1.Cells(k, "Summaaratl").Value)
211:            SummapLVL += CDec(IGrid1.Cells(k, "SummaLVL").Value)
220:        Next k

290:        IGrid2.Cells("rindaNeto", "SummaVAL").Value = Summap + CDec(IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value)
291:        IGrid2.Cells("rindaNeto", "SummaLVL").Value = SummapLVL + CDec(IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value)

300:        If CInt(IGrid2.Cells("rindaPVN", "Postenis").Value) = -1 Then
                ' Reached after Summaaratl and SummaLVL of all IGrid1 rows are summed and
                ' rindaUzcenojums is added to give rindaNeto. A Postenis of -1 zeroes both PVN
                ' amounts here. Otherwise, unless colins is 100, PVN is recomputed as Postenis
                ' percent of rindaNeto (21 on 200.00 gives 42.00), and its LVL amount is that
                ' result times kursLVL. When colins is 100, the PVN amounts already in IGrid2 are
                ' kept and only rindaBruto = rindaNeto + rindaPVN is rebuilt.
                IGrid2.Cells("rindaPVN", "SummaVAL").Value = 0D
                IGrid2.Cells("rindaPVN", "SummaLVL").Value = 0D
            End If

310:        If colins = 100 Then
                'Summa bez nodokļiem ar nodokļiem komandu pogām
330:            IGrid2.Cells("rindaBruto", "SummaVAL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaVAL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value)
340:            IGrid2.Cells("rindaBruto", "SummaLVL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaLVL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaLVL").Value)
360:
            Else
370:            If Not (CInt(IGrid2.Cells("rindaPVN", "Postenis").Value) = -1) Then
380:                IGrid2.Cells("rindaPVN", "SummaVAL").Value = Apalot(CDec(IGrid2.Cells("rindaPVN", "Postenis").Value) / 100 * CDec(IGrid2.Cells("rindaNeto", "SummaVAL").Value))
381:                IGrid2.Cells("rindaPVN", "SummaLVL").Value = Apalot(CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value) * kursLVL)
390:
                End If

400:            IGrid2.Cells("rindaBruto", "SummaVAL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaVAL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaVAL").Value)
410:            IGrid2.Cells("rindaBruto", "SummaLVL").Value = CDec(IGrid2.Cells("rindaNeto", "SummaLVL").Value) + CDec(IGrid2.Cells("rindaPVN", "SummaLVL").Value)

440:
            End If

        Catch zEx As Exception
            ' The error is not rethrown, so cells written before the failure keep their new values
            ' while the later totals stay as they were.
            Me.Cursor = Cursors.Default
            WriterExceptionLogRecord(zEx, "", Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a row with Daudzums 1 and every amount 0, because CDec of an empty cell would throw
    ''' in Parrekinat. NolKredits takes the leading number Val reads from Combo3's text: "5720 x"
    ''' becomes "5720", and text with no leading digits becomes "0". Parrekinat(0, 0) then rebuilds
    ''' IGrid2's totals over all rows; per-row work happens only for row 0, and only if the column
    ''' at index 0 has a branch.
    ''' </summary>
    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
10:     Try                                 'pievieno rindu

11:         Me.Cursor = Cursors.WaitCursor

20:         IGrid1.Rows.Add()
21:         IGrid1.Cells(IGrid1.Rows.Count - 1, "PreceID").Value = ""
22:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Nosaukums").Value = ""

30:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Daudzums").Value = 1D
40:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Cena").Value = 0D
50:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Summa").Value = 0D
60:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Atlaide").Value = 0D
70:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Summaaratl").Value = 0D
71:         IGrid1.Cells(IGrid1.Rows.Count - 1, "SummaLVL").Value = 0D

80:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Debets").Value = GetAtslega("frmpzpar-izejppr-debkopej")
90:         IGrid1.Cells(IGrid1.Rows.Count - 1, "Kredits").Value = GetAtslega("frmpzpar-izejppr-kredienem")

100:        IGrid1.Cells(IGrid1.Rows.Count - 1, "NolCena").Value = 0D
110:        IGrid1.Cells(IGrid1.Rows.Count - 1, "NolSumma").Value = 0D
120:        IGrid1.Cells(IGrid1.Rows.Count - 1, "NolDebets").Value = GetAtslega("frmpzpar-izejppr-debiepirkc")
130:        IGrid1.Cells(IGrid1.Rows.Count - 1, "NolKredits").Value = CStr(Val(Combo3.Text)).Trim()

131:        IGrid1.Cells(IGrid1.Rows.Count - 1, "Partija").Value = ""
133:        IGrid1.Cells(IGrid1.Rows.Count - 1, "PartijaPazime").Value = False
134:        IGrid1.Cells(IGrid1.Rows.Count - 1, "AkcizeMarka").Value = ""
135:        Igrid1ColPartijaKontrole()

140:        Call Parrekinat(0, 0)

200:        Me.Cursor = Cursors.Default
210:        IGrid1.Rows.AutoHeight()

        Catch ex As System.Exception
            ' Restores the wait cursor set at the start, because the normal reset is skipped when
            ' an earlier step throws.
            Me.Cursor = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current row only while more than one row exists, so this handler never empties
    ''' IGrid1 and Parrekinat's range check still passes. Igrid1ColPartijaKontrole runs whether or
    ''' not a row was removed.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Try
20:         If (Not IsNothing(IGrid1.CurRow)) And (IGrid1.Rows.Count > 1) Then
30:             IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)
40:             Call Parrekinat(0, 0)
50:
            End If

100:        Igrid1ColPartijaKontrole()
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Text2 is overwritten with the result of GetDokumentaNumuru(10, "") even if it already held a
    ''' number.
    ''' </summary>
    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Try
70:         Text2.Text = GetDokumentaNumuru(10, "")
        Catch ex As System.Exception
            Cursor.Current = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Flips Command5.Tag and the layout together. From 0, it hides PreceID, Mervieniba, Daudzums,
    ''' Cena, CenasCombo, Summa, Atlaide, NolCena and Combo, and shows the Debets, Kredits,
    ''' NolDebets and NolKredits columns plus IGrid2's Debets and Kredits. From any other value, it
    ''' reverses that. Both grids are then resized to fit the new set of visible columns.
    ''' </summary>
    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        Try
20:         If Val(Command5.Tag) = 0 Then
30:             Command5.Tag = 1
40:             Command5.Text = "Nerādīt kontējumus"
100:            IGrid1.Cols("PreceID").Visible = False
110:            IGrid1.Cols("Nosaukums").Visible = True
120:            IGrid1.Cols("Mervieniba").Visible = False
130:            IGrid1.Cols("Daudzums").Visible = False
140:            IGrid1.Cols("Cena").Visible = False
150:            IGrid1.Cols("CenasCombo").Visible = False
160:            IGrid1.Cols("Summa").Visible = False
170:            IGrid1.Cols("Atlaide").Visible = False
180:            IGrid1.Cols("Summaaratl").Visible = True

181:            IGrid1.Cols("SummaLVL").Visible = True

190:            IGrid1.Cols("Debets").Visible = True
200:            IGrid1.Cols("Kredits").Visible = True

210:            IGrid1.Cols("NolCena").Visible = False
220:            IGrid1.Cols("Combo").Visible = False
230:            IGrid1.Cols("NolSumma").Visible = True
240:            IGrid1.Cols("NolDebets").Visible = True
250:            IGrid1.Cols("NolKredits").Visible = True

260:            IGrid2.Cols("SummaVAL").Visible = True

270:            IGrid2.Cols("SummaLVL").Visible = True

280:            IGrid2.Cols("Debets").Visible = True
290:            IGrid2.Cols("Kredits").Visible = True
300:
            Else
310:            Command5.Tag = 0
320:            Command5.Text = "Rādīt kontējumus"
330:            IGrid1.Cols("PreceID").Visible = True
340:            IGrid1.Cols("Nosaukums").Visible = True
350:            IGrid1.Cols("Mervieniba").Visible = True
360:            IGrid1.Cols("Daudzums").Visible = True
370:            IGrid1.Cols("Cena").Visible = True
380:            IGrid1.Cols("CenasCombo").Visible = True
390:            IGrid1.Cols("Summa").Visible = True
400:            IGrid1.Cols("Atlaide").Visible = True
410:            IGrid1.Cols("Summaaratl").Visible = True

411:            IGrid1.Cols("SummaLVL").Visible = True

420:            IGrid1.Cols("Debets").Visible = False
430:            IGrid1.Cols("Kredits").Visible = False

440:            IGrid1.Cols("NolCena").Visible = True
450:            IGrid1.Cols("Combo").Visible = True
460:            IGrid1.Cols("NolSumma").Visible = True
470:            IGrid1.Cols("NolDebets").Visible = False
480:            IGrid1.Cols("NolKredits").Visible = False

490:            IGrid2.Cols("SummaVAL").Visible = True

500:            IGrid2.Cols("SummaLVL").Visible = True

510:            IGrid2.Cols("Debets").Visible = False
520:            IGrid2.Cols("Kredits").Visible = False
530:
            End If

1300:       IGrid1.Cols.AutoWidth()
1310:       IGrid1.Rows.AutoHeight()
1320:       IGrid2.Cols.AutoWidth()
1330:       IGrid2.Rows.AutoHeight()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Shows frmtekstusagatves through ParaditF before selecting Combo1 entry 8; Command7 and
    ''' Command8 use entries 9 and 10. An index past Combo1's item count throws and is logged by the
    ''' Catch.
    ''' </summary>
    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        Try
20:         ParaditF(frmtekstusagatves)
50:         frmtekstusagatves.Combo1.SelectedIndex = 8
        Catch ex As System.Exception
            Cursor.Current = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command7_Click(sender As Object, e As EventArgs) Handles Command7.Click
        Try
20:         ParaditF(frmtekstusagatves)
50:         frmtekstusagatves.Combo1.SelectedIndex = 9
        Catch ex As System.Exception
            Cursor.Current = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub Command8_Click(sender As Object, e As EventArgs) Handles Command8.Click
        Try
20:         ParaditF(frmtekstusagatves)
50:         frmtekstusagatves.Combo1.SelectedIndex = 10
        Catch ex As System.Exception
            Me.Cursor = Cursors.Default
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

End Class
