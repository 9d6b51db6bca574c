' Builds a printed report from the rows of the grid on the form frmpvn33. ActiveReports raises
' ReportStart, then DataInitialize, then FetchData once per record. DataInitialize fills the
' header labels and registers nine unbound fields. FetchData copies one grid row into those fields
' on each call. Each handler sends its name, the Erl line and the Err details to Kluda, then
' clears the error.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arpvn33

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets the header from the stored "Company" and "PVN" values and from the year and month
    ''' picked on frmpvn33.
    ''' </summary>
    Private Sub arpvn33_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo kluda

40:     Me.Label12.Text = DatuIegūšana.GetAtslega("Company")

50:     Me.Label13.Text = DatuIegūšana.GetAtslega("PVN")

60:     Me.Label8.Text = Str(frmpvn33.DateTimePicker1.Value.Year) & ".gada " & Menesi(frmpvn33.DateTimePicker1.Value.Month)

100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")

9000:   Exit Sub
kluda: 
9030:   Call Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
End Sub

''' <summary>
''' The static row index i is kept per report instance between calls, and nothing here resets it.
''' Field "1" gets the row number i+1. Grid columns "1"–"4" go to fields "2"–"5", and columns
''' "6"–"9" go to fields "6"–"9", so column "5" is skipped. For a 3-row grid, calls with i = 0, 1
''' and 2 emit records numbered 1–3, and the fourth call finds 3 &gt; 2 and sets EOF.
''' </summary>
Private Sub arpvn33_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo kluda

20:     Static i As Int32 = 0
30:     eArgs.EOF = False
50:     If i > frmpvn33.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

100:    Fields("1").Value = i + 1
110:    Fields("2").Value = frmpvn33.IGrid1.Cells(i, "1").Value
120:    Fields("3").Value = frmpvn33.IGrid1.Cells(i, "2").Value
130:    Fields("4").Value = frmpvn33.IGrid1.Cells(i, "3").Value
140:    Fields("5").Value = frmpvn33.IGrid1.Cells(i, "4").Value
150:    Fields("6").Value = frmpvn33.IGrid1.Cells(i, "6").Value
160:    Fields("7").Value = frmpvn33.IGrid1.Cells(i, "7").Value
170:    Fields("8").Value = frmpvn33.IGrid1.Cells(i, "8").Value
180:    Fields("9").Value = frmpvn33.IGrid1.Cells(i, "9").Value

190:    i = i + 1


9000:   Exit Sub
kluda: 
9030:   Call Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
End Sub

''' <summary>
''' Passes the report to arDruka.arSetAinava before any data is fetched.
''' </summary>
Private Sub arpvn33_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo kluda

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub
kluda: 
9030:   Call Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
End Sub


End Class
