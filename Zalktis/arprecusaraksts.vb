' Prints a landscape report from the rows of a parent form's grid. Uzstadijumi must be called
' first, because the other handlers read that form's grids and combo box. DataInitialize fills the
' header labels and registers the bound fields. FetchData then copies one IGrid4 row per call into
' those fields, moving the row cursor forward until no rows remain. Each handler logs errors
' through ErrorSystem.Kluda and clears them.
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.Zalktis_Citi

Public Class arprecusaraksts

    Dim Vecakforms As frmprecusaraksts
    ''' <summary>
    ''' Stores the form whose grids feed the report; the Form argument is converted to
    ''' frmprecusaraksts on assignment.
    ''' </summary>
    Public Function Uzstadijumi(f As Form) As Boolean

        Vecakforms = f

    End Function

    ''' <summary>
    ''' The selection text uses an empty group name when IGrid3 has no current row, so an unselected
    ''' grid does not stop the header.
    ''' </summary>
    Private Sub arprecusaraksts_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

10:     On Error GoTo ErrorExit

30:     Me.PageSettings.Orientation = PageOrientation.Landscape

60:     Me.Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
70:     Me.Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Me.Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
90:     Me.Label24.Text = "Atlase: Preču grupa: " & If(Vecakforms.IGrid3.CurRow Is Nothing, "", Vecakforms.IGrid3.Cells(Vecakforms.IGrid3.CurRow.Index, 1).Text) & ", Rādīt cenu:" & Vecakforms.ComboBox1.Text

100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")
190:    Fields.Add("10")
220:    Fields.Add("13")

9000:   Exit Sub

' Erl reports the numeric line label reached, so logs point to the failing step.
ErrorExit:

9030:   ErrorSystem.Kluda("arprecusaraksts", "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Zero-based IGrid4 row index for the next FetchData call.
    ''' </summary>
    Dim lo As Integer

    ''' <summary>
    ''' With three rows, Count-1 is 2: rows 0, 1 and 2 are read, and at lo=3 the check sets EOF.
    ''' </summary>
    Private Sub arprecusaraksts_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo ErrorExit
20:
30:     eArgs.EOF = False

50:     If (Me.Vecakforms.IGrid4.Rows.Count - 1) < lo Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Me.Fields("1").Value = Me.Vecakforms.IGrid4.Cells(lo, "1").Value
120:    Me.Fields("2").Value = Me.Vecakforms.IGrid4.Cells(lo, "2").Value
130:    Me.Fields("3").Value = Me.Vecakforms.IGrid4.Cells(lo, "3").Value
140:    Me.Fields("4").Value = Me.Vecakforms.IGrid4.Cells(lo, "4").Value
150:    Me.Fields("5").Value = Me.Vecakforms.IGrid4.Cells(lo, "5").Value
160:    Me.Fields("6").Value = Me.Vecakforms.IGrid4.Cells(lo, "6").Value
170:    Me.Fields("7").Value = Me.Vecakforms.IGrid4.Cells(lo, "7").Value
180:    Me.Fields("8").Value = Me.Vecakforms.IGrid4.Cells(lo, "8").Value
190:    Me.Fields("9").Value = Me.Vecakforms.IGrid4.Cells(lo, "9").Value
200:    Me.Fields("10").Value = Me.Vecakforms.IGrid4.Cells(lo, "10").Value
230:    Me.Fields("13").Value = Me.Vecakforms.IGrid4.Cells(lo, "13").Value
240:    lo = lo + 1

9000:   Exit Sub

' Setting EOF ends the report on a failed row.
ErrorExit:

9030:   ErrorSystem.Kluda("arprecusaraksts", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    Private Sub arprecusaraksts_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorExit

100:    arDruka.arSetAinava(Me)

9000:   Exit Sub
ErrorExit:

9030:   ErrorSystem.Kluda("arprecusaraksts", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
