' Recalculates the figures of a universal invoice form whenever a grid cell is committed. IGrid1
' holds the invoice lines. IGrid2 holds up to three PVN rate rows (0 to 2) and a total row 3. Each
' IGrid2 rate row's Tag stores its rate, with -1 meaning unused, and all methods here read that
' shared state. IGrid1 edits normalise the value, may fill the line from the Prece table, then
' call Aprekinat. Aprekinat rebuilds the line amounts, groups them by rate into IGrid2, sets
' default accounts through UzliktPVNnoklusējumakontējumu and fills the converted SummaBIL column.
Imports TenTec.Windows.iGridLib

Imports System.Data.OleDb


Partial Friend Class frmunirekins
  Inherits System.Windows.Forms.Form


#Region "Aprēķina pamatmetode"

  ''' <summary>
  ''' Works in passes over IGrid1. First, lCol decides what every line derives. A Cena or Daudzums
  ''' edit gives SummaVAL = Apalot(Daudzums × Cena), e.g. 3 × 2.50 gives Apalot(7.50). A SummaVAL
  ''' edit gives Cena back, scaled by 10000 before Apalot and by 0.0001 after, or 0 when Daudzums is
  ''' 0 so nothing is divided by zero. Next, lines whose rate is not -1 fill IGrid2 rows 0–2 in
  ''' order of first appearance. For example, rates 21, 21, 12 with amounts 100, 50, 40 give row 0
  ''' tag 21 sum 150 and row 1 tag 12 sum 40.
  ''' </summary>
  Private Sub Aprekinat(ByRef lCol As Integer)
10:     On Error GoTo ErrorHandler

20:     Dim Summa_val, PVN1, PVN2, PVN3 As Decimal
30:     Dim i, pvn_likme As Integer
40:
50:
60:
70:

1100:   For i = 0 To IGrid1.Rows.Count - 1
1200:     If lCol = IGrid1.Cols("Cena").Index Then
1210:       IGrid1.Cells(i, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Daudzums").Value) * CDec(IGrid1.Cells(i, "Cena").Value))
1230:     End If
1240:     If lCol = IGrid1.Cols("Daudzums").Index Then
1250:       IGrid1.Cells(i, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Daudzums").Value) * CDec(IGrid1.Cells(i, "Cena").Value))
1260:     End If
1330:     If lCol = IGrid1.Cols("SummaVAL").Index Then
1331:       If CDec(IGrid1.Cells(i, "Daudzums").Value) = 0 Then
1332:         IGrid1.Cells(i, "Cena").Value = 0D
1333:       Else
1340:         IGrid1.Cells(i, "Cena").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "SummaVAL").Value) / CDec(IGrid1.Cells(i, "Daudzums").Value) * 10000) * 0.0001D
1350:       End If
1360:     End If
1470:   Next

