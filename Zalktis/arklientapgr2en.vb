' Builds an English account-statement reconciliation report for one client, using data taken from
' a parent client form. The parent form must be handed in first. DataInitialize then fills the
' header, party and signature labels from stored settings and the parent's controls, and opens a
' grouped query over SQL that the parent supplies. FetchData emits rows in a fixed order: opening
' balance, one row per grouped document, two blank rows, turnover, end balance and, in one case,
' an extra converted end balance. The command and reader are fields shared by both handlers, and
' FetchData closes them once the rows run out or an error occurs.
Imports Zalktis
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Citi.ErrorSystem

''' <summary>
''' Reads these parts of the parent form: IGrid3 gives the client name in cell (0,0) and the
''' registration number in its Tag. IGrid2 gives the balance rows 0 to 2, with debit in column 1 and
''' credit in column 2. DateTimePicker1 and DateTimePicker2 give the period.
''' </summary>
Public Class arklientapgr2en
    ''' <summary>
    ''' Bound to the shared DBcnn connection. DataInitialize sets its text and opens the reader, and
    ''' FetchData disposes it when the rows are exhausted or on error.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    Dim dread As OleDb.OleDbDataReader
    ''' <summary>
    ''' Stays Nothing until Uzstadijumi is called, so both data handlers would fail before then.
    ''' </summary>
    Dim VecākForma As frmklientapgr

    ''' <summary>
    ''' Must be called before the report runs, because the label texts and every balance row read
    ''' the stored form.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As Form) As Boolean
        VecākForma = f
    End Function

    ''' <summary>
    ''' Any failure jumps to ErrorHandler, which logs it and leaves the remaining labels unset. If
    ''' the failure comes before the reader opens, dread stays Nothing and FetchData will fail on
    ''' its first document row.
    ''' </summary>
    Private Sub arklientapgr2en_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

        Dim AktaParaksts As String = String.Empty
        ' Val turns a missing or non-numeric setting into 0, so the company name is used by
        ' default.
        Dim ParakstitajsID As Integer = CInt(Val(GetAtslegaByUserID("frmklientapgr01-akta-parakstitajsID")))

        ' For example, a setting of "1" uses the stored signer name. A setting of "2" or any other
        ' value leaves the signer name empty.
        Select Case ParakstitajsID
            Case 0 : AktaParaksts = Sistēmdati.LietName
            Case 1 : AktaParaksts = GetAtslegaByUserID("frmklientapgr01-akta-parakstitajs")
            ' Value 2 also removes the "authorised to sign" phrase and the signature blank from
            ' Label16 and Label26, and prints the electronic-validity sentence instead.
            Case 2
        End Select

20:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
110:    Me.Label6.Text = "Att:" & GetAtslega("Company")
120:    Me.Label7.Text = "Register. No: " & GetAtslega("NMR")
130:    Me.Label8.Text = "Adress: " & GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " &
                         GetAtslega("PostalID") & ", telefons:" & GetAtslega("Phone")
140:    Me.Label3.Text = ZalktisVersija()

150:    Me.Label10.Text = VecākForma.IGrid3.Cells(0, 0).Text
160:    Me.Label11.Text = VecākForma.Command1.Tag
170:    Me.Label14.Text = "Place: " & GetAtslega("Adresscity")
180:    Me.Label15.Text = "Date: " & Zalktis_C.Citi.DateConvert.DateToEnglishExentedText(Now())

190:    Me.Label16.Text = GetAtslega("Company") & ", registration number " & GetAtslega("NMR") & ", " & If(ParakstitajsID = 2, "", AktaParaksts & " authorised to sign, ") & " from one side and " & VecākForma.IGrid3.Cells(0, 0).Text & ", registration number " & VecākForma.IGrid3.Tag & ", _________________ authorised to sign, from other side reconcile account statement of period from " & VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " until " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & " un balance at " & DateAdd("d", 1, VecākForma.DateTimePicker2.Value).ToString("dd.MM.yyyy.") & " and state that:"
200:    Me.Label20.Text = "Data from " & VecākForma.IGrid3.Cells(0, 0).Text & " side"
210:    Me.Label21.Text = "Data from " & GetAtslega("Company") & " side"

220:    Me.Label26.Text = "Sign from " & GetAtslega("Company") & If(ParakstitajsID = 2, "/The account statement has been prepared electronically and is valid without a signature./", " _____________________ (" & AktaParaksts & ")")
230:    Me.Label27.Text = "Sign from " & VecākForma.IGrid3.Cells(0, 0).Text & " : ______________________ (______________________)"
240:    Me.Label28.Text = GetAtslega("Company") & " " & GetAtslega("frmklientapgr01-1en")
241:    Me.TextBox1.Text = GetAtslega("frmklientapgr01-2en")

250:    Me.Fields.Add("1")
260:    Me.Fields.Add("2")
270:    Me.Fields.Add("3")
280:    Me.Fields.Add("4")
290:    Me.Fields.Add("5")
300:    Me.Fields.Add("6")
310:    Me.Fields.Add("7")

410:    cmd.CommandText = "SELECT Hr, Datums, Numurs, Serija, Saturs, SUM(D_SummaLVL) AS D, SUM(K_SummaLVL) AS K FROM (" & VecākForma.AprekinatSQL() & ") GROUP BY HR, Datums, Numurs, Serija, Saturs ORDER BY Datums, Hr"

420:    dread = cmd.ExecuteReader

9000:   Exit Sub
' Logs the type and method name, the section, and Erl (the numbered label where the failure
' happened), then clears the error so the report still renders.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Called once per detail row, and it advances a small state machine. Fields 1 to 5 hold date,
    ''' series plus number, caption, debit and credit. The report stops when EOF is set to True.
    ''' </summary>
    Private Sub arklientapgr2en_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' Static, so the stage survives between FetchData calls: 0 is the opening row, 1 is the
        ' document rows, 2 to 6 are the closing rows.
        Static it As Integer
10:     On Error GoTo ErrorHandler

100:
110:    eArgs.EOF = False
120:    If it = 0 Then
130:        Me.Fields("1").Value = Me.VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy")
131:        Me.Fields("2").Value = " "
140:        Me.Fields("3").Value = "Initial balance " & Sistēmdati.BilancesValuta & ":"
150:        Me.Fields("4").Value = CDec(Me.VecākForma.IGrid2.Cells(0, 1).Value).ToString("0.00")
160:        Me.Fields("5").Value = CDec(Me.VecākForma.IGrid2.Cells(0, 2).Value).ToString("0.00")
161:        it = 1
200:    Else
          ' Each grouped record becomes one row, and a zero sum prints blank. For example, a
          ' document with D 25 and K 0 shows "25.00" and "". Once Read returns False, the reader
          ' and command are released and a blank separator row is emitted.
          If it = 1 Then
201:        If dread.Read Then
210:            Me.Fields("1").Value = CDate(dread("Datums")).ToString("dd.MM.yyyy")
220:            Me.Fields("2").Value = CStr(dread("Serija")) & " " & CStr(dread("Numurs"))
230:            Me.Fields("3").Value = " "
240:            Me.Fields("4").Value = IIf(CDec(dread("D")) = 0, "", CDec(dread("D")).ToString("0.00"))
250:            Me.Fields("5").Value = IIf(CDec(dread("K")) = 0, "", CDec(dread("K")).ToString("0.00"))
260:        Else
261:            dread.Close()
262:            cmd.Dispose()
270:            Me.Fields("1").Value = " "
280:            Me.Fields("2").Value = " "
290:            Me.Fields("3").Value = " "
300:            Me.Fields("4").Value = ""
310:            Me.Fields("5").Value = ""
320:            it = 2
330:        End If
340:      ElseIf it = 2 Then
350:        Me.Fields("1").Value = " "
360:        Me.Fields("2").Value = " "
370:        Me.Fields("3").Value = " "
380:        Me.Fields("4").Value = ""
390:        Me.Fields("5").Value = ""
400:        it = 3
410:      ElseIf it = 3 Then
420:        Me.Fields("1").Value = " "
430:        Me.Fields("2").Value = " "
440:        Me.Fields("3").Value = "Turnover, " & Sistēmdati.BilancesValuta & ":"
450:        Me.Fields("4").Value = CDec(Me.VecākForma.IGrid2.Cells(1, 1).Value).ToString("0.00")
460:        Me.Fields("5").Value = CDec(Me.VecākForma.IGrid2.Cells(1, 2).Value).ToString("0.00")
470:        it = 4
480:      ElseIf it = 4 Then
490:        Me.Fields("1").Value = Me.VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy")
500:        Me.Fields("2").Value = " "
510:        Me.Fields("3").Value = "End balance, " & Sistēmdati.BilancesValuta & ":"
520:        Me.Fields("4").Value = CDec(Me.VecākForma.IGrid2.Cells(2, 1).Value).ToString("0.00")
530:        Me.Fields("5").Value = CDec(Me.VecākForma.IGrid2.Cells(2, 2).Value).ToString("0.00")
540:        it = 5
550:      ElseIf it = 5 Then
560:          If VecākForma.DateTimePicker2.Value.Year = 2013 And VecākForma.DateTimePicker2.Value.Month = 12 And VecākForma.DateTimePicker2.Value.Day = 31 And VecākForma.Label4.Text = "LVL" Then
561:              Me.Fields("3").Value = "Beigu atlikums, EUR:"
570:              Me.Fields("4").Value = (CDec(Me.VecākForma.IGrid2.Cells(2, 1).Value) / 0.702804D).ToString("0.00")
580:              Me.Fields("5").Value = (CDec(Me.VecākForma.IGrid2.Cells(2, 2).Value) / 0.702804D).ToString("0.00")
590:              it = 6
600:          Else
610:              eArgs.EOF = True
620:          End If
630:      ElseIf it = 6 Then
640:            eArgs.EOF = True
650:      End If
        End If


9000:   Exit Sub
' Stops the report and releases the reader and command, so a failed row never leaves the
' connection with an open reader.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
9070:   If dread IsNot Nothing Then dread.Close()
9080:   cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets before any data is fetched, and logs any error
    ''' the same way as the other handlers.
    ''' </summary>
    Private Sub arklientapgr2en_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
