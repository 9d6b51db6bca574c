Imports Zalktis
Imports GrapeCity.ActiveReports

Namespace Global.Bribezo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class arpvn35
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label16 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label17 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label142 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label143 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label144 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label145 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label146 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label147 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label148 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label149 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label150 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label151 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label153 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label152 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label122 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label123 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label124 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label125 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label126 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label127 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label129 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label128 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label134 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label136 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label131 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label133 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label140 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label119 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label135 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label137 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label130 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label132 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label138 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label139 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label377 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label378 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label379 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label380 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label381 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label382 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label383 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label384 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label385 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label386 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label387 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label390 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label389 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label391 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label392 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
End Namespace
