' Builds the section report by calling InitializeComponent on construction, and leaves disposal to
' the base report.
Partial Public Class arpavad13
    Inherits GrapeCity.ActiveReports.SectionReport


    Public Sub New()
        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then

        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