2100:   '''''''''''

2110:   IGrid2.Rows(0).Tag = -1
2120:   IGrid2.Rows(1).Tag = -1
2130:   IGrid2.Rows(2).Tag = -1

2140:   For i = 0 To IGrid1.Rows.Count - 1
2150:     pvn_likme = IGrid1.Cells(i, "PVN%").Value
2200:     If pvn_likme <> -1 Then
2210:       If CInt(IGrid2.Rows(0).Tag) = -1 Then
2220:         IGrid2.Rows(0).Tag = pvn_likme
2230:         PVN1 = IGrid1.Cells(i, "SummaVAL").Value
2240:         IGrid2.Cells(0, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN1.ToString("0.00") & ")"
2250:       ElseIf CInt(IGrid2.Rows(0).Tag) = pvn_likme Then
2260:         PVN1 = PVN1 + CDec(IGrid1.Cells(i, "SummaVAL").Value)
2270:         IGrid2.Cells(0, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN1.ToString("0.00") & ")"
2280:       Else
2290:         'Pirmā PVN likme nesakrīt
2310:         If CInt(IGrid2.Rows(1).Tag) = -1 Then
2320:           IGrid2.Rows(1).Tag = pvn_likme
2330:           PVN2 = IGrid1.Cells(i, "SummaVAL").Value
2340:           IGrid2.Cells(1, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN2.ToString("0.00") & ")"
2350:         ElseIf CInt(IGrid2.Rows(1).Tag) = pvn_likme Then
2360:           PVN2 = PVN2 + CDec(IGrid1.Cells(i, "SummaVAL").Value)
2370:           IGrid2.Cells(1, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN2.ToString("0.00") & ")"
2380:         Else
2390:           'Arī otrā PVN likme nesakrīt
2410:           If CInt(IGrid2.Rows(2).Tag) = -1 Then
2420:             IGrid2.Rows(2).Tag = pvn_likme
2430:             PVN3 = IGrid1.Cells(i, "SummaVAL").Value
2440:             IGrid2.Cells(2, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN3.ToString("0.00") & ")"
2450:           ElseIf CInt(IGrid2.Rows(2).Tag) = pvn_likme Then
2460:             PVN3 = PVN3 + CDec(IGrid1.Cells(i, "SummaVAL").Value)
2470:             IGrid2.Cells(2, "Postenis").Value = "PVN " & pvn_likme.ToString & "%" & "(" & PVN3.ToString("0.00") & ")"
2480:           Else
2490:             MessageBox.Show("Universālajā rēķina ir iespējami 3 dažādas PVN likmes", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Error)
2500:           End If
2510:         End If
2520:       End If
2530:     End If
2540:   Next

2550:   If lCol <> 100 Then
      ' A fourth distinct rate shows the error message once per such line, and its amount counts
      ' in no PVN row but still counts in the row 3 total. Accounts are reset only on a normal
      ' run. The marker 100, sent from IGrid2 edits, keeps typed Debets and Kredits, and further
      ' down keeps each used rate row's SummaVAL as edited. A normal run recomputes that amount
      ' instead as Apalot(sum × rate × 0.01), e.g. Apalot(150 × 21 × 0.01).
      Call UzliktPVNnoklusējumakontējumu()
    End If

    '''pvn ailes aprēķināšana
