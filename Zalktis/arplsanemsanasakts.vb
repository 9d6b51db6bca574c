' Fills a one-page report from the open frmPLsanemsanasakts form and from stored company settings
' read through GetAtslega. DataInitialize copies the values into the labels, FetchData ends the
' data feed at once, and ReportStart passes the report to arSetPortrets. Each handler logs its
' errors through ErrorSystem.Kluda and clears them.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Public Class arplsanemsanasakts

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The form's controls must already hold their values when the report runs. On an error, the
    ''' assignments after the failing line are skipped, and Erl reports the failing numbered line.
    ''' </summary>
    Private Sub arplsanemsanasakts_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Err_

116:    Label3.Text = ZalktisVersija()
120:    Label26.Text = GetAtslega("Company")
121:    Label20.Text = "Reģistrācijas nr." & GetAtslega("Nmr")
122:    Label21.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")
123:    Label19.Text = frmPLsanemsanasakts.TextBox1.Text

125:    Label2.Text = GetAtslega("Adresscity")
150:    Label18.Text = frmPLsanemsanasakts.Label9.Text
151:    Label31.Text = frmPLsanemsanasakts.Label9.Text
161:    Label32.Text = frmPLsanemsanasakts.Label22.Text
169:
170:    Label8.Text = frmPLsanemsanasakts.Label5.Text
171:

180:    Label14.Text = frmPLsanemsanasakts.Label7.Text

        Label12.Text = frmPLsanemsanasakts.Label8.Text
        Label34.Text = frmPLsanemsanasakts.Label24.Text
        Label10.Text = frmPLsanemsanasakts.Label11.Text

200:    Label106.Text = GetAtslega("DirektorsAmats")

210:    Label4.Text = frmPLsanemsanasakts.ComboBox1.Text
230:    Label16.Text = frmPLsanemsanasakts.ComboBox4.Text


8080:   Exit Sub
Err_:
9020:   ErrorSystem.Kluda("arplsanemsanasakts", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Setting EOF on the first call ends the fetch, so the report uses only the label values set
    ''' in DataInitialize.
    ''' </summary>
    Private Sub arplsanemsanasakts_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Err_
30:     eArgs.EOF = True

8080:   Exit Sub
' EOF is set again here so an error still ends the fetch.
Err_:
9020:   ErrorSystem.Kluda("arplsanemsanasakts", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9030:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arplsanemsanasakts_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Err_

100:    arSetPortrets(Me)


9000:   Exit Sub
' The error is logged and cleared, and report generation goes on.
Err_:
9030:   ErrorSystem.Kluda("arplsanemsanasakts", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
