' Section report whose constructor sets up its layout through InitializeComponent, leaving
' disposal entirely to the base report.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class arpvn07pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' Runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

End Class
