' Recomputes the invoice lines and totals of Frmrekins, and reacts to edits in its two grids and
' to a change of client. IGrid1 holds one invoice line per row. IGrid2 has four fixed rows: an
' extra amount in row 0, the line sum in row 1, VAT in row 2 with its rate in Postenis, and their
' total in row 3. Edit handlers round the typed value and may look up a product in the Prece table
' before calling Aprekinat. Aprekinat derives the line amounts, sums them into IGrid2 and converts
' every amount with the Valkurss rate for the chosen currency and date. Choosing a client rebuilds
' both address lists from the Personal table.
Imports TenTec.Windows.iGridLib
Imports System.Data.OleDb

Partial Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Issuer place list, refilled by cbx_Klients_SelectedIndexChanged. Its typed text is kept
    ''' across each refill.
    ''' </summary>
    Public WithEvents cb_izsniegsVieta As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Receiver place list, filled with the same entries as cb_izsniegsVieta.
    ''' </summary>
    Public WithEvents cb_SanemsVieta As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' lCol says which line column was edited and so which values are derived from the others. 3 or
    ''' 4 sets Summa = Daudzums × Cena. 5 keeps Summa and back-derives Cena. 6 only reapplies the
    ''' discount. 7 keeps SummaVAL and back-derives Summa, unless Atlaide is 100, and Cena. 100 leaves a typed VAT amount in
    ''' IGrid2 row 2 unless Postenis is -1. Any other value only recomputes the totals. Atlaide is
    ''' clamped to 0..100 first, so every formula sees a percentage in that range. Example: Summa
    ''' 200 and Atlaide 15 give SummaVAL 200 - Apalot(30) = 170. With a Postenis of 21, the VAT is
    ''' Apalot(170 × 0.21) = Apalot(35.7).
    ''' </summary>
    Private Sub Aprekinat(ByRef lCol As Integer)

10:     On Error GoTo ErrorHandler
20:     Dim lSumma As Decimal

        ' i drives three row loops in turn: deriving line values, summing SummaVAL, then
        ' converting each line to SummaBIL. The BIL totals are sums of amounts that were converted
        ' and rounded one at a time, so they can differ by rounding from a conversion of the VAL
        ' totals.
        Dim i As Integer

0100:   For i = 0 To IGrid1.Rows.Count - 1
0110:       If CDec(IGrid1.Cells(i, "Atlaide").Value) > 100 Then IGrid1.Cells(i, "Atlaide").Value = 100D
0111:       If CDec(IGrid1.Cells(i, "Atlaide").Value) < 0 Then IGrid1.Cells(i, "Atlaide").Value = 0D
0120:
0200:       If (lCol = 3) Or (lCol = 4) Then
0210:           IGrid1.Cells(i, "Summa").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Daudzums").Value) * CDec(IGrid1.Cells(i, "Cena").Value))

0220:           IGrid1.Cells(i, "SummaVAL").Value = CDec(IGrid1.Cells(i, "Summa").Value) - Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) * CDec(IGrid1.Cells(i, "Atlaide").Value) * 0.01D)

0230:       End If
0240:       If (lCol = 5) Then
0280:           IGrid1.Cells(i, "SummaVAL").Value = CDec(IGrid1.Cells(i, "Summa").Value) - Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) * CDec(IGrid1.Cells(i, "Atlaide").Value) * 0.01D)

0290:           If CDec(IGrid1.Cells(i, "Daudzums").Value) = 0 Then

0291:               IGrid1.Cells(i, "Cena").Value = 0D

0292:           Else

0293:               IGrid1.Cells(i, "Cena").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) / CDec(IGrid1.Cells(i, "Daudzums").Value) * 10000) * 0.0001D

0294:           End If

0310:       End If

0330:       If lCol = 6 Then
0340:           IGrid1.Cells(i, "SummaVAL").Value = CDec(IGrid1.Cells(i, "Summa").Value) - Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) * CDec(IGrid1.Cells(i, "Atlaide").Value) * 0.01D)

0360:       End If

