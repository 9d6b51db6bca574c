' Section report filled in unbound mode from the frmpz12 form, which must already hold its values
' and grid rows when the report runs. ReportStart passes the report to arDruka.arSetPortrets.
' DataInitialize registers the field names and fills header labels from the form and from company
' keys read through GetAtslega. FetchData is then called repeatedly and turns one IGrid1 row into
' one record per call, with the ly field carrying the row position between those calls. Each
' handler sends failures to ErrorSystem.Kluda with its method name and the failing line label.
Partial Public Class arpz12

    ''' <summary>
    ''' Zero-based index of the next IGrid1 row to read; it starts at 0 and grows by one for each
    ''' record fetched.
    ''' </summary>
    Dim ly As Int32
    Sub New()
        MyBase.New()
        Call InitializeComponent()
    End Sub

    ''' <summary>
    ''' The fields must be added here, before FetchData assigns them by name; the labels copy
    ''' whatever the form controls hold at this moment.
    ''' </summary>
    Private Sub arpz12_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo ErrorHandler

910:    Me.Fields.Add("Nr")
920:    Me.Fields.Add("PreceID")
930:    Me.Fields.Add("Nosaukums")
940:    Me.Fields.Add("Vieniba")
941:    Me.Fields.Add("Daudzums")
950:    Me.Fields.Add("Cena")
960:    Me.Fields.Add("Summa")
970:    Me.Fields.Add("Partija")

1090:   Me.Label3.Text = frmpz12.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.MMMM")
1100:   Me.Label5.Text = frmpz12.Combo10.Text & "  " & frmpz12.Text2.Text
1110:   Me.Label19.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")

1120:   Label8.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
1130:   Label7.Text = "Reģ. nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")

1150:   Me.Label54.Text = frmpz12.Combo3.Text
1170:   Me.Label22.Text = frmpz12.Text1.Text
1190:   Me.Label20.Text = frmpz12.Combo1.Text
1200:   Me.Label94.Text = "Summa, " & Sistēmdati.BilancesValuta
9000:   Exit Sub
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Returns one record per call until ly passes the last row: with 3 rows, the calls at ly 0, 1
    ''' and 2 give Nr 1, 2 and 3, and the call at ly 3 sets EOF. An empty grid gives Count - 1 = -1
    ''' and ends on the first call.
    ''' </summary>
    Private Sub arpz12_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False
50:     If frmpz12.IGrid1.Rows.Count - 1 < ly Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
103:    Me.Fields("Nr").Value = ly + 1
110:    Me.Fields("Nosaukums").Value = frmpz12.IGrid1.Cells(ly, "1").Text
120:    Me.Fields("PreceID").Value = CStr(frmpz12.IGrid1.Cells(ly, "1").Value)
130:    Me.Fields("Vieniba").Value = CStr(frmpz12.IGrid1.Cells(ly, "2").Value)
140:    Me.Fields("Daudzums").Value = CDec(frmpz12.IGrid1.Cells(ly, "3").Value)
150:    Me.Fields("Cena").Value = CDec(frmpz12.IGrid1.Cells(ly, "Cena").Value)
160:    Me.Fields("Summa").Value = CDec(frmpz12.IGrid1.Cells(ly, "5").Value)
170:    Me.Fields("Partija").Value = Convert.ToString(frmpz12.IGrid1.Cells(ly, "Partija").Value)

220:    ly = ly + 1

9000:   Exit Sub
' Setting EOF here ends the data, because ly was not advanced and the same failing row would
' otherwise be fetched again.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arpz12_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorHandler

100:    Call Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodInfo.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
