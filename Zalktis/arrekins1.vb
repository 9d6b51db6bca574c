' A printable ActiveReports section report whose page header, page footer and report footer
' sections, lines, labels, picture, text boxes and rich text box are held as WithEvents fields, so
' handlers in this class that use Handles clauses can bind to their events. The single method,
' Uzstadijumi, stores a caller-supplied form in VecākForma and reports success, which gives the
' report a reference to that form. Any code that relies on VecākForma needs Uzstadijumi to have
' been called before it runs.
Partial Public Class arrekins1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Line controls declared Friend can be reached by any code in the same assembly, not only by
    ''' this class. Because they are WithEvents, assigning a new instance to one of these fields
    ''' moves any Handles-based handlers onto the new object.
    ''' </summary>
    Friend WithEvents Line17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Picture control for showing an image on the report. As with the lines, Friend access lets
    ''' other code in the assembly set its image before rendering.
    ''' </summary>
    Friend WithEvents Image1 As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' Field that refers to the report footer section object. In a SectionReport this section is
    ''' printed once, after the last detail data.
    ''' </summary>
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    ''' <summary>
    ''' Friend labels; code in the same assembly can set their text from outside the report class.
    ''' </summary>
    Friend WithEvents Label88 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label72 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label87 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line34 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Fields that refer to the page header and page footer sections, which a SectionReport repeats
    ''' on every page, unlike the report footer.
    ''' </summary>
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The three text boxes are Private, unlike the Friend labels and lines, so only code inside
    ''' this class can read or change them.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Label13 and Label14 are also Private and so are reachable only from inside this class.
    ''' </summary>
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Private rich text box control, for formatted text rather than the single plain string a
    ''' Label holds.
    ''' </summary>
    Private WithEvents RichTextBox1 As GrapeCity.ActiveReports.SectionReportModel.RichTextBox

    ''' <summary>
    ''' Takes the form to remember as f; it is not checked, so passing Nothing stores Nothing in
    ''' VecākForma.
    ''' </summary>
    Public Function Uzstadijumi(f As Form) As Boolean
        ' Overwrites any form stored earlier, so a second call replaces the first reference.
        VecākForma = f
        ' Always returns True whatever f is, so a caller that tests the result cannot tell one
        ' call from another.
        Return True
    End Function
End Class
