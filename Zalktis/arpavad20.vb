' Section report built on GrapeCity ActiveReports; the constructor sets it up through
' InitializeComponent, and two boolean flags start as False.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Printing
Partial Public Class arpavad20
    Inherits GrapeCity.ActiveReports.SectionReport

    Private svitrkods As Boolean = False
    Private Derīgums As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Base cleanup runs whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
