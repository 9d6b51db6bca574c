Partial Public Class arpvn04
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        '
        'Label351
        '
        Me.Label351.Height = 0.2951389!
        Me.Label351.HyperLink = Nothing
        Me.Label351.Left = 1.771528!
        Me.Label351.Name = "Label351"
        Me.Label351.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label351.Text = "Label351"
        Me.Label351.Top = 15.94514!
        Me.Label351.Width = 0.2951389!
        '
        'Label352
        '
        Me.Label352.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label352.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label352.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label352.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label352.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label352.Height = 0.2951389!
        Me.Label352.HyperLink = Nothing
        Me.Label352.Left = 2.066667!
        Me.Label352.Name = "Label352"
        Me.Label352.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label352.Text = "Label352"
        Me.Label352.Top = 15.94514!
        Me.Label352.Width = 0.2958333!
        '
        'Label353
        '
        Me.Label353.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label353.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label353.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label353.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label353.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label353.Height = 0.2951389!
        Me.Label353.HyperLink = Nothing
        Me.Label353.Left = 2.3625!
        Me.Label353.Name = "Label353"
        Me.Label353.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label353.Text = "Label353"
        Me.Label353.Top = 15.94514!
        Me.Label353.Width = 0.2951389!
        '
        'Label354
        '
        Me.Label354.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label354.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label354.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label354.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label354.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label354.Height = 0.2951389!
        Me.Label354.HyperLink = Nothing
        Me.Label354.Left = 2.657639!
        Me.Label354.Name = "Label354"
        Me.Label354.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label354.Text = "Label354"
        Me.Label354.Top = 15.94514!
        Me.Label354.Width = 0.2951389!
        '
        'Label355
        '
        Me.Label355.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label355.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label355.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label355.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label355.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label355.Height = 0.2951389!
        Me.Label355.HyperLink = Nothing
        Me.Label355.Left = 2.952778!
        Me.Label355.Name = "Label355"
        Me.Label355.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label355.Text = "Label355"
        Me.Label355.Top = 15.94514!
        Me.Label355.Width = 0.2951389!
        '
        'Label356
        '
        Me.Label356.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label356.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label356.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label356.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label356.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label356.Height = 0.2951389!
        Me.Label356.HyperLink = Nothing
        Me.Label356.Left = 3.247917!
        Me.Label356.Name = "Label356"
        Me.Label356.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label356.Text = "Label356"
        Me.Label356.Top = 15.94514!
        Me.Label356.Width = 0.2951389!
        '
        'Label357
        '
        Me.Label357.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label357.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label357.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label357.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label357.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label357.Height = 0.2951389!
        Me.Label357.HyperLink = Nothing
        Me.Label357.Left = 3.543056!
        Me.Label357.Name = "Label357"
        Me.Label357.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label357.Text = "Label357"
        Me.Label357.Top = 15.94514!
        Me.Label357.Width = 0.2958333!
        '
        'Label358
        '
        Me.Label358.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label358.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label358.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label358.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label358.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label358.Height = 0.2951389!
        Me.Label358.HyperLink = Nothing
        Me.Label358.Left = 3.838889!
        Me.Label358.Name = "Label358"
        Me.Label358.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label358.Text = "Label358"
        Me.Label358.Top = 15.94514!
        Me.Label358.Width = 0.2951389!
        '
        'Label359
        '
        Me.Label359.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label359.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label359.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label359.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label359.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label359.Height = 0.2951389!
        Me.Label359.HyperLink = Nothing
        Me.Label359.Left = 4.134028!
        Me.Label359.Name = "Label359"
        Me.Label359.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label359.Text = "Label359"
        Me.Label359.Top = 15.94514!
        Me.Label359.Width = 0.2951389!
        '
        'Label360
        '
        Me.Label360.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label360.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label360.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label360.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label360.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label360.Height = 0.2951389!
        Me.Label360.HyperLink = Nothing
        Me.Label360.Left = 4.429167!
        Me.Label360.Name = "Label360"
        Me.Label360.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label360.Text = "Label360"
        Me.Label360.Top = 15.94514!
        Me.Label360.Width = 0.2951389!
        '
        'Label361
        '
        Me.Label361.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label361.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label361.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label361.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label361.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label361.Height = 0.2951389!
        Me.Label361.HyperLink = Nothing
        Me.Label361.Left = 4.724306!
        Me.Label361.Name = "Label361"
        Me.Label361.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label361.Text = "Label361"
        Me.Label361.Top = 15.94514!
        Me.Label361.Width = 0.2951389!
        '
        'Label362
        '
        Me.Label362.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label362.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label362.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label362.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label362.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label362.Height = 0.2951389!
        Me.Label362.HyperLink = Nothing
        Me.Label362.Left = 5.019444!
        Me.Label362.Name = "Label362"
        Me.Label362.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label362.Text = "Label362"
        Me.Label362.Top = 15.94514!
        Me.Label362.Width = 0.2958333!
        '
        'Label363
        '
        Me.Label363.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label363.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label363.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label363.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label363.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label363.Height = 0.2951389!
        Me.Label363.HyperLink = Nothing
        Me.Label363.Left = 5.315278!
        Me.Label363.Name = "Label363"
        Me.Label363.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label363.Text = "Label363"
        Me.Label363.Top = 15.94514!
        Me.Label363.Width = 0.2951389!
        '
        'Label364
        '
        Me.Label364.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label364.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label364.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label364.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label364.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label364.Height = 0.2951389!
        Me.Label364.HyperLink = Nothing
        Me.Label364.Left = 5.610417!
        Me.Label364.Name = "Label364"
        Me.Label364.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label364.Text = "Label364"
        Me.Label364.Top = 15.94514!
        Me.Label364.Width = 0.2951389!
        '
        'Label365
        '
        Me.Label365.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label365.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label365.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label365.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label365.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label365.Height = 0.2951389!
        Me.Label365.HyperLink = Nothing
        Me.Label365.Left = 5.905556!
        Me.Label365.Name = "Label365"
        Me.Label365.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label365.Text = "Label365"
        Me.Label365.Top = 15.94514!
        Me.Label365.Width = 0.2951389!
        '
        'Label366
        '
        Me.Label366.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label366.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label366.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label366.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label366.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label366.Height = 0.2951389!
        Me.Label366.HyperLink = Nothing
        Me.Label366.Left = 6.200695!
        Me.Label366.Name = "Label366"
        Me.Label366.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label366.Text = "Label366"
        Me.Label366.Top = 15.94514!
        Me.Label366.Width = 0.2951389!
        '
        'Label367
        '
        Me.Label367.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label367.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label367.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label367.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label367.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label367.Height = 0.2951389!
        Me.Label367.HyperLink = Nothing
        Me.Label367.Left = 6.495833!
        Me.Label367.Name = "Label367"
        Me.Label367.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label367.Text = "Label367"
        Me.Label367.Top = 15.94514!
        Me.Label367.Width = 0.2958333!
        '
        'Label368
        '
        Me.Label368.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label368.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label368.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label368.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label368.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label368.Height = 0.2951389!
        Me.Label368.HyperLink = Nothing
        Me.Label368.Left = 6.791667!
        Me.Label368.Name = "Label368"
        Me.Label368.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label368.Text = "Label368"
        Me.Label368.Top = 15.94514!
        Me.Label368.Width = 0.2951389!
        '
        'Line87
        '
        Me.Line87.Border.BottomColor = System.Drawing.Color.Black
        Me.Line87.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line87.Border.LeftColor = System.Drawing.Color.Black
        Me.Line87.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line87.Border.RightColor = System.Drawing.Color.Black
        Me.Line87.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line87.Border.TopColor = System.Drawing.Color.Black
        Me.Line87.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line87.Height = 0.0!
        Me.Line87.Left = 0.0!
        Me.Line87.LineWeight = 2.0!
        Me.Line87.Name = "Line87"
        Me.Line87.Top = 16.43681!
        Me.Line87.Width = 7.086805!
        Me.Line87.X1 = 0.0!
        Me.Line87.X2 = 7.086805!
        Me.Line87.Y1 = 16.43681!
        Me.Line87.Y2 = 16.43681!
        '
        'Label370
        '
        Me.Label370.Border.BottomColor = System.Drawing.Color.Black
        Me.Label370.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label370.Border.LeftColor = System.Drawing.Color.Black
        Me.Label370.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label370.Border.RightColor = System.Drawing.Color.Black
        Me.Label370.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label370.Border.TopColor = System.Drawing.Color.Black
        Me.Label370.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label370.Height = 0.1972222!
        Me.Label370.HyperLink = Nothing
        Me.Label370.Left = 0.0!
        Me.Label370.Name = "Label370"
        Me.Label370.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label370.Text = "Amats"
        Me.Label370.Top = 16.73195!
        Me.Label370.Width = 0.9840278!
        '
        'Label371
        '
        Me.Label371.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label371.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label371.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label371.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label371.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label371.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label371.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label371.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label371.Height = 0.1965278!
        Me.Label371.HyperLink = Nothing
        Me.Label371.Left = 0.0!
        Me.Label371.Name = "Label371"
        Me.Label371.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label371.Text = Nothing
        Me.Label371.Top = 16.92917!
        Me.Label371.Width = 4.429167!
        '
        'Label369
        '
        Me.Label369.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label369.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label369.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label369.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label369.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label369.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label369.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label369.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label369.Height = 0.1965278!
        Me.Label369.HyperLink = Nothing
        Me.Label369.Left = 0.0!
        Me.Label369.Name = "Label369"
        Me.Label369.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label369.Text = Nothing
        Me.Label369.Top = 16.53542!
        Me.Label369.Width = 7.086805!
        '
        'Label372
        '
        Me.Label372.Border.BottomColor = System.Drawing.Color.Black
        Me.Label372.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label372.Border.LeftColor = System.Drawing.Color.Black
        Me.Label372.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label372.Border.RightColor = System.Drawing.Color.Black
        Me.Label372.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label372.Border.TopColor = System.Drawing.Color.Black
        Me.Label372.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label372.Height = 0.1972222!
        Me.Label372.HyperLink = Nothing
        Me.Label372.Left = 0.0!
        Me.Label372.Name = "Label372"
        Me.Label372.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label372.Text = "Vārds"
        Me.Label372.Top = 17.12569!
        Me.Label372.Width = 0.9840278!
        '
        'Label373
        '
        Me.Label373.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label373.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label373.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label373.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label373.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label373.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label373.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label373.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label373.Height = 0.1965278!
        Me.Label373.HyperLink = Nothing
        Me.Label373.Left = 0.0!
        Me.Label373.Name = "Label373"
        Me.Label373.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label373.Text = Nothing
        Me.Label373.Top = 17.32292!
        Me.Label373.Width = 4.429167!
        '
        'Label374
        '
        Me.Label374.Border.BottomColor = System.Drawing.Color.Black
        Me.Label374.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label374.Border.LeftColor = System.Drawing.Color.Black
        Me.Label374.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label374.Border.RightColor = System.Drawing.Color.Black
        Me.Label374.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label374.Border.TopColor = System.Drawing.Color.Black
        Me.Label374.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label374.Height = 0.1972222!
        Me.Label374.HyperLink = Nothing
        Me.Label374.Left = 0.0!
        Me.Label374.Name = "Label374"
        Me.Label374.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label374.Text = "Uzvārds"
        Me.Label374.Top = 17.51944!
        Me.Label374.Width = 1.082639!
        '
        'Label376
        '
        Me.Label376.Border.BottomColor = System.Drawing.Color.Black
        Me.Label376.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label376.Border.LeftColor = System.Drawing.Color.Black
        Me.Label376.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label376.Border.RightColor = System.Drawing.Color.Black
        Me.Label376.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label376.Border.TopColor = System.Drawing.Color.Black
        Me.Label376.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label376.Height = 0.1972222!
        Me.Label376.HyperLink = Nothing
        Me.Label376.Left = 0.0!
        Me.Label376.Name = "Label376"
        Me.Label376.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label376.Text = "Tālruņa numurs"
        Me.Label376.Top = 17.91319!
        Me.Label376.Width = 1.279861!
        '
        'Label375
        '
        Me.Label375.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label375.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label375.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label375.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label375.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label375.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label375.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label375.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label375.Height = 0.1965278!
        Me.Label375.HyperLink = Nothing
        Me.Label375.Left = 0.0!
        Me.Label375.Name = "Label375"
        Me.Label375.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label375.Text = "Label375"
        Me.Label375.Top = 17.71667!
        Me.Label375.Width = 2.559028!
        '
        'Label377
        '
        Me.Label377.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label377.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label377.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label377.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label377.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label377.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label377.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label377.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label377.Height = 0.1965278!
        Me.Label377.HyperLink = Nothing
        Me.Label377.Left = 6.889583!
        Me.Label377.Name = "Label377"
        Me.Label377.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label377.Text = Nothing
        Me.Label377.Top = 16.92917!
        Me.Label377.Width = 0.1972222!
        '
        'Label378
        '
        Me.Label378.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label378.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label378.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label378.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label378.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label378.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label378.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label378.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label378.Height = 0.1965278!
        Me.Label378.HyperLink = Nothing
        Me.Label378.Left = 6.693056!
        Me.Label378.Name = "Label378"
        Me.Label378.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label378.Text = Nothing
        Me.Label378.Top = 16.92917!
        Me.Label378.Width = 0.1965278!
        '
        'Label379
        '
        Me.Label379.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label379.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label379.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label379.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label379.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label379.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label379.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label379.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label379.Height = 0.1965278!
        Me.Label379.HyperLink = Nothing
        Me.Label379.Left = 6.495833!
        Me.Label379.Name = "Label379"
        Me.Label379.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label379.Text = "0"
        Me.Label379.Top = 16.92917!
        Me.Label379.Width = 0.1972222!
        '
        'Label380
        '
        Me.Label380.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label380.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label380.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label380.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label380.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label380.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label380.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label380.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label380.Height = 0.1965278!
        Me.Label380.HyperLink = Nothing
        Me.Label380.Left = 6.299305!
        Me.Label380.Name = "Label380"
        Me.Label380.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label380.Text = "2"
        Me.Label380.Top = 16.92917!
        Me.Label380.Width = 0.1965278!
        '
        'Label381
        '
        Me.Label381.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label381.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label381.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label381.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label381.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label381.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label381.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label381.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label381.Height = 0.1965278!
        Me.Label381.HyperLink = Nothing
        Me.Label381.Left = 6.102083!
        Me.Label381.Name = "Label381"
        Me.Label381.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label381.Text = Nothing
        Me.Label381.Top = 16.92917!
        Me.Label381.Width = 0.1972222!
        '
        'Label382
        '
        Me.Label382.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label382.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label382.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label382.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label382.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label382.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label382.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label382.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label382.Height = 0.1965278!
        Me.Label382.HyperLink = Nothing
        Me.Label382.Left = 5.905556!
        Me.Label382.Name = "Label382"
        Me.Label382.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label382.Text = Nothing
        Me.Label382.Top = 16.92917!
        Me.Label382.Width = 0.1965278!
        '
        'Label383
        '
        Me.Label383.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label383.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label383.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label383.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label383.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label383.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label383.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label383.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label383.Height = 0.1965278!
        Me.Label383.HyperLink = Nothing
        Me.Label383.Left = 5.708333!
        Me.Label383.Name = "Label383"
        Me.Label383.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label383.Text = Nothing
        Me.Label383.Top = 16.92917!
        Me.Label383.Width = 0.1972222!
        '
        'Label384
        '
        Me.Label384.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label384.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label384.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label384.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label384.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label384.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label384.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    End Sub

End Class