0400:       If lCol = 7 Then
0410:           If CDec(IGrid1.Cells(i, "Atlaide").Value) <> 100 Then IGrid1.Cells(i, "Summa").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "SummaVAL").Value) / ((100 - CDec(IGrid1.Cells(i, "Atlaide").Value)) * 0.01D))

0420:           If CDec(IGrid1.Cells(i, "Daudzums").Value) = 0 Then

0421:               IGrid1.Cells(i, "Cena").Value = 0D

0422:           Else

0423:               IGrid1.Cells(i, "Cena").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Summa").Value) / CDec(IGrid1.Cells(i, "Daudzums").Value) * 10000) * 0.0001D

0424:           End If

0430:       End If

0470:   Next
0500:   If IGrid1.Rows.Count > 0 Then
0510:       For i = 0 To IGrid1.Rows.Count - 1

0520:           lSumma = lSumma + CDec(IGrid1.Cells(i, "SummaVAL").Value)


0530:       Next i
0540:   End If


0600:   lSumma = lSumma + CDec(IGrid2.Cells(0, "SummaVAL").Value)

0610:   IGrid2.Cells(1, "SummaVAL").Value = lSumma
0620:   If (lCol <> 100) Then
0630:       If CDec(IGrid2.Cells(2, "Postenis").Value) = -1 Then
0640:           IGrid2.Cells(2, "SummaVAL").Value = 0D
0650:       Else
0660:           IGrid2.Cells(2, "SummaVAL").Value = Zalktis_Citi.Dažādi.Apalot(lSumma * CDec(IGrid2.Cells(2, "Postenis").Value) * 0.01D)

0670:       End If
0680:   Else

0690:       If CDec(IGrid2.Cells(2, "Postenis").Value) = -1 Then IGrid2.Cells(2, "SummaVAL").Value = 0D

0700:   End If
0710:   IGrid2.Cells(3, "SummaVAL").Value = lSumma + CDec(IGrid2.Cells(2, "SummaVAL").Value)

1000:
1005:   lSumma = 0
1010:   For i = 0 To IGrid1.Rows.Count - 1
1020:       IGrid1.Cells(i, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(cb_CurrencyCode.Text, DateTimePicker1.Value))

1030:       lSumma = lSumma + CDec(IGrid1.Cells(i, "SummaBIL").Value)

1040:   Next
1050:   IGrid2.Cells(0, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells(0, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(cb_CurrencyCode.Text, DateTimePicker1.Value))

1060:   IGrid2.Cells(2, "SummaBIL").Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid2.Cells(2, "SummaVAL").Value) * Zalktis_DB.DatuIegūšana.Valkurss(cb_CurrencyCode.Text, DateTimePicker1.Value))

1070:   lSumma = lSumma + CDec(IGrid2.Cells(0, "SummaBIL").Value)

1080:   IGrid2.Cells(1, "SummaBIL").Value = lSumma

1090:   IGrid2.Cells(3, "SummaBIL").Value = lSumma + CDec(IGrid2.Cells(2, "SummaBIL").Value)
1100:   IGrid2.Cols.AutoWidth()

9010:   Exit Sub
' Restores the cursor and reports the failing numbered line through Kluda. The sub then ends, so
' cells written before the failure keep their new values and later totals keep their old ones.
ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9040:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Sub Aprekinat", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()

    End Sub

    Private Sub IGrid2_AfterCommitEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
10:     On Error GoTo ErrorHandler

20:     If e.RowIndex = IGrid2.Cols("SummaBIL").Index And e.ColIndex = IGrid2.Cols("SummaVAL").Index Then
30:         Aprekinat(100)
40:     ElseIf e.ColIndex = IGrid2.Cols("Debets").Index Or e.ColIndex = IGrid2.Cols("Kredits").Index Then
41:
42:     ElseIf e.RowIndex = IGrid2.Cols("SummaBIL").Index And e.ColIndex = IGrid2.Cols("Postenis").Index Then
43:         UzliktPVNnoklusējumakontējumu()

50:         Aprekinat(1)

52:     Else

55:         Aprekinat(1)
60:     End If

