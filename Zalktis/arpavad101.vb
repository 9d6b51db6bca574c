' A partial ActiveReports section report whose constructor runs InitializeComponent and whose
' disposal is handed to the base SectionReport.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Partial Public Class arpavad101
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim svitrkods As Boolean = False
    Dim Derīgums As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Calling the base Dispose lets SectionReport release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
