' Members that InitializeComponent and the other pieces use and no piece of this report declares.
Partial Public Class arrekins1
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The detail section prints once for each record the report fetches, so any control placed in
    ''' it repeats on every row.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' Field1 to Field6 share numbers with the six entries DataInitialize adds to Fields, keyed "1"
    ''' to "6". A text box shows a field only through its DataField setting, though, so renaming one
    ''' does not change what it binds to.
    ''' </summary>
    Private WithEvents Field6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Field3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Field5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line25 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' The report header prints once. When the file named by the rekins-bilde setting exists,
    ''' DataInitialize makes the header 0.59055 in taller. It also shifts every label declared
    ''' below, from Label1 to Label61, plus Line3 and Line10 to Line16, down by the same amount.
    ''' </summary>
    Private WithEvents ReportHeader As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label3 gets the date formatted with "yyyy\.\g\a\d\a dd\.", followed by the month from
    ''' Menesis. For 5 March 2014 the formatted part reads "2014.gada 05.", because each backslash
    ''' makes the next letter literal.
    ''' </summary>
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label5 joins the serial and the document number with one space, so serial "AB" and number
    ''' "12" give "AB 12".
    ''' </summary>
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' When the place text is not blank, only Label23 changes, and Label11 keeps its designer text.
    ''' </summary>
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label12 takes one of three bank-detail settings, chosen by cb_Bankasrekviziti index 0, 1 or
    ''' 2. Any other index, including -1, leaves its designer text. A value of 1 in
    ''' frmrekins_bankas_rekviziti-trekninasana makes it bold.
    ''' </summary>
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label20 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label21 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label22 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label23 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label25 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label26 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label27 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label28 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label48 to Label50 take the carrier's name and numbers, looked up by the ID read from the
    ''' carrier combo. With no carrier selected, they keep their designer text.
    ''' </summary>
    Private WithEvents Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label56 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label34 to Label40 keep their designer text when no client is selected or no Personal row
    ''' matches the selected PersonalID.
    ''' </summary>
    Private WithEvents Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label19 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label55 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Label60 reads "Summa, " plus the currency code, so "EUR" gives "Summa, EUR".
    ''' </summary>
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' The invoice window Uzstadijumi hands in; DataInitialize and FetchData read its grids.
    ''' </summary>
    Private VecākForma As Frmrekins

    ''' <summary>
    ''' The constructor only builds the controls, and VecākForma stays Nothing until it is assigned.
    ''' If DataInitialize runs before that, its first read of the form throws. The handler then logs
    ''' and clears the error, and the report prints with only the margin and TextBox3 already set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Dispose passes straight to the base class and releases nothing of its own.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

End Class