1230:   IGrid2.Rows.AutoHeight()
1240:   IGrid2.Cols.AutoWidth()
9010:   Exit Sub
' Uses Cursor.Current rather than Me.Cursor, then reports the failing line through Kluda and
' clears the error.
ErrorHandler:
9030:   System.Windows.Forms.Cursor.Current = Cursors.Default
9040:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid2_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Cancels editing, by setting DoDefault to False, in cells that hold derived or unused values.
    ''' Postenis is locked in rows 0, 1 and 3, so only row 2's VAT rate can be typed; -1 there means
    ''' no VAT for Aprekinat. Debets and Kredits are locked only in the computed rows 1 and 3.
    ''' </summary>
    Private Sub IGrid2_RequestEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGRequestEditEventArgs) Handles IGrid2.RequestEdit
10:     On Error GoTo ErrorHandler

100:    If e.ColIndex = IGrid2.Cols("Postenis").Index And e.RowIndex = 0 Then e.DoDefault = False

110:    If e.ColIndex = IGrid2.Cols("Postenis").Index And e.RowIndex = 1 Then e.DoDefault = False

120:    If e.ColIndex = IGrid2.Cols("Postenis").Index And e.RowIndex = 3 Then e.DoDefault = False

130:    If e.ColIndex = IGrid2.Cols("Debets").Index And e.RowIndex = 1 Then e.DoDefault = False

140:    If e.ColIndex = IGrid2.Cols("Debets").Index And e.RowIndex = 3 Then e.DoDefault = False

150:    If e.ColIndex = IGrid2.Cols("Kredits").Index And e.RowIndex = 1 Then e.DoDefault = False

160:    If e.ColIndex = IGrid2.Cols("Kredits").Index And e.RowIndex = 3 Then e.DoDefault = False
9010:   Exit Sub
' Restores the cursor, reports through Kluda and clears the error, so an edit is not blocked by a
' failure here.
ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9040:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "iGrid2_RequestEdit", Erl, Err.Number, Err.Source, Err.Description)
9050:   Err.Clear()
    End Sub

    ''' <summary>
    ''' After a line edit, this rounds the typed value, fills product data from Prece when Kods or
    ''' Nosaukums changed, and then recalculates. Cena is scaled by 10000 around Apalot and Daudzums
    ''' by 100, so each is rounded at its own precision. Summa and SummaVAL go straight through
    ''' Apalot. The column index itself is passed to Aprekinat, which is why its modes are numbered
    ''' after the Daudzums to SummaVAL columns. After a product lookup, Aprekinat(4) runs as well,
    ''' so Summa is derived again from the looked-up price. A found product's Cena is set only for
    ''' invoice type 8 (sale price) or 9 (purchase price); other types keep the typed price.
    ''' </summary>
    Private Sub IGrid1_AfterCommitEdit(ByVal sender As Object, ByVal e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:     On Error GoTo ErrorHandler

21:     Dim nPrecesTbl As OleDbDataReader = Nothing
20:     Using nPreceCmd As New OleDbCommand("", DBcnn)
30:     Dim nPrecesCenas As PrecesCenas

        ' Placeholder instance, replaced by DabutPrecesCenas only when a product row is found.
        nPrecesCenas = New PrecesCenas


100:    If e.ColIndex = IGrid1.Cols("Cena").Index Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 10000)) * 0.0001
110:    If e.ColIndex = IGrid1.Cols("Daudzums").Index Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = CDbl(Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value) * 100)) * 0.01
120:    If e.ColIndex = IGrid1.Cols("Summa").Index Or e.ColIndex = IGrid1.Cols("SummaVAL").Index Then IGrid1.Cells(e.RowIndex, e.ColIndex).Value = Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(e.RowIndex, e.ColIndex).Value))
129:    If e.ColIndex = IGrid1.Cols("Kods").Index Then
130:        If IsNothing(IGrid1.Cells(e.RowIndex, "Kods").Value) Then IGrid1.Cells(e.RowIndex, "Kods").Value = ""
131:        nPreceCmd.CommandText = "SELECT * FROM Prece WHERE PakpreGru <> 1 AND PreceID = ?"
            ' The command object is reused for both lookups, so old parameters are cleared first.
            ' OleDb binds ? placeholders by position, and the single parameter must match the
            ' single placeholder.
            nPreceCmd.Parameters.Clear()
            nPreceCmd.Parameters.AddWithValue("@PreceID", CStr(IGrid1.Cells(e.RowIndex, e.ColIndex).Value))
