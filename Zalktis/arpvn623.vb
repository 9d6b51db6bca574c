' Section report that prints the rows of the visible grid on frmpvn623 as fifteen numbered fields.
' DataInitialize registers fields "1" to "15" and puts a version string into Label47, ReportStart
' passes the report to arSetAinava, and FetchData then runs once per record, copying one grid row
' into the fields until the row index passes the last grid row. Field "1" is a running row number,
' field "6" joins grid columns "5" and "6" as strings, and each other field takes the grid column
' one lower than its own name. All three handlers send errors to ErrorSystem.Kluda with the
' handler name and the Erl line label.
Partial Public Class arpvn623
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Holds the text returned by ZalktisVersija, set once in DataInitialize.
    ''' </summary>
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' FetchData looks fields up by these exact names, so each name it assigns must be added here
    ''' first.
    ''' </summary>
    Private Sub arpvn623_DataInitialize(sender As Object, e As EventArgs)

10:     On Error GoTo ErrorHandler
20:
40:     Label47.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

        ' Šeit tiek reģistrēti lauku nosaukumi. Katra lauka nosaukums noteikts ielādējot datu avotu
        ' \Post\DataSetPvn.vb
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
230:    Me.Fields.Add("14")
240:    Me.Fields.Add("15")

9000:   Exit Sub

' Reports the error and clears it so the event returns normally; any fields not yet added stay
' missing.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Indekss is Static, so it keeps its value between calls. With 3 grid rows, calls at 0, 1 and
    ''' 2 fill records showing numbers 1 to 3, and the call at 3 sets EOF.
    ''' </summary>
    Private Sub arpvn623_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs)
        ' Šeit tiek noskaidrots vai ir pēdējais ieraksts pirms "prindošanas"
10:     On Error GoTo ErrorHandler
20:     Static Indekss As Integer = 0

30:     eArgs.EOF = False

        ' Redzamais tabulas Grids. Jāsalīdzina ar katra no elementiem Count() lai noskaidrotu, kurā rindā esam
50:     If Indekss > frmpvn623.IGrid1.Rows.Count - 1 Then
            ' Ja Indeksa vērtība ir lielāka nekā redzamās režģa rindas, tiek izmests karogs priekš EOF
60:         eArgs.EOF = True
70:         Exit Sub
        End If

        ' Šeit tiek atlasīta datu vērtība un paralēli ielikta arī reporta laukam
100:    Me.Fields("1").Value = Indekss + 1
110:    Me.Fields("2").Value = frmpvn623.IGrid1.Cells(Indekss, "1").Value
120:    Me.Fields("3").Value = frmpvn623.IGrid1.Cells(Indekss, "2").Value
130:    Me.Fields("4").Value = frmpvn623.IGrid1.Cells(Indekss, "3").Value
140:    Me.Fields("5").Value = frmpvn623.IGrid1.Cells(Indekss, "4").Value
150:    Me.Fields("6").Value = CStr(frmpvn623.IGrid1.Cells(Indekss, "5").Value) & CStr(frmpvn623.IGrid1.Cells(Indekss, "6").Value)
160:    Me.Fields("7").Value = frmpvn623.IGrid1.Cells(Indekss, "7").Value
170:    Me.Fields("8").Value = frmpvn623.IGrid1.Cells(Indekss, "8").Value
180:    Me.Fields("9").Value = frmpvn623.IGrid1.Cells(Indekss, "9").Value
190:    Me.Fields("10").Value = frmpvn623.IGrid1.Cells(Indekss, "10").Value
200:    Me.Fields("11").Value = frmpvn623.IGrid1.Cells(Indekss, "11").Value
210:    Me.Fields("12").Value = frmpvn623.IGrid1.Cells(Indekss, "12").Value
220:    Me.Fields("13").Value = frmpvn623.IGrid1.Cells(Indekss, "13").Value
230:    Me.Fields("14").Value = frmpvn623.IGrid1.Cells(Indekss, "14").Value
240:    Me.Fields("15").Value = frmpvn623.IGrid1.Cells(Indekss, "15").Value


        ' Šeit inkrementē iGrid.Row skaitītāju uz nākamo ierakstu
520:    Indekss += 1

9000:   Exit Sub

' Setting EOF ends the report on a failing row; Indekss is not advanced on this path.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    ''' <summary>
    ''' Hands the whole report instance to arDruka.arSetAinava before any data is fetched.
    ''' </summary>
    Private Sub arpvn623_ReportStart(sender As Object, e As EventArgs)

10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetAinava(Me)

9000:   Exit Sub

' Reports and clears the error; the report still continues to run.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
