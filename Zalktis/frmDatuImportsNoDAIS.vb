' Loads a semicolon-delimited text file into a read-only grid and then books its rows into the
' Zalktis database. Button1_Click picks each field by its position in a line, reads dates as
' day/month/year, drops any line containing an "ISN" field, and colours the clients not found by
' VAT code and the dates that fall in blocked periods. Button2_Click reads the same grid columns
' that the Load handler creates. It runs its checks first (VAT code present, date not blocked,
' every account exists) and writes only if all of them pass. It then adds missing clients, keeping
' each client id in the row's Tag, and writes one entry per row with a net posting and, where
' there is VAT, a VAT posting, before clearing the grid.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO

Public Class frmDatuImportsNoDAIS

    ''' <summary>
    ''' The chosen path is kept in Button1.Tag, and each import clears the grid first, so only one
    ''' file's rows are shown at a time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, e As EventArgs) Handles Button1.Click
10:     On Error GoTo Button1_Error

20:     IGrid1.Rows.Clear()
30:     Dim s As String
40:     Dim j As Integer, ss As String()
50:     Dim sRinda As String()
60:     Dim v As Integer = 0

70:
100:    Dim f = New OpenFileDialog()

110:    f.CheckFileExists = True
120:    f.DefaultExt = "txt"
121:    f.Filter = "Datu fails (*.txt)|*.txt"
130:    f.ShowDialog()
140:    If IO.File.Exists(f.FileName) = False Then
150:        MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
151:        f.Dispose()
160:        Exit Sub
        End If
180:    Button1.Tag = f.FileName
190:    f.Dispose()
200:    Using Reader = New TextFieldParser(CStr(Button1.Tag))
210:        Reader.TextFieldType = FieldType.Delimited
220:        Reader.SetDelimiters(";")
230:        Do While Not Reader.EndOfData
240:            sRinda = Reader.ReadFields()
241:            IGrid1.Rows.Add()
243:            j = 0

250:            For Each s In sRinda
260:                If s = "ISN" Then
                        ' A line with any field exactly equal to "ISN" is removed along with any
                        ' values already written to its new row.
                        IGrid1.Rows.RemoveAt(IGrid1.Rows.Count - 1)
                        ' Only the field loop ends here; the Do loop carries on with the next line
                        ' of the file.
                        Exit For
                    End If

280:                If j = 2 Then
281:                    ss = Split(s, "/")
282:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "Datums").Value = New Date(Val(ss(2)), Val(ss(1)), Val(ss(0)))
283:                End If
290:                If j = 3 Then
                        ' The document number and the account codes are kept as text; the amounts
                        ' (fields 7 and 8) are read as numbers, with a dot or a comma.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Numurs").Value = s
                    End If

300:                If j = 5 Then
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Klients").Value = s
                    End If

320:                If j = 7 Then
                        ' A non-zero VAT amount is what later makes Button2 check the VAT accounts
                        ' and write a VAT posting for the row.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PVNsumma").Value = Zalktis_Citi.Dažādi.CipTxtToDec(s)
                    End If
330:                If j = 8 Then
                        ' The net amount is later multiplied by the currency rate to get the first
                        ' amount of the net posting.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Netosumma").Value = Zalktis_Citi.Dažādi.CipTxtToDec(s)
                    End If
350:                If j = 11 Then
                        ' The posting accounts are later looked up in the Account table, and any
                        ' account that is missing blocks saving.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PrDebets").Value = s
                    End If
360:                If j = 12 Then
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PrKredits").Value = s
                    End If
370:                If j = 13 Then
                        ' The VAT accounts are looked up and posted only for rows whose VAT amount
                        ' is not zero.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PVNDebets").Value = s
                    End If
380:                If j = 14 Then
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PVNKredits").Value = s
                    End If
390:                If j = 15 Then
                        ' The currency is used both for the rate lookup and as the currency of the
                        ' booked entry.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Valuta").Value = s
                    End If
400:                If j = 18 Then
                        ' The comment text becomes the description of the net posting.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Komentars").Value = s
                    End If

410:                If j = 19 Then
                        ' The VAT code may carry an "LV" prefix, which is stripped before client
                        ' lookup; for field 21, an empty due date falls back to the document date,
                        ' which requires field 2 to have been read earlier on the same line.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PVNkods").Value = s
                    End If
420:                If j = 21 Then
421:                    If s = "" Then
422:                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Apmtermins").Value = CDate(IGrid1.Cells(IGrid1.Rows.Count - 1, "Datums").Value)
423:                    Else
424:                        ss = Split(s, "/")
425:                        IGrid1.Cells(IGrid1.Rows.Count - 1, "Apmtermins").Value = New Date(Val(ss(2)), Val(ss(1)), Val(ss(0)))
426:                    End If
427:                End If
430:                j = j + 1
600:            Next s
610:        Loop
620:    End Using
630:    IGrid1.Rows.AutoHeight()
640:    IGrid1.Cols.AutoWidth()

700:
710:    For j = 0 To IGrid1.Rows.Count - 1
720:        If Zalktis_DB.DatuPārbaude.KlientsNMREksiste(If(Strings.Left(CStr(IGrid1.Cells(j, "PVNkods").Value), 2) = "LV", Mid(CStr(IGrid1.Cells(j, "PVNkods").Value), 3), CStr(IGrid1.Cells(j, "PVNkods").Value))) = -1 Then
730:            IGrid1.Cells(j, "PVNkods").BackColor = Color.Yellow
740:            v = 1
750:        End If
760:    Next j
770:    If v = 1 Then
            ' Only the first two characters are checked for the prefix, e.g. "LV40003" is looked
            ' up as "40003" while "EE123" is looked up unchanged; a result of -1 counts as not
            ' found, and the message is shown once for all flagged rows.
            MessageBox.Show("Ar dzeltenu krāsu atzīmētie klienti nav ievadīti Zalktis datubāzē, klientu sarakstā. Ievadiet tos pirms šo grāmatojumu saglabāšanas.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

771:    v = 0
775:    For j = 0 To IGrid1.Rows.Count - 1
780:        If Zalktis_DB.DatuPārbaude.IrBloketsDatums(IGrid1.Cells(j, "Datums").Value) = True Then
790:
800:            IGrid1.Cells(j, "Datums").BackColor = Color.LightGreen
810:            v = 1
820:        End If
830:    Next j
840:    If v = 1 Then
            ' This check only warns the user; Button2 refuses to save while any row has a blocked
            ' date.
            MessageBox.Show("Ar zaļu krāsu atzīmētie datumi ir bloķētos datumos un nav iespējama iegrāmatošana.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

9200:   Exit Sub

' The failure is reported with the numeric label from Erl and the handler returns, so rows already
' loaded stay in the grid.
Button1_Error:
9220:   Me.Cursor = Cursors.Default

9230:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Button1_Click", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' These column keys must match the names used in both button handlers exactly; the grid is
    ''' read-only, so imported values can only be changed by importing again.
    ''' </summary>
    Private Sub frmDatuImportsNoDAIS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
10:     On Error GoTo frmDazaduDatuImportsEksports_Error
20:
30:

90:     IGrid1.ReadOnly = True

100:    IGrid1.Cols.Add("Datums", "Datums")
110:    IGrid1.Cols.Add("Numurs", "Numurs")
130:    IGrid1.Cols.Add("PVNsumma", "PVNsumma")
140:    IGrid1.Cols.Add("Netosumma", "Netosumma")
150:    IGrid1.Cols.Add("PrDebets", "PrDebets")
160:    IGrid1.Cols.Add("PrKredits", "PrKredits")
170:    IGrid1.Cols.Add("PVNDebets", "PVNDebets")
180:    IGrid1.Cols.Add("PVNKredits", "PVNKredits")
190:    IGrid1.Cols.Add("Valuta", "Valuta")
200:    IGrid1.Cols.Add("Komentars", "Komentars")
210:    IGrid1.Cols.Add("PVNkods", "PVNkods")
211:    IGrid1.Cols.Add("Klients", "Klients")
220:    IGrid1.Cols.Add("Apmtermins", "Apmtermins")

250:    IGrid1.Cols("Datums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
260:    IGrid1.Cols("Apmtermins").CellStyle.FormatString = "{0:dd.MM.yyyy}"

280:    IGrid1.Cols("Netosumma").CellStyle.FormatString = "{0:0.00}"
290:    IGrid1.Cols("PVNsumma").CellStyle.FormatString = "{0:0.00}"

310:    IGrid1.Cols("Netosumma").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
320:    IGrid1.Cols("PVNsumma").CellStyle.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight

9200:   Exit Sub

frmDazaduDatuImportsEksports_Error:
9220:   Me.Cursor = Cursors.Default

9230:   Zalktis_Citi.ErrorSystem.Kluda(Name, "frmDažāduDatuImportsEksports_Load", Erl, Err.Number, Err.Source, Err.Description)

9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' The checks run in order and each one can end the method before anything is written; the
    ''' account checks stop at the first missing account, so only one account is named.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
