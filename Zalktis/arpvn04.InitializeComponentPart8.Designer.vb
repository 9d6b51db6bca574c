Partial Public Class arpvn04
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn04))
        Me.Label318.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label318.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label318.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label318.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label318.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label318.Height = 0.1965278!
        Me.Label318.HyperLink = Nothing
        Me.Label318.Left = 4.330555!
        Me.Label318.Name = "Label318"
        Me.Label318.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label318.Text = "3"
        Me.Label318.Top = 12.59861!
        Me.Label318.Width = 2.75625!
        '
        'Label319
        '
        Me.Label319.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label319.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label319.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label319.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label319.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label319.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label319.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label319.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label319.Height = 0.1972222!
        Me.Label319.HyperLink = Nothing
        Me.Label319.Left = 2.3625!
        Me.Label319.Name = "Label319"
        Me.Label319.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label319.Text = "Label319"
        Me.Label319.Top = 12.79514!
        Me.Label319.Width = 0.39375!
        '
        'Label320
        '
        Me.Label320.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label320.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label320.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label320.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label320.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label320.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label320.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label320.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label320.Height = 0.1972222!
        Me.Label320.HyperLink = Nothing
        Me.Label320.Left = 2.75625!
        Me.Label320.Name = "Label320"
        Me.Label320.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label320.Text = "Label320"
        Me.Label320.Top = 12.79514!
        Me.Label320.Width = 1.574306!
        '
        'Label321
        '
        Me.Label321.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label321.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label321.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label321.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label321.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label321.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label321.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label321.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label321.Height = 0.1972222!
        Me.Label321.HyperLink = Nothing
        Me.Label321.Left = 4.330555!
        Me.Label321.Name = "Label321"
        Me.Label321.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label321.Text = "Label321"
        Me.Label321.Top = 12.79514!
        Me.Label321.Width = 2.75625!
        '
        'Label322
        '
        Me.Label322.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label322.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label322.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label322.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label322.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label322.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label322.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label322.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label322.Height = 0.1965278!
        Me.Label322.HyperLink = Nothing
        Me.Label322.Left = 2.3625!
        Me.Label322.Name = "Label322"
        Me.Label322.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label322.Text = "Label322"
        Me.Label322.Top = 12.99236!
        Me.Label322.Width = 0.39375!
        '
        'Label323
        '
        Me.Label323.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label323.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label323.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label323.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label323.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label323.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label323.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label323.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label323.Height = 0.1965278!
        Me.Label323.HyperLink = Nothing
        Me.Label323.Left = 2.75625!
        Me.Label323.Name = "Label323"
        Me.Label323.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label323.Text = "Label323"
        Me.Label323.Top = 12.99236!
        Me.Label323.Width = 1.574306!
        '
        'Label324
        '
        Me.Label324.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label324.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label324.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label324.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label324.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label324.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label324.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label324.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label324.Height = 0.1965278!
        Me.Label324.HyperLink = Nothing
        Me.Label324.Left = 4.330555!
        Me.Label324.Name = "Label324"
        Me.Label324.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label324.Text = "Label324"
        Me.Label324.Top = 12.99236!
        Me.Label324.Width = 2.75625!
        '
        'Label325
        '
        Me.Label325.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label325.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label325.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label325.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label325.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label325.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label325.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label325.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label325.Height = 0.1972222!
        Me.Label325.HyperLink = Nothing
        Me.Label325.Left = 2.3625!
        Me.Label325.Name = "Label325"
        Me.Label325.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label325.Text = "Label325"
        Me.Label325.Top = 13.18889!
        Me.Label325.Width = 0.39375!
        '
        'Label326
        '
        Me.Label326.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label326.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label326.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label326.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label326.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label326.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label326.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label326.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label326.Height = 0.1972222!
        Me.Label326.HyperLink = Nothing
        Me.Label326.Left = 2.75625!
        Me.Label326.Name = "Label326"
        Me.Label326.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label326.Text = "Label326"
        Me.Label326.Top = 13.18889!
        Me.Label326.Width = 1.574306!
        '
        'Label327
        '
        Me.Label327.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label327.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label327.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label327.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label327.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label327.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label327.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label327.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label327.Height = 0.1972222!
        Me.Label327.HyperLink = Nothing
        Me.Label327.Left = 4.330555!
        Me.Label327.Name = "Label327"
        Me.Label327.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label327.Text = "Label327"
        Me.Label327.Top = 13.18889!
        Me.Label327.Width = 2.75625!
        '
        'Label328
        '
        Me.Label328.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label328.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label328.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label328.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label328.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label328.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label328.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label328.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label328.Height = 0.1965278!
        Me.Label328.HyperLink = Nothing
        Me.Label328.Left = 2.3625!
        Me.Label328.Name = "Label328"
        Me.Label328.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label328.Text = "Label328"
        Me.Label328.Top = 13.38611!
        Me.Label328.Width = 0.39375!
        '
        'Label329
        '
        Me.Label329.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label329.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label329.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label329.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label329.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label329.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label329.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label329.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label329.Height = 0.1965278!
        Me.Label329.HyperLink = Nothing
        Me.Label329.Left = 2.75625!
        Me.Label329.Name = "Label329"
        Me.Label329.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label329.Text = "Label329"
        Me.Label329.Top = 13.38611!
        Me.Label329.Width = 1.574306!
        '
        'Label330
        '
        Me.Label330.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label330.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label330.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label330.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label330.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label330.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label330.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label330.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label330.Height = 0.1965278!
        Me.Label330.HyperLink = Nothing
        Me.Label330.Left = 4.330555!
        Me.Label330.Name = "Label330"
        Me.Label330.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label330.Text = "Label330"
        Me.Label330.Top = 13.38611!
        Me.Label330.Width = 2.75625!
        '
        'Label331
        '
        Me.Label331.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label331.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label331.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label331.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label331.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label331.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label331.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label331.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label331.Height = 0.1972222!
        Me.Label331.HyperLink = Nothing
        Me.Label331.Left = 2.3625!
        Me.Label331.Name = "Label331"
        Me.Label331.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label331.Text = "Label331"
        Me.Label331.Top = 13.58264!
        Me.Label331.Width = 0.39375!
        '
        'Label332
        '
        Me.Label332.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label332.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label332.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label332.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label332.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label332.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label332.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label332.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label332.Height = 0.1972222!
        Me.Label332.HyperLink = Nothing
        Me.Label332.Left = 2.75625!
        Me.Label332.Name = "Label332"
        Me.Label332.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label332.Text = "Label332"
        Me.Label332.Top = 13.58264!
        Me.Label332.Width = 1.574306!
        '
        'Label333
        '
        Me.Label333.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label333.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label333.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label333.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label333.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label333.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label333.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label333.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label333.Height = 0.1972222!
        Me.Label333.HyperLink = Nothing
        Me.Label333.Left = 4.330555!
        Me.Label333.Name = "Label333"
        Me.Label333.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label333.Text = "Label333"
        Me.Label333.Top = 13.58264!
        Me.Label333.Width = 2.75625!
        '
        'Label334
        '
        Me.Label334.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label334.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label334.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label334.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label334.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label334.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label334.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label334.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label334.Height = 0.1965278!
        Me.Label334.HyperLink = Nothing
        Me.Label334.Left = 2.3625!
        Me.Label334.Name = "Label334"
        Me.Label334.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label334.Text = "Label334"
        Me.Label334.Top = 13.77986!
        Me.Label334.Width = 0.39375!
        '
        'Label335
        '
        Me.Label335.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label335.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label335.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label335.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label335.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label335.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label335.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label335.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label335.Height = 0.1965278!
        Me.Label335.HyperLink = Nothing
        Me.Label335.Left = 2.75625!
        Me.Label335.Name = "Label335"
        Me.Label335.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label335.Text = "Label335"
        Me.Label335.Top = 13.77986!
        Me.Label335.Width = 1.574306!
        '
        'Label336
        '
        Me.Label336.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label336.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label336.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label336.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label336.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label336.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label336.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label336.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label336.Height = 0.1965278!
        Me.Label336.HyperLink = Nothing
        Me.Label336.Left = 4.330555!
        Me.Label336.Name = "Label336"
        Me.Label336.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label336.Text = "Label336"
        Me.Label336.Top = 13.77986!
        Me.Label336.Width = 2.75625!
        '
        'Label337
        '
        Me.Label337.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label337.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label337.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label337.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label337.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label337.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label337.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label337.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label337.Height = 0.2951389!
        Me.Label337.HyperLink = Nothing
        Me.Label337.Left = 0!
        Me.Label337.Name = "Label337"
        Me.Label337.Style = "ddo-char-set: 186; text-align: center; font-weight: bold; font-size: 12pt; verti" &
    "cal-align: middle; "
        Me.Label337.Text = "Label337"
        Me.Label337.Top = 12.99236!
        Me.Label337.Width = 0.2951389!
        '
        'Label338
        '
        Me.Label338.Border.BottomColor = System.Drawing.Color.Black
        Me.Label338.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label338.Border.LeftColor = System.Drawing.Color.Black
        Me.Label338.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label338.Border.RightColor = System.Drawing.Color.Black
        Me.Label338.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label338.Border.TopColor = System.Drawing.Color.Black
        Me.Label338.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label338.Height = 0.9847222!
        Me.Label338.HyperLink = Nothing
        Me.Label338.Left = 0.39375!
        Me.Label338.Name = "Label338"
        Me.Label338.Style = "ddo-char-set: 186; font-size: 9pt; vertical-align: middle; "
        Me.Label338.Text = "Novirzīt PVN pārmaksas summu citu nodokļu, nodevu vai noteikto maksājumu veikšani" &
    "i"
        Me.Label338.Top = 12.69653!
        Me.Label338.Width = 1.575!
        '
        'Label339
        '
        Me.Label339.Border.BottomColor = System.Drawing.Color.Black
        Me.Label339.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label339.Border.LeftColor = System.Drawing.Color.Black
        Me.Label339.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label339.Border.RightColor = System.Drawing.Color.Black
        Me.Label339.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label339.Border.TopColor = System.Drawing.Color.Black
        Me.Label339.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label339.Height = 0.1972222!
        Me.Label339.HyperLink = Nothing
        Me.Label339.Left = 0!
        Me.Label339.Name = "Label339"
        Me.Label339.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label339.Text = "Piezīmes."
        Me.Label339.Top = 14.17292!
        Me.Label339.Width = 0.9840278!
        '
        'Label340
        '
        Me.Label340.Border.BottomColor = System.Drawing.Color.Black
        Me.Label340.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label340.Border.LeftColor = System.Drawing.Color.Black
        Me.Label340.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label340.Border.RightColor = System.Drawing.Color.Black
        Me.Label340.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label340.Border.TopColor = System.Drawing.Color.Black
        Me.Label340.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label340.Height = 0.1965278!
        Me.Label340.HyperLink = Nothing
        Me.Label340.Left = 0!
        Me.Label340.Name = "Label340"
        Me.Label340.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label340.Text = "1. * Norādiet citu nodokļu, valsts nodevu vai valsts noteikto maksājumu veidu, lie" &
    "tojot šādus kodus:"
        Me.Label340.Top = 14.37014!
        Me.Label340.Width = 7.086805!
        '
        'Label341
        '
        Me.Label341.Border.BottomColor = System.Drawing.Color.Black
        Me.Label341.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label341.Border.LeftColor = System.Drawing.Color.Black
        Me.Label341.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label341.Border.RightColor = System.Drawing.Color.Black
        Me.Label341.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label341.Border.TopColor = System.Drawing.Color.Black
        Me.Label341.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label341.Height = 0.39375!
        Me.Label341.HyperLink = Nothing
        Me.Label341.Left = 0.09861111!
        Me.Label341.Name = "Label341"
        Me.Label341.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label341.Text = resources.GetString("Label341.Text")
        Me.Label341.Top = 14.56667!
        Me.Label341.Width = 6.988194!
        '
        'Label342
        '
        Me.Label342.Border.BottomColor = System.Drawing.Color.Black
        Me.Label342.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label342.Border.LeftColor = System.Drawing.Color.Black
        Me.Label342.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label342.Border.RightColor = System.Drawing.Color.Black
        Me.Label342.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label342.Border.TopColor = System.Drawing.Color.Black
        Me.Label342.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label342.Height = 0.1972222!
        Me.Label342.HyperLink = Nothing
        Me.Label342.Left = 0!
        Me.Label342.Name = "Label342"
        Me.Label342.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label342.Text = "2. ** Tikai kodam 4, 5, 6, 7 vai 8."
        Me.Label342.Top = 14.96042!
        Me.Label342.Width = 7.086805!
        '
        'Label343
        '
        Me.Label343.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label343.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label343.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label343.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label343.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label343.Height = 0.2951389!
        Me.Label343.HyperLink = Nothing
        Me.Label343.Left = 0!
        Me.Label343.Name = "Label343"
        Me.Label343.Style = "ddo-char-set: 186; text-align: center; font-weight: bold; font-size: 12pt; verti" &
    "cal-align: middle; "
        Me.Label343.Text = "Label343"
        Me.Label343.Top = 15.35417!
        Me.Label343.Width = 0.2951389!
        '
        'Label344
        '
        Me.Label344.Border.BottomColor = System.Drawing.Color.Black
        Me.Label344.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label344.Border.LeftColor = System.Drawing.Color.Black
        Me.Label344.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label344.Border.RightColor = System.Drawing.Color.Black
        Me.Label344.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label344.Border.TopColor = System.Drawing.Color.Black
        Me.Label344.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label344.Height = 0.5902778!
        Me.Label344.HyperLink = Nothing
        Me.Label344.Left = 0.2951389!
        Me.Label344.Name = "Label344"
        Me.Label344.Style = "ddo-char-set: 186; font-size: 8.5pt; vertical-align: middle; "
        Me.Label344.Text = "Pārskaitīt PVN pārmaksas summu uz apliekamās personas kontu"
        Me.Label344.Top = 15.25625!
        Me.Label344.Width = 1.673611!
        '
        'Label345
        '
        Me.Label345.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label345.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label345.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label345.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label345.Height = 0.5902778!
        Me.Label345.HyperLink = Nothing
        Me.Label345.Left = 2.75625!
        Me.Label345.Name = "Label345"
        Me.Label345.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label345.Text = "Pārskaitāmā summa"
        Me.Label345.Top = 15.25625!
        Me.Label345.Width = 1.377778!
        '
        'Label346
        '
        Me.Label346.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label346.Height = 0.5902778!
        Me.Label346.HyperLink = Nothing
        Me.Label346.Left = 4.134028!
        Me.Label346.Name = "Label346"
        Me.Label346.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label346.Text = "Label346"
        Me.Label346.Top = 15.25625!
        Me.Label346.Width = 2.952778!
        '
        'Label347
        '
        Me.Label347.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label347.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label347.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label347.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label347.Height = 0.2951389!
        Me.Label347.HyperLink = Nothing
        Me.Label347.Left = 0.09861111!
        Me.Label347.Name = "Label347"
        Me.Label347.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label347.Text = "Konta Nr. IBAN 21 simb."
        Me.Label347.Top = 15.94514!
        Me.Label347.Width = 0.7875!
        '
        'Label348
        '
        Me.Label348.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label348.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label348.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label348.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label348.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label348.Height = 0.2951389!
        Me.Label348.HyperLink = Nothing
        Me.Label348.Left = 0.8861111!
        Me.Label348.Name = "Label348"
        Me.Label348.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label348.Text = "Label348"
        Me.Label348.Top = 15.94514!
        Me.Label348.Width = 0.2951389!
        '
        'Label349
        '
        Me.Label349.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label349.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label349.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label349.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label349.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label349.Height = 0.2951389!
        Me.Label349.HyperLink = Nothing
        Me.Label349.Left = 1.18125!
        Me.Label349.Name = "Label349"
        Me.Label349.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label349.Text = "Label349"
        Me.Label349.Top = 15.94514!
        Me.Label349.Width = 0.2951389!
        '
        'Label350
        '
        Me.Label350.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label350.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label350.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label350.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label350.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label350.Height = 0.2951389!
        Me.Label350.HyperLink = Nothing
        Me.Label350.Left = 1.476389!
        Me.Label350.Name = "Label350"
        Me.Label350.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label350.Text = "Label350"
        Me.Label350.Top = 15.94514!
        Me.Label350.Width = 0.2951389!
        '
        'Label351
        '
        Me.Label351.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label351.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label351.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label351.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label351.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label351.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid

    End Sub

End Class
