' Defines a SectionReport subclass whose constructor only calls InitializeComponent.
Imports GrapeCity
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class aralguatskaitesVSAOI2
    Inherits SectionReport

    Public Sub New()

        InitializeComponent()
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base call runs whether or not disposing is true, so inherited report resources still
        ' get released.
        MyBase.Dispose(disposing)
    End Sub

End Class
