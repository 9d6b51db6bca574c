' Prints a tabular report whose rows come from IGrid1 on frmpvn37 and whose header characters come
' from stored settings and from that form's two combo boxes. DataInitialize first declares eight
' unbound fields named "1" to "8" and fills the header labels. FetchData then copies one grid row
' per call into those fields until its row counter passes the last grid row. The field names must
' match the grid column keys, because FetchData reads cells by the same names. Each handler sends
' runtime errors to Kluda with the Erl line number and then clears the error.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi


Partial Public Class arpvn37
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label152 down to Label142 each show one character of the "PVN" setting, placed one box per
    ''' character.
    ''' </summary>
    Private Property Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label122 to Label125 hold the first four characters of ComboBox1. Label127 and Label128 hold
    ''' a two-digit number. Label119, Label131, Label133, Label135, Label137 and Label139 hold a
    ''' tick mark.
    ''' </summary>
    Private Property Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Property Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label389 receives "/title name/", taken from the Direktors keys when the "atbildigapersona"
    ''' setting evaluates to 0 and from the Gramatvedis keys otherwise. Val turns a non-numeric
    ''' setting into 0, so such a value also selects the Direktors keys.
    ''' </summary>
    Private WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' The fields must exist before FetchData assigns Fields.Item. Mid returns an empty string for
    ''' a position past the end of its text, so a short setting or combo text leaves the trailing
    ''' labels blank rather than failing.
    ''' </summary>
    Private Sub arpvn37_DataInitialize(sender As Object, e As System.EventArgs)
10:     On Error GoTo ErrorHandler
20:
100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Me.Fields.Add("8")

        ' Characters 3 to 13 are read in rising order into labels in falling order: Label152 gets
        ' character 3 and Label142 gets character 13. The first two characters are never shown.
        Dim SaitesAtslega As String
290:    SaitesAtslega = DatuIegūšana.GetAtslega("PVN")
300:    Me.Label152.Text = Mid(SaitesAtslega, 3, 1)
310:    Me.Label151.Text = Mid(SaitesAtslega, 4, 1)
320:    Me.Label150.Text = Mid(SaitesAtslega, 5, 1)
330:    Me.Label149.Text = Mid(SaitesAtslega, 6, 1)
340:    Me.Label148.Text = Mid(SaitesAtslega, 7, 1)
350:    Me.Label147.Text = Mid(SaitesAtslega, 8, 1)
360:    Me.Label146.Text = Mid(SaitesAtslega, 9, 1)
370:    Me.Label145.Text = Mid(SaitesAtslega, 10, 1)
380:    Me.Label144.Text = Mid(SaitesAtslega, 11, 1)
390:    Me.Label143.Text = Mid(SaitesAtslega, 12, 1)
400:    Me.Label142.Text = Mid(SaitesAtslega, 13, 1)


410:    Me.Label122.Text = Mid(frmpvn37.ComboBox1.Text, 1, 1)
420:    Me.Label123.Text = Mid(frmpvn37.ComboBox1.Text, 2, 1)
430:    Me.Label124.Text = Mid(frmpvn37.ComboBox1.Text, 3, 1)
440:    Me.Label125.Text = Mid(frmpvn37.ComboBox1.Text, 4, 1)

450:    Select Case frmpvn37.ComboBox2.SelectedIndex
            ' Indexes 0 to 11 become a number from 1 to 12, padded to two digits. For example,
            ' index 4 gives "05", so Label127 shows "0" and Label128 shows "5".
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
460:            Me.Label127.Text = Mid((frmpvn37.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470:            Me.Label128.Text = Mid((frmpvn37.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)
            ' Indexes 12 to 17 put a tick in exactly one of six labels and leave the digit labels
            ' unset. Any other index, including -1 when nothing is selected, sets none of them.
            Case 12
480:            Me.Label119.Text = "√"
490:
            Case 13
500:            Me.Label131.Text = "√"
510:
            Case 14
520:            Me.Label133.Text = "√"
530:
            Case 15
540:            Me.Label135.Text = "√"
550:
            Case 16
560:            Me.Label137.Text = "√"
570:
            Case 17
580:            Me.Label139.Text = "√"
590:
        End Select
651:    If CInt(Val(GetAtslega("atbildigapersona"))) = 0 Then
660:        Me.Label389.Text = "/" & GetAtslega("DirektorsAmats") & " " & GetAtslega("Direktors") & "/"
671:
        Else
672:        Me.Label389.Text = "/" & GetAtslega("GramatvedisAmats") & " " & GetAtslega("Gramatvedis") & "/"
674:
        End If

9000:   Exit Sub

' Labels set before the failing line keep their values. The report still runs, because the error
' is logged and cleared.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Rinda is Static, so it keeps its value between calls and starts at 0. With 3 grid rows, the
    ''' calls read rows 0, 1 and 2, and the fourth call sees 3 &gt; 2 and sets EOF without touching
    ''' the fields. With an empty grid, the first call compares 0 &gt; -1 and ends the report at
    ''' once.
    ''' </summary>
    Private Sub arpvn37_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
10:     On Error GoTo ErrorHandler
20:     Static Rinda As Integer
30:     eArgs.EOF = False
50:     If Rinda > frmpvn37.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
100:
110:    Me.Fields.Item("1").Value = frmpvn37.IGrid1.Cells(Rinda, "1").Value
120:    Me.Fields.Item("2").Value = frmpvn37.IGrid1.Cells(Rinda, "2").Value
130:    Me.Fields.Item("3").Value = frmpvn37.IGrid1.Cells(Rinda, "3").Value
140:    Me.Fields.Item("4").Value = frmpvn37.IGrid1.Cells(Rinda, "4").Value
150:    Me.Fields.Item("5").Value = frmpvn37.IGrid1.Cells(Rinda, "5").Value
160:    Me.Fields.Item("6").Value = frmpvn37.IGrid1.Cells(Rinda, "6").Value
170:    Me.Fields.Item("7").Value = frmpvn37.IGrid1.Cells(Rinda, "7").Value
180:    Me.Fields.Item("8").Value = frmpvn37.IGrid1.Cells(Rinda, "8").Value

190:    Rinda = Rinda + 1

9000:   Exit Sub

' Rinda is not advanced when a row fails. Setting EOF therefore ends the report at that row
' instead of letting the engine fetch the same row again.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' Passes the report to arSetAinava before any data is fetched.
    ''' </summary>
    Private Sub arpvn37_ReportStart(sender As Object, e As System.EventArgs)
10:     On Error GoTo ErrorHandler
100:    arSetAinava(Me)

9000:   Exit Sub

' A failure here is only logged, and report generation continues.
ErrorHandler:
9030:   Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
