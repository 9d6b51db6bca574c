Option Strict Off
Option Explicit On

Imports Zalktis
Imports System
Imports GrapeCity.ActiveReports

Namespace Global.Bribezo
Partial Public Class arpvn05a
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        ' Base report must exist before designer layout adds sections to it.
        MyBase.New()
        '   Required by the ActiveReports Designer
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">
    '''   true if managed resources should be disposed; otherwise, false.
    ''' </param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Always pass to the base report so it releases its own resources, whether or not
        ' disposing is true.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
