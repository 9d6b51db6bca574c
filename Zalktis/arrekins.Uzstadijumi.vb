' Partial section report class that declares the report's text boxes, labels, rich text box and
' picture controls, plus two setup methods: one keeps the calling form in VecākForma, the other
' sets AvansaRekinsLicencei to 1.
Partial Public Class arrekins
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' These controls are declared WithEvents so that methods elsewhere in the class can handle
    ''' their events with Handles clauses.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents RichTextBox1 As GrapeCity.ActiveReports.SectionReportModel.RichTextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Picture1 As GrapeCity.ActiveReports.SectionReportModel.Picture

    Public Function Uzstadijumi(f As System.Windows.Forms.Form) As Boolean
        ' DirectCast throws InvalidCastException unless f is a Frmrekins or derives from it;
        ' passing Nothing stores Nothing.
        VecākForma = DirectCast(f, Frmrekins)

    End Function
    Public Function LicUzstadijumi() As Boolean
        AvansaRekinsLicencei = 1
    End Function
End Class
