' Builds the arpvn06 section report: the constructor sets up its layout, and Dispose hands cleanup
' to the base report.
Option Strict Off

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base cleanup runs whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub

End Class
