' A GrapeCity ActiveReports section report whose constructor runs the base constructor and then
' InitializeComponent, and whose disposal is handed to the base report.
Partial Public Class arpvn37
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