3500:   If IGrid1.Rows.Count > 0 Then
      '''iegūstam arī pirmās rindas summu -summu bez PVN
3510:     For i = 0 To IGrid1.Rows.Count - 1
3520:       Summa_val = Summa_val + CDec(IGrid1.Cells(i, "SummaVAL").Value)
3530:     Next
3540:   End If


3620:   If lCol <> 100 Then
3630:     If CInt(IGrid2.Rows(0).Tag) = -1 Then
3640:       IGrid2.Cells(0, "SummaVAL").Value = 0D
3650:     Else
3660:       IGrid2.Cells(0, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(PVN1 * CDec(IGrid2.Rows(0).Tag) * 0.01D)
3670:     End If

3671:     If CInt(IGrid2.Rows(1).Tag) = -1 Then
3672:       IGrid2.Cells(1, "SummaVAL").Value = 0D
3673:     Else
3674:       IGrid2.Cells(1, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(PVN2 * CDec(IGrid2.Rows(1).Tag) * 0.01D)
3675:     End If

3676:     If CInt(IGrid2.Rows(2).Tag) = -1 Then
3677:       IGrid2.Cells(2, "SummaVAL").Value = 0D
3678:     Else
3679:       IGrid2.Cells(2, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(PVN3 * CDec(IGrid2.Rows(2).Tag) * 0.01D)
3680:     End If
3681:   Else
3682:     If CInt(IGrid2.Rows(0).Tag) = -1 Then : IGrid2.Cells(0, "SummaVAL").Value = 0D : End If
3683:     If CInt(IGrid2.Rows(1).Tag) = -1 Then : IGrid2.Cells(1, "SummaVAL").Value = 0D : End If
3684:     If CInt(IGrid2.Rows(2).Tag) = -1 Then : IGrid2.Cells(2, "SummaVAL").Value = 0D : End If

3700:   End If

3710:   IGrid2.Cells(3, "SummaVAL").Value = Summa_val + CDec(IGrid2.Cells(0, "SummaVAL").Value) + CDec(IGrid2.Cells(1, "SummaVAL").Value) + CDec(IGrid2.Cells(2, "SummaVAL").Value)

4000:   '''Invoices
    '''labot vesturisko kursu
4005:   Summa_val = Nothing
4010:   For i = 0 To IGrid1.Rows.Count - 1
4020:     IGrid1.Cells(i, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
4030:     Summa_val = Summa_val + CDec(IGrid1.Cells(i, "SummaBIL").Value)
4040:   Next

4060:   IGrid2.Cells(0, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells(0, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
4061:   IGrid2.Cells(1, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells(1, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))
4062:   IGrid2.Cells(2, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells(2, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(Combo3.Text, DateTimePicker1.Value))

4090:   IGrid2.Cells(3, "SummaBIL").Value = Summa_val + CDec(IGrid2.Cells(0, "SummaBIL").Value) + CDec(IGrid2.Cells(1, "SummaBIL").Value) + CDec(IGrid2.Cells(2, "SummaBIL").Value)

    '''''''' grida augstumu kontrole ja nav dati, tad neredz iegultos
4200:   If CInt(IGrid2.Rows(0).Tag) = -1 Then
      ' SummaBIL is computed per line and per rate row by multiplying by Valkurss for Combo3's
      ' text and DateTimePicker1's date and rounding each product. The converted row 3 total is
      ' therefore a sum of rounded parts. A row whose Tag stayed -1 received no line and holds
      ' zero, so it is hidden.
      IGrid2.Rows(0).Visible = False
    Else
      ' Shown again because an earlier pass may have hidden it.
      IGrid2.Rows(0).Visible = True
    End If
4210:   If CInt(IGrid2.Rows(1).Tag) = -1 Then
      ' Same rule for the second rate row.
      IGrid2.Rows(1).Visible = False
    Else
      IGrid2.Rows(1).Visible = True
    End If
4220:   If CInt(IGrid2.Rows(2).Tag) = -1 Then
      ' Same rule for the third rate row.
      IGrid2.Rows(2).Visible = False
    Else
      IGrid2.Rows(2).Visible = True
    End If

4300:   IGrid2.Cols.AutoWidth()

9010:   Exit Sub
' Any runtime error jumps here with the grids partly updated; Erl reports the numbered label of
' the failing line, and Err is then cleared.
ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9040:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "Sub Aprekinat", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()
  End Sub

#End Region
#Region "Uzliek No PVN nosacijuma kontējumus"
  ''' <summary>
  ''' Must run after Aprekinat has set the rate Tags, since the Tags decide everything here. Each
  ''' used rate row gets the same debit key and a credit key ending in its own rate. Unused rows get
  ''' empty accounts.
  ''' </summary>
  Private Sub UzliktPVNnoklusējumakontējumu()
10:     On Error GoTo ErrorHandler

20:     ''''' Nediferencētā PVN kontēšana
352:    If CInt(IGrid2.Rows(0).Tag) <> -1 Then
      ' The debit key is identical for all three rate rows.
      IGrid2.Cells(0, "Debets").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
    Else
      ' Cleared so an account left from an earlier rate does not stay on a now unused row.
      IGrid2.Cells(0, "Debets").Value = ""
    End If
353:    If CInt(IGrid2.Rows(0).Tag) <> -1 Then
      ' The rate is appended to the key, e.g. Tag 21 looks up "frmpzpar-izejppr-kredpvn21".
      IGrid2.Cells(0, "Kredits").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn" & CStr(IGrid2.Rows(0).Tag))
    Else
      IGrid2.Cells(0, "Kredits").Value = ""
    End If


    ''''1
452:    If CInt(IGrid2.Rows(1).Tag) <> -1 Then
      ' Row 1 follows the same rule with its own Tag.
      IGrid2.Cells(1, "Debets").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
    Else
      IGrid2.Cells(1, "Debets").Value = ""
    End If
