Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn07pvn1ii
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The base report is constructed first, so InitializeComponent sets up components on an
    ''' already initialised section report.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' The base report's cleanup runs whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
