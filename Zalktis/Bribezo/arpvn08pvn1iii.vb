' Defines a section report that builds its layout through InitializeComponent on construction and
' leaves cleanup to the base report.
Option Strict Off
Option Explicit On

Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn08pvn1iii
    Inherits GrapeCity.ActiveReports.SectionReport

    Sub New()

        Me.InitializeComponent()

    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If

        ' The base report is disposed whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
