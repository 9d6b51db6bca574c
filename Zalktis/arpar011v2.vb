Option Explicit On
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpar011v2
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ' Clean up any resources being used.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Runs whether or not disposing is true, so the base report always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
