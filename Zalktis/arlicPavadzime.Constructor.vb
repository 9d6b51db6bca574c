' Sets up one part of a section report class: the constructor builds its components, and Dispose
' passes cleanup on to the base report.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class arlicPavadzime
    Inherits GrapeCity.ActiveReports.SectionReport

    Dim val1 As String = ""
    Dim val2 As String = ""
    ''' <summary>
    ''' Made for each report instance on DBcnn with empty command text, so the text must be set
    ''' before the command runs.
    ''' </summary>
    Dim cmd As New System.Data.OleDb.OleDbCommand("", DBcnn)
    Public Izsniedza As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
