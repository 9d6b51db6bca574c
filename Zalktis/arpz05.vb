''' <summary>
''' Builds an ActiveReports section report from the frmpz05 form, which must stay open while the
''' report runs. When data is initialised, header labels are filled from company settings, the
''' version string and the form's filter controls, and seven unbound fields are registered.
''' FetchData then copies one IGrid1 row per call into those fields until the rows run out. Any
''' error is passed to Zalktis_Citi.ErrorSystem.Kluda with the numbered line from Erl.
''' </summary>
Public Class arpz05

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fields must be added here, before the first FetchData call, because FetchData addresses them
    ''' by name.
    ''' </summary>
    Private Sub arpz05_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler


130:    Me.Label9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
140:    Me.Label10.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
150:    Me.Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
160:    Me.Label32.Text = frmpz05.Combo1.Text
161:    Me.Label2.Text = frmpz05.ComboBox1.Text
170:    Me.Label46.Text = frmpz05.DateTimePicker1.Value.ToString("dd.MM.yyyy.")
180:    Me.Label13.Text = frmpz05.CB_Projekts.Text
190:    Me.Label14.Text = frmpz05.CB_Agents.Text
        ' Both sum column headings carry the balance currency taken from Sistēmdati.
        Me.Label34.Text = "Summa, " & Sistēmdati.BilancesValuta
        Me.Label28.Text = "Summa, " & Sistēmdati.BilancesValuta

230:    Me.Fields.Add("Preceskods")
231:    Me.Fields.Add("Svitrkods")

240:    Me.Fields.Add("2")
250:    Me.Fields.Add("3")
260:    Me.Fields.Add("4")
270:    Me.Fields.Add("5")
280:    Me.Fields.Add("6")


9000:   Exit Sub

ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz05", "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' The Static counter i keeps its value between calls and walks the grid rows in order. For
    ''' example, with 3 rows, calls with i = 0, 1 and 2 each deliver a row, and the next call sees 2
    ''' &lt; 3 and ends the data.
    ''' </summary>
    Private Sub arpz05_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler

20:     Static i As Integer = 0
30:     eArgs.EOF = False

50:     If frmpz05.IGrid1.Rows.Count - 1 < i Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

120:    Me.Fields("Preceskods").Value = frmpz05.IGrid1.Cells(i, "Preceskods").Value
121:    Me.Fields("Svitrkods").Value = frmpz05.IGrid1.Cells(i, "Svitrkods").Value


130:    Me.Fields("2").Value = frmpz05.IGrid1.Cells(i, "2").Value

140:    Me.Fields("3").Value = frmpz05.IGrid1.Cells(i, "3").Value

150:    Me.Fields("4").Value = frmpz05.IGrid1.Cells(i, "5").Value

160:    Me.Fields("5").Value = frmpz05.IGrid1.Cells(i, "4").Value
170:    Me.Fields("6").Value = frmpz05.IGrid1.Cells(i, "6").Value


270:    i += 1

9000:   Exit Sub

' Setting EOF after logging stops the report, so a failing row does not make it keep asking for
' data.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz05", "FetchData", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub


    ''' <summary>
    ''' ReportStart runs before data is read, so the page setup applied here covers every page.
    ''' </summary>
    Private Sub arpz05_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler


100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub

' Logging clears the error, so the report still runs even if the page setup fails.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpz05", "ReportStart", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
