' Builds a report that fills its header labels and data fields from an open database query.
' DataInitialize sets the header labels from stored settings and the frmvirsg form, registers the
' twelve field names, and opens a reader on SQL that frmvirsg supplies. FetchData then copies one
' reader row per call into those fields and releases the reader and command when the rows end or
' an error occurs. Every handler logs failures through ErrorSystem.Kluda instead of throwing.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arvirsgr1
    ''' <summary>
    ''' Uses the shared DBcnn connection. Its text is set in DataInitialize, and FetchData disposes
    ''' it on end of data or on error.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Stays Nothing until DataInitialize opens it, and is read forward one row per FetchData call.
    ''' </summary>
    Private dread As OleDb.OleDbDataReader

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub arvirsgr1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

130:    Me.Label9.Text = DatuIegūšana.GetAtslega("Company")
140:    Me.Label10.Text = DatuIegūšana.GetAtslega("NMR")
150:    Me.Label3.Text = Dažādi.ZalktisVersija()

160:    Label12.Text = "Izvērstā virsgrāmata laikā no " & frmvirsg.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmvirsg.DateTimePicker2.Value.ToString("dd.MM.yyyy")
170:    Label4.Text = frmvirsg.IGrid2.Cells(0, 1).Text
180:    Label5.Text = frmvirsg.IGrid2.Cells(0, 2).Text
190:    Label13.Text = frmvirsg.IGrid2.Cells(2, 1).Text
200:    Label14.Text = frmvirsg.IGrid2.Cells(2, 2).Text
        ' These three totals labels each end with the balance currency from Sistēmdati.
        Label27.Text = "Pavisam kopā sākuma saldo," & Sistēmdati.BilancesValuta & ":"
        Label1.Text = "Pavisam kopā apgrozījums," & Sistēmdati.BilancesValuta & ":"
        Label2.Text = "Pavisam kopā beigu saldo," & Sistēmdati.BilancesValuta & ":"

230:    Me.Fields.Add("DSsaldo")
240:    Me.Fields.Add("KSsaldo")
250:    Me.Fields.Add("Konts")
260:    Me.Fields.Add("Nosaukums")
270:    Me.Fields.Add("Pretkonts")
280:    Me.Fields.Add("Pretnosaukums")
290:    Me.Fields.Add("DS")
300:    Me.Fields.Add("KS")
310:    Me.Fields.Add("Dapgr")
320:    Me.Fields.Add("Kapgr")
330:    Me.Fields.Add("DBsaldo")
340:    Me.Fields.Add("KBsaldo")
        ' The query is built from the frmvirsg form's current state, so that form's selections
        ' decide which rows appear.
        cmd.CommandText = frmvirsg.AprekinatSQL()
        ' If this throws, the error is logged and dread stays Nothing; the next FetchData call
        ' then fails on Read and ends the report.
        dread = cmd.ExecuteReader
9000:   Exit Sub
' Erl passes the numeric line label, such as 170, to the log.
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The field names used here must match those added in DataInitialize.
    ''' </summary>
    Private Sub arvirsgr1_FetchData(ByVal sender As System.Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
100:    If dread.Read = True Then
110:        eArgs.EOF = False
120:        Me.Fields.Item("Konts").Value = dread("Mama.Konts")
130:        Me.Fields.Item("Nosaukums").Value = dread("Mama.Nosaukums")
140:        Me.Fields.Item("Pretkonts").Value = dread("pretkonts")
150:        Me.Fields.Item("Pretnosaukums").Value = dread("Berns.nosaukums")
160:        Me.Fields.Item("DSsaldo").Value = dread("DSsaldo")
170:        Me.Fields.Item("KSsaldo").Value = dread("KSsaldo")
180:        Me.Fields.Item("DS").Value = dread("DS")
190:        Me.Fields.Item("KS").Value = dread("KS")
200:        Me.Fields.Item("Dapgr").Value = dread("Dapgr")
210:        Me.Fields.Item("Kapgr").Value = dread("Kapgr")
220:        Me.Fields.Item("DBsaldo").Value = dread("DBsaldo")
230:        Me.Fields.Item("KBsaldo").Value = dread("KBsaldo")
240:    Else
250:        dread.Close()
260:        cmd.Dispose()
270:        eArgs.EOF = True
280:        Exit Sub
290:    End If
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' This check is needed because the error may come before the reader was opened.
        If dread IsNot Nothing Then dread.Close()
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets, and logs rather than throws if that call fails.
    ''' </summary>
    Private Sub arvirsgr1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub

ErrorHandler:
9030:   ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
