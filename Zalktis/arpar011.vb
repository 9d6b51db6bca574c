' Partial ActiveReports section report whose constructor calls InitializeComponent after the base
' constructor, and whose disposal passes straight to SectionReport.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpar011
    Inherits SectionReport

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
