' ActiveReports section report whose constructor runs InitializeComponent and whose disposal is
' handled by the base report.
Imports GrapeCity.ActiveReports

Partial Public Class arpvn04
    Inherits SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