10:     On Error GoTo Button2_Error

90:
100:    Dim i As Integer
101:
110:    Dim sKonts As String = ""
131:    Dim sIsn As String = ""

150:    Dim comm As OleDbCommand
160:    Dim reader As OleDbDataReader
        ' A row whose VAT code is empty or Nothing stops saving, because the client lookup and
        ' creation below depend on that code.
        For i = 0 To IGrid1.Rows.Count - 1

170:        If String.IsNullOrEmpty(CStr(IGrid1.Cells(i, "PVNkods").Value)) Then
180:            MessageBox.Show("Jums sarakstā ir klienti, kad nav PVN reģ.numurs. Saglabāšana nav iespējama!", "", MessageBoxButtons.OK)
182:            Exit Sub
            End If
184:    Next i
185:
186:    For i = 0 To IGrid1.Rows.Count - 1
187:        If Zalktis_DB.DatuPārbaude.IrBloketsDatums(IGrid1.Cells(i, "Datums").Value) = True Then
188:            MessageBox.Show("Jums sarakstā ir datumi, kas ir nobloķētajos datumos. Saglabāšana nav iespējama!", "", MessageBoxButtons.OK)
189:            Exit Sub
            End If
191:    Next i
200:    comm = New OleDbCommand("", DBcnn)
210:
220:    If sKonts.Length = 0 Then
230:        For i = 0 To IGrid1.Rows.Count - 1
240:            comm.CommandText = "SELECT * FROM Account Where Konts = ?"
                ' The same command is reused for every lookup, so the old parameter is removed
                ' first; otherwise parameters would pile up across iterations.
                comm.Parameters.Clear()
                ' An empty cell is sent as an empty string rather than Nothing, so the query still
                ' gets a parameter value.
                comm.Parameters.AddWithValue("?", If(CStr(IGrid1.Cells(i, "PrDebets").Value), ""))
