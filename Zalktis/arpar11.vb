Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Partial Public Class arpar11
    Inherits SectionReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpar11))
        Me.TextBox11.DataField = "7"
        Me.TextBox11.Height = 0.2362205!
        Me.TextBox11.Left = 5.511811!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.OutputFormat = resources.GetString("TextBox11.OutputFormat")
        Me.TextBox11.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.TextBox11.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBox11.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox11.Text = "7"
        Me.TextBox11.Top = 0.0!
        Me.TextBox11.Width = 0.7874019!
        Me.Label51.Border.BottomColor = System.Drawing.Color.Black
        Me.Label51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label51.Border.LeftColor = System.Drawing.Color.Black
        Me.Label51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label51.Border.RightColor = System.Drawing.Color.Black
        Me.Label51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label51.Border.TopColor = System.Drawing.Color.Black
        Me.Label51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label51.Height = 0.2362205!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 2.913386!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "text-align: center; vertical-align: middle; "
        Me.Label51.Text = "KOPĀ:"
        Me.Label51.Top = 0.0!
        Me.Label51.Width = 0.8661416!
        Me.Label52.Border.BottomColor = System.Drawing.Color.Black
        Me.Label52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label52.Border.LeftColor = System.Drawing.Color.Black
        Me.Label52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label52.Border.RightColor = System.Drawing.Color.Black
        Me.Label52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label52.Border.TopColor = System.Drawing.Color.Black
        Me.Label52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label52.Height = 0.2362205!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 2.913386!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "text-align: center; vertical-align: middle; "
        Me.Label52.Text = "KOPĀ:"
        Me.Label52.Top = 0.0!
        Me.Label52.Width = 0.8661416!
        Me.Line44.Border.BottomColor = System.Drawing.Color.Black
        Me.Line44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line44.Border.LeftColor = System.Drawing.Color.Black
        Me.Line44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line44.Border.RightColor = System.Drawing.Color.Black
        Me.Line44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line44.Border.TopColor = System.Drawing.Color.Black
        Me.Line44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line44.Height = 0.0!
        Me.Line44.Left = 0.0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.2362205!
        Me.Line44.Width = 7.086615!
        Me.Line44.X1 = 0.0!
        Me.Line44.X2 = 7.086615!
        Me.Line44.Y1 = 0.2362205!
        Me.Line44.Y2 = 0.2362205!
        Me.Line45.Border.BottomColor = System.Drawing.Color.Black
        Me.Line45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line45.Border.LeftColor = System.Drawing.Color.Black
        Me.Line45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line45.Border.RightColor = System.Drawing.Color.Black
        Me.Line45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line45.Border.TopColor = System.Drawing.Color.Black
        Me.Line45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line45.Height = 0.2362205!
        Me.Line45.Left = 2.913386!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 0.0!
        Me.Line45.Width = 0.0!
        Me.Line45.X1 = 2.913386!
        Me.Line45.X2 = 2.913386!
        Me.Line45.Y1 = 0.0!
        Me.Line45.Y2 = 0.2362205!
        Me.Line46.Border.BottomColor = System.Drawing.Color.Black
        Me.Line46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line46.Border.LeftColor = System.Drawing.Color.Black
        Me.Line46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line46.Border.RightColor = System.Drawing.Color.Black
        Me.Line46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line46.Border.TopColor = System.Drawing.Color.Black
        Me.Line46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line46.Height = 0.2362205!
        Me.Line46.Left = 7.086615!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0.0!
        Me.Line46.Width = 0.0!
        Me.Line46.X1 = 7.086615!
        Me.Line46.X2 = 7.086615!
        Me.Line46.Y1 = 0.0!
        Me.Line46.Y2 = 0.2362205!
        Me.Line47.Border.BottomColor = System.Drawing.Color.Black
        Me.Line47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line47.Border.LeftColor = System.Drawing.Color.Black
        Me.Line47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line47.Border.RightColor = System.Drawing.Color.Black
        Me.Line47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line47.Border.TopColor = System.Drawing.Color.Black
        Me.Line47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line47.Height = 0.2362205!
        Me.Line47.Left = 0.0!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0.0!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 0.0!
        Me.Line47.X2 = 0.0!
        Me.Line47.Y1 = 0.0!
        Me.Line47.Y2 = 0.2362205!
        Me.Line48.Border.BottomColor = System.Drawing.Color.Black
        Me.Line48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line48.Border.LeftColor = System.Drawing.Color.Black
        Me.Line48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line48.Border.RightColor = System.Drawing.Color.Black
        Me.Line48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line48.Border.TopColor = System.Drawing.Color.Black
        Me.Line48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line48.Height = 0.2362205!
        Me.Line48.Left = 6.299213!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.0!
        Me.Line48.Width = 0.0!
        Me.Line48.X1 = 6.299213!
        Me.Line48.X2 = 6.299213!
        Me.Line48.Y1 = 0.0!
        Me.Line48.Y2 = 0.2362205!
        Me.Line49.Border.BottomColor = System.Drawing.Color.Black
        Me.Line49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line49.Border.LeftColor = System.Drawing.Color.Black
        Me.Line49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line49.Border.RightColor = System.Drawing.Color.Black
        Me.Line49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line49.Border.TopColor = System.Drawing.Color.Black
        Me.Line49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line49.Height = 0.2362205!
        Me.Line49.Left = 3.779528!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.0!
        Me.Line49.Width = 0.0!
        Me.Line49.X1 = 3.779528!
        Me.Line49.X2 = 3.779528!
        Me.Line49.Y1 = 0.0!
        Me.Line49.Y2 = 0.2362205!
        Me.Line50.Border.BottomColor = System.Drawing.Color.Black
        Me.Line50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line50.Border.LeftColor = System.Drawing.Color.Black
        Me.Line50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line50.Border.RightColor = System.Drawing.Color.Black
        Me.Line50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line50.Border.TopColor = System.Drawing.Color.Black
        Me.Line50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line50.Height = 0.2362205!
        Me.Line50.Left = 5.511811!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0.0!
        Me.Line50.Width = 0.0!
        Me.Line50.X1 = 5.511811!
        Me.Line50.X2 = 5.511811!
        Me.Line50.Y1 = 0.0!
        Me.Line50.Y2 = 0.2362205!
        Me.Line51.Border.BottomColor = System.Drawing.Color.Black
        Me.Line51.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line51.Border.LeftColor = System.Drawing.Color.Black
        Me.Line51.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line51.Border.RightColor = System.Drawing.Color.Black
        Me.Line51.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line51.Border.TopColor = System.Drawing.Color.Black
        Me.Line51.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line51.Height = 0.2362205!
        Me.Line51.Left = 4.72441!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 0.0!
        Me.Line51.Width = 0.0!
        Me.Line51.X1 = 4.72441!
        Me.Line51.X2 = 4.72441!
        Me.Line51.Y1 = 0.0!
        Me.Line51.Y2 = 0.2362205!
        Me.Line52.Border.BottomColor = System.Drawing.Color.Black
        Me.Line52.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line52.Border.LeftColor = System.Drawing.Color.Black
        Me.Line52.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line52.Border.RightColor = System.Drawing.Color.Black
        Me.Line52.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line52.Border.TopColor = System.Drawing.Color.Black
        Me.Line52.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line52.Height = 0.0!
        Me.Line52.Left = 3.700788!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0.5511811!
        Me.Line52.Width = 1.338582!
        Me.Line52.X1 = 3.700788!
        Me.Line52.X2 = 5.03937!
        Me.Line52.Y1 = 0.5511811!
        Me.Line52.Y2 = 0.5511811!
        Me.Line53.Border.BottomColor = System.Drawing.Color.Black
        Me.Line53.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line53.Border.LeftColor = System.Drawing.Color.Black
        Me.Line53.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line53.Border.RightColor = System.Drawing.Color.Black
        Me.Line53.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line53.Border.TopColor = System.Drawing.Color.Black
        Me.Line53.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line53.Height = 0.0!
        Me.Line53.Left = 5.905512!
        Me.Line53.LineWeight = 1.0!
        Me.Line53.Name = "Line53"
        Me.Line53.Top = 0.5511811!
        Me.Line53.Width = 1.181103!
        Me.Line53.X1 = 5.905512!
        Me.Line53.X2 = 7.086615!
        Me.Line53.Y1 = 0.5511811!
        Me.Line53.Y2 = 0.5511811!
        Me.Line54.Border.BottomColor = System.Drawing.Color.Black
        Me.Line54.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line54.Border.LeftColor = System.Drawing.Color.Black
        Me.Line54.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line54.Border.RightColor = System.Drawing.Color.Black
        Me.Line54.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line54.Border.TopColor = System.Drawing.Color.Black
        Me.Line54.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line54.Height = 0.0!
        Me.Line54.Left = 0.7874016!
        Me.Line54.LineWeight = 1.0!
        Me.Line54.Name = "Line54"
        Me.Line54.Top = 0.8661417!
        Me.Line54.Width = 2.204724!
        Me.Line54.X1 = 0.7874016!
        Me.Line54.X2 = 2.992126!
        Me.Line54.Y1 = 0.8661417!
        Me.Line54.Y2 = 0.8661417!
        Me.Line55.Border.BottomColor = System.Drawing.Color.Black
        Me.Line55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line55.Border.LeftColor = System.Drawing.Color.Black
        Me.Line55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line55.Border.RightColor = System.Drawing.Color.Black
        Me.Line55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line55.Border.TopColor = System.Drawing.Color.Black
        Me.Line55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line55.Height = 0.0!
        Me.Line55.Left = 1.338583!
        Me.Line55.LineWeight = 1.0!
        Me.Line55.Name = "Line55"
        Me.Line55.Top = 1.181102!
        Me.Line55.Width = 5.748032!
        Me.Line55.X1 = 1.338583!
        Me.Line55.X2 = 7.086615!
        Me.Line55.Y1 = 1.181102!
        Me.Line55.Y2 = 1.181102!
        Me.Line56.Border.BottomColor = System.Drawing.Color.Black
        Me.Line56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line56.Border.LeftColor = System.Drawing.Color.Black
        Me.Line56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line56.Border.RightColor = System.Drawing.Color.Black
        Me.Line56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line56.Border.TopColor = System.Drawing.Color.Black
        Me.Line56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line56.Height = 0.0!
        Me.Line56.Left = 1.417323!
        Me.Line56.LineWeight = 1.0!
        Me.Line56.Name = "Line56"
        Me.Line56.Top = 1.417323!
        Me.Line56.Width = 2.913386!
        Me.Line56.X1 = 1.417323!
        Me.Line56.X2 = 4.330709!
        Me.Line56.Y1 = 1.417323!
        Me.Line56.Y2 = 1.417323!
        Me.Label55.Border.BottomColor = System.Drawing.Color.Black
        Me.Label55.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label55.Border.LeftColor = System.Drawing.Color.Black
        Me.Label55.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label55.Border.RightColor = System.Drawing.Color.Black
        Me.Label55.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label55.Border.TopColor = System.Drawing.Color.Black
        Me.Label55.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label55.Height = 0.1979167!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 0.0!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = ""
        Me.Label55.Text = "Datums"
        Me.Label55.Top = 0.7086614!
        Me.Label55.Width = 1.0!
        Me.Label56.Border.BottomColor = System.Drawing.Color.Black
        Me.Label56.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label56.Border.LeftColor = System.Drawing.Color.Black
        Me.Label56.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label56.Border.RightColor = System.Drawing.Color.Black
        Me.Label56.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label56.Border.TopColor = System.Drawing.Color.Black
        Me.Label56.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label56.Height = 0.2362204!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 0.0!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = ""
        Me.Label56.Text = "Inspektora piezīmes"
        Me.Label56.Top = 1.023622!
        Me.Label56.Width = 1.732284!
        Me.Label57.Border.BottomColor = System.Drawing.Color.Black
        Me.Label57.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label57.Border.LeftColor = System.Drawing.Color.Black
        Me.Label57.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label57.Border.RightColor = System.Drawing.Color.Black
        Me.Label57.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label57.Border.TopColor = System.Drawing.Color.Black
        Me.Label57.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label57.Height = 0.2362206!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 0.0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = ""
        Me.Label57.Text = "Saņemšanas datums"
        Me.Label57.Top = 1.259843!
        Me.Label57.Width = 1.574803!
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.Label49})
        Me.PageHeader1.Height = 0.2362205!
        Me.PageHeader1.Name = "PageHeader1"
        Me.Label42.Border.BottomColor = System.Drawing.Color.Black
        Me.Label42.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.LeftColor = System.Drawing.Color.Black
        Me.Label42.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.RightColor = System.Drawing.Color.Black
        Me.Label42.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Border.TopColor = System.Drawing.Color.Black
        Me.Label42.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label42.Height = 0.2362205!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.0!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "text-align: center; vertical-align: middle; "
        Me.Label42.Text = "01"
        Me.Label42.Top = 0.0!
        Me.Label42.Width = 0.3937008!
        Me.Label43.Border.BottomColor = System.Drawing.Color.Black
        Me.Label43.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.LeftColor = System.Drawing.Color.Black
        Me.Label43.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.RightColor = System.Drawing.Color.Black
        Me.Label43.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Border.TopColor = System.Drawing.Color.Black
        Me.Label43.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label43.Height = 0.2362205!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.3937008!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "text-align: center; vertical-align: middle; "
        Me.Label43.Text = "02"
        Me.Label43.Top = 0.0!
        Me.Label43.Width = 1.732284!
        Me.Label44.Border.BottomColor = System.Drawing.Color.Black
        Me.Label44.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.LeftColor = System.Drawing.Color.Black
        Me.Label44.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.RightColor = System.Drawing.Color.Black
        Me.Label44.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Border.TopColor = System.Drawing.Color.Black
        Me.Label44.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label44.Height = 0.2362205!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 2.125984!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "text-align: center; vertical-align: middle; "
        Me.Label44.Text = "03"
        Me.Label44.Top = 0.0!
        Me.Label44.Width = 0.7874017!
        Me.Label45.Border.BottomColor = System.Drawing.Color.Black
        Me.Label45.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.LeftColor = System.Drawing.Color.Black
        Me.Label45.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.RightColor = System.Drawing.Color.Black
        Me.Label45.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Border.TopColor = System.Drawing.Color.Black
        Me.Label45.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label45.Height = 0.2362205!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 2.913386!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "text-align: center; vertical-align: middle; "
        Me.Label45.Text = "04"
        Me.Label45.Top = 0.0!
        Me.Label45.Width = 0.8661416!
        Me.Label46.Border.BottomColor = System.Drawing.Color.Black
        Me.Label46.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.LeftColor = System.Drawing.Color.Black
        Me.Label46.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.RightColor = System.Drawing.Color.Black
        Me.Label46.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Border.TopColor = System.Drawing.Color.Black
        Me.Label46.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label46.Height = 0.2362205!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 3.779528!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "text-align: center; vertical-align: middle; "
        Me.Label46.Text = "05"
        Me.Label46.Top = 0.0!
        Me.Label46.Width = 0.9448819!
        Me.Label47.Border.BottomColor = System.Drawing.Color.Black
        Me.Label47.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.LeftColor = System.Drawing.Color.Black
        Me.Label47.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.RightColor = System.Drawing.Color.Black
        Me.Label47.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Border.TopColor = System.Drawing.Color.Black
        Me.Label47.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label47.Height = 0.2362205!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 4.72441!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "text-align: center; vertical-align: middle; "
        Me.Label47.Text = "06"
        Me.Label47.Top = 0.0!
        Me.Label47.Width = 0.7874014!
        Me.Label48.Border.BottomColor = System.Drawing.Color.Black
        Me.Label48.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.LeftColor = System.Drawing.Color.Black
        Me.Label48.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.RightColor = System.Drawing.Color.Black
        Me.Label48.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Border.TopColor = System.Drawing.Color.Black
        Me.Label48.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label48.Height = 0.2362205!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 5.511811!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "text-align: center; vertical-align: middle; "
        Me.Label48.Text = "07"
        Me.Label48.Top = 0.0!
        Me.Label48.Width = 0.7874019!
        Me.Label49.Border.BottomColor = System.Drawing.Color.Black
        Me.Label49.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.LeftColor = System.Drawing.Color.Black
        Me.Label49.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.RightColor = System.Drawing.Color.Black
        Me.Label49.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Border.TopColor = System.Drawing.Color.Black
        Me.Label49.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label49.Height = 0.2362205!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 6.299213!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "text-align: center; vertical-align: middle; "
        Me.Label49.Text = "08"
        Me.Label49.Top = 0.0!
        Me.Label49.Width = 0.7874016!
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label50, Me.ReportInfo1, Me.Line41, Me.Line9})
        Me.PageFooter1.Height = 0.1666667!
        Me.PageFooter1.Name = "PageFooter1"
        Me.Label50.Border.BottomColor = System.Drawing.Color.Black
        Me.Label50.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label50.Border.LeftColor = System.Drawing.Color.Black
        Me.Label50.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label50.Border.RightColor = System.Drawing.Color.Black
        Me.Label50.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label50.Border.TopColor = System.Drawing.Color.Black
        Me.Label50.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label50.Height = 0.1576389!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 2.755905!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "ddo-char-set: 186; text-align: right; font-size: 8.5pt; "
        Me.Label50.Text = "Label3"
        Me.Label50.Top = 0.0!
        Me.Label50.Width = 4.330555!
        Me.ReportInfo1.Border.BottomColor = System.Drawing.Color.Black
        Me.ReportInfo1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ReportInfo1.Border.LeftColor = System.Drawing.Color.Black
        Me.ReportInfo1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ReportInfo1.Border.RightColor = System.Drawing.Color.Black
        Me.ReportInfo1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ReportInfo1.Border.TopColor = System.Drawing.Color.Black
        Me.ReportInfo1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ReportInfo1.FormatString = "Lpp. {PageNumber} , kopā: {PageCount}"
        Me.ReportInfo1.Height = 0.1574803!
        Me.ReportInfo1.Left = 0.0!
        Me.ReportInfo1.Name = "ReportInfo1"
        Me.ReportInfo1.Style = "ddo-char-set: 186; font-size: 8.25pt; "
        Me.ReportInfo1.Top = 0.0!
        Me.ReportInfo1.Width = 1.417323!
        Me.Line41.Border.BottomColor = System.Drawing.Color.Black
        Me.Line41.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line41.Border.LeftColor = System.Drawing.Color.Black
        Me.Line41.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line41.Border.RightColor = System.Drawing.Color.Black
        Me.Line41.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line41.Border.TopColor = System.Drawing.Color.Black
        Me.Line41.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line41.Height = 0.0!
        Me.Line41.Left = 0.0!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.0!
        Me.Line41.Width = 7.086615!
        Me.Line41.X1 = 0.0!
        Me.Line41.X2 = 7.086615!
        Me.Line41.Y1 = 0.0!
        Me.Line41.Y2 = 0.0!
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.3937008!
        Me.PageSettings.Margins.Left = 0.590278!
        Me.PageSettings.Margins.Right = 0.39375!
        Me.PageSettings.Margins.Top = 0.3937007!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.181595!
        Me.ScriptLanguage = "VB.NET"
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fo" &
            "nt-size: 16pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" &
            " font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-" &
            "size: 13pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportInfo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
