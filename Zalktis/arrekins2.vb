' ActiveReports section report that declares its text box, label and rich text box controls, and
' has a setup method that records the form it is given in Vecākforma.
Partial Public Class arrekins2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The controls are declared WithEvents so that methods of this class can handle their events
    ''' through Handles clauses.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents RichTextBox1 As GrapeCity.ActiveReports.SectionReportModel.RichTextBox

    ''' <summary>
    ''' Only assigns f to Vecākforma and does no other checking or setup, so a Nothing form is
    ''' stored as given.
    ''' </summary>
    Public Function Uzstadijumi(ByVal f As Form) As Boolean
        Vecākforma = f
    End Function

End Class
