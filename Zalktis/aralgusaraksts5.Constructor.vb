' Builds the report through InitializeComponent and keeps one OleDb command bound to DBcnn for the
' report's queries.
Imports System.Data.OleDb

Partial Public Class aralgusaraksts5
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The command text starts empty, so it must be set before the command is executed.
    ''' </summary>
    Private cmd As OleDbCommand = New OleDbCommand("", DBcnn)

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        ' The base class disposal runs whether or not disposing is true.
        MyBase.Dispose(disposing)
    End Sub

End Class