132:        nPrecesTbl = nPreceCmd.ExecuteReader
133:        If nPrecesTbl.Read Then
134:            IGrid1.Cells(e.RowIndex, "Nosaukums").Value = CStr(nPrecesTbl("Nosaukums"))
135:            IGrid1.Cells(e.RowIndex, "Vieniba").Value = CStr(nPrecesTbl("Mervieniba"))

136:            nPrecesCenas = Zalktis_DB.DatuIegūšana.DabutPrecesCenas(nPrecesTbl("ID"), cb_CurrencyCode.Text)


152:            If Convert.ToInt32(cb_InvoiceTips.SelectedValue) = 8 Then ' PardevumaRekins

153:                IGrid1.Cells(e.RowIndex, "Cena").Value = nPrecesCenas.Cena_pard

154:            ElseIf Convert.ToInt32(cb_InvoiceTips.SelectedValue) = 9 Then ' IepirkumaRekins

155:                IGrid1.Cells(e.RowIndex, "Cena").Value = nPrecesCenas.Cena_iep

156:            End If

157:        End If
158:        nPrecesTbl.Close()
        End If
159:    If e.ColIndex = IGrid1.Cols("Nosaukums").Index Then
160:        If IsNothing(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) Then IGrid1.Cells(e.RowIndex, "Nosaukums").Value = ""
161:        nPreceCmd.CommandText = "SELECT * FROM Prece WHERE PakpreGru <> 1 AND Nosaukums = '" & Zalktis_Citi.Dažādi.sql_txt(IGrid1.Cells(e.RowIndex, "Nosaukums").Value) & "'"
162:        nPrecesTbl = nPreceCmd.ExecuteReader
170:        If nPrecesTbl.Read Then
180:            IGrid1.Cells(e.RowIndex, "Vieniba").Value = CStr(nPrecesTbl("Mervieniba"))
181:            IGrid1.Cells(e.RowIndex, "Kods").Value = CStr(nPrecesTbl("PreceID"))
182:            nPrecesCenas = Zalktis_DB.DatuIegūšana.DabutPrecesCenas(nPrecesTbl("ID"), cb_CurrencyCode.Text)

190:            If Convert.ToInt32(cb_InvoiceTips.SelectedValue) = 8 Then ' PardevumaRekins
191:                IGrid1.Cells(e.RowIndex, "Cena").Value = nPrecesCenas.Cena_pard
192:            ElseIf Convert.ToInt32(cb_InvoiceTips.SelectedValue) = 9 Then ' IepirkumaRekins

193:                IGrid1.Cells(e.RowIndex, "Cena").Value = nPrecesCenas.Cena_iep
194:            End If

200:        End If
210:        nPrecesTbl.Close()

230:    End If

250:    If Not (e.ColIndex = IGrid1.Cols("Debets").Index Or e.ColIndex = IGrid1.Cols("Kredits").Index) Then Aprekinat(e.ColIndex)

260:    If e.ColIndex = IGrid1.Cols("Nosaukums").Index Or e.ColIndex = IGrid1.Cols("Kods").Index Then Aprekinat(4)


270:    IGrid1.Cols("Vieniba").AutoWidth()
280:    IGrid1.Cols("Daudzums").AutoWidth()
290:    IGrid1.Cols("Cena").AutoWidth()
300:    IGrid1.Cols("Summa").AutoWidth()
310:    IGrid1.Cols("Atlaide").AutoWidth()
320:    IGrid1.Cols("SummaVAL").AutoWidth()
330:    IGrid1.Cols("SummaBIL").AutoWidth()
340:    IGrid1.Cols("Debets").AutoWidth()
350:    IGrid1.Cols("Kredits").AutoWidth()

500:    End Using

9010:   Exit Sub
' Reports through Kluda, closes any reader left open, and clears the error.
ErrorHandler:
9030:   Me.Cursor = Cursors.Default
9040:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "IGrid1_AfterCommitEdit", Erl, Err.Number, Err.Source, Err.Description)
        ' Closing here keeps an unclosed reader from blocking later commands on the shared DBcnn
        ' connection.
        If nPrecesTbl IsNot Nothing AndAlso Not nPrecesTbl.IsClosed Then nPrecesTbl.Close()
