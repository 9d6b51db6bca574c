' Sets up a section report whose constructor builds its layout, and holds one OleDb command on
' DBcnn for its queries.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports

Partial Public Class aralgusaraksts23
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Local variables"

    ''' <summary>
    ''' Created with empty command text, so its text must be set before each execution.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)

#End Region

End Class
