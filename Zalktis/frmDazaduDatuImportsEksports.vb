' Loads rows from an XML export whose root element is DmCtrlDocs, shows them in IGrid1 for
' checking and editing, then posts them to the Zalktis database. The grid is the only state shared
' between the steps, and its columns are addressed by the string keys created in the Load handler,
' so Load must run before either button. Button1 parses the file, with NolasitReportRow turning
' each Report_Row into one grid row. Button2 checks the rows and passes each row, or each pair of
' rows with the same ID, to DDIEGrāmatot. Errors are sent to ErrorSystem.Kluda with the numeric
' line label from Erl.
Imports System.IO
Imports System.Xml
Imports TenTec
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class frmDazaduDatuImportsEksports
    ''' <summary>
    ''' Clears the grid, asks for a file and checks its root element. It then scans forward until
    ''' the closing DmCtrlDocs or the end of input, handing each Report_Row to NolasitReportRow.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

10:     On Error GoTo ErrorHandler

20:     IGrid1.Rows.Clear()

100:    Dim t As New OpenFileDialog
110:    t.CheckFileExists = True
120:    t.DefaultExt = "xml"
121:    t.Filter = "Datu fails (*.xml)|*.xml"
130:    t.ShowDialog()
140:    If File.Exists(t.FileName) = False Then
150:        MessageBox.Show("Nav izvēlēts datu fails", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:        Exit Sub
        End If
180:    Button1.Tag = t.FileName
190:    t.Dispose()
        'Sākam nolasīt ar importēto failu
200:    Dim tr As New Xml.XmlTextReader(CStr(Button1.Tag))
210:    tr.MoveToContent()
        'Pārbaudām vai fails nav no STORGE
220:    If tr.Name <> "DmCtrlDocs" Then
230:        MessageBox.Show("Šis nav xml fails no StoraHouse", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
240:        tr.Close()
250:        Exit Sub
        End If
        'Nolasām un salīdzinām
300:    Do
310:        If tr.Read() = False Then Exit Do
320:        If tr.Name = "DmCtrlDocs" Then
330:            Exit Do
            End If
            ' NolasitReportRow consumes the reader up to the next node named Report_Row, so the
            ' Read at the top of this loop continues after that row.
            If tr.Name = "Report_Row" Then
350:            If NolasitReportRow(tr) = False Then
                    ' A failed row stops the whole import, but rows already added stay in the
                    ' grid, including the partly filled failing row.
                    Exit Do
                End If
400:        End If
410:    Loop
420:    tr.Close()
430:    IGrid1.Rows.AutoHeight()
440:    IGrid1.Cols.AutoWidth()
9200:   Exit Sub
ErrorHandler:
9220:   Cursor = Cursors.Default
        ' tr is still Nothing if the error happened before the reader was created, for example in
        ' the file dialog.
        If tr IsNot Nothing Then tr.Close()
9230:   ErrorSystem.Kluda(Me.Name, "Button1_Click", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Adds a grid row with "8" preset to 1 and "Serija" to an empty string, then reads nodes until
    ''' one is named Report_Row, returning True. For a known field it reads onto the text node and,
    ''' if the element was not empty, stores the value. The date fields skip the second Read when
    ''' IsDate fails, and the outer Read then moves on. t102.3.8 and t102.3.9 both fill "4", so the
    ''' later one wins. For t0.1.4, "12.50" is tested as "12,50" under a comma-decimal culture, and
    ''' a non-numeric value stores 0D.
    ''' </summary>
    Private Function NolasitReportRow(x As Xml.XmlTextReader) As Boolean
10:     On Error GoTo ErrorHandler

20:     IGrid1.Rows.Add()
30:     IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = 1
40:     IGrid1.Cells(IGrid1.Rows.Count - 1, "Serija").Value = ""


100:    Do
110:        x.Read()
200:        Select Case x.Name
            ' Text, whitespace and other unnamed nodes have an empty Name and are passed over.
            Case ""
210:
            ' For <t113.1.7>42</t113.1.7>, the Read goes to the text "42", which is converted into
            ' "1". The next Read goes to the end tag, and the loop's Read moves past it. A value
            ' that cannot convert raises an error and ends this row.
            Case "t113.1.7"
220:            x.Read()
230:            If x.NodeType <> XmlNodeType.EndElement Then
233:                IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = Convert.ToInt32(CipTxtToDec(x.Value))
235:                x.Read()
236:            End If

241:        Case "t113.3.7"
242:            x.Read()
243:            If x.NodeType <> XmlNodeType.EndElement Then
244:                If IsDate(x.Value) Then
245:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDate(x.Value)
246:                    x.Read()
247:                End If
248:            End If

249:        Case "t113.16.7"
250:            x.Read()
251:            If x.NodeType <> XmlNodeType.EndElement Then
252:                If IsDate(x.Value) Then
253:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "Termins").Value = CDate(x.Value)
254:                    x.Read()
255:                End If
256:            End If
257:        Case "t113.4.7"
258:            x.Read()
259:            If x.NodeType <> XmlNodeType.EndElement Then
260:                IGrid1.Cells(IGrid1.Rows.Count - 1, "Serija").Value = x.Value
261:                x.Read()
262:            End If
263:        Case "t113.5.7"
264:            x.Read()
265:            If x.NodeType <> XmlNodeType.EndElement Then
266:                IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = x.Value
267:                x.Read()
268:            End If


269:        Case "t102.3.8"
270:            If x.NodeType <> XmlNodeType.EndElement Then
271:                x.Read()
272:                If IsNumeric(x.Value) Then
273:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = x.Value
274:                End If
280:                x.Read()
281:            End If
282:        Case "t102.3.9"
284:            If x.NodeType <> XmlNodeType.EndElement Then
285:                x.Read()
286:                If IsNumeric(x.Value) Then
287:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = x.Value
288:                End If
289:                x.Read()
290:            End If

291:        Case "t102.4.8"
300:            x.Read()
301:            If x.NodeType <> XmlNodeType.EndElement Then
310:                IGrid1.Cells(IGrid1.Rows.Count - 1, "5").Value = x.Value
320:                x.Read()
321:            End If
330:        Case "t100.3.10"
340:            x.Read()
                ' Fills "6", shown as the currency column.
                If x.NodeType <> XmlNodeType.EndElement Then
350:                IGrid1.Cells(IGrid1.Rows.Count - 1, "6").Value = x.Value
360:                x.Read()
                End If
370:        Case "t106.3.1"
371:            x.Read()
                ' Fills "7", the debit account that Button2 checks with KontsEksiste and posts as
                ' the first account in AddHronoKont.
                If x.NodeType <> XmlNodeType.EndElement Then
380:                IGrid1.Cells(IGrid1.Rows.Count - 1, "7").Value = x.Value
390:                x.Read()
                End If
400:        Case "t106.3.2"
401:            x.Read()
402:            If x.NodeType <> XmlNodeType.EndElement Then
410:                IGrid1.Cells(IGrid1.Rows.Count - 1, "8").Value = x.Value
420:                x.Read()
421:            End If
430:        Case "t0.1.4"
440:            x.Read()
441:            If x.NodeType <> XmlNodeType.EndElement Then

460:                If IsNumeric(x.Value.Replace(".", Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)) Then
470:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = CipTxtToDec(x.Value)
471:                Else
472:                    IGrid1.Cells(IGrid1.Rows.Count - 1, "9").Value = 0D
490:                End If

500:                x.Read()
510:            End If
520:        Case "t107.2.14"
530:            x.Read()
540:            If x.NodeType <> XmlNodeType.EndElement Then
550:                IGrid1.Cells(IGrid1.Rows.Count - 1, "10").Value = x.Value
560:                x.Read()
571:            End If
580:        Case "Report_Row"
581:            Exit Do
            End Select
600:    Loop


8990:   NolasitReportRow = True
9000:   Exit Function
' Logs the current node name, and the False result makes Button1 stop reading.
ErrorHandler:
9020:   NolasitReportRow = False
9030:   ErrorSystem.Kluda(Me.Name, "Function NolasitReportRow " & x.Name, Erl, Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Creates the columns in display order, so column index 0 is the ID column "1", which Button2
    ''' sorts on. "2" and "Termins" hold DateTime values shown as dd.MM.yyyy.
    ''' </summary>
    Private Sub frmDazaduDatuImportsEksports_Load(sender As Object, e As EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler

100:    IGrid1.Cols.Add("1", "ID")
110:    IGrid1.Cols.Add("2", "Datums")
115:    IGrid1.Cols.Add("Serija", "Sērija")
120:    IGrid1.Cols.Add("3", "Dok.nr.")
130:    IGrid1.Cols.Add("4", "Reģ.nr.")
140:    IGrid1.Cols.Add("5", "Klients")
150:    IGrid1.Cols.Add("6", "Valūta")
160:    IGrid1.Cols.Add("7", "Debets")
170:    IGrid1.Cols.Add("8", "Kredīts")
180:    IGrid1.Cols.Add("9", "Summa")
190:    IGrid1.Cols.Add("10", "Pamatojums")
220:    IGrid1.Cols.Add("Termins", "Termiņš")

2000:   IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
2010:   IGrid1.Cols("Termins").CellStyle.FormatString = "{0:dd.MM.yyyy}"

9200:   Exit Sub
ErrorHandler:
9220:   Cursor = Cursors.Default
9230:   ErrorSystem.Kluda(Me.Name, "frmDažāduDatuImportsEksports_Load", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
    End Sub


    ''' <summary>
    ''' Runs three checks in turn: debit accounts, credit accounts, then partner registration
    ''' numbers. The first failing cell is marked red and saving stops with nothing posted. Rows are
    ''' then sorted by ID so that equal IDs sit next to each other. With sorted IDs 5, 5, 7, rows 0
    ''' and 1 are posted as one entry with two account lines, i is advanced past row 1, and row 2 is
    ''' posted alone.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

10:     On Error GoTo ErrorHandler
        ' Shared by all four loops. In the posting loop it is also advanced by hand to skip the
        ' second row of a pair.
        Dim i As Integer

100:
110:


200:    For i = 0 To IGrid1.Rows.Count - 1
210:        If DatuPārbaude.KontsEksiste(IGrid1.Cells(i, "7").Value) = False Then
220:            IGrid1.Cells(i, "7").BackColor = Color.Red
230:            MessageBox.Show("Tabulā ar sarkanu norādītais debeta konts neeksistē Zalktis datubāzē" + vbCrLf + "Saglabāšana ir pārtraukta. varat izlabot sarkano kļūdu un vēlreiz saglabāt.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
240:            Exit Sub
            End If
260:    Next
300:    For i = 0 To IGrid1.Rows.Count - 1
310:        If DatuPārbaude.KontsEksiste(IGrid1.Cells(i, "8").Value) = False Then
320:            IGrid1.Cells(i, "8").BackColor = Color.Red
330:            MessageBox.Show("Tabulā ar sarkanu norādītais kredīta konts neeksistē Zalktis datubāzē" + vbCrLf + "Saglabāšana ir pārtraukta. varat izlabot sarkano kļūdu un vēlreiz saglabāt.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
340:            Exit Sub
            End If
360:    Next


400:    For i = 0 To IGrid1.Rows.Count - 1
410:        If DatuPārbaude.KlientsNMREksiste(IGrid1.Cells(i, "4").Value) = -1 Then
411:
420:            IGrid1.Cells(i, "4").BackColor = Color.Red
430:            MessageBox.Show("Tabulā ar sarkanu norādītais partneris neeksistē Zalktis datubāzē" + vbCrLf + "Saglabāšana ir pārtraukta. varat izlabot sarkano kļūdu un vēlreiz saglabāt.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
440:            Exit Sub
            End If
460:    Next
2149:   IGrid1.SortObject.Clear()
2150:   IGrid1.SortObject.Add(0)
2151:   IGrid1.Sort()

3010:   For i = 0 To IGrid1.Rows.Count - 1
3020:       If i = IGrid1.Rows.Count - 1 Then
3030:           DDIEGrāmatot(i, 1)
3040:       ElseIf CInt(IGrid1.Cells(i, "1").Value) = CInt(IGrid1.Cells(i + 1, "1").Value) Then
3050:           DDIEGrāmatot(i, 2)
3060:           i = i + 1
3070:       Else
3080:           DDIEGrāmatot(i, 1)
3090:       End If
3200:   Next
3500:   IGrid1.Rows.Clear()
3510:   MessageBox.Show("Iegrāmatošana ir pabeigta !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)


9200:   Exit Sub
' An error here, such as a non-numeric ID in CInt, stops posting partway. Rows posted before it
' stay posted, and the grid is not cleared.
ErrorHandler:
9220:   Cursor = Cursors.Default
9230:   ErrorSystem.Kluda(Me.Name, "Button2_Click", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Skaits is the grid row index, and KontējumuSkaitsGrāmatojumā is 1 or 2. It looks up
    ''' PersonalID from the registration number and creates one chronology entry from row Skaits. It
    ''' then adds an account line for that row, and for the next row as well when the count is 2.
    ''' Errors are logged here and not passed to Button2.
    ''' </summary>
    Private Function DDIEGrāmatot(Skaits As Integer,
                                  KontējumuSkaitsGrāmatojumā As Integer) As Boolean
10:     On Error GoTo ErrorHandler

20:
30:
40:

50:     Dim PersonaID As Integer
        ' Falls back to 1900-01-01 15:00 when the row has no term date.
        Dim HroLaiks As DateTime
        ' The cell stays Nothing when t113.16.7 was absent, empty or not a date.
        If IsNothing(IGrid1.Cells(Skaits, "termins").Value) Then
51:         HroLaiks = New DateTime(1900, 1, 1, 15, 0, 0)
52:     Else
53:         HroLaiks = CDate(IGrid1.Cells(Skaits, "termins").Value)
54:     End If


        'Grāmatojuma datuBāzēšana
        'Hronlogijas dati
1120:   Using tComm As New OleDb.OleDbCommand("", DBcnn)
1130:       tComm.CommandText = "SELECT PersonalID FROM Personal WHERE NMRNR = ?"
            ' OleDb binds "?" placeholders by position, so only the order of parameters matters.
            ' The registration number was already checked with KlientsNMREksiste in Button2.
            tComm.Parameters.AddWithValue("@NMRNR", CStr(IGrid1.Cells(Skaits, "4").Value))
1140:       PersonaID = tComm.ExecuteScalar()
1150:   End Using

        'Saglabājam Hronologijas tabulā
1200:   Dim LietotajaHronoID As Integer = (DatuIevade.AddHrono(Me.Name, -1, 1, IGrid1.Cells(Skaits, "2").Value, IGrid1.Cells(Skaits, "2").Value, HroLaiks,
                                                0, "Nol.dokuments", IGrid1.Cells(Skaits, "3").Value, DatuIegūšana.GetAtslega("Bilancesvaluta"), PersonaID,
                                                IGrid1.Cells(Skaits, "10").Value, IGrid1.Cells(Skaits, "Serija").Value, "", "", "", "", -1))

        'Saglabājam HronoKonts tabulā
1210:   DatuIevade.AddHronoKont(-1, LietotajaHronoID, IGrid1.Cells(Skaits, "7").Value, 0D, IGrid1.Cells(Skaits, "8").Value, "0", IGrid1.Cells(Skaits, "9").Value,
                                IGrid1.Cells(Skaits, "9").Value, "", 0D, "", "", "", 0.0, "",
                                "", "")

1220:   If KontējumuSkaitsGrāmatojumā = 2 Then
            ' The paired row's accounts and amount are added under the same LietotajaHronoID, so
            ' both lines belong to one entry.
            DatuIevade.AddHronoKont(-1, LietotajaHronoID, IGrid1.Cells(Skaits + 1, "7").Value, 0D, IGrid1.Cells(Skaits + 1, "8").Value, "0", IGrid1.Cells(Skaits + 1, "9").Value,
                                    IGrid1.Cells(Skaits + 1, "9").Value, "", 0D, "", "", "", 0.0, "",
                                    "", "")
        End If
9200:   Exit Function
ErrorHandler:
9220:   Cursor = Cursors.Default
9230:   ErrorSystem.Kluda(Me.Name, "Function DDIEGrāmatot", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
    End Function

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' Clears the red marking from Button2's checks once the user commits an edit to that cell,
        ' whatever its previous color.
        IGrid1.Cells(e.RowIndex, e.ColIndex).BackColor = Color.White
    End Sub


End Class
