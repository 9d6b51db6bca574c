Imports Zalktis.DataBase
Imports Zalktis.IK
Imports TenTec.Windows.iGridLib

Partial Public Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
       Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn06))
       '
       'Label378
       '
       Me.Label378.Name = "Label378"
       Me.Label378.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label378.Text = Nothing
       Me.Label378.Top = 13.77392!
       Me.Label378.Width = 0.1965278!
       '
       'Label379
       '
       Me.Label379.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label379.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label379.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label379.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label379.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label379.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label379.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label379.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label379.Height = 0.1965278!
       Me.Label379.HyperLink = Nothing
       Me.Label379.Left = 6.495833!
       Me.Label379.Name = "Label379"
       Me.Label379.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label379.Text = "0"
       Me.Label379.Top = 13.77392!
       Me.Label379.Width = 0.1972222!
       '
       'Label380
       '
       Me.Label380.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label380.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label380.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label380.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label380.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label380.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label380.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label380.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label380.Height = 0.1965278!
       Me.Label380.HyperLink = Nothing
       Me.Label380.Left = 6.299305!
       Me.Label380.Name = "Label380"
       Me.Label380.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label380.Text = "2"
       Me.Label380.Top = 13.77392!
       Me.Label380.Width = 0.1965278!
       '
       'Label381
       '
       Me.Label381.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label381.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label381.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label381.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label381.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label381.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label381.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label381.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label381.Height = 0.1965278!
       Me.Label381.HyperLink = Nothing
       Me.Label381.Left = 6.102083!
       Me.Label381.Name = "Label381"
       Me.Label381.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label381.Text = Nothing
       Me.Label381.Top = 13.77392!
       Me.Label381.Width = 0.1972222!
       '
       'Label382
       '
       Me.Label382.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label382.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label382.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label382.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label382.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label382.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label382.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label382.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label382.Height = 0.1965278!
       Me.Label382.HyperLink = Nothing
       Me.Label382.Left = 5.905556!
       Me.Label382.Name = "Label382"
       Me.Label382.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label382.Text = Nothing
       Me.Label382.Top = 13.77392!
       Me.Label382.Width = 0.1965278!
       '
       'Label383
       '
       Me.Label383.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label383.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label383.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label383.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label383.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label383.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label383.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label383.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label383.Height = 0.1965278!
       Me.Label383.HyperLink = Nothing
       Me.Label383.Left = 5.708333!
       Me.Label383.Name = "Label383"
       Me.Label383.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label383.Text = Nothing
       Me.Label383.Top = 13.77392!
       Me.Label383.Width = 0.1972222!
       '
       'Label384
       '
       Me.Label384.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label384.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label384.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label384.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label384.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label384.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label384.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label384.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label384.Height = 0.1965278!
       Me.Label384.HyperLink = Nothing
       Me.Label384.Left = 5.511806!
       Me.Label384.Name = "Label384"
       Me.Label384.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label384.Text = Nothing
       Me.Label384.Top = 13.77392!
       Me.Label384.Width = 0.1965278!
       '
       'Label385
       '
       Me.Label385.Height = 0.1972222!
       Me.Label385.HyperLink = Nothing
       Me.Label385.Left = 5.511806!
       Me.Label385.Name = "Label385"
       Me.Label385.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
       Me.Label385.Text = "Diena"
       Me.Label385.Top = 13.97044!
       Me.Label385.Width = 0.39375!
       '
       'Label386
       '
       Me.Label386.Height = 0.1972222!
       Me.Label386.HyperLink = Nothing
       Me.Label386.Left = 5.905556!
       Me.Label386.Name = "Label386"
       Me.Label386.Style = "font-size: 7pt; text-align: center; ddo-char-set: 186"
       Me.Label386.Text = "Mēnesis"
       Me.Label386.Top = 13.97044!
       Me.Label386.Width = 0.39375!
       '
       'Label387
       '
       Me.Label387.Height = 0.1972222!
       Me.Label387.HyperLink = Nothing
       Me.Label387.Left = 6.299305!
       Me.Label387.Name = "Label387"
       Me.Label387.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
       Me.Label387.Text = "Gads"
       Me.Label387.Top = 13.97044!
       Me.Label387.Width = 0.7875!
       '
       'Label390
       '
       Me.Label390.Height = 0.1972222!
       Me.Label390.HyperLink = Nothing
       Me.Label390.Left = 4.035417!
       Me.Label390.Name = "Label390"
       Me.Label390.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
       Me.Label390.Text = "Atbildīgās personas paraksts"
       Me.Label390.Top = 15.44682!
       Me.Label390.Width = 3.051389!
       '
       'Label389
       '
       Me.Label389.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label389.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label389.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label389.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label389.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label389.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label389.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label389.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label389.Height = 0.4916667!
       Me.Label389.HyperLink = Nothing
       Me.Label389.Left = 4.035417!
       Me.Label389.Name = "Label389"
       Me.Label389.Style = ""
       Me.Label389.Text = Nothing
       Me.Label389.Top = 14.95517!
       Me.Label389.Width = 3.051389!
       '
       'Label391
       '
       Me.Label391.Height = 0.1965278!
       Me.Label391.HyperLink = Nothing
       Me.Label391.Left = 1.575!
       Me.Label391.Name = "Label391"
       Me.Label391.Style = ""
       Me.Label391.Text = "Lapa"
       Me.Label391.Top = 15.74267!
       Me.Label391.Width = 0.4916667!
       '
       'Label392
       '
       Me.Label392.Height = 0.1965278!
       Me.Label392.HyperLink = Nothing
       Me.Label392.Left = 2.952778!
       Me.Label392.Name = "Label392"
       Me.Label392.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
       Me.Label392.Text = "no"
       Me.Label392.Top = 15.74267!
       Me.Label392.Width = 0.2951389!
       '
       'Label393
       '
       Me.Label393.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label393.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label393.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label393.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label393.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label393.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label393.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label393.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label393.Height = 0.1965278!
       Me.Label393.HyperLink = Nothing
       Me.Label393.Left = 3.838889!
       Me.Label393.Name = "Label393"
       Me.Label393.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label393.Text = "2"
       Me.Label393.Top = 15.74267!
       Me.Label393.Width = 0.2951389!
       '
       'Label394
       '
       Me.Label394.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label394.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label394.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label394.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label394.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label394.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label394.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label394.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label394.Height = 0.1965278!
       Me.Label394.HyperLink = Nothing
       Me.Label394.Left = 2.066667!
       Me.Label394.Name = "Label394"
       Me.Label394.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label394.Text = Nothing
       Me.Label394.Top = 15.74267!
       Me.Label394.Width = 0.2958333!
       '
       'Label395
       '
       Me.Label395.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label395.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label395.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label395.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label395.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label395.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label395.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label395.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label395.Height = 0.1965278!
       Me.Label395.HyperLink = Nothing
       Me.Label395.Left = 2.3625!
       Me.Label395.Name = "Label395"
       Me.Label395.Style = "font-size: 9pt; ddo-char-set: 186"
       Me.Label395.Text = Nothing
       Me.Label395.Top = 15.74267!
       Me.Label395.Width = 0.2951389!
       '
       'Label396
       '
       Me.Label396.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label396.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label396.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label396.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label396.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label396.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label396.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label396.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label396.Height = 0.1965278!
       Me.Label396.HyperLink = Nothing
       Me.Label396.Left = 2.657639!
       Me.Label396.Name = "Label396"
       Me.Label396.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
       Me.Label396.Text = "2"
       Me.Label396.Top = 15.74267!
       Me.Label396.Width = 0.2951389!
       '
       'Label397
       '
       Me.Label397.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label397.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label397.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label397.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label397.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label397.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label397.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label397.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label397.Height = 0.1965278!
       Me.Label397.HyperLink = Nothing
       Me.Label397.Left = 3.247917!
       Me.Label397.Name = "Label397"
       Me.Label397.Style = "font-size: 9pt; ddo-char-set: 186"
       Me.Label397.Text = Nothing
       Me.Label397.Top = 15.74267!
       Me.Label397.Width = 0.2951389!
       '
       'Label398
       '
       Me.Label398.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label398.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label398.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label398.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label398.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label398.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label398.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label398.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label398.Height = 0.1965278!
       Me.Label398.HyperLink = Nothing
       Me.Label398.Left = 3.543056!
       Me.Label398.Name = "Label398"
       Me.Label398.Style = "font-size: 9pt; ddo-char-set: 186"
       Me.Label398.Text = Nothing
       Me.Label398.Top = 15.74267!
       Me.Label398.Width = 0.2958333!
       '
       'Label1
       '
       Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label1.Height = 0.1965278!
       Me.Label1.HyperLink = Nothing
       Me.Label1.Left = 0!
       Me.Label1.Name = "Label1"
       Me.Label1.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
       Me.Label1.Text = "lauksaimniekiem izmaksātā kompensācija"
       Me.Label1.Top = 7.767362!
       Me.Label1.Width = 5.019444!
       '
       'Label2
       '
       Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label2.Height = 0.1965278!
       Me.Label2.HyperLink = Nothing
       Me.Label2.Left = 5.019685!
       Me.Label2.Name = "Label2"
       Me.Label2.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d"& _
    "do-char-set: 186"
       Me.Label2.Text = "65"
       Me.Label2.Top = 7.767362!
       Me.Label2.Width = 0.39375!
       '
       'Label3
       '
       Me.Label3.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label3.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label3.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label3.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label3.Height = 0.1965278!
       Me.Label3.HyperLink = Nothing
       Me.Label3.Left = 5.413386!
       Me.Label3.Name = "Label3"
       Me.Label3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
       Me.Label3.Text = "Label3"
       Me.Label3.Top = 7.767362!
       Me.Label3.Width = 1.673611!
       '
       'Label4
       '
       Me.Label4.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label4.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label4.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label4.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label4.Height = 0.2090002!
       Me.Label4.HyperLink = Nothing
       Me.Label4.Left = 0!
       Me.Label4.Name = "Label4"
       Me.Label4.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
       Me.Label4.Text = "iekšzemē veiktie darījumi, par kuriem nodokli maksā preču vai pakalpojumu saņēmē"& _
    "js"
       Me.Label4.Top = 3.031!
       Me.Label4.Width = 5.019444!
       '
       'Label5
       '
       Me.Label5.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label5.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label5.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label5.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label5.Height = 0.2090002!
       Me.Label5.HyperLink = Nothing
       Me.Label5.Left = 5.019444!
       Me.Label5.Name = "Label5"
       Me.Label5.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; d"& _
    "do-char-set: 186"
       Me.Label5.Text = "41'"
       Me.Label5.Top = 3.031!
       Me.Label5.Width = 0.39375!
       '
       'Label6
       '
       Me.Label6.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label6.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label6.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label6.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
       Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
       Me.Label6.Height = 0.2090002!
       Me.Label6.HyperLink = Nothing
       Me.Label6.Left = 5.413195!
       Me.Label6.Name = "Label6"
       Me.Label6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
       Me.Label6.Text = "Label6"
       Me.Label6.Top = 3.031!
       Me.Label6.Width = 1.673611!
       '
       'PageHeader
       '
       Me.PageHeader.Height = 0!
       Me.PageHeader.Name = "PageHeader"
       '
       'PageFooter
       '
       Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label388})
       Me.PageFooter.Height = 0.1145833!
       Me.PageFooter.Name = "PageFooter"
       '
       'Label388
       '
       Me.Label388.Height = 0.09861111!
       Me.Label388.HyperLink = Nothing
       Me.Label388.Left = 2.75625!
       Me.Label388.Name = "Label388"
       Me.Label388.Style = "font-size: 7pt; text-align: right"
       Me.Label388.Text = "Label388"
       Me.Label388.Top = 0!
       Me.Label388.Width = 4.330555!
       '
       'arpvn06
       '
       Me.MasterReport = false
       Me.PageSettings.Margins.Bottom = 0.5!
       Me.PageSettings.Margins.Left = 0.5902778!
       Me.PageSettings.Margins.Right = 0.39375!
       Me.PageSettings.Margins.Top = 0.5!
       Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
       Me.PageSettings.PaperHeight = 11.69!
       Me.PageSettings.PaperWidth = 8.27!
       Me.PrintWidth = 7.135417!
       Me.ScriptLanguage = "VB.NET"
       Me.Sections.Add(Me.PageHeader)
       Me.Sections.Add(Me.Detail)
       Me.Sections.Add(Me.PageFooter)
       Me.StyleSheet.Add(New DDCssLib.StyleSheetRule(resources.GetString("$this.StyleSheet"), "Normal"))
       Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon"& _
                    "t-size: 16pt; font-size-adjust: inherit; font-stretch: inherit", "Heading1", "Normal"))
       Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bo"& _
                    "ld; font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit", "Heading2", "Normal"))
       Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; fon"& _
                    "t-size: 13pt; font-size-adjust: inherit; font-stretch: inherit", "Heading3", "Normal"))
       Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
       CType(Me.Label17,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label12,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label32,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label120,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label121,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label122,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label123,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label124,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label125,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label126,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label127,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label129,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label130,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label132,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label119,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label131,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label134,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label133,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label136,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label135,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label138,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label137,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label140,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label139,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label141,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label142,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label143,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label144,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label145,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label146,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label147,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label148,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label149,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label150,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label151,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label153,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label128,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label152,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label155,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label154,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label156,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label24,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label158,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label159,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label160,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label161,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label162,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label163,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label164,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label165,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label166,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label167,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label168,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label169,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label170,System.ComponentModel.ISupportInitialize).EndInit
       CType(Me.Label171,System.ComponentModel.ISupportInitialize).EndInit

    End Sub

End Class