250:            reader = comm.ExecuteReader
260:            If Not reader.Read Then
270:                sKonts = sKonts & "Datubāzē nav tāda konta: " & CStr(IGrid1.Cells(i, "PrDebets").Value)
280:            End If
290:            reader.Close()
291:            If sKonts.Length > 0 Then Exit For
292:        Next i
293:    End If
320:    If sKonts.Length = 0 Then
330:        For i = 0 To IGrid1.Rows.Count - 1
340:            comm.CommandText = "SELECT * FROM Account Where Konts = ?"
                ' Credit accounts are checked only when every debit account was found.
                comm.Parameters.Clear()
                ' An empty credit cell is sent as an empty string, in the same way as for the
                ' debit account.
                comm.Parameters.AddWithValue("?", If(CStr(IGrid1.Cells(i, "PrKredits").Value), ""))
350:            reader = comm.ExecuteReader
360:            If Not reader.Read Then
370:                sKonts = sKonts & "Datubāzē nav tāda konta: " & CStr(IGrid1.Cells(i, "PrKredits").Value)
380:            End If
390:            reader.Close()
391:            If sKonts.Length > 0 Then Exit For
392:        Next i
393:    End If
420:    If sKonts.Length = 0 Then
430:        For i = 0 To IGrid1.Rows.Count - 1
                ' A VAT amount of zero or Nothing skips the VAT account check, which matches the
                ' condition for writing the VAT posting.
                If CDec(IGrid1.Cells(i, "PVNsumma").Value) <> 0 Then
440:                comm.CommandText = "SELECT * FROM Account Where Konts = ?"
                    comm.Parameters.Clear()
                    ' VAT debit accounts are checked only when all posting accounts were found.
                    comm.Parameters.AddWithValue("?", If(CStr(IGrid1.Cells(i, "PVNDebets").Value), ""))
450:                reader = comm.ExecuteReader
460:                If Not reader.Read Then
470:                    sKonts = sKonts & "Datubāzē nav tāda konta: " & CStr(IGrid1.Cells(i, "PVNDebets").Value)
480:                End If
490:                reader.Close()
491:                If sKonts.Length > 0 Then Exit For
                End If

492:        Next i
493:    End If
520:    If sKonts.Length = 0 Then
530:        For i = 0 To IGrid1.Rows.Count - 1

                ' The VAT credit check is the last one; after it the command is disposed and any
                ' message stops saving.
                If CDec(IGrid1.Cells(i, "PVNsumma").Value) <> 0 Then
540:                comm.CommandText = "SELECT * FROM Account Where Konts = ?"
                    comm.Parameters.Clear()
                    ' An empty VAT credit cell is sent as an empty string, as with the other
                    ' account lookups.
                    comm.Parameters.AddWithValue("?", If(CStr(IGrid1.Cells(i, "PVNKredits").Value), ""))
