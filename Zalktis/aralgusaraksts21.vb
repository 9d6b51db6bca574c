' Declares the fields and lifetime of an ActiveReports section report: its page sections, labels,
' lines and text boxes are exposed WithEvents so handlers can bind to them, alongside an OleDb
' command and reader for the shared DBcnn connection.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class aralgusaraksts21
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label99 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label100 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' The command is created with empty SQL text while the object is being built, so DBcnn must
    ''' already exist by then, and CommandText must be set before anything is executed.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    Dim dread As OleDbDataReader

    ''' <summary>
    ''' Field initialisers such as cmd run after MyBase.New and before InitializeComponent, so the
    ''' command already exists when the controls are laid out.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' Base disposal runs whether disposing is true or false.
        MyBase.Dispose(disposing)
    End Sub

End Class
