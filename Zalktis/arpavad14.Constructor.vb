' Constructs the report by calling InitializeComponent after the base SectionReport constructor
' has run.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpavad14
    Inherits SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' Always forward to the base so SectionReport releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
