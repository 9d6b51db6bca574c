Partial Public Class arpvn04
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.Label252.Name = "Label252"
        Me.Label252.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label252.Text = Nothing
        Me.Label252.Top = 8.759722!
        Me.Label252.Width = 0.2951389!
        '
        'Label253
        '
        Me.Label253.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label253.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label253.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label253.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label253.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label253.Height = 0.1972222!
        Me.Label253.HyperLink = Nothing
        Me.Label253.Left = 5.315278!
        Me.Label253.Name = "Label253"
        Me.Label253.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label253.Text = Nothing
        Me.Label253.Top = 8.759722!
        Me.Label253.Width = 0.2951389!
        '
        'Label254
        '
        Me.Label254.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label254.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label254.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label254.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label254.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label254.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label254.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label254.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label254.Height = 0.1972222!
        Me.Label254.HyperLink = Nothing
        Me.Label254.Left = 5.019444!
        Me.Label254.Name = "Label254"
        Me.Label254.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label254.Text = Nothing
        Me.Label254.Top = 8.759722!
        Me.Label254.Width = 0.2958333!
        '
        'Label255
        '
        Me.Label255.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label255.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label255.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label255.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label255.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label255.Height = 0.1972222!
        Me.Label255.HyperLink = Nothing
        Me.Label255.Left = 4.724306!
        Me.Label255.Name = "Label255"
        Me.Label255.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label255.Text = Nothing
        Me.Label255.Top = 8.759722!
        Me.Label255.Width = 0.2951389!
        '
        'Label256
        '
        Me.Label256.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label256.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label256.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label256.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label256.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label256.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label256.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label256.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label256.Height = 0.1972222!
        Me.Label256.HyperLink = Nothing
        Me.Label256.Left = 4.429167!
        Me.Label256.Name = "Label256"
        Me.Label256.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label256.Text = Nothing
        Me.Label256.Top = 8.759722!
        Me.Label256.Width = 0.2951389!
        '
        'Label257
        '
        Me.Label257.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label257.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label257.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label257.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label257.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label257.Height = 0.1972222!
        Me.Label257.HyperLink = Nothing
        Me.Label257.Left = 4.134028!
        Me.Label257.Name = "Label257"
        Me.Label257.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label257.Text = Nothing
        Me.Label257.Top = 8.759722!
        Me.Label257.Width = 0.2951389!
        '
        'Label258
        '
        Me.Label258.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label258.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label258.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label258.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label258.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label258.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label258.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label258.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label258.Height = 0.1972222!
        Me.Label258.HyperLink = Nothing
        Me.Label258.Left = 3.838889!
        Me.Label258.Name = "Label258"
        Me.Label258.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label258.Text = Nothing
        Me.Label258.Top = 8.759722!
        Me.Label258.Width = 0.2951389!
        '
        'Label259
        '
        Me.Label259.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label259.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label259.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label259.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label259.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label259.Height = 0.1972222!
        Me.Label259.HyperLink = Nothing
        Me.Label259.Left = 3.543056!
        Me.Label259.Name = "Label259"
        Me.Label259.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label259.Text = Nothing
        Me.Label259.Top = 8.759722!
        Me.Label259.Width = 0.2958333!
        '
        'Label260
        '
        Me.Label260.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label260.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label260.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label260.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label260.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label260.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label260.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label260.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label260.Height = 0.1972222!
        Me.Label260.HyperLink = Nothing
        Me.Label260.Left = 3.247917!
        Me.Label260.Name = "Label260"
        Me.Label260.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label260.Text = Nothing
        Me.Label260.Top = 8.759722!
        Me.Label260.Width = 0.2951389!
        '
        'Label261
        '
        Me.Label261.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label261.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label261.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label261.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label261.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label261.Height = 0.1972222!
        Me.Label261.HyperLink = Nothing
        Me.Label261.Left = 2.952778!
        Me.Label261.Name = "Label261"
        Me.Label261.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label261.Text = Nothing
        Me.Label261.Top = 8.759722!
        Me.Label261.Width = 0.2951389!
        '
        'Label262
        '
        Me.Label262.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label262.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label262.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label262.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label262.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label262.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label262.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label262.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label262.Height = 0.1972222!
        Me.Label262.HyperLink = Nothing
        Me.Label262.Left = 2.657639!
        Me.Label262.Name = "Label262"
        Me.Label262.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label262.Text = Nothing
        Me.Label262.Top = 8.759722!
        Me.Label262.Width = 0.2951389!
        '
        'PageBreak1
        '
        Me.PageBreak1.Border.BottomColor = System.Drawing.Color.Black
        Me.PageBreak1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.PageBreak1.Border.LeftColor = System.Drawing.Color.Black
        Me.PageBreak1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.PageBreak1.Border.RightColor = System.Drawing.Color.Black
        Me.PageBreak1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.PageBreak1.Border.TopColor = System.Drawing.Color.Black
        Me.PageBreak1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.PageBreak1.Height = 0.05555556!
        Me.PageBreak1.Left = 0.0!
        Me.PageBreak1.Name = "PageBreak1"
        Me.PageBreak1.Size = New System.Drawing.SizeF(7.135417!, 0.05555556!)
        Me.PageBreak1.Top = 8.956944!
        Me.PageBreak1.Visible = False
        Me.PageBreak1.Width = 7.135417!
        '
        'Label263
        '
        Me.Label263.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label263.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label263.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label263.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label263.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label263.Height = 0.1965278!
        Me.Label263.HyperLink = Nothing
        Me.Label263.Left = 2.3625!
        Me.Label263.Name = "Label263"
        Me.Label263.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label263.Text = Nothing
        Me.Label263.Top = 8.464583!
        Me.Label263.Width = 0.2951389!
        '
        'Label264
        '
        Me.Label264.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label264.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label264.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label264.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label264.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label264.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label264.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label264.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label264.Height = 0.1965278!
        Me.Label264.HyperLink = Nothing
        Me.Label264.Left = 2.657639!
        Me.Label264.Name = "Label264"
        Me.Label264.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label264.Text = "1"
        Me.Label264.Top = 8.464583!
        Me.Label264.Width = 0.2951389!
        '
        'Label265
        '
        Me.Label265.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label265.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label265.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label265.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label265.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label265.Height = 0.1965278!
        Me.Label265.HyperLink = Nothing
        Me.Label265.Left = 3.247917!
        Me.Label265.Name = "Label265"
        Me.Label265.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label265.Text = Nothing
        Me.Label265.Top = 8.464583!
        Me.Label265.Width = 0.2951389!
        '
        'Label266
        '
        Me.Label266.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label266.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label266.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label266.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label266.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label266.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label266.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label266.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label266.Height = 0.1965278!
        Me.Label266.HyperLink = Nothing
        Me.Label266.Left = 3.543056!
        Me.Label266.Name = "Label266"
        Me.Label266.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label266.Text = Nothing
        Me.Label266.Top = 8.464583!
        Me.Label266.Width = 0.2958333!
        '
        'Label267
        '
        Me.Label267.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label267.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label267.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label267.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label267.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label267.Height = 0.1972222!
        Me.Label267.HyperLink = Nothing
        Me.Label267.Left = 0.0!
        Me.Label267.Name = "Label267"
        Me.Label267.Style = "ddo-char-set: 186; text-align: center; vertical-align: middle; "
        Me.Label267.Text = "1."
        Me.Label267.Top = 9.054861!
        Me.Label267.Width = 0.2951389!
        '
        'Label268
        '
        Me.Label268.Border.BottomColor = System.Drawing.Color.Black
        Me.Label268.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label268.Border.LeftColor = System.Drawing.Color.Black
        Me.Label268.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label268.Border.RightColor = System.Drawing.Color.Black
        Me.Label268.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label268.Border.TopColor = System.Drawing.Color.Black
        Me.Label268.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label268.Height = 0.1972222!
        Me.Label268.HyperLink = Nothing
        Me.Label268.Left = 0.2951389!
        Me.Label268.Name = "Label268"
        Me.Label268.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label268.Text = " Apliekamās personas reģistrācijas numurs"
        Me.Label268.Top = 9.054861!
        Me.Label268.Width = 2.854167!
        '
        'Label269
        '
        Me.Label269.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label269.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label269.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label269.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label269.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label269.Height = 0.1972222!
        Me.Label269.HyperLink = Nothing
        Me.Label269.Left = 6.791667!
        Me.Label269.Name = "Label269"
        Me.Label269.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label269.Text = "Label269"
        Me.Label269.Top = 9.054861!
        Me.Label269.Width = 0.2951389!
        '
        'Label270
        '
        Me.Label270.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label270.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label270.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label270.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label270.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label270.Height = 0.1972222!
        Me.Label270.HyperLink = Nothing
        Me.Label270.Left = 6.495833!
        Me.Label270.Name = "Label270"
        Me.Label270.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label270.Text = "Label270"
        Me.Label270.Top = 9.054861!
        Me.Label270.Width = 0.2958333!
        '
        'Label271
        '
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
        Me.Label271.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label271.Text = "Label271"
        Me.Label271.Top = 9.054861!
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
        Me.Label272.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label272.Text = "Label272"
        Me.Label272.Top = 9.054861!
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
        Me.Label273.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label273.Text = "Label273"
        Me.Label273.Top = 9.054861!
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
        Me.Label274.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label274.Text = "Label274"
        Me.Label274.Top = 9.054861!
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
        Me.Label275.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label275.Text = "Label275"
        Me.Label275.Top = 9.054861!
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
        Me.Label276.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label276.Text = "Label276"
        Me.Label276.Top = 9.054861!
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
        Me.Label277.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label277.Text = "Label277"
        Me.Label277.Top = 9.054861!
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
        Me.Label278.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label278.Text = "Label278"
        Me.Label278.Top = 9.054861!
        Me.Label278.Width = 0.2951389!
        '
        'Label279
        '
        Me.Label279.Border.BottomColor = System.Drawing.Color.Black
        Me.Label279.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label279.Border.LeftColor = System.Drawing.Color.Black
        Me.Label279.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label279.Border.RightColor = System.Drawing.Color.Black
        Me.Label279.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label279.Border.TopColor = System.Drawing.Color.Black
        Me.Label279.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label279.Height = 0.1972222!
        Me.Label279.HyperLink = Nothing
        Me.Label279.Left = 3.543056!
        Me.Label279.Name = "Label279"
        Me.Label279.Style = "text-align: center; "
        Me.Label279.Text = "LV"
        Me.Label279.Top = 9.054861!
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
        Me.Label280.Style = "ddo-char-set: 186; text-align: center; "
        Me.Label280.Text = "Label280"
        Me.Label280.Top = 9.054861!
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
        Me.Label281.Left = 0.0!
        Me.Label281.Name = "Label281"
        Me.Label281.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label281.Text = "2."
        Me.Label281.Top = 9.350695!
        Me.Label281.Width = 0.2951389!
        '
        'Line86
        '
        Me.Line86.Border.BottomColor = System.Drawing.Color.Black
        Me.Line86.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line86.Border.LeftColor = System.Drawing.Color.Black
        Me.Line86.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line86.Border.RightColor = System.Drawing.Color.Black
        Me.Line86.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line86.Border.TopColor = System.Drawing.Color.Black
        Me.Line86.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line86.Height = 0.0!
        Me.Line86.Left = 0.2951389!
        Me.Line86.LineWeight = 1.0!
        Me.Line86.Name = "Line86"
        Me.Line86.Top = 9.547222!
        Me.Line86.Width = 6.791667!
        Me.Line86.X1 = 0.2951389!
        Me.Line86.X2 = 7.086805!
        Me.Line86.Y1 = 9.547222!
        Me.Line86.Y2 = 9.547222!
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
        Me.Label282.Left = 0.0!
        Me.Label282.Name = "Label282"
        Me.Label282.Style = "ddo-char-set: 186; font-size: 9pt; vertical-align: middle; "
        Me.Label282.Text = "Neatskaitāmais priekšnodoklis"
        Me.Label282.Top = 9.645833!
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
        Me.Label283.Style = "ddo-char-set: 186; text-align: center; font-weight: bold; font-size: 9pt; vertica" &
    "l-align: middle; "
        Me.Label283.Text = "66"
        Me.Label283.Top = 9.645833!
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
        Me.Label284.Style = "ddo-char-set: 186; text-align: right; font-size: 9pt; vertical-align: middle; "
        Me.Label284.Text = "Label284"
        Me.Label284.Top = 9.645833!
        Me.Label284.Width = 1.673611!
        '
        'Label285
        '
        Me.Label285.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    End Sub
End Class
