' Defines a section report whose constructor runs InitializeComponent after base construction, and
' whose disposal hands everything to the base report.
Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn36
    Inherits GrapeCity.ActiveReports.SectionReport

#Region " Constructor "
    Public Sub New()
        MyBase.New()
        '
        ' Requerido para admitir el Diseñador de reportes
        '
        Me.InitializeComponent()
    End Sub
#End Region

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Base disposal runs for both true and false disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
