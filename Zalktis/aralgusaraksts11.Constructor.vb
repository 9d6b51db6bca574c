Imports System.Data.OleDb

Partial Public Class aralgusaraksts11
    Inherits GrapeCity.ActiveReports.SectionReport
    ''' <summary>
    ''' Created with empty command text, so CommandText must be set before it is executed.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)

    Public Sub New()
        InitializeComponent()
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Base disposal runs whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
