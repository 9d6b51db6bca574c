''' <summary>
''' Fills an ActiveReports section report from the rows of the parent form's IGrid1, with a header
''' built from that form's date pickers and IGrid3. Uzstadijumi must be called with that form before
''' the report runs, because DataInitialize and FetchData both read from it. ReportStart resets the
''' row index, DataInitialize sets the header labels and registers seven fields, and FetchData
''' copies one grid row per call into those fields. Each handler passes its errors, with the Erl
''' line label, to Zalktis_Citi.ErrorSystem.Kluda.
''' </summary>
Public Class arklientuapgr

    Private univaigada As System.Int32
    ''' <summary>
    ''' Parent form that supplies the grid rows and selection criteria; it stays Nothing until
    ''' Uzstadijumi is called.
    ''' </summary>
    Private VecākForma As frmklientuapgr
    Private ng As Integer

    ''' <summary>
    ''' The cast throws if f is not a frmklientuapgr, so only that form can drive this report.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As System.Windows.Forms.Form) As Boolean
        VecākForma = CType(f, Zalktis.frmklientuapgr)

    End Function

    ''' <summary>
    ''' Registers fields "1" to "7", which must exist before FetchData assigns them by those names;
    ''' cell (0, 0) of IGrid3 gives the account shown in the criteria label.
    ''' </summary>
    Private Sub arklientuapgr_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

30:     PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
60:     Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
70:     Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
90:     Label24.Text = "Atlases nosacījumi: laika periodā no " & VecākForma.DateTimePicker1.Value.ToString("dd/MM/yyyy") & " līdz " & VecākForma.DateTimePicker2.Value.ToString("dd/MM/yyyy") & ";" & vbCrLf & "konts: " & VecākForma.IGrid3.Cells(0, 0).Text

100:    Me.Fields.Add("1")
110:    Me.Fields.Add("2")
120:    Me.Fields.Add("3")
130:    Me.Fields.Add("4")
140:    Me.Fields.Add("5")
150:    Me.Fields.Add("6")
160:    Me.Fields.Add("7")
170:    Label29.Text = "KOPĀ, " & Sistēmdati.BilancesValuta & ":"

9000:   GoTo ExitHandler
' Logs and clears the error, so any steps after the failing one are skipped, such as fields not
' yet added.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
ExitHandler:
    End Sub

    ''' <summary>
    ''' IGrid1 rows are read by index ng. ReportStart sets ng back to the first row, so running the
    ''' same instance again prints all rows again.
    ''' </summary>
    Private Sub arklientuapgr_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

10:     On Error GoTo ErrorHandler ' Enable error handling.
30:     eArgs.EOF = False
50:     If (VecākForma.IGrid1.Rows.Count - 1) < ng Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

110:    Me.Fields("1").Value = CType(VecākForma.IGrid1.Cells(ng, "1").Value, System.String)
120:    Me.Fields("2").Value = CType(VecākForma.IGrid1.Cells(ng, "2").Value, System.Decimal)
130:    Me.Fields("3").Value = CType(VecākForma.IGrid1.Cells(ng, "3").Value, System.Decimal)
140:    Me.Fields("4").Value = CType(VecākForma.IGrid1.Cells(ng, "4").Value, System.Decimal)
150:    Me.Fields("5").Value = CType(VecākForma.IGrid1.Cells(ng, "5").Value, System.Decimal)
160:    Me.Fields("6").Value = CType(VecākForma.IGrid1.Cells(ng, "6").Value, System.Decimal)
170:    Me.Fields("7").Value = CType(VecākForma.IGrid1.Cells(ng, "7").Value, System.Decimal)

200:    ng = ng + 1

9000:   GoTo ExitHandler
' Setting EOF stops the report at a failing row instead of fetching it again; with three grid
' rows, ng takes 0, 1 and 2, and at ng = 3 the row check ends the data.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

ExitHandler:

    End Sub

    ''' <summary>
    ''' Runs before any fetch, so the row index restarts at zero for each run.
    ''' </summary>
    Private Sub arklientuapgr_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

10:     On Error GoTo ErrorHandler

20:     ng = 0
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   GoTo ExitHandler
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." & Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
ExitHandler:
    End Sub
End Class