550:                reader = comm.ExecuteReader
560:                If Not reader.Read Then
570:                    sKonts = sKonts & "Datubāzē nav tāda konta: " & CStr(IGrid1.Cells(i, "PVNKredits").Value)
580:                End If
590:                reader.Close()
591:                If sKonts.Length > 0 Then Exit For
                End If
592:        Next i
593:    End If
594:    comm.Dispose()

610:    If sKonts.Length > 0 Then
620:        MessageBox.Show("Pārtraukta iegrāmatošana datubāzē" & vbCrLf & sKonts)
630:        Exit Sub
        End If

650:    For i = 0 To IGrid1.Rows.Count - 1
660:        If CStr(IGrid1.Cells(i, "PVNkods").Value).Substring(0, 2) = "LV" Then
670:            IGrid1.Cells(i, "PVNkods").Value = CStr(IGrid1.Cells(i, "PVNkods").Value).Substring(2)
680:        End If

700:
701:        IGrid1.Rows(i).Tag = Zalktis_DB.DatuPārbaude.KlientsNMREksiste(CStr(IGrid1.Cells(i, "PVNkods").Value))
710:        If CInt(IGrid1.Rows(i).Tag) = -1 Then
711:
720:            IGrid1.Rows(i).Tag = Zalktis_DB.DatuIevade.AddPersonal(-1, IGrid1.Cells(i, "Klients").Value, "", "", "", "", "", "", "", IGrid1.Cells(i, "PVNkods").Value, "LV" & CStr(IGrid1.Cells(i, "PVNkods").Value), "", 0, -1, "", "", 0, "", "", 429, "", "", 1, 0, 1)
740:        End If
750:    Next i

        ' Each row's Tag now holds either the client id found for its VAT code or the id returned
        ' for the newly added client. For each row, the id of the new entry links its postings.
        ' The net posting gets Netosumma times Valkurss for the row's currency and date, then the
        ' unconverted Netosumma, both rounded by Apalot. For example, a net amount of 100 with a
        ' rate of 0.5 gives 50 and 100. The VAT posting passes the VAT amount for both values.
        Dim hrono_id As Integer
800:    For i = 0 To IGrid1.Rows.Count - 1
810:        hrono_id = Zalktis_DB.DatuIevade.AddHrono(Name & " 810 rinda", -1, 1, IGrid1.Cells(i, "Datums").Value, IGrid1.Cells(i, "Datums").Value, IGrid1.Cells(i, "Apmtermins").Value, 0, "Pavadzīme", IGrid1.Cells(i, "Numurs").Value, IGrid1.Cells(i, "Valuta").Value, IGrid1.Rows(i).Tag, IGrid1.Cells(i, "Numurs").Value, "", "", "", "", "", -1)

820:        Zalktis_DB.DatuIevade.AddHronoKont(-1, hrono_id, IGrid1.Cells(i, "PrDebets").Value, 0, IGrid1.Cells(i, "PrKredits").Value, "0", Zalktis_Citi.Dažādi.Apalot(CDec(IGrid1.Cells(i, "Netosumma").Value) * Zalktis_DB.DatuIegūšana.Valkurss(IGrid1.Cells(i, "Valuta").Value, IGrid1.Cells(i, "Datums").Value)), Zalktis_Citi.Dažādi.Apalot(IGrid1.Cells(i, "Netosumma").Value), IGrid1.Cells(i, "Komentars").Value, 0, "", "", "", 0, "", "", "")

830:        If CDec(IGrid1.Cells(i, "PVNsumma").Value) <> 0 Then
840:            Zalktis_DB.DatuIevade.AddHronoKont(-1, hrono_id, IGrid1.Cells(i, "PVNDebets").Value, 0, IGrid1.Cells(i, "PVNKredits").Value, "0", Zalktis_Citi.Dažādi.Apalot(IGrid1.Cells(i, "PvnSumma").Value), Zalktis_Citi.Dažādi.Apalot(IGrid1.Cells(i, "PvnSumma").Value), "PVN", 0, "", "", "", 0, "", "", "")
841:        End If
850:    Next i
1500:   IGrid1.Rows.Clear()
1510:   MessageBox.Show("Iegrāmatošana ir pabeigta !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

9200:   Exit Sub

' On failure the grid is not cleared and no success message appears; rows written before the error
' are not undone by this method.
Button2_Error:
9220:   Me.Cursor = Cursors.Default

9230:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

End Class
