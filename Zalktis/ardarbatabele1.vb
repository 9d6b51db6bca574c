Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Export.Word.Section

Partial Public Class ardarbatabele1
    Inherits GrapeCity.ActiveReports.SectionReport
#Region " ActiveReports Designer generated code "

    Public Sub New()
        MyBase.New()
        '
        ' Required by the ActiveReports Designer
        '
        InitializeComponent()
    End Sub

    'ActiveReports overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Runs for both disposal paths, so the base report always releases its own components and
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
