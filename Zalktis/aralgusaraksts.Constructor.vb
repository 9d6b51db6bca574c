' Builds a section report that runs base setup, then InitializeComponent, and holds one OleDb
' command on DBcnn.
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Data.SqlClient
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document

Partial Public Class aralgusaraksts
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The command text starts empty, so it must be set before the command runs.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand("", DBcnn)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
