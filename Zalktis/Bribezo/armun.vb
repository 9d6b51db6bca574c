' Declares a section report that builds its layout on construction and adds no cleanup of its own
' when disposed.
Imports Zalktis
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Namespace Global.Bribezo
Partial Public Class armun

    Inherits SectionReport


    Public Sub New()
        MyBase.New()
        InitializeComponent()


    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then
        End If
        ' Base disposal runs whether disposing is true or false, because it sits outside the
        ' conditional block.
        MyBase.Dispose(disposing)

    End Sub


End Class
End Namespace