453:    If CInt(IGrid2.Rows(1).Tag) <> -1 Then
      IGrid2.Cells(1, "Kredits").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn" & CStr(IGrid2.Rows(1).Tag))
    Else
      IGrid2.Cells(1, "Kredits").Value = ""
    End If

    ''''2
552:    If CInt(IGrid2.Rows(2).Tag) <> -1 Then
      ' Row 2 follows the same rule with its own Tag.
      IGrid2.Cells(2, "Debets").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
    Else
      IGrid2.Cells(2, "Debets").Value = ""
    End If
553:    If CInt(IGrid2.Rows(2).Tag) <> -1 Then
      IGrid2.Cells(2, "Kredits").Value = Zalktis_DB.DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn" & CStr(IGrid2.Rows(2).Tag))
    Else
      IGrid2.Cells(2, "Kredits").Value = ""
    End If

1010:   Exit Sub
' This handler reports the error without resetting the cursor or clearing Err.
ErrorHandler:
1040:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "UzliktPVNnoklusējumakontējumu", Erl, Err.Number, Err.Source, Err.Description)
  End Sub
#End Region

  ''' <summary>
  ''' An amount edit on the summary grid recalculates with the marker 100. Aprekinat then keeps the
  ''' typed PVN amount, adds it into row 3 and converts it to SummaBIL. Account edits only resize
  ''' the grid.
  ''' </summary>
  Private Sub IGrid2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
10:     On Error GoTo ErrorHandler

    '''Aprēķinām, ja labo visu kreiso daļu
20:     If e.ColIndex = IGrid2.Cols("SummaBIL").Index Or e.ColIndex = IGrid2.Cols("SummaVAL").Index Then
30:       Call Aprekinat(100)

40:     ElseIf e.ColIndex = IGrid2.Cols("Debets").Index Or e.ColIndex = IGrid2.Cols("Kredits").Index Then        '''Ja mainīta kontēšana labojam
41:       ''' Aprēķina pašumā
60:     End If


100:    IGrid2.Cols.AutoWidth()
110:    IGrid2.Rows.AutoHeight()
9010:   Exit Sub
ErrorHandler:
9030:   System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
9040:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "iGrid2_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()
  End Sub

  ''' <summary>
  ''' Blocks editing by clearing DoDefault: the Postenis label column always, Debets and Kredits on
  ''' total row 3, and SummaBIL everywhere because Aprekinat derives it from SummaVAL.
  ''' </summary>
  Private Sub IGrid2_RequestEdit(sender As Object, e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid2.RequestEdit
10:     On Error GoTo ErrorHandler

120:    If e.ColIndex = IGrid2.Cols("Postenis").Index Then e.DoDefault = False
140:    If e.ColIndex = IGrid2.Cols("Debets").Index And e.RowIndex = 3 Then e.DoDefault = False
160:    If e.ColIndex = IGrid2.Cols("Kredits").Index And e.RowIndex = 3 Then e.DoDefault = False
170:    If e.ColIndex = IGrid2.Cols("SummaBIL").Index Then e.DoDefault = False
9010:   Exit Sub

ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9040:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "iGrid2_RequestEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()
  End Sub

  ''' <summary>
  ''' Normalises the edited IGrid1 value, looks up a product when Kods or Nosaukums changes, then
  ''' recalculates. The command object is reused for both lookups and disposed at End Using.
  ''' </summary>
  Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:     On Error GoTo ErrorHandler

15:     Dim RdSQL As OleDb.OleDbDataReader = Nothing
20:     Using SQL As New OleDb.OleDbCommand("", DBcnn)
30:       Dim Cenas As New PrecesCenas

      ''pārveido cenu
100:      If e.ColIndex = IGrid1.Cols("Cena").Index Then
        ' Cena is scaled by 10000, rounded by Apalot and scaled back, so its rounding lands four
        ' places finer than for amounts. It is stored as a Double.
        IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 10000)) * 0.0001
      End If

      ''pārveido daudzumu
110:      If e.ColIndex = IGrid1.Cols("Daudzums").Index Then
        ' Daudzums uses a scale of 100, so its rounding lands two places finer than for amounts.
        IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 100)) * 0.01
      End If

      ''' apaļo summu
120:      If e.ColIndex = IGrid1.Cols("SummaVAL").Index Then
        ' Amounts get the same Apalot rounding that Aprekinat gives line amounts.
        IGrid1.Cells(e.RowIndex, e.ColIndex).Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value))
      End If

130:      If e.ColIndex = IGrid1.Cols("Kods").Index Then
131:        SQL.CommandText = "SELECT * FROM Prece WHERE PakpreGru <> 1 AND PreceID = ?"
        ' Cleared because the command is reused, and OleDb binds parameters by position to each ?,
        ' so a leftover parameter would shift the binding.
        SQL.Parameters.Clear()
        ' Appending an empty string sends a blank cell as a string rather than Nothing.
        SQL.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) & "")
