Partial Public Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Label271.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label271.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label271.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label271.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label271.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label271.Height = 0.1972222!
        Me.Label271.HyperLink = Nothing
        Me.Label271.Left = 6.200695!
        Me.Label271.Name = "Label271"
        Me.Label271.Style = "text-align: center; ddo-char-set: 186"
        Me.Label271.Text = "Label271"
        Me.Label271.Top = 9.347!
        Me.Label271.Width = 0.2951389!
        '
        'Label272
        '
        Me.Label272.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label272.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label272.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label272.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label272.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label272.Height = 0.1972222!
        Me.Label272.HyperLink = Nothing
        Me.Label272.Left = 5.905556!
        Me.Label272.Name = "Label272"
        Me.Label272.Style = "text-align: center; ddo-char-set: 186"
        Me.Label272.Text = "Label272"
        Me.Label272.Top = 9.347!
        Me.Label272.Width = 0.2951389!
        '
        'Label273
        '
        Me.Label273.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label273.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label273.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label273.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label273.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label273.Height = 0.1972222!
        Me.Label273.HyperLink = Nothing
        Me.Label273.Left = 5.610417!
        Me.Label273.Name = "Label273"
        Me.Label273.Style = "text-align: center; ddo-char-set: 186"
        Me.Label273.Text = "Label273"
        Me.Label273.Top = 9.347!
        Me.Label273.Width = 0.2951389!
        '
        'Label274
        '
        Me.Label274.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label274.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label274.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label274.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label274.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label274.Height = 0.1972222!
        Me.Label274.HyperLink = Nothing
        Me.Label274.Left = 5.315278!
        Me.Label274.Name = "Label274"
        Me.Label274.Style = "text-align: center; ddo-char-set: 186"
        Me.Label274.Text = "Label274"
        Me.Label274.Top = 9.347!
        Me.Label274.Width = 0.2951389!
        '
        'Label275
        '
        Me.Label275.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label275.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label275.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label275.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label275.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label275.Height = 0.1972222!
        Me.Label275.HyperLink = Nothing
        Me.Label275.Left = 5.019444!
        Me.Label275.Name = "Label275"
        Me.Label275.Style = "text-align: center; ddo-char-set: 186"
        Me.Label275.Text = "Label275"
        Me.Label275.Top = 9.347!
        Me.Label275.Width = 0.2958333!
        '
        'Label276
        '
        Me.Label276.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label276.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label276.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label276.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label276.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label276.Height = 0.1972222!
        Me.Label276.HyperLink = Nothing
        Me.Label276.Left = 4.724306!
        Me.Label276.Name = "Label276"
        Me.Label276.Style = "text-align: center; ddo-char-set: 186"
        Me.Label276.Text = "Label276"
        Me.Label276.Top = 9.347!
        Me.Label276.Width = 0.2951389!
        '
        'Label277
        '
        Me.Label277.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label277.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label277.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label277.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label277.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label277.Height = 0.1972222!
        Me.Label277.HyperLink = Nothing
        Me.Label277.Left = 4.429167!
        Me.Label277.Name = "Label277"
        Me.Label277.Style = "text-align: center; ddo-char-set: 186"
        Me.Label277.Text = "Label277"
        Me.Label277.Top = 9.347!
        Me.Label277.Width = 0.2951389!
        '
        'Label278
        '
        Me.Label278.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label278.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label278.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label278.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label278.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label278.Height = 0.1972222!
        Me.Label278.HyperLink = Nothing
        Me.Label278.Left = 4.134028!
        Me.Label278.Name = "Label278"
        Me.Label278.Style = "text-align: center; ddo-char-set: 186"
        Me.Label278.Text = "Label278"
        Me.Label278.Top = 9.347!
        Me.Label278.Width = 0.2951389!
        '
        'Label279
        '
        Me.Label279.Height = 0.1972222!
        Me.Label279.HyperLink = Nothing
        Me.Label279.Left = 3.543056!
        Me.Label279.Name = "Label279"
        Me.Label279.Style = "text-align: center"
        Me.Label279.Text = "LV"
        Me.Label279.Top = 9.347!
        Me.Label279.Width = 0.2958333!
        '
        'Label280
        '
        Me.Label280.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label280.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label280.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label280.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label280.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label280.Height = 0.1972222!
        Me.Label280.HyperLink = Nothing
        Me.Label280.Left = 3.838889!
        Me.Label280.Name = "Label280"
        Me.Label280.Style = "text-align: center; ddo-char-set: 186"
        Me.Label280.Text = "Label280"
        Me.Label280.Top = 9.347!
        Me.Label280.Width = 0.2951389!
        '
        'Label281
        '
        Me.Label281.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label281.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label281.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label281.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label281.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label281.Height = 0.1965278!
        Me.Label281.HyperLink = Nothing
        Me.Label281.Left = 0!
        Me.Label281.Name = "Label281"
        Me.Label281.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
        Me.Label281.Text = "2."
        Me.Label281.Top = 9.642834!
        Me.Label281.Width = 0.2951389!
        '
        'Line86
        '
        Me.Line86.Height = 0!
        Me.Line86.Left = 0.2951389!
        Me.Line86.LineWeight = 1.0!
        Me.Line86.Name = "Line86"
        Me.Line86.Top = 9.839361!
        Me.Line86.Width = 6.791666!
        Me.Line86.X1 = 0.2951389!
        Me.Line86.X2 = 7.086805!
        Me.Line86.Y1 = 9.839361!
        Me.Line86.Y2 = 9.839361!
        '
        'Label282
        '
        Me.Label282.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label282.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label282.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label282.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label282.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label282.Height = 0.1965278!
        Me.Label282.HyperLink = Nothing
        Me.Label282.Left = 0!
        Me.Label282.Name = "Label282"
        Me.Label282.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label282.Text = "Neatskaitāmais priekšnodoklis"
        Me.Label282.Top = 9.937972!
        Me.Label282.Width = 5.019444!
        '
        'Label283
        '
        Me.Label283.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label283.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label283.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label283.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label283.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label283.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label283.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label283.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label283.Height = 0.1965278!
        Me.Label283.HyperLink = Nothing
        Me.Label283.Left = 5.019444!
        Me.Label283.Name = "Label283"
        Me.Label283.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label283.Text = "66"
        Me.Label283.Top = 9.937972!
        Me.Label283.Width = 0.39375!
        '
        'Label284
        '
        Me.Label284.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label284.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label284.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label284.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label284.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label284.Height = 0.1965278!
        Me.Label284.HyperLink = Nothing
        Me.Label284.Left = 5.413195!
        Me.Label284.Name = "Label284"
        Me.Label284.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label284.Text = "Label284"
        Me.Label284.Top = 9.937972!
        Me.Label284.Width = 1.673611!
        '
        'Label285
        '
        Me.Label285.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label285.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label285.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label285.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label285.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label285.Height = 0.5909722!
        Me.Label285.HyperLink = Nothing
        Me.Label285.Left = 0!
        Me.Label285.Name = "Label285"
        Me.Label285.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label285.Text = "Korekcijas"
        Me.Label285.Top = 10.1345!
        Me.Label285.Width = 0.9840278!
        '
        'Label286
        '
        Me.Label286.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label286.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label286.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label286.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label286.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label286.Height = 0.2951389!
        Me.Label286.HyperLink = Nothing
        Me.Label286.Left = 0.9840278!
        Me.Label286.Name = "Label286"
        Me.Label286.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label286.Text = "iepriekšējos taksācijas periodos samaksai budžetā aprēķinātā nodokļa samazinājums"
        Me.Label286.Top = 10.1345!
        Me.Label286.Width = 4.035417!
        '
        'Label287
        '
        Me.Label287.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label287.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label287.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label287.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label287.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label287.Height = 0.2958333!
        Me.Label287.HyperLink = Nothing
        Me.Label287.Left = 0.9840278!
        Me.Label287.Name = "Label287"
        Me.Label287.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label287.Text = "iepriekšējos taksācijas periodos atskaitītā priekšnodokļa samazinājums"
        Me.Label287.Top = 10.42964!
        Me.Label287.Width = 4.035417!
        '
        'Label288
        '
        Me.Label288.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label288.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label288.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label288.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label288.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label288.Height = 0.2951389!
        Me.Label288.HyperLink = Nothing
        Me.Label288.Left = 5.019444!
        Me.Label288.Name = "Label288"
        Me.Label288.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label288.Text = "67"
        Me.Label288.Top = 10.1345!
        Me.Label288.Width = 0.39375!
        '
        'Label289
        '
        Me.Label289.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label289.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label289.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label289.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label289.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label289.Height = 0.2958333!
        Me.Label289.HyperLink = Nothing
        Me.Label289.Left = 5.019444!
        Me.Label289.Name = "Label289"
        Me.Label289.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label289.Text = "57"
        Me.Label289.Top = 10.42964!
        Me.Label289.Width = 0.39375!
        '
        'Label290
        '
        Me.Label290.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label290.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label290.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label290.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label290.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label290.Height = 0.2951389!
        Me.Label290.HyperLink = Nothing
        Me.Label290.Left = 5.413195!
        Me.Label290.Name = "Label290"
        Me.Label290.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label290.Text = "Label290"
        Me.Label290.Top = 10.1345!
        Me.Label290.Width = 1.673611!
        '
        'Label291
        '
        Me.Label291.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label291.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label291.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label291.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label291.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label291.Height = 0.2958333!
        Me.Label291.HyperLink = Nothing
        Me.Label291.Left = 5.413195!
        Me.Label291.Name = "Label291"
        Me.Label291.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label291.Text = "Label291"
        Me.Label291.Top = 10.42964!
        Me.Label291.Width = 1.673611!
        '
        'Label293
        '
        Me.Label293.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label293.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label293.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label293.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label293.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label293.Height = 0.39375!
        Me.Label293.HyperLink = Nothing
        Me.Label293.Left = 0!
        Me.Label293.Name = "Label293"
        Me.Label293.Style = "font-size: 9pt; font-weight: bold; vertical-align: middle; ddo-char-set: 186"
        Me.Label293.Text = "KOPSUMMA"
        Me.Label293.Top = 10.72592!
        Me.Label293.Width = 0.9840278!
        '
        'Label296
        '
        Me.Label296.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label296.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label296.Height = 0.1972222!
        Me.Label296.HyperLink = Nothing
        Me.Label296.Left = 0.9840278!
        Me.Label296.Name = "Label296"
        Me.Label296.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label296.Text = "atskaitāmais priekšnodoklis"
        Me.Label296.Top = 10.72592!
        Me.Label296.Width = 4.035417!
        '
        'Label297
        '
        Me.Label297.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label297.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label297.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label297.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label297.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label297.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label297.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label297.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label297.Height = 0.1965278!
        Me.Label297.HyperLink = Nothing
        Me.Label297.Left = 0.9840278!
        Me.Label297.Name = "Label297"
        Me.Label297.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label297.Text = "aprēķinātais nodoklis"
        Me.Label297.Top = 10.92314!
        Me.Label297.Width = 4.035417!
        '
        'Label298
        '
        Me.Label298.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label298.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label298.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label298.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label298.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label298.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label298.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label298.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label298.Height = 0.2951389!
        Me.Label298.HyperLink = Nothing
        Me.Label298.Left = 0!
        Me.Label298.Name = "Label298"
        Me.Label298.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label298.Text = "No budžeta atmaksājamā nodokļa summa vai uz nākamo taksācijas periodu attiecināmā" &
    " nodokļa summa, ja P > S"
        Me.Label298.Top = 11.11967!
        Me.Label298.Width = 5.019444!
        '
        'Label299
        '
        Me.Label299.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label299.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label299.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label299.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label299.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label299.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label299.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label299.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label299.Height = 0.1972222!
        Me.Label299.HyperLink = Nothing
        Me.Label299.Left = 0!
        Me.Label299.Name = "Label299"
        Me.Label299.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label299.Text = "Budžetā maksājamā nodokļu summa, ja P< S"
        Me.Label299.Top = 11.41481!
        Me.Label299.Width = 5.019444!
        '
        'Label302
        '
        Me.Label302.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label302.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label302.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label302.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label302.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label302.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label302.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label302.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label302.Height = 0.1972222!
        Me.Label302.HyperLink = Nothing
        Me.Label302.Left = 5.019444!
        Me.Label302.Name = "Label302"
        Me.Label302.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label302.Text = "(P)"
        Me.Label302.Top = 10.72592!
        Me.Label302.Width = 0.39375!
        '
        'Label303
        '
        Me.Label303.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label303.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label303.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label303.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label303.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label303.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label303.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label303.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label303.Height = 0.1965278!
        Me.Label303.HyperLink = Nothing
        Me.Label303.Left = 5.019444!
        Me.Label303.Name = "Label303"
        Me.Label303.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label303.Text = "(S)"
        Me.Label303.Top = 10.92314!
        Me.Label303.Width = 0.39375!
        '
        'Label304
        '
        Me.Label304.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label304.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label304.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label304.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label304.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label304.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label304.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label304.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label304.Height = 0.2951389!
        Me.Label304.HyperLink = Nothing
        Me.Label304.Left = 5.019444!
        Me.Label304.Name = "Label304"
        Me.Label304.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label304.Text = "70"
        Me.Label304.Top = 11.11967!
        Me.Label304.Width = 0.39375!
        '
        'Label305
        '
        Me.Label305.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label305.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label305.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label305.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label305.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label305.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label305.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label305.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label305.Height = 0.1972222!
        Me.Label305.HyperLink = Nothing
        Me.Label305.Left = 5.019444!
        Me.Label305.Name = "Label305"
        Me.Label305.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d" &
    "do-char-set: 186"
        Me.Label305.Text = "80"
        Me.Label305.Top = 11.41481!
        Me.Label305.Width = 0.39375!
        '
        'Label308
        '
        Me.Label308.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label308.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label308.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label308.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label308.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label308.Height = 0.1972222!
        Me.Label308.HyperLink = Nothing
        Me.Label308.Left = 5.413195!
        Me.Label308.Name = "Label308"
        Me.Label308.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label308.Text = "Label308"
        Me.Label308.Top = 10.72592!
        Me.Label308.Width = 1.673611!
        '
        'Label309
        '
        Me.Label309.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label309.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label309.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label309.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label309.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label309.Height = 0.1965278!
        Me.Label309.HyperLink = Nothing
        Me.Label309.Left = 5.413195!
        Me.Label309.Name = "Label309"
        Me.Label309.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label309.Text = "Label309"
        Me.Label309.Top = 10.92314!
        Me.Label309.Width = 1.673611!
        '
        'Label310
        '
        Me.Label310.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label310.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label310.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label310.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label310.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label310.Height = 0.2951389!
        Me.Label310.HyperLink = Nothing
        Me.Label310.Left = 5.413195!
        Me.Label310.Name = "Label310"
        Me.Label310.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label310.Text = "Label310"
        Me.Label310.Top = 11.11967!
        Me.Label310.Width = 1.673611!
        '
        'Label311
        '
        Me.Label311.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label311.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label311.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label311.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label311.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label311.Height = 0.1972222!
        Me.Label311.HyperLink = Nothing
        Me.Label311.Left = 5.413195!
        Me.Label311.Name = "Label311"
    End Sub
End Class
