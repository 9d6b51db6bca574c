' Lays out a GrapeCity ActiveReports section report as fields for its sections, text boxes, labels
' and lines, and prepares it for data in one handler. The handler fills three labels from outside
' sources: the program version string, the period picked in two combo boxes on the frmpvn621 form,
' and the value stored under the "Company" key. It then adds twelve fields named "1" to "12" to
' the report's field collection. The combo boxes are read directly, so the label shows whatever
' they hold when the handler runs.
Imports System.Reflection
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class arpvn63
    Inherits SectionReport

    ''' <summary>
    ''' Sections and controls are declared WithEvents, so code in this class can handle their events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field1 As TextBox
    Friend WithEvents Field2 As TextBox
    Friend WithEvents Field5 As TextBox
    Friend WithEvents Field6 As TextBox
    Friend WithEvents Field7 As TextBox
    Friend WithEvents Field8 As TextBox
    Friend WithEvents Field9 As TextBox
    Friend WithEvents Field10 As TextBox
    Friend WithEvents Field11 As TextBox
    Friend WithEvents Field17 As TextBox
    Friend WithEvents Field18 As TextBox
    Friend WithEvents Field19 As TextBox
    Friend WithEvents Line8 As Line
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Label35 As Label
    Friend WithEvents Field12 As TextBox
    Friend WithEvents Field13 As TextBox
    Friend WithEvents Field20 As TextBox
    Friend WithEvents Field21 As TextBox
    Friend WithEvents Field22 As TextBox
    Friend WithEvents Field23 As TextBox
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Field14 As TextBox
    Friend WithEvents Field15 As TextBox
    Friend WithEvents Field16 As TextBox
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Line6 As Line
    ''' <summary>
    ''' Shows the program version string set by the data-initialize handler.
    ''' </summary>
    Friend WithEvents Label47 As Label
    ''' <summary>
    ''' Shows the value stored under the "Company" key, read by the data-initialize handler.
    ''' </summary>
    Friend WithEvents Label1 As Label
    Friend WithEvents Line1 As Line
    ''' <summary>
    ''' Shows the period text the handler builds from the two frmpvn621 combo boxes.
    ''' </summary>
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Line2 As Line
    Friend WithEvents Line3 As Line
    Friend WithEvents ReportInfo1 As ReportInfo
    Friend WithEvents Line4 As Line

    ''' <summary>
    ''' Sets the three labels first and adds the fields after. The fields are added by name only,
    ''' with no value, so any code that supplies data must use the same strings, "1" to "12". Label2
    ''' joins the two combo texts around ".gada ". If they show A and B, the label reads "A.gada B",
    ''' with no space before the dot.
    ''' </summary>
    Private Sub arpvn63_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs)
10:     On Error GoTo ErrorHandler
20:
40:     Label47.Text = Zalktis_Citi.Dažādi.ZalktisVersija
50:     Label2.Text = frmpvn621.ComboBox1.Text & ".gada " & frmpvn621.ComboBox2.Text
60:     Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")

100:    Fields.Add("1")
110:    Fields.Add("2")
120:    Fields.Add("3")
130:    Fields.Add("4")
140:    Fields.Add("5")
150:    Fields.Add("6")
160:    Fields.Add("7")
170:    Fields.Add("8")
180:    Fields.Add("9")
190:    Fields.Add("10")
200:    Fields.Add("11")
210:    Fields.Add("12")
9000:   Exit Sub
' Any failure above lands here. After logging, the error is cleared and execution resumes at the
' next statement, so the remaining fields are still added. For example, a failure while reading the
' company name still leaves all twelve fields defined.
ErrorHandler:   'Kļūdu paziņojumu veidošana
9030:   Zalktis_Citi.ErrorSystem.Kluda(MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & MethodBase.GetCurrentMethod.Name, "ActiveReport_DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   Resume Next
    End Sub
End Class
