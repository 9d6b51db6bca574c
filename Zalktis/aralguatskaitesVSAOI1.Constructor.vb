' Constructs this ActiveReports section report through InitializeComponent and leaves disposal to
' the base class.
Imports GrapeCity.ActiveReports

Partial Public Class aralguatskaitesVSAOI1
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
