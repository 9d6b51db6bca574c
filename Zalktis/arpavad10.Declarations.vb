Imports Zalktis
Imports GrapeCity.ActiveReports.SectionReportModel

Partial Public Class arpavad10
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Field1 to Field6, Line2, Line18 to Line23 and Line25 are not among the controls
    ''' DataInitialize moves down when the header image loads, so their positions stay fixed whether
    ''' or not an image is shown.
    ''' </summary>
    Private WithEvents Detail As Detail
    Private WithEvents Field6 As TextBox
    Private WithEvents Field1 As TextBox
    Private WithEvents Field2 As TextBox
    Private WithEvents Line2 As Line
    Private WithEvents Field3 As TextBox
    Private WithEvents Field4 As TextBox
    Private WithEvents Field5 As TextBox
    Private WithEvents Line18 As Line
    Private WithEvents Line19 As Line
    Private WithEvents Line20 As Line
    Private WithEvents Line21 As Line
    Private WithEvents Line22 As Line
    Private WithEvents Line23 As Line
    Private WithEvents Line25 As Line
    ''' <summary>
    ''' When the "pavadzime-bilde" file exists, DataInitialize makes this section 0.59055 in (1.5
    ''' cm) taller, so that controls shifted down by the same amount stay inside it.
    ''' </summary>
    Private WithEvents ReportHeader As ReportHeader
    ''' <summary>
    ''' Label2, Label4, Line3 and every label declared after them up to Label59 get that same
    ''' 0.59055 in offset, which keeps their spacing relative to each other.
    ''' </summary>
    Private WithEvents Label2 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Line3 As Line
    Private WithEvents Label6 As Label
    Private WithEvents Label7 As Label
    Private WithEvents Label8 As Label
    Private WithEvents Label9 As Label
    Private WithEvents Label10 As Label
    Private WithEvents Label11 As Label
    Private WithEvents Label12 As Label
    Private WithEvents Label13 As Label
    Private WithEvents Label14 As Label
    Private WithEvents Label15 As Label
    Private WithEvents Label24 As Label
    Private WithEvents Label25 As Label
    Private WithEvents Label26 As Label
    Private WithEvents Label27 As Label
    Private WithEvents Label28 As Label
    Private WithEvents Label29 As Label
    Private WithEvents Label30 As Label
    Private WithEvents Label31 As Label
    Private WithEvents Label32 As Label
    Private WithEvents Label33 As Label
    Private WithEvents Label42 As Label
    Private WithEvents Label43 As Label
    Private WithEvents Label44 As Label
    Private WithEvents Label45 As Label
    Private WithEvents Label46 As Label
    Private WithEvents Label47 As Label
    Private WithEvents Label53 As Label
    Private WithEvents Label56 As Label
    Private WithEvents Label55 As Label
    Private WithEvents Label57 As Label
    Private WithEvents Label58 As Label
    Private WithEvents Label59 As Label
    ''' <summary>
    ''' Line10 to Line13 get the same offset, and a header line left out of that list keeps its
    ''' place and can overlap the image.
    ''' </summary>
    Private WithEvents Line10 As Line
    Private WithEvents Line11 As Line
    Private WithEvents Line12 As Line
    Private WithEvents Line13 As Line
End Class
