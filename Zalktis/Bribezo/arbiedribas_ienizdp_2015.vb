' Declares the layout controls of a GrapeCity ActiveReports section report, whose detail band,
' page header and page footer are drawn from text labels and two line controls. Each control is
' held in a private WithEvents field. Handles clauses in this class can therefore attach to its
' events, and assigning a new object to a field moves those handlers to it. The constructor's only
' step is InitializeComponent, and until that call has run every field holds Nothing, the language
' default. Dispose always passes control to the base report, whatever the disposing flag says.
Imports Zalktis
Namespace Global.Bribezo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arbiedribas_ienizdp_2015
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The Detail section is the band ActiveReports repeats for each record the report reads.
    ''' Controls placed in it print once per record rather than once per page, unlike the page
    ''' header and footer declared further down.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' These declarations set only each label's type and name. Which section a label belongs to,
    ''' and where it sits, comes from the section's controls collection. Neither its number nor its
    ''' place in this list decides that. The numbers have gaps and do not follow any order shown
    ''' here, so a missing number means nothing on its own.
    ''' </summary>
    Private WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label141 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label154 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label156 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label158 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label159 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label162 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label164 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label165 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label166 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label168 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label169 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label170 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label171 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label173 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label174 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label176 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label177 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label179 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label180 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label182 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label183 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label185 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label186 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label188 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label189 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label191 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label192 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label195 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label197 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label198 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label200 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label201 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label203 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label204 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label207 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label209 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label210 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label212 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label213 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label218 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label219 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label220 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label221 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label227 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label228 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label229 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label231 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' A Line control draws a rule and carries no text. Its drawn position comes from its start and
    ''' end coordinates, not from the section it is declared near.
    ''' </summary>
    Private WithEvents Line85 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label285 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label286 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label287 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label292 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label293 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label294 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label295 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label301 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label312 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label348 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' ActiveReports prints the PageHeader section at the top of every page, whether or not the
    ''' Detail band on that page holds any record.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' ActiveReports prints the PageFooter section at the bottom of every page. Moving a control
    ''' between this section and PageHeader or Detail changes how often it prints, not what it
    ''' shows.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' The labels from here on are ordinary fields like the ones above. Being declared after the
    ''' footer does not place them in it.
    ''' </summary>
    Private WithEvents Label388 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The second line control in the report. Like Line85 it is declared as WithEvents so handlers
    ''' can bind to it, though nothing in this class binds any handler.
    ''' </summary>
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The report is usable only after InitializeComponent returns. Any code that reads one of the
    ''' fields above before then, for example from a field initializer, sees Nothing and would fail
    ''' on member access.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Overrides the base Dispose(Boolean), which the disposal pattern calls with True from an
    ''' explicit Dispose and with False from a finalizer.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Code inside this block runs only on explicit disposal, so it may touch other managed
        ' objects. On the finalizer path those objects may already have been collected.
        If disposing Then
        End If
        ' Called on both paths, so the base SectionReport releases the sections and controls it
        ' owns even when disposing is False. Skipping this call would leave that cleanup undone.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
