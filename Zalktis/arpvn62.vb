' Prints the rows of the grid on form frmpvn624 as a section report. DataInitialize fills the
' header labels and registers thirteen fields named "1" to "13". FetchData is then called once per
' row and copies one grid row into those fields. It sets EOF after the last row. Each handler
' sends any error to Zalktis_Citi.ErrorSystem.Kluda along with the method name and the numbered
' label that failed.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Class arpvn62
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Of these controls, the code here sets only Label47 (version), Label1 (company) and Label2
    ''' (period).
    ''' </summary>
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Runs before any FetchData call, so the fields exist when FetchData assigns them by name.
    ''' Label2 joins the two combo box texts, for example "2023" and "Marts" give "2023.gada Marts".
    ''' </summary>
    Private Sub arPVN62_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
20:
40:     Me.Label47.Text = Zalktis_Citi.Dažādi.ZalktisVersija
50:     Me.Label2.Text = frmpvn624.ComboBox1.Text & ".gada " & frmpvn624.ComboBox2.Text
60:     Me.Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")
180:    Me.Fields.Add("9")
190:    Me.Fields.Add("10")
200:    Me.Fields.Add("11")
210:    Me.Fields.Add("12")
220:    Me.Fields.Add("13")

9000:   Exit Sub
' Erl reports the numbered label that failed, for example 50 if a combo box cannot be read. The
' error is then cleared, so the report continues.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' The static counter i belongs to this report instance and keeps its value between calls, so
    ''' it holds the next grid row to read. With 3 rows, calls 1 to 3 fill rows numbered 1 to 3 in
    ''' field "1". Call 4 has i = 3 &gt; 2 and sets EOF. With no rows, the first call ends the data.
    ''' Field "6" joins the texts of grid columns 5 and 6.
    ''' </summary>
    Private Sub arPVN62_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static i As Integer = 0
30:     eArgs.EOF = False
50:     If i > frmpvn624.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:    Me.Fields("1").Value = i + 1
110:    Me.Fields("2").Value = frmpvn624.IGrid1.Cells(i, "1").Value
120:    Me.Fields("3").Value = frmpvn624.IGrid1.Cells(i, "2").Value
130:    Me.Fields("4").Value = frmpvn624.IGrid1.Cells(i, "3").Value
140:    Me.Fields("5").Value = frmpvn624.IGrid1.Cells(i, "4").Value
150:    Me.Fields("6").Value = frmpvn624.IGrid1.Cells(i, "5").Value & frmpvn624.IGrid1.Cells(i, "6").Value
160:    Me.Fields("7").Value = frmpvn624.IGrid1.Cells(i, "7").Value
170:    Me.Fields("8").Value = frmpvn624.IGrid1.Cells(i, "8").Value
180:    Me.Fields("9").Value = frmpvn624.IGrid1.Cells(i, "9").Value
190:    Me.Fields("10").Value = frmpvn624.IGrid1.Cells(i, "10").Value
200:    Me.Fields("11").Value = frmpvn624.IGrid1.Cells(i, "11").Value
210:    Me.Fields("12").Value = frmpvn624.IGrid1.Cells(i, "12").Value
220:    Me.Fields("13").Value = frmpvn624.IGrid1.Cells(i, "13").Value

520:    i = i + 1
9000:   Exit Sub
' i is not advanced when a row fails, so setting EOF stops the report instead of fetching the same
' row again.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes this report to arDruka.arSetAinava before any data is fetched.
    ''' </summary>
    Private Sub arpvn62_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Call Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub
' Logs and clears the error, so the report still runs.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
