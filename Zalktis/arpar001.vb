' Defines a section report that initializes its components after base construction and passes all
' disposal to the ActiveReports base class.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports

Partial Public Class arpar001
    Inherits GrapeCity.ActiveReports.SectionReport

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
