' Gives the arrekins ActiveReports section report its constructor, which calls
' InitializeComponent, and its disposal override.
Imports System.Security.Policy
Imports Zalktis.AvansaRekins
Imports Zalktis.AtgriezenieshRekins
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.SectionReportModel
Partial Public Class arrekins

    Inherits SectionReport
    Private AvansaRekinsLicencei As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base report is disposed whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
