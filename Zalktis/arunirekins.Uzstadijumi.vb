' Declares the controls of a section report (text boxes, labels, a line and a barcode) and lets a
' caller hand the report a form, which is kept in Vecākforma.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Partial Public Class arunirekins
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Declaring these controls WithEvents lets the class handle their events with Handles clauses.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Line87 is Public, unlike the other controls, so code outside the class can reach it.
    ''' </summary>
    Public WithEvents Line87 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Barcode1 As GrapeCity.ActiveReports.SectionReportModel.Barcode
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Assigns f to Vecākforma as given; a Nothing argument is stored as Nothing.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As Form) As Boolean
        Vecākforma = f

    End Function
End Class
