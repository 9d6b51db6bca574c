' Section report that builds its layout through InitializeComponent at construction; disposal adds
' no cleanup of its own before deferring to the base report.
Imports Zalktis
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports

Namespace Global.Bribezo
Partial Public Class arpvn61
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        '
        ' Requerido para el diseñador de reportes
        '
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' Runs whether or not disposing is true, so the base report always gets to release its
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
