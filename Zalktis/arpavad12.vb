' Defines a section report whose constructor sets up its layout through InitializeComponent, and
' whose disposal defers entirely to the base report.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Dataweb

Partial Public Class arpavad12
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Nothing is released here, so the base report handles all cleanup.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Variables"

#End Region

End Class
