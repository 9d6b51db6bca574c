Partial Class arpvn04
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(arpvn04))
        Me.Label384.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label384.Height = 0.1965278!
        Me.Label384.HyperLink = Nothing
        Me.Label384.Left = 5.511806!
        Me.Label384.Name = "Label384"
        Me.Label384.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label384.Text = Nothing
        Me.Label384.Top = 16.92917!
        Me.Label384.Width = 0.1965278!
        '
        'Label385
        '
        Me.Label385.Border.BottomColor = System.Drawing.Color.Black
        Me.Label385.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label385.Border.LeftColor = System.Drawing.Color.Black
        Me.Label385.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label385.Border.RightColor = System.Drawing.Color.Black
        Me.Label385.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label385.Border.TopColor = System.Drawing.Color.Black
        Me.Label385.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label385.Height = 0.1972222!
        Me.Label385.HyperLink = Nothing
        Me.Label385.Left = 5.511806!
        Me.Label385.Name = "Label385"
        Me.Label385.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label385.Text = "Diena"
        Me.Label385.Top = 17.12569!
        Me.Label385.Width = 0.39375!
        '
        'Label386
        '
        Me.Label386.Border.BottomColor = System.Drawing.Color.Black
        Me.Label386.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label386.Border.LeftColor = System.Drawing.Color.Black
        Me.Label386.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label386.Border.RightColor = System.Drawing.Color.Black
        Me.Label386.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label386.Border.TopColor = System.Drawing.Color.Black
        Me.Label386.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label386.Height = 0.1972222!
        Me.Label386.HyperLink = Nothing
        Me.Label386.Left = 5.905556!
        Me.Label386.Name = "Label386"
        Me.Label386.Style = "ddo-char-set: 186; font-size: 7pt; "
        Me.Label386.Text = "Mēnesis"
        Me.Label386.Top = 17.12569!
        Me.Label386.Width = 0.39375!
        '
        'Label387
        '
        Me.Label387.Border.BottomColor = System.Drawing.Color.Black
        Me.Label387.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label387.Border.LeftColor = System.Drawing.Color.Black
        Me.Label387.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label387.Border.RightColor = System.Drawing.Color.Black
        Me.Label387.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label387.Border.TopColor = System.Drawing.Color.Black
        Me.Label387.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label387.Height = 0.1972222!
        Me.Label387.HyperLink = Nothing
        Me.Label387.Left = 6.299305!
        Me.Label387.Name = "Label387"
        Me.Label387.Style = "ddo-char-set: 186; font-size: 8.5pt; "
        Me.Label387.Text = "Gads"
        Me.Label387.Top = 17.12569!
        Me.Label387.Width = 0.7875!
        '
        'Label390
        '
        Me.Label390.Border.BottomColor = System.Drawing.Color.Black
        Me.Label390.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label390.Border.LeftColor = System.Drawing.Color.Black
        Me.Label390.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label390.Border.RightColor = System.Drawing.Color.Black
        Me.Label390.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label390.Border.TopColor = System.Drawing.Color.Black
        Me.Label390.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label390.Height = 0.1972222!
        Me.Label390.HyperLink = Nothing
        Me.Label390.Left = 4.035417!
        Me.Label390.Name = "Label390"
        Me.Label390.Style = "ddo-char-set: 186; text-align: center; font-size: 8.5pt; "
        Me.Label390.Text = "Atbildīgās personas paraksts"
        Me.Label390.Top = 18.60208!
        Me.Label390.Width = 3.051389!
        '
        'Label389
        '
        Me.Label389.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label389.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label389.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label389.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label389.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label389.Height = 0.4916667!
        Me.Label389.HyperLink = Nothing
        Me.Label389.Left = 4.035417!
        Me.Label389.Name = "Label389"
        Me.Label389.Style = ""
        Me.Label389.Text = Nothing
        Me.Label389.Top = 18.11042!
        Me.Label389.Width = 3.051389!
        '
        'Label391
        '
        Me.Label391.Border.BottomColor = System.Drawing.Color.Black
        Me.Label391.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label391.Border.LeftColor = System.Drawing.Color.Black
        Me.Label391.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label391.Border.RightColor = System.Drawing.Color.Black
        Me.Label391.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label391.Border.TopColor = System.Drawing.Color.Black
        Me.Label391.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label391.Height = 0.1965278!
        Me.Label391.HyperLink = Nothing
        Me.Label391.Left = 1.575!
        Me.Label391.Name = "Label391"
        Me.Label391.Style = ""
        Me.Label391.Text = "Lapa"
        Me.Label391.Top = 18.89792!
        Me.Label391.Width = 0.4916667!
        '
        'Label392
        '
        Me.Label392.Border.BottomColor = System.Drawing.Color.Black
        Me.Label392.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label392.Border.LeftColor = System.Drawing.Color.Black
        Me.Label392.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label392.Border.RightColor = System.Drawing.Color.Black
        Me.Label392.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label392.Border.TopColor = System.Drawing.Color.Black
        Me.Label392.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label392.Height = 0.1965278!
        Me.Label392.HyperLink = Nothing
        Me.Label392.Left = 2.952778!
        Me.Label392.Name = "Label392"
        Me.Label392.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; "
        Me.Label392.Text = "no"
        Me.Label392.Top = 18.89792!
        Me.Label392.Width = 0.2951389!
        '
        'Label393
        '
        Me.Label393.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label393.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label393.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label393.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label393.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label393.Height = 0.1965278!
        Me.Label393.HyperLink = Nothing
        Me.Label393.Left = 3.838889!
        Me.Label393.Name = "Label393"
        Me.Label393.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label393.Text = "2"
        Me.Label393.Top = 18.89792!
        Me.Label393.Width = 0.2951389!
        '
        'Label394
        '
        Me.Label394.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label394.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label394.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label394.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label394.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label394.Height = 0.1965278!
        Me.Label394.HyperLink = Nothing
        Me.Label394.Left = 2.066667!
        Me.Label394.Name = "Label394"
        Me.Label394.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label394.Text = Nothing
        Me.Label394.Top = 18.89792!
        Me.Label394.Width = 0.2958333!
        '
        'Label395
        '
        Me.Label395.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label395.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label395.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label395.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label395.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label395.Height = 0.1965278!
        Me.Label395.HyperLink = Nothing
        Me.Label395.Left = 2.3625!
        Me.Label395.Name = "Label395"
        Me.Label395.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label395.Text = Nothing
        Me.Label395.Top = 18.89792!
        Me.Label395.Width = 0.2951389!
        '
        'Label396
        '
        Me.Label396.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label396.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label396.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label396.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label396.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label396.Height = 0.1965278!
        Me.Label396.HyperLink = Nothing
        Me.Label396.Left = 2.657639!
        Me.Label396.Name = "Label396"
        Me.Label396.Style = "ddo-char-set: 186; text-align: center; font-size: 9pt; vertical-align: middle; "
        Me.Label396.Text = "2"
        Me.Label396.Top = 18.89792!
        Me.Label396.Width = 0.2951389!
        '
        'Label397
        '
        Me.Label397.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label397.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label397.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label397.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label397.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label397.Height = 0.1965278!
        Me.Label397.HyperLink = Nothing
        Me.Label397.Left = 3.247917!
        Me.Label397.Name = "Label397"
        Me.Label397.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label397.Text = Nothing
        Me.Label397.Top = 18.89792!
        Me.Label397.Width = 0.2951389!
        '
        'Label398
        '
        Me.Label398.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label398.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label398.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label398.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label398.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label398.Height = 0.1965278!
        Me.Label398.HyperLink = Nothing
        Me.Label398.Left = 3.543056!
        Me.Label398.Name = "Label398"
        Me.Label398.Style = "ddo-char-set: 186; font-size: 9pt; "
        Me.Label398.Text = Nothing
        Me.Label398.Top = 18.89792!
        Me.Label398.Width = 0.2958333!
        '
        'Label388
        '
        Me.Label388.Border.BottomColor = System.Drawing.Color.Black
        Me.Label388.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label388.Border.LeftColor = System.Drawing.Color.Black
        Me.Label388.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label388.Border.RightColor = System.Drawing.Color.Black
        Me.Label388.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label388.Border.TopColor = System.Drawing.Color.Black
        Me.Label388.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label388.Height = 0.09861111!
        Me.Label388.HyperLink = Nothing
        Me.Label388.Left = 2.75625!
        Me.Label388.Name = "Label388"
        Me.Label388.Style = "text-align: right; font-size: 7pt; white-space: nowrap; "
        Me.Label388.Text = "Label388"
        Me.Label388.Top = 0!
        Me.Label388.Width = 4.330555!
        '
        'arpvn04
        '
        Me.MasterReport = False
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-" &
            "size: 16pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'Times New Roman'; font-style: italic; font-variant: inherit; font-weight: bold;" &
            " font-size: 14pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: 'inherit'; font-style: inherit; font-variant: inherit; font-weight: bold; font-" &
            "size: 13pt; font-size-adjust: inherit; font-stretch: inherit; ", "Heading3", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("", "Heading4", "Normal"))
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label162, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label163, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label164, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label165, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label166, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label167, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label168, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label169, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label170, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label171, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label172, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label173, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label174, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label175, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label176, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label177, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label178, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label179, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label180, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label181, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label182, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label184, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label186, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label187, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label188, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label189, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label190, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label191, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label194, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label198, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label199, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label201, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label203, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label204, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label205, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label206, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label210, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label211, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label212, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label213, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label214, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label215, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label226, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label227, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label228, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label229, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label230, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label231, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label233, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label234, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label235, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label236, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label237, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label238, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label239, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label240, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label241, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label242, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label243, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label244, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label246, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label247, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label245, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label248, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label249, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label250, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label251, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label252, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label253, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label254, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label255, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label256, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label257, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label258, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label259, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label260, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label261, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label262, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label263, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label264, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label265, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label266, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label267, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label268, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label269, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label270, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label271, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label272, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label273, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label274, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label275, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label276, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label277, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label278, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label279, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label280, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label281, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label282, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label283, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label284, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label288, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label289, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label290, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label291, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label292, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label293, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label294, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label295, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label296, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label297, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label298, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label299, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label300, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label302, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label303, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label304, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label305, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label306, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label307, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label308, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label309, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label310, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label311, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label312, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label313, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label314, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label315, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label316, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label317, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label318, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label319, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label320, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label321, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label322, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label323, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label324, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label325, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label326, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label327, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label328, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label329, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label330, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label331, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label332, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label333, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label334, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label335, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label336, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label337, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label338, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label339, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label340, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label341, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label342, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label343, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label344, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label345, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label346, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label347, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label348, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label349, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label350, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label351, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label352, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label353, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label354, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label355, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label356, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label357, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label358, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label359, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label360, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label361, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label362, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label363, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label364, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label365, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label366, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label367, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label368, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label370, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label371, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label369, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label372, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label373, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label374, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label376, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label375, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label377, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label378, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label379, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label380, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label381, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label382, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label383, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label384, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label385, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label386, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label387, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label390, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label389, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label391, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label392, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label393, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label394, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label395, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label396, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label397, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label398, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label388, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
