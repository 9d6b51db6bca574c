Imports Microsoft.VisualBasic.Compatibility
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpz14
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents ReportFooter As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents Label88 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Shows the balance-currency amount from row 0, column "BilVal" of frmpz14.IGrid2, formatted
    ''' "0.00" so that 12.5 prints as "12.50". It is hidden when the currency chosen in
    ''' frmpz14.ComboBox1 equals Sistēmdati.BilancesValuta, since the Summa column then already
    ''' shows the same figure.
    ''' </summary>
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Caption of the VAT line: "Pievienotās vērtības nodoklis, " plus the text of row 1, column
    ''' "1" of IGrid2 plus " likme". It is set before any amount is converted, so it is filled even
    ''' if a later CDec fails.
    ''' </summary>
    Private WithEvents Label68 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Balance-currency VAT from row 1, column "BilVal". It shows "-" when the rate cell in row 1,
    ''' column "1" is -1. IIf evaluates both branches, so the BilVal cell is still converted in that
    ''' case, and an empty cell there throws and goes to the error handler. It is hidden under the
    ''' same currency rule as Label67.
    ''' </summary>
    Private WithEvents Label69 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label70 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Balance-currency value of row 2, column "BilVal", formatted "0.00". It is the last of the
    ''' three balance-currency figures hidden when the two currencies match.
    ''' </summary>
    Private WithEvents Label71 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label75 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label76 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label77 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label78 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label79 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label80 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label81 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label82 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label85 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Hidden together with Label67, Label69, Label71 and Label60 when the document currency is the
    ''' balance currency, so the report does not print a second, identical column.
    ''' </summary>
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Caption of the document-currency column: "Summa, " followed by the text of
    ''' frmpz14.ComboBox1. For example, EUR gives "Summa, EUR".
    ''' </summary>
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line7 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Document-currency value of row 2, column "Summa" of IGrid2, formatted "0.00". It is filled
    ''' after Label43 and Label44, so a conversion error in either of those leaves this label unset.
    ''' </summary>
    Private WithEvents Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Document-currency VAT from row 1, column "Summa", or "-" when the rate in row 1, column "1"
    ''' is -1. Because of IIf, both cells are read whichever way the test goes.
    ''' </summary>
    Private WithEvents Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Document-currency value of row 0, column "Summa". CDec throws on an empty or non-numeric
    ''' cell, and the jump to the error handler then skips every remaining assignment, including the
    ''' currency-based hiding.
    ''' </summary>
    Private WithEvents Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label46 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Reads the top margin setting in whole centimetres; Val turns text that is not a number into
    ''' 0, and CInt rounds a fraction to an integer. Multiplying by 0.3937 gives inches, the unit of
    ''' ActiveReports margins, so a setting of 3 gives a margin of 1.1811.
    ''' </summary>
    Private Sub arpz14_DataInitialize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Label9
11:     Dim twips As Decimal
        ' Declared at the top of the sub and set to Nothing so that it is still in scope in the
        ' error handler. It holds first the account query reader and then the client query reader.
        ' Each one is closed before the next ExecuteReader, because the same command KK runs both
        ' queries.
        Dim RK As OleDb.OleDbDataReader = Nothing

40:     Dim J As String = ""

50:     twips = CInt(Val(GetAtslega("pz-briva-augsa-cm")))

60:     twips = twips * 0.3937D

70:     Me.PageSettings.Margins.Top = twips

200:    Fields.Add("1")
210:    Fields.Add("2")
220:    Fields.Add("3")
230:    Fields.Add("4")
240:    Fields.Add("5")
250:    Fields.Add("6")
260:    Fields.Add("SummaBIL")
270:    Fields.Add("Partija")

3310:
3320:   Label3.Text = frmpz14.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Menesis(frmpz14.DateTimePicker1.Value.Month)
3330:   Label5.Text = frmpz14.Combo10.Text & " " & frmpz14.Text2.Text

3340:   Label37.Text = GetAtslega("Company")
3350:   Label38.Text = GetAtslega("NMR")
3360:   Label39.Text = GetAtslega("PVN")
3370:   Label40.Text = GetAtslega("Adressstreet") & ", " & GetAtslega("Adresscity") & ", " & GetAtslega("PostalID")

3380:   Label23.Text = frmpz14.Combo8.Text

3382:   Using KK As OleDb.OleDbCommand = New OleDb.OleDbCommand("", DBcnn)
3383:
3390:       KK.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3391:       RK = KK.ExecuteReader
3400:       Do While RK.Read
3410:           J = CType(RK.Item("Konts"), String).Trim
3420:           If "1" = GetAtslega(J & "Pazime") Then
3430:               Exit Do
                End If
3460:       Loop
3470:       RK.Close()
3480:       Label34.Text = GetAtslega(J & "banka")
3490:       Label35.Text = GetAtslega(J & "bankkods")
3500:       Label36.Text = GetAtslega(J & "Konts1")

3520:       If frmpz14.Combo4.SelectedIndex <> -1 Then
3530:           KK.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & VB6.GetItemData(frmpz14.Combo4, frmpz14.Combo4.SelectedIndex)
3531:           RK = KK.ExecuteReader
3540:           If RK.Read Then
3550:               Label19.Text = CType(RK.Item("Name"), String) & " " & CType(RK.Item("Vards"), String)
3560:               Label20.Text = CType(RK.Item("NmrNr"), String)
3570:               Label21.Text = CType(RK.Item("PvnNr"), String)
3580:               Label22.Text = CType(RK.Item("Adressstreet"), String) & ", " & CType(RK.Item("Adresscity"), String) & ", " & CType(RK.Item("Pastaindekss"), String)
3590:               Label41.Text = frmpz14.Combo9.Text
3600:               Label16.Text = CType(RK.Item("BankName"), String)
3610:               Label17.Text = CType(RK.Item("Bankcode"), String)
3620:               Label18.Text = CType(RK.Item("konts1"), String)
3630:           End If
3640:           RK.Close()
3650:       End If
3655:   End Using
3660:   Label54.Text = frmpz14.Text1.Text

3700:   Label42.Text = "Summa, " & frmpz14.ComboBox1.Text
3710:   Label60.Text = "Summa, " & Sistēmdati.BilancesValuta

3720:   Label68.Text = "Pievienotās vērtības nodoklis, " & frmpz14.IGrid2.Cells(1, "1").Text & " likme"

3740:
3750:   Label43.Text = CDec(frmpz14.IGrid2.Cells(0, "Summa").Value).ToString("0.00")
3770:   Label44.Text = IIf(CDec(frmpz14.IGrid2.Cells(1, "1").Value) = -1, "-", CDec(frmpz14.IGrid2.Cells(1, "Summa").Value).ToString("0.00"))
3780:   Label45.Text = CDec(frmpz14.IGrid2.Cells(2, "Summa").Value).ToString("0.00")
3790:
3800:   Label67.Text = CDec(frmpz14.IGrid2.Cells(0, "BilVal").Value).ToString("0.00")
3820:   Label69.Text = IIf(CDec(frmpz14.IGrid2.Cells(1, "1").Value) = -1, "-", CDec(frmpz14.IGrid2.Cells(1, "BilVal").Value).ToString("0.00"))
3830:   Label71.Text = CDec(frmpz14.IGrid2.Cells(2, "BilVal").Value).ToString("0.00")

3900:   If frmpz14.ComboBox1.Text = Sistēmdati.BilancesValuta Then
3910:       Label67.Visible = False
3920:       Label69.Visible = False
3930:       Label71.Visible = False
3940:       Label60.Visible = False
3950:       Me.TextBox2.Visible = False
3960:   End If

9000:   Exit Sub
' Any error in DataInitialize lands here and is logged with Erl, which reports the numeric line
' labels, so those labels locate the failing step. The error is then cleared and the report prints
' with whatever was filled before the failure.
Label9:
9030:   Call Kluda("arpz14", "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
        ' Closes a reader left open when the error struck between ExecuteReader and Close, for
        ' example inside the account loop or while reading client fields. If RK is still Nothing,
        ' the failure came before the first query, and there is nothing to close.
        If RK IsNot Nothing AndAlso Not RK.IsClosed Then RK.Close()
9040:   Err.Clear()
    End Sub

End Class
