' Defines a section report whose constructor runs InitializeComponent and whose disposal passes
' straight to the base SectionReport.
Imports System
Imports System.Drawing.Printing
Imports System.Data.OleDb

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Imports Zalktis.DBCommon
Imports ExcelDataReader
Imports Zalktis.OPMode
Imports Zalktis.FileUtilities

Partial Public Class arpvn05

    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base call runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

End Class
