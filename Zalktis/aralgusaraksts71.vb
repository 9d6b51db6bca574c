' Defines a GrapeCity ActiveReports section report whose ReportStart, DataInitialize and FetchData
' handlers are bound to the base report's events through Handles clauses.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports Zalktis.DataSetZalktis
Imports Zalktis.DataSetZalktisTableAdapters
Partial Public Class aralgusaraksts71
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' InitializeComponent must run here so the report's components exist before any report event
    ''' fires.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Passing disposing on to SectionReport lets the base class release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    Private Sub aralgusaraksts71_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize

    End Sub

    Private Sub aralgusaraksts71_FetchData(ByVal sender As System.Object, ByVal eArgs As FetchEventArgs) Handles MyBase.FetchData
    End Sub

    Private Sub aralgusaraksts71_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

    End Sub
End Class