132:        RdSQL = SQL.ExecuteReader
133:        If RdSQL.Read Then
134:          IGrid1.Cells(e.RowIndex, "Nosaukums").Value = CStr(RdSQL("Nosaukums"))
135:          IGrid1.Cells(e.RowIndex, "Vieniba").Value = CStr(RdSQL("Mervieniba"))
136:          Cenas = Zalktis_DB.DatuIegūšana.DabutPrecesCenas(CInt(RdSQL("ID")), Combo3.Text)
153:          IGrid1.Cells(e.RowIndex, "Cena").Value = Cenas.Cena_pard
154:          Aprekinat(IGrid1.Cols("Cena").Index)
157:        End If
158:        RdSQL.Close()
159:      End If

      ''' Nosaukums
160:      If e.ColIndex = IGrid1.Cols("Nosaukums").Index Then
        ' A cleared name cell becomes an empty string so the search below has a string; with no
        ' matching product the line is left unchanged.
        If IsNothing(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) Then
          IGrid1.Cells(e.RowIndex, "Nosaukums").Value = ""
        End If
161:        SQL.CommandText = "SELECT * FROM Prece WHERE PakpreGru <> 1 AND Nosaukums = ?"
        ' Same reuse of the command as in the Kods lookup.
        SQL.Parameters.Clear()
        SQL.Parameters.AddWithValue("@Nosaukums", CStr(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) & "")
162:        RdSQL = SQL.ExecuteReader
170:        If RdSQL.Read Then
180:          IGrid1.Cells(e.RowIndex, "Vieniba").Value = CStr(RdSQL("Mervieniba"))
181:          IGrid1.Cells(e.RowIndex, "Kods").Value = CStr(RdSQL("PreceID"))
182:          Cenas = Zalktis_DB.DatuIegūšana.DabutPrecesCenas(CInt(RdSQL("ID")), Combo3.Text)
191:          IGrid1.Cells(e.RowIndex, "Cena").Value = Cenas.Cena_pard
192:          Aprekinat(IGrid1.Cols("Cena").Index)
200:        End If
210:        RdSQL.Close()
230:      End If

250:      If e.ColIndex <> IGrid1.Cols("Debets").Index And e.ColIndex <> IGrid1.Cols("Kredits").Index Then
        ' Debets and Kredits edits skip recalculation since they change no sums. After a
        ' successful lookup, Aprekinat already ran with the Cena index. This second call with the
        ' Kods or Nosaukums index matches none of the per-line branches and only rebuilds the PVN
        ' rows and converted amounts.
        Aprekinat(e.ColIndex)
      End If

270:      IGrid1.Cols("Vieniba").AutoWidth()
280:      IGrid1.Cols("Daudzums").AutoWidth()
290:      IGrid1.Cols("Cena").AutoWidth()
      ' Widths are refitted because the recalculation may have changed any of these values.
      IGrid1.Cols("PVN%").AutoWidth()
320:      IGrid1.Cols("SummaVAL").AutoWidth()
330:      IGrid1.Cols("SummaBIL").AutoWidth()
340:      IGrid1.Cols("Debets").AutoWidth()
350:      IGrid1.Cols("Kredits").AutoWidth()

500:    End Using

9010:   Exit Sub

' Closes a reader left open by a failed lookup, so later commands on DBcnn do not meet a
' still-open reader.
ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9035:   If RdSQL IsNot Nothing AndAlso Not RdSQL.IsClosed Then RdSQL.Close()
9040:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "IGrid1_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()

  End Sub

  Private Sub Combo5_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Combo5.KeyUp
    ' Hands the key to the shared AutoComplete helper with True as the third argument.
    Call Zalktis_Citi.Dažādi.AutoComplete(Me.Combo5, e, True)
  End Sub

  Private Sub ComboBox1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyUp
    ' Same helper as for Combo5, but with False as the third argument.
    Call Zalktis_Citi.Dažādi.AutoComplete(Me.ComboBox1, e, False)
  End Sub

End Class
