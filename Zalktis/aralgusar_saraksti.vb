' Builds an ActiveReports section report without a bound data source, feeding it from the rows of
' DataGridView1 on the default instance of frmalgusar_saraksti. DataInitialize registers five
' fields and shows the version text. ReportStart passes the report to arDruka.arSetPortrets.
' FetchData then copies one grid row per call into those fields, tracking its position in bm. Each
' handler reports errors to ErrorSystem.Kluda, including the failing line number from Erl.
Partial Public Class aralgusar_saraksti

    ''' <summary>
    ''' Index of the next grid row to copy; starts at 0 for each new report instance.
    ''' </summary>
    Dim bm As Integer

    ''' <summary>
    ''' Field names registered here must match the names FetchData assigns, even where the grid
    ''' columns are named differently.
    ''' </summary>
    Private Sub aralgusar_saraksti_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
110:    Fields.Add("Numurs")
120:    Fields.Add("AlguAprMenesis")
130:    Fields.Add("AlguIzmMenesis")
140:    Fields.Add("SkNauda")
150:    Fields.Add("Piezimes")
1160:   Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
8080:   Exit Sub
ErrorHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "aralgusar_saraksti_DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    ''' <summary>
    ''' For a 3-row grid, calls with bm 0, 1 and 2 copy rows, and the fourth call (3 &gt; 2) sets
    ''' EOF; an empty grid gives 0 &gt; -1, so the report has no rows.
    ''' </summary>
    Private Sub aralgusar_saraksti_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
40:     If bm > (frmalgusar_saraksti.DataGridView1.Rows.Count - 1) Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If
100:    Fields("Numurs").Value = frmalgusar_saraksti.DataGridView1.Rows(bm).Cells("Numurs").Value
110:    Fields("AlguAprMenesis").Value = frmalgusar_saraksti.DataGridView1.Rows(bm).Cells("AprMenesis").Value
120:    Fields("AlguIzmMenesis").Value = frmalgusar_saraksti.DataGridView1.Rows(bm).Cells("IzmMenesis").Value
121:    Fields("SkNauda").Value = frmalgusar_saraksti.DataGridView1.Rows(bm).Cells("Sknauda").Value
130:    Fields("Piezimes").Value = frmalgusar_saraksti.DataGridView1.Rows(bm).Cells("Piezimes").Value
170:    bm += 1
8080:   Exit Sub
' EOF is forced because bm was not advanced, so another fetch would retry the same failing row.
ErrorHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub aralgusar_saraksti_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
8080:   Exit Sub
ErrorHandler:
9020:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

End Class
