' Builds the report by running the base SectionReport constructor before InitializeComponent, then
' leaves disposal to the base report.
Imports Zalktis
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpz14
    Inherits GrapeCity.ActiveReports.SectionReport


    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' Base cleanup runs for both disposing values.
        MyBase.Dispose(disposing)
    End Sub

End Class

