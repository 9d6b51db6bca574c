' Builds an ActiveReports summary of agent income in the cash desk and bank from the grid on
' Frmkases_agentukopsavilkums. DataInitialize fills the header labels from stored settings, the
' form's date picker and agent list, and registers the named fields. FetchData then copies one
' grid row per call into those fields, using da as the row cursor. Each handler reports errors
' through ErrorSystem.Kluda and clears them.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Drawing.Printing
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Public Class arkases_agentukopsavilkums

    ''' <summary>
    ''' Fields must be registered here, before FetchData assigns them by name; the agent label stays
    ''' empty when the first list entry or nothing is selected.
    ''' </summary>
    Private Sub arkases_agentukopsavilkums_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

50:     Label5.Text = DatuIegūšana.GetAtslega("Company")
60:     Label8.Text = DatuIegūšana.GetAtslega("NMR")
70:

80:     Label25.Text = "Aģentu/a ieņēmumu kopsavilkums kasē un bankā " & Frmkases_agentukopsavilkums.DateTimePicker1.Value.Year & ".gada " &
              Dažādi.Menesii(Frmkases_agentukopsavilkums.DateTimePicker1.Value.Month)
90:     Label3.Text = Dažādi.ZalktisVersija()


91:     Label1.Text = "Aģents: " & IIf(Frmkases_agentukopsavilkums.CB_Agents.SelectedIndex > 0, Frmkases_agentukopsavilkums.CB_Agents.Text, "")

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("Grupa")
170:    Me.Fields.Add("8")


9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Index of the next grid row to read; starts at 0 and only FetchData advances it.
    ''' </summary>
    Dim da As Integer
    ''' <summary>
    ''' Supplies rows until da passes Rows.Count - 1: with 3 rows, calls at da 0, 1 and 2 fill
    ''' fields and the fourth sets EOF. Grid columns map out of order, e.g. column 1 goes to "Grupa"
    ''' and column 5 to "6".
    ''' </summary>
    Private Sub arkases_agentukopsavilkums_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False


50:     If Frmkases_agentukopsavilkums.IGrid1.Rows.Count - 1 < da Then
60:         eArgs.EOF = True

70:         Exit Sub

        End If

100:    Me.Fields("1").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 2).Value
101:    Me.Fields("2").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 4).Value
103:    Me.Fields("3").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 6).Value
105:    Me.Fields("4").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 7).Value
107:    Me.Fields("6").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 5).Value
108:    Me.Fields("Grupa").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 1).Value
109:    Me.Fields("8").Value = Frmkases_agentukopsavilkums.IGrid1.Cells(da, 3).Value
230:    da = da + 1
9000:   Exit Sub
' Since da was not advanced, setting EOF stops the report instead of fetching the failing row
' again.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Applies arDruka.arSetPortrets to the report before any page is produced.
    ''' </summary>
    Private Sub arkases_agentukopsavilkums_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetPortrets(Me)
9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
