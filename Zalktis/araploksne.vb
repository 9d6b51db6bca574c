''' <summary>
''' An ActiveReports report that calls ResourcesCulture before InitializeComponent. On ReportStart
''' it sets portrait orientation and makes the print width the paper width minus the left and right
''' margins. Any error jumps to Label_Error, which passes the method name, the Erl line number and
''' the Err details to ErrorSystem.Kluda and then clears the error.
''' </summary>
Public Class araploksne
    Public Sub New()
        Call Zalktis_Tulkotajs.GlobalObjects.ResourcesCulture()
        InitializeComponent()
    End Sub

    Private Sub araploksne_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo Label_Error
160:    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
170:    Me.PrintWidth = Me.PageSettings.PaperWidth - Me.PageSettings.Margins.Left - Me.PageSettings.Margins.Right
9000:   Exit Sub
Label_Error:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub


End Class
