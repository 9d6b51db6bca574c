' Builds the section report through InitializeComponent when constructed, and hands disposal on to
' the base section report.
Imports Zalktis
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports
Imports EaseWinControl

Partial Public Class arpavad17
    Inherits GrapeCity.ActiveReports.SectionReport


    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Runs whether disposing is true or false, so the base report's cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
