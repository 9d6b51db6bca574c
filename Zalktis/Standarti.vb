' Option Strict Off allows late binding and implicit narrowing in this file. The Imports bring
' FastReport, iGrid, OleDb and SqlClient names into scope for this file only.
Option Strict Off
Option Explicit On
Imports FastReport
Imports FastReport.Utils
Imports FastReport.Data
Imports FastReport.Dialog
Imports FastReport.Barcode
Imports FastReport.Table
Imports System.Drawing.Design
Imports FastReport.Export
Imports FastReport.Export.Html
Imports FastReport.Export.RichText
Imports FastReport.Export.OoXML
Imports FastReport.Export.Dbf
Imports FastReport.Export.Image
Imports FastReport.Export.Text
Imports FastReport.Export.Markdown
Imports FastReport.Export.Pdf
Imports FastReport.Export.Email
Imports FastReport.Preview
Imports FastReport.Forms
Imports FastReport.Design
Imports FastReport.Design.StandardDesigner
Imports System.Data.OleDb
Imports TenTec.Windows.iGridLib
Imports System.Data.SqlClient

Module Standarti

    ''' <summary>
    ''' Empty; calling it does nothing.
    ''' </summary>
    Public Sub s()
    End Sub

End Module
