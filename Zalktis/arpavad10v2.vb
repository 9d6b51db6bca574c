' Declares a section report whose constructor builds its layout through InitializeComponent, and
' whose disposal passes straight to the base report's Dispose.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim svitrkods As Boolean = False
    Dim Derīgums As Boolean = False
End Class
