' Builds FastReport reports in code from the "Saraksts" table of a given DataSet and shows them in
' a preview form. Each shared method first registers and enables that table as a data source. It
' then builds one page with a title band and a data band bound to the table, whose text objects
' hold bracketed field expressions, plus a closing band. Last, it sets the report's preview to the
' form's preview control and shows both. No state is shared between the methods, because each one
' creates its own Report and preview form.
Imports FastReport
Imports FastReport.Data
Imports FastReport.Utils

Public Class fr_splash


#Region "Sakuma versija"
    Public Shared Sub CreateReport_nelietot_viensparaugs(ds As DataSet)
        Dim report As New Report


        ' Reģistrē datu tabulu (DataTable) FastReport ziņojumā
        report.RegisterData(ds.Tables("Saraksts"), "Saraksts")
        ' The registered source is enabled before any band is bound to it with GetDataSource.
        report.GetDataSource("Saraksts").Enabled = True

        Dim page1 As ReportPage
        page1 = New FastReport.ReportPage()
        report.Pages.Add(page1)
        ' Objects built here get generated names through CreateUniqueName, while Create1 sets
        ' names by hand.
        page1.CreateUniqueName()

        page1.ReportTitle = New FastReport.ReportTitleBand()
        page1.ReportTitle.Height = Units.Centimeters * 1
        page1.ReportTitle.CreateUniqueName()
        Dim text5 As New FastReport.TextObject
        text5.Parent = page1.ReportTitle
        text5.CreateUniqueName()
        ' Units.Centimeters turns centimetres into report units, so this text runs from 5 cm to 15
        ' cm across the title band.
        text5.Bounds = New RectangleF(Units.Centimeters * 5, 0, Units.Centimeters * 10, Units.Centimeters * 1)
        text5.Font = New Font("Arial", 14, FontStyle.Bold)
        text5.Text = "Saraksts"
        text5.HorzAlign = HorzAlign.Center

        'Datu josla
        Dim data1 As New FastReport.DataBand
        page1.Bands.Add(data1)
        data1.CreateUniqueName()
        ' Binding the band to the table makes it print once for each row.
        data1.DataSource = report.GetDataSource("Saraksts")
        data1.Height = Units.Centimeters * 0.5F

        Dim dataLine2 As New FastReport.TextObject
        dataLine2.Parent = data1
        dataLine2.CreateUniqueName()
        dataLine2.Bounds = New RectangleF(0, 0, Units.Centimeters * 5, Units.Centimeters * 0.5F)
        ' The bracketed expression is replaced by the row's Firma value when the band prints.
        dataLine2.Text = "[Saraksts.Firma]"

        '---------------------OTRI

        page1.ReportSummary = New FastReport.ReportSummaryBand()
        page1.ReportSummary.Height = Units.Centimeters * 1
        page1.ReportSummary.CreateUniqueName()
        Dim line2 As New FastReport.LineObject
        line2.Parent = page1.ReportSummary
        line2.CreateUniqueName()
        ' A zero width and a 21 cm height make this a vertical line.
        line2.Bounds = New RectangleF(0, 0, 0, Units.Centimeters * 21)

        Dim printPreview As New frmfr_pirmsdruka
        ' The preview control is set before Show, so the report renders into the form's control
        ' and the form is shown afterwards.
        report.Preview = printPreview.PreviewControl1
        report.Show()
        printPreview.Show()

    End Sub

