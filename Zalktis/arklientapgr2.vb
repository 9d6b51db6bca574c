' Builds a printed statement reconciling mutual settlements with one client. Company details come
' from stored settings, and the client, period and balances come from the parent frmklientapgr
' form. The parent must be handed over through Uzstadijumi before the report runs, because
' DataInitialize and FetchData both read that form's grids and date pickers. DataInitialize fills
' the header and signature labels, declares the fields and opens a reader over the parent's SQL
' grouped per document. FetchData then emits one row per call, driven by the step counter nf.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Extensibility.Rendering
Imports GrapeCity.ActiveReports.Extensibility
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Export.Text
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Public Class arklientapgr2
    ''' <summary>
    ''' The command uses the shared DBcnn connection and is disposed by FetchData once the reader is
    ''' exhausted or an error occurs.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Opened in DataInitialize and consumed row by row in FetchData.
    ''' </summary>
    Dim dread As OleDb.OleDbDataReader
    ''' <summary>
    ''' Stays Nothing until Uzstadijumi is called, so any label or row that reads it fails into the
    ''' error handler.
    ''' </summary>
    Dim VecākForma As frmklientapgr
    ''' <summary>
    ''' The argument is assigned to a frmklientapgr field, so it must actually be that form.
    ''' </summary>
    Public Function Uzstadijumi(f As Form) As Boolean
        VecākForma = f
    End Function

    ''' <summary>
    ''' Labels are filled first, then the fields are declared, then the query runs. If anything
    ''' fails, the error is logged and the sub returns with dread possibly unset.
    ''' </summary>
    Private Sub arklientapgr2_DataInitialize(sender As Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo kluda

        Dim ParakstitajsNosaukums As String = ""
        ' Val turns a missing or non-numeric per-user setting into 0, so the default case is 0.
        Dim ParakstitajsID As Integer = CInt(Val(GetAtslegaByUserID("frmklientapgr01-akta-parakstitajsID")))
        ' With 0 the signer is the system name, and with 1 it is a stored per-user name. With 2
        ' the name stays empty: Label16 drops the "signs on behalf of" phrase and Label26 prints
        ' the electronic-document notice instead of a signature line.
        Select Case ParakstitajsID
            Case 0
                ParakstitajsNosaukums = Sistēmdati.LietName
            Case 1
                ParakstitajsNosaukums = GetAtslegaByUserID("frmklientapgr01-akta-parakstitajs")
            ' No name is set here, because both texts that use it check for 2 themselves.
            Case 2
        End Select

20:     Me.PageSettings.Orientation = PageOrientation.Portrait
110:    Label6.Text = GetAtslega("Company")
120:    Label7.Text = "Reģ. Nr. " & GetAtslega("NMR")
130:    Label8.Text = "" & GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID") & ", telefons:" & GetAtslega("Phone")
140:    Label3.Text = ZalktisVersija()
150:    Label10.Text = VecākForma.IGrid3.Cells(0, 0).Text
160:    Label11.Text = VecākForma.Command1.Tag
170:    Label14.Text = "Vieta: " & GetAtslega("Adresscity")
180:    Label15.Text = "Datums: " & Now.Year.ToString & ".gada " & Now.Day.ToString("00") & "." & Menesii(Now.Month)
190:    Label16.Text = GetAtslega("Company") & " ar reģistrācijas numuru " & GetAtslega("NMR") & If(ParakstitajsID = 2, "", ", kuras vārdā paraksta " & ParakstitajsNosaukums) & ", no vienas puses, un " & VecākForma.IGrid3.Cells(0, 0).Text & " ar reģistrācijas numuru " & VecākForma.IGrid3.Tag & ", kuras vārdā paraksta _________________, no otras puses, salīdzināja savstarpējos norēķinus par laiku no " & VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & " un atlikumu uz " & DateAdd("d", 1, VecākForma.DateTimePicker2.Value).ToString("yyyy.\g\a\d\a dd.") & Menesi(Month(DateAdd("d", 1, VecākForma.DateTimePicker2.Value))) & " un konstatēja, ka:"

200:    Label20.Text = "Pēc " & VecākForma.IGrid3.Cells(0, 0).Text & " datiem"
210:    Label21.Text = "Pēc " & GetAtslega("Company") & " datiem"
220:    Label26.Text = GetAtslega("Company") & " puses paraksts: " & If(ParakstitajsID = 2, "/Akts sagatavots elektroniski un ir derīgs bez paraksta./", " _____________________ (" & ParakstitajsNosaukums & ")")
230:    Label27.Text = VecākForma.IGrid3.Cells(0, 0).Text & " puses paraksts: ______________________ (______________________)"
240:    Label28.Text = GetAtslega("Company") & " " & GetAtslega("frmklientapgr01-1")
241:    TextBox1.Text = GetAtslega("frmklientapgr01-2")

250:    Me.Fields.Add("1")
260:    Me.Fields.Add("2")
270:    Me.Fields.Add("3")
280:    Me.Fields.Add("4")
290:    Me.Fields.Add("5")
300:    Me.Fields.Add("6")
310:    Me.Fields.Add("7")

410:    cmd.CommandText = "SELECT Hr, Datums, Numurs, Serija, Saturs, SUM(D_SummaLVL) AS D, SUM(K_SummaLVL) AS K FROM (" & VecākForma.AprekinatSQL & ") GROUP BY HR, Datums, Numurs, Serija, Saturs ORDER BY Datums, Hr"
420:    dread = cmd.ExecuteReader

9000:   Exit Sub
' Logs the method, event, Erl line label and error details, then returns without rethrowing.
kluda:
9030:   Kluda(GetType(arklientapgr2).FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


    ''' <summary>
    ''' The step counter for FetchData. It starts at 0, which is the opening balance row.
    ''' </summary>
    Dim nf As Integer
    ''' <summary>
    ''' Each call yields one row unless EOF is set. Amounts in document rows are left blank when
    ''' zero, while balance rows always show "0.00". For a query returning three documents, the
    ''' calls give: the opening balance, three document rows, a blank row as the reader closes,
    ''' another blank row, turnover, the closing balance, and then either a converted
    ''' closing-balance row followed by EOF, or EOF directly.
    ''' </summary>
    Private Sub arklientapgr2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo kluda
100:
110:    eArgs.EOF = False
120:    If nf = 0 Then
130:        Fields("1").Value = VecākForma.DateTimePicker1.Value.ToString("dd.MM.yyyy")
131:        Fields("2").Value = " "
140:        Fields("3").Value = "Sākuma atlikums, " & Sistēmdati.BilancesValuta & ":"
150:        Fields("4").Value = CDec(VecākForma.IGrid2.Cells(0, 1).Value).ToString("0.00")  'D
160:        Fields("5").Value = CDec(VecākForma.IGrid2.Cells(0, 2).Value).ToString("0.00")   'K
161:        nf = 1
200:    ElseIf nf = 1 Then
201:        If dread.Read Then
210:            Fields("1").Value = CDate(dread("Datums")).ToString("dd.MM.yyyy")
220:            Fields("2").Value = CStr(dread("Serija")) & " " & CStr(dread("Numurs"))
230:            Fields("3").Value = " "
240:            Fields("4").Value = IIf(CDec(dread("D")) = 0, "", CDec(dread("D")).ToString("0.00"))  'D
250:            Fields("5").Value = IIf(CDec(dread("K")) = 0, "", CDec(dread("K")).ToString("0.00"))  'K
260:        Else
261:            dread.Close()
262:            cmd.Dispose()
270:            Fields("1").Value = " "
280:            Fields("2").Value = " "
290:            Fields("3").Value = " "
300:            Fields("4").Value = ""  'D
310:            Fields("5").Value = "" 'K
320:            nf = 2
330:        End If
340:    ElseIf nf = 2 Then
350:        Fields("1").Value = " "
360:        Fields("2").Value = " "
370:        Fields("3").Value = " "
380:        Fields("4").Value = ""  'D
390:        Fields("5").Value = "" 'K
400:        nf = 3
410:    ElseIf nf = 3 Then
420:        Fields("1").Value = " "
430:        Fields("2").Value = " "
440:        Fields("3").Value = "Apgrozījums, " & Sistēmdati.BilancesValuta & ":"
450:        Fields("4").Value = CDec(VecākForma.IGrid2.Cells(1, 1).Value).ToString("0.00")  'D
460:        Fields("5").Value = CDec(VecākForma.IGrid2.Cells(1, 2).Value).ToString("0.00")   'K
470:        nf = 4
480:    ElseIf nf = 4 Then
490:        Fields("1").Value = VecākForma.DateTimePicker2.Value.ToString("dd.MM.yyyy")
500:        Fields("2").Value = " "
510:        Fields("3").Value = "Beigu atlikums, " & Sistēmdati.BilancesValuta & ":"
520:        Fields("4").Value = CDec(VecākForma.IGrid2.Cells(2, 1).Value).ToString("0.00")  'D
530:        Fields("5").Value = CDec(VecākForma.IGrid2.Cells(2, 2).Value).ToString("0.00")   'K
540:        nf = 5
550:    ElseIf nf = 5 Then
560:        If VecākForma.DateTimePicker2.Value.Year = 2013 And VecākForma.DateTimePicker2.Value.Month = 12 And VecākForma.DateTimePicker2.Value.Day = 31 And VecākForma.Label4.Text = "LVL" Then
561:            Fields("3").Value = "Beigu atlikums, EUR:"
570:            Fields("4").Value = (CDec(VecākForma.IGrid2.Cells(2, 1).Value) / 0.702804D).ToString("0.00")  'D
580:            Fields("5").Value = (CDec(VecākForma.IGrid2.Cells(2, 2).Value) / 0.702804D).ToString("0.00")   'K
590:            nf = 6
600:        Else
610:            eArgs.EOF = True
620:        End If
630:    ElseIf nf = 6 Then
640:        eArgs.EOF = True
650:    End If


9000:   Exit Sub
' Ends the report with EOF after logging, and releases the reader and command so nothing stays
' open on the shared connection.
kluda:
9030:   Kluda(GetType(arklientapgr2).FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' The reader may be Nothing if DataInitialize failed before ExecuteReader, or it may
        ' already be closed at end of data.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the common portrait page setup through arSetPortrets before data initialisation
    ''' runs.
    ''' </summary>
    Private Sub arklientapgr2_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo kluda
100:    arSetPortrets(Me)

9000:   Exit Sub
' Uses the same logging pattern as the other handlers. A failure here only leaves the page setup
' unapplied.
kluda:
9030:   Kluda(GetType(arklientapgr2).FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
