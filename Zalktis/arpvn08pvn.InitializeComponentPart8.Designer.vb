Partial Public Class arpvn08pvn
	Inherits GrapeCity.ActiveReports.SectionReport

	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart8()
		Me.Label377.Left = 6.889583F
		Me.Label377.Name = "Label377"
		Me.Label377.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label377.Text = Nothing
		Me.Label377.Top = 15.0006F
		Me.Label377.Width = 0.1972222F
		' 
		' Label378
		' 
		Me.Label378.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label378.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label378.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label378.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label378.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label378.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label378.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label378.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label378.Height = 0.1965278F
		Me.Label378.HyperLink = Nothing
		Me.Label378.Left = 6.693056F
		Me.Label378.Name = "Label378"
		Me.Label378.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label378.Text = Nothing
		Me.Label378.Top = 15.0006F
		Me.Label378.Width = 0.1965278F
		' 
		' Label379
		' 
		Me.Label379.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label379.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label379.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label379.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label379.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label379.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label379.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label379.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label379.Height = 0.1965278F
		Me.Label379.HyperLink = Nothing
		Me.Label379.Left = 6.495833F
		Me.Label379.Name = "Label379"
		Me.Label379.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label379.Text = "0"
		Me.Label379.Top = 15.0006F
		Me.Label379.Width = 0.1972222F
		' 
		' Label380
		' 
		Me.Label380.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label380.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label380.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label380.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label380.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label380.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label380.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label380.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label380.Height = 0.1965278F
		Me.Label380.HyperLink = Nothing
		Me.Label380.Left = 6.299305F
		Me.Label380.Name = "Label380"
		Me.Label380.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label380.Text = "2"
		Me.Label380.Top = 15.0006F
		Me.Label380.Width = 0.1965278F
		' 
		' Label381
		' 
		Me.Label381.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label381.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label381.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label381.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label381.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label381.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label381.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label381.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label381.Height = 0.1965278F
		Me.Label381.HyperLink = Nothing
		Me.Label381.Left = 6.102083F
		Me.Label381.Name = "Label381"
		Me.Label381.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label381.Text = Nothing
		Me.Label381.Top = 15.0006F
		Me.Label381.Width = 0.1972222F
		' 
		' Label382
		' 
		Me.Label382.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label382.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label382.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label382.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label382.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label382.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label382.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label382.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label382.Height = 0.1965278F
		Me.Label382.HyperLink = Nothing
		Me.Label382.Left = 5.905556F
		Me.Label382.Name = "Label382"
		Me.Label382.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label382.Text = Nothing
		Me.Label382.Top = 15.0006F
		Me.Label382.Width = 0.1965278F
		' 
		' Label383
		' 
		Me.Label383.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label383.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label383.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label383.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label383.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label383.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label383.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label383.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label383.Height = 0.1965278F
		Me.Label383.HyperLink = Nothing
		Me.Label383.Left = 5.708333F
		Me.Label383.Name = "Label383"
		Me.Label383.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label383.Text = Nothing
		Me.Label383.Top = 15.0006F
		Me.Label383.Width = 0.1972222F
		' 
		' Label384
		' 
		Me.Label384.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label384.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label384.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label384.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label384.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label384.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label384.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label384.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label384.Height = 0.1965278F
		Me.Label384.HyperLink = Nothing
		Me.Label384.Left = 5.511806F
		Me.Label384.Name = "Label384"
		Me.Label384.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label384.Text = Nothing
		Me.Label384.Top = 15.0006F
		Me.Label384.Width = 0.1965278F
		' 
		' Label385
		' 
		Me.Label385.Height = 0.1972222F
		Me.Label385.HyperLink = Nothing
		Me.Label385.Left = 5.511806F
		Me.Label385.Name = "Label385"
		Me.Label385.Style = "font-size: 8.25pt; text-align: center; ddo-char-set: 186"
		Me.Label385.Text = "Diena"
		Me.Label385.Top = 15.19712F
		Me.Label385.Width = 0.39375F
		' 
		' Label386
		' 
		Me.Label386.Height = 0.1972222F
		Me.Label386.HyperLink = Nothing
		Me.Label386.Left = 5.905556F
		Me.Label386.Name = "Label386"
		Me.Label386.Style = "font-size: 7pt; text-align: center; ddo-char-set: 186"
		Me.Label386.Text = "Mēnesis"
		Me.Label386.Top = 15.19712F
		Me.Label386.Width = 0.39375F
		' 
		' Label387
		' 
		Me.Label387.Height = 0.1972222F
		Me.Label387.HyperLink = Nothing
		Me.Label387.Left = 6.299305F
		Me.Label387.Name = "Label387"
		Me.Label387.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label387.Text = "Gads"
		Me.Label387.Top = 15.19712F
		Me.Label387.Width = 0.7875F
		' 
		' Label390
		' 
		Me.Label390.Height = 0.1972222F
		Me.Label390.HyperLink = Nothing
		Me.Label390.Left = 4.015749F
		Me.Label390.Name = "Label390"
		Me.Label390.Style = "font-size: 8.5pt; text-align: center; ddo-char-set: 186"
		Me.Label390.Text = "Atbildīgās personas paraksts"
		Me.Label390.Top = 16.51852F
		Me.Label390.Width = 3.051389F
		' 
		' Label389
		' 
		Me.Label389.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label389.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label389.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label389.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label389.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label389.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label389.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label389.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label389.Height = 0.4916667F
		Me.Label389.HyperLink = Nothing
		Me.Label389.Left = 4.015749F
		Me.Label389.Name = "Label389"
		Me.Label389.Style = ""
		Me.Label389.Text = Nothing
		Me.Label389.Top = 16.02688F
		Me.Label389.Width = 3.051389F
		' 
		' Label391
		' 
		Me.Label391.Height = 0.1965278F
		Me.Label391.HyperLink = Nothing
		Me.Label391.Left = 1.594379F
		Me.Label391.Name = "Label391"
		Me.Label391.Style = ""
		Me.Label391.Text = "Lapa"
		Me.Label391.Top = 16.81428F
		Me.Label391.Width = 0.4916667F
		' 
		' Label392
		' 
		Me.Label392.Height = 0.1965278F
		Me.Label392.HyperLink = Nothing
		Me.Label392.Left = 2.972157F
		Me.Label392.Name = "Label392"
		Me.Label392.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
		Me.Label392.Text = "no"
		Me.Label392.Top = 16.81428F
		Me.Label392.Width = 0.2951389F
		' 
		' Label393
		' 
		Me.Label393.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label393.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label393.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label393.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label393.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label393.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label393.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label393.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label393.Height = 0.1965278F
		Me.Label393.HyperLink = Nothing
		Me.Label393.Left = 3.858268F
		Me.Label393.Name = "Label393"
		Me.Label393.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label393.Text = "2"
		Me.Label393.Top = 16.81428F
		Me.Label393.Width = 0.2951389F
		' 
		' Label394
		' 
		Me.Label394.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label394.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label394.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label394.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label394.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label394.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label394.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label394.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label394.Height = 0.1965278F
		Me.Label394.HyperLink = Nothing
		Me.Label394.Left = 2.086046F
		Me.Label394.Name = "Label394"
		Me.Label394.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label394.Text = Nothing
		Me.Label394.Top = 16.81428F
		Me.Label394.Width = 0.2958333F
		' 
		' Label395
		' 
		Me.Label395.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label395.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label395.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label395.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label395.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label395.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label395.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label395.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label395.Height = 0.1965278F
		Me.Label395.HyperLink = Nothing
		Me.Label395.Left = 2.381879F
		Me.Label395.Name = "Label395"
		Me.Label395.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label395.Text = Nothing
		Me.Label395.Top = 16.81428F
		Me.Label395.Width = 0.2951389F
		' 
		' Label396
		' 
		Me.Label396.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label396.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label396.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label396.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label396.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label396.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label396.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label396.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label396.Height = 0.1965278F
		Me.Label396.HyperLink = Nothing
		Me.Label396.Left = 2.677018F
		Me.Label396.Name = "Label396"
		Me.Label396.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label396.Text = "2"
		Me.Label396.Top = 16.81428F
		Me.Label396.Width = 0.2951389F
		' 
		' Label397
		' 
		Me.Label397.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label397.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label397.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label397.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label397.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label397.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label397.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label397.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label397.Height = 0.1965278F
		Me.Label397.HyperLink = Nothing
		Me.Label397.Left = 3.267296F
		Me.Label397.Name = "Label397"
		Me.Label397.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label397.Text = Nothing
		Me.Label397.Top = 16.81428F
		Me.Label397.Width = 0.2951389F
		' 
		' Label398
		' 
		Me.Label398.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label398.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label398.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label398.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label398.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label398.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label398.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label398.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label398.Height = 0.1965278F
		Me.Label398.HyperLink = Nothing
		Me.Label398.Left = 3.562435F
		Me.Label398.Name = "Label398"
		Me.Label398.Style = "font-size: 9pt; ddo-char-set: 186"
		Me.Label398.Text = Nothing
		Me.Label398.Top = 16.81428F
		Me.Label398.Width = 0.2958333F
		' 
		' Label1
		' 
		Me.Label1.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label1.Height = 0.1965278F
		Me.Label1.HyperLink = Nothing
		Me.Label1.Left = 0F
		Me.Label1.Name = "Label1"
		Me.Label1.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
		Me.Label1.Text = "lauksaimniekiem izmaksātā kompensācija"
		Me.Label1.Top = 8.272229F
		Me.Label1.Width = 5.019444F
		' 
		' Label2
		' 
		Me.Label2.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label2.Height = 0.1965278F
		Me.Label2.HyperLink = Nothing
		Me.Label2.Left = 5.019685F
		Me.Label2.Name = "Label2"
		Me.Label2.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & "o-char-set: 186"
		Me.Label2.Text = "65"
		Me.Label2.Top = 8.272229F
		Me.Label2.Width = 0.39375F
		' 
		' Label3
		' 
		Me.Label3.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label3.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label3.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label3.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label3.Height = 0.1965278F
		Me.Label3.HyperLink = Nothing
		Me.Label3.Left = 5.413386F
		Me.Label3.Name = "Label3"
		Me.Label3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
		Me.Label3.Text = "Label3"
		Me.Label3.Top = 8.272229F
		Me.Label3.Width = 1.673611F
		' 
		' Label4
		' 
		Me.Label4.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label4.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label4.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label4.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label4.Height = 0.2090002F
		Me.Label4.HyperLink = Nothing
		Me.Label4.Left = 0F
		Me.Label4.Name = "Label4"
		Me.Label4.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
		Me.Label4.Text = "iekšzemē veiktie darījumi, par kuriem nodokli maksā preču vai pakalpojumu saņēmēj" & "s"
		Me.Label4.Top = 2.558236F
		Me.Label4.Width = 5.019444F
		' 
		' Label5
		' 
		Me.Label5.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label5.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label5.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label5.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label5.Height = 0.2090002F
		Me.Label5.HyperLink = Nothing
		Me.Label5.Left = 5.019444F
		Me.Label5.Name = "Label5"
		Me.Label5.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & "o-char-set: 186"
		Me.Label5.Text = "41'"
		Me.Label5.Top = 2.558236F
		Me.Label5.Width = 0.39375F
		' 
		' Label6
		' 
		Me.Label6.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label6.Height = 0.2090002F
		Me.Label6.HyperLink = Nothing
		Me.Label6.Left = 5.413195F
		Me.Label6.Name = "Label6"
		Me.Label6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
		Me.Label6.Text = "Label6"
		Me.Label6.Top = 2.558236F
		Me.Label6.Width = 1.673611F
		' 
		' Label7
		' 
		Me.Label7.Height = 0.3740001F
		Me.Label7.HyperLink = Nothing
		Me.Label7.Left = 0.394F
		Me.Label7.Name = "Label7"
		Me.Label7.Style = "font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 186"
		Me.Label7.Text = "Informācija par pārmaksāto PVN summu par iekšzemē veiktiem darījumiem, par kurie" & "m nodokli maksā preču vai pakalpojumu saņēmējs"
		Me.Label7.Top = 12.04885F
		Me.Label7.Width = 6.299305F
		' 
		' Label8
		' 
		Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label8.Height = 0.3937007F
		Me.Label8.HyperLink = Nothing
		Me.Label8.Left = 0F
		Me.Label8.Name = "Label8"
		Me.Label8.Style = "font-size: 8.5pt; vertical-align: middle; ddo-char-set: 186"
		Me.Label8.Text = "Pārmaksātā PVN summa, kas pārsniedz 1422.87 euro un ir izveidojusies par iekšzemē " &
			"veiktiem darījumiem, par kuriem nodokli maksā preču vai pakalpojumu saņēmējs"
		Me.Label8.Top = 12.48358F
		Me.Label8.Width = 5.354331F
		' 
		' Label9
		' 
		Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label9.Height = 0.3937007F
		Me.Label9.HyperLink = Nothing
		Me.Label9.Left = 5.354331F
		Me.Label9.Name = "Label9"
		Me.Label9.Style = "font-size: 9.75pt; text-align: center; vertical-align: middle; ddo-char-set: 186"
		Me.Label9.Text = "Label9"
		Me.Label9.Top = 12.48358F
		Me.Label9.Width = 1.732284F
		' 
		' PageHeader
		' 
		Me.PageHeader.Height = 0F
		Me.PageHeader.Name = "PageHeader"
		' 
		' PageFooter
		' 
		Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label388})
		Me.PageFooter.Height = 0.1145833F
		Me.PageFooter.Name = "PageFooter"
		' 
		' Label388
		' 
		Me.Label388.Height = 0.09861111F
		Me.Label388.HyperLink = Nothing
		Me.Label388.Left = 2.75625F
		Me.Label388.Name = "Label388"
		Me.Label388.Style = "font-size: 7pt; text-align: right"
		Me.Label388.Text = "Label388"
		Me.Label388.Top = 0F
		Me.Label388.Width = 4.330555F
		' 
		' Label10
		' 
		Me.Label10.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label10.Height = 0.1972222F
		Me.Label10.HyperLink = Nothing
		Me.Label10.Left = 0F
		Me.Label10.Name = "Label10"
		Me.Label10.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
		Me.Label10.Text = "ar PVN samazināto likmi 5 procentu apliekamie darījumi"
		Me.Label10.Top = 2.96378F
		Me.Label10.Width = 5.019444F
		' 
		' Label11
		' 
		Me.Label11.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label11.Height = 0.1972222F
		Me.Label11.HyperLink = Nothing
		Me.Label11.Left = 5.019292F
		Me.Label11.Name = "Label11"
		Me.Label11.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & "o-char-set: 186"
		Me.Label11.Text = "42'"
		Me.Label11.Top = 2.96378F
		Me.Label11.Width = 0.39375F
		' 
		' Label13
		' 
		Me.Label13.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label13.Height = 0.1972222F
		Me.Label13.HyperLink = Nothing
		Me.Label13.Left = 5.41378F
		Me.Label13.Name = "Label13"
		Me.Label13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
		Me.Label13.Text = "Label13"
		Me.Label13.Top = 2.96378F
		Me.Label13.Width = 1.673611F
		' 
		' Label14
		' 
		Me.Label14.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label14.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label14.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label14.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label14.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label14.Height = 0.1965278F
		Me.Label14.HyperLink = Nothing
		Me.Label14.Left = 0F
		Me.Label14.Name = "Label14"
		Me.Label14.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
		Me.Label14.Text = "   uz ES dalībvalstīm piegādātās preces, kas minētas likuma 42.panta 16.daļā"
		Me.Label14.Top = 3.751181F
		Me.Label14.Width = 5.019444F
		' 
		' Label15
		' 
		Me.Label15.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label15.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label15.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label15.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label15.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label15.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label15.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label15.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label15.Height = 0.1965278F
		Me.Label15.HyperLink = Nothing
		Me.Label15.Left = 5.023229F
		Me.Label15.Name = "Label15"
		Me.Label15.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & "o-char-set: 186"
		Me.Label15.Text = "45'"
		Me.Label15.Top = 3.751181F
		Me.Label15.Width = 0.39375F
		' 
		' Label16
		' 
		Me.Label16.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label16.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label16.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label16.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label16.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label16.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label16.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label16.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label16.Height = 0.1965278F
		Me.Label16.HyperLink = Nothing
		Me.Label16.Left = 5.41693F
		Me.Label16.Name = "Label16"
		Me.Label16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
		Me.Label16.Text = "Label16"
		Me.Label16.Top = 3.751181F
		Me.Label16.Width = 1.673611F
		' 
		' Label18
		' 
		Me.Label18.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label18.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label18.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label18.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label18.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label18.Height = 0.1965278F
		Me.Label18.HyperLink = Nothing
		Me.Label18.Left = 0F
		Me.Label18.Name = "Label18"
		Me.Label18.Style = "font-size: 9pt; font-weight: normal; vertical-align: middle; ddo-char-set: 186"
		Me.Label18.Text = "No ES dalībvalstīm saņemtās preces (PVN samazinātā likme 5% apmērā)"
		Me.Label18.Top = 5.518111F
		Me.Label18.Width = 5.019444F
		' 
		' Label19
		' 
		Me.Label19.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label19.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label19.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label19.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label19.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label19.Height = 0.2007878F
		Me.Label19.HyperLink = Nothing
		Me.Label19.Left = 5.020866F
		Me.Label19.Name = "Label19"
		Me.Label19.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & "o-char-set: 186"
		Me.Label19.Text = "51'"
		Me.Label19.Top = 5.515355F
		Me.Label19.Width = 0.3958333F
		' 
		' Label20
		' 
		Me.Label20.Border.BottomColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label20.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.LeftColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label20.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.RightColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label20.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Border.TopColor = System.Drawing.Color.FromArgb(0, 0, 0)
		Me.Label20.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
		Me.Label20.Height = 0.1965278F
	End Sub

End Class
