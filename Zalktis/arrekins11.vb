' Declares a section report that builds its layout in the constructor and leaves disposal to the
' base report.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arrekins11
    Inherits SectionReport

#Region "Methods"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Disposable Support"
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Runs for both values of disposing, so the base report's cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