#End Region

    Public Shared Sub Create1(ds As DataSet)
        Dim report As New Report


        ' Reģistrē datu tabulu (DataTable) FastReport ziņojumā
        report.RegisterData(ds.Tables("Saraksts"), "Saraksts")
        report.GetDataSource("Saraksts").Enabled = True


        Dim page1 As New ReportPage
        page1.Name = "Page1"
        ' Margins and paper size are in millimetres, so 210 by 297 is A4. The width between
        ' margins is 190 mm, or 19 cm, which matches the title width and the footer line.
        page1.RightMargin = 10
        page1.LeftMargin = 10
        page1.TopMargin = 10
        page1.BottomMargin = 10
        page1.PaperHeight = 297
        page1.PaperWidth = 210
        report.Pages.Add(page1)

        '----------VIRSRAKSTS--------------
        page1.ReportTitle = New FastReport.ReportTitleBand()
        page1.ReportTitle.Name = "ReportTitle1"
        page1.ReportTitle.Height = Units.Centimeters * 1

        '---------------datu josla
        Dim dat1 As New DataBand
        dat1.Name = "Data1"
        dat1.Height = Units.Centimeters * 0.5F
        ' CanGrow lets a row's band grow taller when its text wraps past 0.5 cm.
        dat1.CanGrow = True
        dat1.DataSource = report.GetDataSource("Saraksts")
        page1.Bands.Add(dat1)

        '----------VIRSRAKSTS--------------
        Dim title1 As New TextObject
        title1.Name = "Text1"
        title1.Bounds = New RectangleF(0, 0, Units.Centimeters * 19, Units.Centimeters * 0.5F)
        title1.Text = "Datubāžu saraksts"
        title1.HorzAlign = HorzAlign.Center
        title1.Font = New Font("Tahoma", 14, FontStyle.Bold)
        page1.ReportTitle.Objects.Add(title1)

        Dim dat1line1_1 As New TextObject
        dat1line1_1.Name = "Text3"
        dat1line1_1.Bounds = New RectangleF(0, 0, Units.Centimeters * 8, Units.Centimeters * 0.4F)
        dat1line1_1.Text = "[Saraksts.Firma]"
        dat1line1_1.Font = New Font("Tahoma", 8)
        dat1line1_1.CanGrow = True
        dat1.Objects.Add(dat1line1_1)


        Dim dat1line1_2 As New TextObject
        dat1line1_2.Name = "Text10"
        ' This column starts at 8 cm, where the Firma column ends, and is 11 cm wide, so it ends
        ' at the 19 cm printable edge.
        dat1line1_2.Bounds = New RectangleF(Units.Centimeters * 8, 0, Units.Centimeters * 11, Units.Centimeters * 0.4F)
        dat1line1_2.Text = "[Saraksts.FailaCels]"
        dat1line1_2.Font = New Font("Tahoma", 8)
        dat1line1_2.CanGrow = True
        dat1.Objects.Add(dat1line1_2)


        '---------------------OTRI


        '--------------KAJLĪNIJA-------------
        page1.PageFooter = New FastReport.PageFooterBand
        page1.PageFooter.Height = Units.Centimeters * 1
        page1.PageFooter.CreateUniqueName()
        Dim line2 As New FastReport.LineObject
        line2.Parent = page1.PageFooter
        line2.CreateUniqueName()
        line2.Bounds = New RectangleF(0, 0, Units.Centimeters * 19, 0)


        Dim pageNumberText As New TextObject
        pageNumberText.Name = "Text11"
        pageNumberText.Bounds = New RectangleF(0, 0, Units.Centimeters * 5, Units.Centimeters * 0.3F)
        ' [PageN] is filled with the current page number on each page.
        pageNumberText.Text = "[PageN]"
        pageNumberText.Font = New Font("Tahoma", 6)
        page1.PageFooter.Objects.Add(pageNumberText)


        Dim versionText As New TextObject
        versionText.Name = "Text11"
        ' Starting at 14 cm with a 5 cm width, right-aligned, puts the version text flush with the
        ' 19 cm edge.
        versionText.Bounds = New RectangleF(Units.Centimeters * 14, 0, Units.Centimeters * 5, Units.Centimeters * 0.3F)
        ' The version string is fixed when the report is built and is not a field expression.
        versionText.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
        versionText.HorzAlign = HorzAlign.Right
        versionText.Font = New Font("Tahoma", 6)
        page1.PageFooter.Objects.Add(versionText)

        Dim printPreview As New frmfr_pirmsdruka
        report.Preview = printPreview.PreviewControl1
        report.Show()
        printPreview.Show()

    End Sub


End Class