9050:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Each key release in cb_ApmaksasKartiba is passed, with the key event and True, to the shared
    ''' AutoComplete helper.
    ''' </summary>
    Private Sub Combo5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cb_ApmaksasKartiba.KeyUp

        Zalktis_Citi.Dažādi.AutoComplete(cb_ApmaksasKartiba, e, True)

    End Sub

    ''' <summary>
    ''' Rebuilds both place lists whenever the client changes. The text already typed is saved and
    ''' written back after clearing, so the user's choice survives the refill. Each list gets a
    ''' header item and then the own company addresses: Personal rows with Tips 10 linked to
    ''' PasuPersonalID, or Tips 2, ordered by Tips. Then come a second header, the client's own
    ''' address and the rows whose Tips1 is the client ID. Each entry reads street, city, postcode,
    ''' and both lists receive identical entries.
    ''' </summary>
    Private Sub cbx_Klients_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx_Klients.SelectedIndexChanged
10:     On Error GoTo ErrorHandler

        ' The client ID read from the combo. -1 means no client is chosen; the sub then exits
        ' before any clearing, so the old lists stay.
        Dim nPartnersID As Integer

        nPartnersID = cbx_Klients.SelectedValue
11:     If nPartnersID = -1 Then Exit Sub

21:     Dim nTbl As OleDbDataReader = Nothing
20:     Using nCmd As New OleDbCommand("", DBcnn)

25:     Dim IzsniedzejaAdrese As String
26:     Dim SaņēmējaAdrese As String
30:
40:     IzsniedzejaAdrese = cb_izsniegsVieta.Text
41:     SaņēmējaAdrese = cb_SanemsVieta.Text
42:     cb_izsniegsVieta.Items.Clear()
43:     cb_SanemsVieta.Items.Clear()
44:     cb_izsniegsVieta.Text = IzsniedzejaAdrese
45:     cb_SanemsVieta.Text = SaņēmējaAdrese
60:     cb_izsniegsVieta.Items.Add("***Pašu firmas adreses***")
70:     cb_SanemsVieta.Items.Add("***Pašu firmas adreses***")


100:    nCmd.CommandText = "SELECT Adresscity,Adressstreet, Pastaindekss FROM Personal WHERE ((Tips = 10 AND Tips1 = " & Zalktis_DB.DatuIegūšana.PasuPersonalID & ") OR Tips = 2) ORDER BY Tips"
101:    nTbl = nCmd.ExecuteReader

110:    Do While nTbl.Read
120:        cb_izsniegsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

130:        cb_SanemsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

150:    Loop
160:    nTbl.Close()


560:    cb_izsniegsVieta.Items.Add("***Klienta adreses***")
570:    cb_SanemsVieta.Items.Add("***Klienta adreses***")

600:    nCmd.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & nPartnersID
601:    nTbl = nCmd.ExecuteReader
602:    If nTbl.Read Then
610:        cb_izsniegsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

620:        cb_SanemsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

        End If
630:    nTbl.Close()
700:    nCmd.CommandText = "SELECT * FROM Personal WHERE Tips1 = " & nPartnersID
701:    nTbl = nCmd.ExecuteReader
710:    Do While nTbl.Read
720:        cb_izsniegsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

730:        cb_SanemsVieta.Items.Add(CStr(nTbl("Adressstreet")) & ", " & CStr(nTbl("Adresscity")) & ", " & CStr(nTbl("Pastaindekss")))

750:    Loop

760:    nTbl.Close()
770:    End Using

9210:   Exit Sub
' Reports through Kluda and closes any reader still open on DBcnn.
ErrorHandler:
9230:   Me.Cursor = Cursors.Default
9240:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "cbx_Klients_SelectedIndexChange", Erl, Err.Number, Err.Source, Err.Description)
        If nTbl IsNot Nothing AndAlso Not nTbl.IsClosed Then nTbl.Close()
    End Sub

End Class
