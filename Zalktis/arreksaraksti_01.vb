' Builds a tabular section report of documents chosen by the filter controls on a parent form. The
' caller must pass that form to setme before the report runs. DataInitialize then fills the header
' labels, registers unbound fields, builds an OLE DB query from the filters and opens a reader.
' Each FetchData call copies one row into the fields until the reader is exhausted, then closes
' the reader and disposes the command. cmd, dread and univaigada carry state between the two
' handlers.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Windows.Forms.ListBox
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Zalktis.Zalktis_Citi


Public Class arreksaraksti_01
    ''' <summary>
    ''' Setting value converted by Val, so "1" gives 1. Any nonzero value makes field "1" show
    ''' GadaID instead of HronoID and renames Label1.
    ''' </summary>
    Dim univaigada As Integer
    ''' <summary>
    ''' Bound to the shared DBcnn connection when the report is constructed. Its text is set in
    ''' DataInitialize, and FetchData disposes it at end of data or on error.
    ''' </summary>
    Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
    Dim dread As OleDb.OleDbDataReader
    ''' <summary>
    ''' Set only through setme. DataInitialize reads its controls, so setme has to run first.
    ''' </summary>
    Dim ParentForm As frmreksaraksti
    Public Sub setme(ByVal f As System.Windows.Forms.Form)
        ParentForm = f
    End Sub
    Private Sub arreksaraksti_01_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ERR_
        ' Built as a chain where every optional filter ends in " AND ", so the type clause and
        ' date range can close the WHERE. The two check boxes select Kontets: both checked gives 0
        ' or 1, only Check1 gives 1, only Check2 gives 0, and neither gives -1. A client cell
        ' value of -1 skips the client filter.
        Dim sqlstring As String
50:     Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
60:     Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

70:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
80:     Label29.Text = "Kopā," & Sistēmdati.BilancesValuta
90:     Label24.Text = "Atlase: Dokuemnti:" & ParentForm.cbx_InvoicesTypes.Text & "; KLIENTS:" & ParentForm.igr_Klients.Cells(0, 0).Text _
        & "; Laika periodā no " & ParentForm.DateTimePicker1.Value.ToString("dd.MM.yyyy.") & " līdz " & ParentForm.DateTimePicker2.Value.ToString("dd.MM.yyyy.") & "; " _
        & IIf(ParentForm.Check1.Checked, ", kontēti dokumenti;", "") _
            & IIf(ParentForm.Check2.Checked, ", nekontēti dokumenti;", "") _
        & " Projekts: " & ParentForm.cbx_Project.Text _
        & "; Aģents: " & ParentForm.cbx_Agent.Text & "."
100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("Prece")
180:    Fields.Add("9")

210:    univaigada = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
220:    If univaigada Then
            ' Header for field "1" when it carries GadaID.
            Label1.Text = "Gada k.nr."
        End If

320:
330:    sqlstring = "SELECT  Hrono.HronoID, GadaID, Datums, DocName, Hrono.Rezerve1, DocNr, Name, Vards, NmrNr, Pamatojums, Text, DDaudzums, SummaLVL  FROM Hrono, Hronokont, Personal "
331:    If ParentForm.cbx_Agent.SelectedIndex <> 0 Then
            ' Index 0 of the agent list means no agent filter, so PZrekviziti is joined only for
            ' other selections.
            sqlstring = sqlstring + ", PZrekviziti "
        End If
332:    sqlstring = sqlstring + "WHERE Hrono.PersonalID = Personal.PersonalID AND Hrono.HronoID = Hronokont.HronoID AND "
333:    If ParentForm.cbx_Project.SelectedIndex > 0 Then
            ' Filters by the selected project's item data; index 0 or -1 adds no condition.
            sqlstring = sqlstring & " ProjektsID=" & Support.GetItemData(ParentForm.cbx_Project, ParentForm.cbx_Project.SelectedIndex) & " AND "
        End If
334:    If ParentForm.cbx_Agent.SelectedIndex <> 0 Then
            ' Join condition paired with the PZrekviziti table added above.
            sqlstring = sqlstring + " Hrono.HronoID = PZrekviziti.HronoID AND "
        End If

336:    sqlstring = sqlstring _
        & IIf(CInt(ParentForm.igr_Klients.Cells(0, 0).Value) = -1, "", " Personal.PersonalID=" & CInt(ParentForm.igr_Klients.Cells(0, 0).Value) & " AND ") _
        & IIf(ParentForm.cbx_Agent.SelectedIndex = 0, "", " AgentsID = " & Support.GetItemData(ParentForm.cbx_Agent, ParentForm.cbx_Agent.SelectedIndex) & " AND") _
        & IIf(ParentForm.Check1.Checked And ParentForm.Check2.Checked, " (Kontets = 0 OR Kontets = 1) AND ", "") _
        & IIf(ParentForm.Check1.Checked And Not ParentForm.Check2.Checked, " Kontets = 1 AND ", "") _
        & IIf(Not ParentForm.Check1.Checked And ParentForm.Check2.Checked, " Kontets = 0 AND ", "") _
        & IIf(Not ParentForm.Check1.Checked And Not ParentForm.Check2.Checked, " Kontets = -1 AND ", "")


340:    Dim ts As String = "Datums > #" _
              & ParentForm.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 02:00:00 PM# AND Datums < #" _
              & ParentForm.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 04:00:00 PM# ORDER BY Text, Datums, Hronokont.HronoID"

349:    If ParentForm.cbx_InvoicesTypes.SelectedIndex = -1 Then ParentForm.cbx_InvoicesTypes.SelectedIndex = 0

350:    Select Case ParentForm.cbx_InvoicesTypes.SelectedIndex
            ' Index -1 was just forced to 0, so 0 is the default and covers type codes 8, 9 and 17
            ' together. Each case appends ts, which compares Datums with 2 PM on the first date
            ' and 4 PM on the second. For values stored at midnight, a 1–31 Mar range excludes 1
            ' Mar and includes 31 Mar.
            Case 0
360:            sqlstring = sqlstring + "(Hrono.Tips = 8 OR Hrono.Tips = 9 OR Hrono.Tips = 17) AND " & ts
370:
            Case 1
380:            sqlstring = sqlstring + "Hrono.Tips=9 AND " & ts
390:
            Case 2
400:            sqlstring = sqlstring + "Hrono.Tips=8 AND " & ts
401:
            Case 3
402:            sqlstring = sqlstring + "Hrono.Tips=17 AND " & ts
410:
            ' Any other index leaves no query text.
            Case Else
420:            sqlstring = ""
430:
        End Select


        cmd.CommandText = sqlstring
        ' The reader stays open across FetchData calls.
        dread = cmd.ExecuteReader

9000:   Exit Sub
' Logs the failing numbered line via Erl and continues, so dread can remain Nothing.
ERR_:
9030:   ErrorSystem.Kluda("arreksaraksti_01", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Setting EOF to False tells the report a row was supplied. The final Read that returns False
    ''' ends the report and frees the reader and command.
    ''' </summary>
    Private Sub arreksaraksti_01_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ERR_
30:     eArgs.EOF = False
50:     If Not dread.Read Then
60:         eArgs.EOF = True
61:         dread.Close()
62:         cmd.Dispose()
70:         Exit Sub
        End If


99:     If univaigada = 0 Then
100:        Fields.Item("1").value = CInt(dread("HronoID"))
101:    Else
102:        Fields.Item("1").value = CInt(dread("GadaID"))
103:    End If

110:    Fields.Item("2").value = CDate(dread("Datums"))
120:    Fields.Item("3").value = dread("DocName").ToString()
130:    Fields.Item("4").value = dread("Rezerve1").ToString()
140:    Fields.Item("5").value = dread("DocNr").ToString()
150:    Fields.Item("6").value = dread("Name").ToString() + dread("Vards").ToString()
160:    Fields.Item("7").value = CDec(dread("DDaudzums"))
180:    Fields.Item("9").value = CDec(dread("SummaLVL"))

190:    Fields.Item("Prece").value = "Pr./Pak.nosaukums:" & CStr(dread("Text"))
9000:   Exit Sub
' Ends the report on any row error.
ERR_:
9030:   ErrorSystem.Kluda("arreksaraksti_01", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' Guards against a reader that DataInitialize never opened or that is already closed.
        If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets.
    ''' </summary>
    Private Sub arreksaraksti_01_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ERR_
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
' Errors are logged and cleared, so the report still runs.
ERR_:
9030:   ErrorSystem.Kluda("arreksaraksti_01", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
