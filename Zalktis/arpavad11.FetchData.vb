' Fills this section report one row per FetchData call from a grid on one of two forms, picked by
' the shared DataAvots value, and writes a page header on each page end. The field le is the
' running grid row index: FetchData reads row le, then advances it, and sets EOF once le passes
' the last row or an error occurs. PageEnd keeps its own counter lf for the header.
Imports Zalktis.Zalktis_Citi

Partial Public Class arpavad11
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' le is the next grid row to read, starting at 0; lf counts pages for the header.
    ''' </summary>
    Dim le, lf As Integer

    ''' <summary>
    ''' With a grid of 3 rows, calls read rows 0, 1 and 2, and the fourth call sees le = 3 &gt; 2
    ''' and ends the report; an empty grid ends it at once.
    ''' </summary>
    Private Sub arpavad11_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kluda
20:
30:     eArgs.EOF = False

41:     Select Case DataAvots
            ' Reads Vecakforma's grid by column name; print template 5 puts weight and material
            ' into fields 7 and 8, any other template puts the Derigums and Temperatura columns
            ' there.
            Case "frmpz15"
50:             If le > Vecakforma.IGrid1.Rows.Count - 1 Then
60:                 eArgs.EOF = True
70:                 Exit Sub
                End If
100:            Fields("1").Value = Vecakforma.IGrid1.Cells(le, "PreceID").Value
110:            Fields("2").Value = Vecakforma.IGrid1.Cells(le, "Nosaukums").Text
120:            Fields("3").Value = Vecakforma.IGrid1.Cells(le, "Mervieniba").Value
130:            Fields("4").Value = Vecakforma.IGrid1.Cells(le, "Daudzums").Value
140:            Fields("5").Value = Vecakforma.IGrid1.Cells(le, "Cena").Value
150:            Fields("6").Value = Vecakforma.IGrid1.Cells(le, "Summaaratl").Value
151:            If Convert.ToInt32(Vecakforma.cbx_PrintTemplates.SelectedValue) = 5 Then
152:                Fields("7").Value = Vecakforma.IGrid1.Cells(le, "Svars").Value
153:                Fields("8").Value = Vecakforma.IGrid1.Cells(le, "Materials").Value
155:
                Else
156:                Fields("7").Value = Vecakforma.IGrid1.Cells(le, "Derigums").Value
157:                Fields("8").Value = Vecakforma.IGrid1.Cells(le, "Temperatura").Value
158:
                End If
160:
            ' Reads Frmrekins' grid by column position, leaves field 1 empty and takes column 6
            ' for field 6, so columns 4 and 5 are not used.
            Case "frmrekins"
170:            If le > Frmrekins.IGrid1.Rows.Count - 1 Then
180:                eArgs.EOF = True
190:                Exit Sub
                End If
210:            Fields("1").Value = ""
220:            Fields("2").Value = Frmrekins.IGrid1.Cells(le, 0).Value
230:            Fields("3").Value = Frmrekins.IGrid1.Cells(le, 1).Value
240:            Fields("4").Value = Frmrekins.IGrid1.Cells(le, 2).Value
250:            Fields("5").Value = Frmrekins.IGrid1.Cells(le, 3).Value
260:            Fields("6").Value = Frmrekins.IGrid1.Cells(le, 6).Value
270:
        End Select
280:    le = le + 1

9000:   Exit Sub
' Errors are logged with their line number and cleared, and the report ends at the failing row.
Kluda:
9030:   ErrorSystem.Kluda("arpavad11", "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' On the first page end lf goes from 0 to 1 and then to 2, so Label92 shows 2.
    ''' </summary>
    Private Sub arpavad11_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
10:     On Error GoTo Kluda
20:
30:     If lf = 0 Then
            lf = 1
        End If
31:     lf = lf + 1
40:     If lf > 1 Then
50:         Label91.Text = "Pavadzīme " & Label5.Text
60:         Label92.Text = lf
70:
        Else
80:         Label91.Text = " "
90:         Label92.Text = " "
100:
        End If
9000:   Exit Sub
' Errors here are logged and cleared, but the report keeps running.
Kluda:
9030:   ErrorSystem.Kluda("arpavad11", "PageEnd", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub arpavad11_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clearing DataAvots means it must be set again before this report fetches data again.
        DataAvots = Nothing
    End Sub

    Private Sub arpavad11_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kluda
100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub
Kluda:
9030:   ErrorSystem.Kluda("arpavad11", "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
