Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Annotation
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class aralgusaraksts23
    Inherits GrapeCity.ActiveReports.SectionReport

    Friend WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Friend WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Field8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Friend WithEvents Label18 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Friend WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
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
    Friend WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label74 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label83 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label84 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label88 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label95 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label97 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label98 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
