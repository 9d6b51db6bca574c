' Declares the event-bound text box, label and rich text box controls of a section report, plus a
' setup function that records a caller-supplied form in VecākForma.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.DataSet1TableAdapters
Imports Zalktis_Library.mMath

Partial Public Class arrekins_en1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents RichTextBox1 As GrapeCity.ActiveReports.SectionReportModel.RichTextBox

    Public Function Uzstadijumi(ByVal f As Form) As Boolean

        ' Form is a reference type, so this keeps a reference to the caller's form rather than a
        ' copy.
        VecākForma = f

    End Function

End Class
