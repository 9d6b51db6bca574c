Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class arpvn08pvn
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label167
        '
        Me.Label167.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label167.Height = 0.1972222!
        Me.Label167.HyperLink = Nothing
        Me.Label167.Left = 5.019444!
        Me.Label167.Name = "Label167"
        Me.Label167.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label167.Text = "42"
        Me.Label167.Top = 2.766737!
        Me.Label167.Width = 0.39375!
        '
        'Label168
        '
        Me.Label168.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label168.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label168.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label168.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label168.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label168.Height = 0.1965278!
        Me.Label168.HyperLink = Nothing
        Me.Label168.Left = 5.019685!
        Me.Label168.Name = "Label168"
        Me.Label168.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label168.Text = "43"
        Me.Label168.Top = 3.161024!
        Me.Label168.Width = 0.39375!
        '
        'Label169
        '
        Me.Label169.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label169.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label169.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label169.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label169.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label169.Height = 0.1972222!
        Me.Label169.HyperLink = Nothing
        Me.Label169.Left = 5.413195!
        Me.Label169.Name = "Label169"
        Me.Label169.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label169.Text = "Label169"
        Me.Label169.Top = 2.766737!
        Me.Label169.Width = 1.673611!
        '
        'Label170
        '
        Me.Label170.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label170.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label170.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label170.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label170.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label170.Height = 0.1965278!
        Me.Label170.HyperLink = Nothing
        Me.Label170.Left = 5.413386!
        Me.Label170.Name = "Label170"
        Me.Label170.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label170.Text = "Label170"
        Me.Label170.Top = 3.161024!
        Me.Label170.Width = 1.673611!
        '
        'Label171
        '
        Me.Label171.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label171.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label171.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label171.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label171.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label171.Height = 0.1972222!
        Me.Label171.HyperLink = Nothing
        Me.Label171.Left = 0!
        Me.Label171.Name = "Label171"
        Me.Label171.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label171.Text = "   darījumi, kas veikti brīvostās un SEZ"
        Me.Label171.Top = 3.357481!
        Me.Label171.Width = 5.019444!
        '
        'Label172
        '
        Me.Label172.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label172.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label172.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label172.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label172.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label172.Height = 0.1972222!
        Me.Label172.HyperLink = Nothing
        Me.Label172.Left = 5.019685!
        Me.Label172.Name = "Label172"
        Me.Label172.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label172.Text = "44"
        Me.Label172.Top = 3.357481!
        Me.Label172.Width = 0.39375!
        '
        'Label173
        '
        Me.Label173.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label173.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label173.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label173.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label173.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label173.Height = 0.1972222!
        Me.Label173.HyperLink = Nothing
        Me.Label173.Left = 5.41378!
        Me.Label173.Name = "Label173"
        Me.Label173.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label173.Text = "Label173"
        Me.Label173.Top = 3.357481!
        Me.Label173.Width = 1.673611!
        '
        'Label174
        '
        Me.Label174.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label174.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label174.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label174.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label174.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label174.Height = 0.1965278!
        Me.Label174.HyperLink = Nothing
        Me.Label174.Left = 0!
        Me.Label174.Name = "Label174"
        Me.Label174.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label174.Text = "   uz ES dalībvalstīm piegādātās preces, izņemot likuma 42.panta 16.daļā minētās " &
    "preces"
        Me.Label174.Top = 3.554725!
        Me.Label174.Width = 5.019444!
        '
        'Label175
        '
        Me.Label175.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label175.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label175.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label175.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label175.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label175.Height = 0.1965278!
        Me.Label175.HyperLink = Nothing
        Me.Label175.Left = 5.023229!
        Me.Label175.Name = "Label175"
        Me.Label175.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label175.Text = "45"
        Me.Label175.Top = 3.554725!
        Me.Label175.Width = 0.39375!
        '
        'Label176
        '
        Me.Label176.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label176.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label176.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label176.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label176.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label176.Height = 0.1965278!
        Me.Label176.HyperLink = Nothing
        Me.Label176.Left = 5.41693!
        Me.Label176.Name = "Label176"
        Me.Label176.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label176.Text = "Label176"
        Me.Label176.Top = 3.554725!
        Me.Label176.Width = 1.673611!
        '
        'Label177
        '
        Me.Label177.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label177.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label177.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label177.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label177.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label177.Height = 0.1972222!
        Me.Label177.HyperLink = Nothing
        Me.Label177.Left = 0!
        Me.Label177.Name = "Label177"
        Me.Label177.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label177.Text = "   ārpuskopienas preču piegādes muitas noliktavās un brīvajās zonās"
        Me.Label177.Top = 3.936637!
        Me.Label177.Width = 5.019444!
        '
        'Label178
        '
        Me.Label178.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label178.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label178.Height = 0.1972222!
        Me.Label178.HyperLink = Nothing
        Me.Label178.Left = 5.019444!
        Me.Label178.Name = "Label178"
        Me.Label178.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label178.Text = "46"
        Me.Label178.Top = 3.936637!
        Me.Label178.Width = 0.39375!
        '
        'Label179
        '
        Me.Label179.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label179.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label179.Height = 0.1972222!
        Me.Label179.HyperLink = Nothing
        Me.Label179.Left = 5.413195!
        Me.Label179.Name = "Label179"
        Me.Label179.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label179.Text = "Label179"
        Me.Label179.Top = 3.936637!
        Me.Label179.Width = 1.673611!
        '
        'Label180
        '
        Me.Label180.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label180.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label180.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label180.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label180.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label180.Height = 0.1965278!
        Me.Label180.HyperLink = Nothing
        Me.Label180.Left = 0!
        Me.Label180.Name = "Label180"
        Me.Label180.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label180.Text = "   uz ES dalībvalstīm piegādātie jaunie transportlīdzekļi"
        Me.Label180.Top = 4.133859!
        Me.Label180.Width = 5.019444!
        '
        'Label181
        '
        Me.Label181.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label181.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label181.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label181.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label181.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label181.Height = 0.1965278!
        Me.Label181.HyperLink = Nothing
        Me.Label181.Left = 5.019444!
        Me.Label181.Name = "Label181"
        Me.Label181.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label181.Text = "47"
        Me.Label181.Top = 4.133859!
        Me.Label181.Width = 0.39375!
        '
        'Label182
        '
        Me.Label182.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label182.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label182.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label182.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label182.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label182.Height = 0.1965278!
        Me.Label182.HyperLink = Nothing
        Me.Label182.Left = 5.413195!
        Me.Label182.Name = "Label182"
        Me.Label182.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label182.Text = "Label182"
        Me.Label182.Top = 4.133859!
        Me.Label182.Width = 1.673611!
        '
        'Label183
        '
        Me.Label183.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label183.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label183.Height = 0.1972222!
        Me.Label183.HyperLink = Nothing
        Me.Label183.Left = 0!
        Me.Label183.Name = "Label183"
        Me.Label183.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label183.Text = "   par sniegtajiem pakalpojumiem"
        Me.Label183.Top = 4.330709!
        Me.Label183.Width = 5.019444!
        '
        'Label184
        '
        Me.Label184.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label184.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label184.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label184.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label184.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label184.Height = 0.1972222!
        Me.Label184.HyperLink = Nothing
        Me.Label184.Left = 5.019685!
        Me.Label184.Name = "Label184"
        Me.Label184.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label184.Text = "48"
        Me.Label184.Top = 4.330315!
        Me.Label184.Width = 0.39375!
        '
        'Label185
        '
        Me.Label185.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label185.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label185.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label185.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label185.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label185.Height = 0.1972222!
        Me.Label185.HyperLink = Nothing
        Me.Label185.Left = 5.413386!
        Me.Label185.Name = "Label185"
        Me.Label185.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label185.Text = "Label185"
        Me.Label185.Top = 4.330315!
        Me.Label185.Width = 1.673611!
        '
        'Label186
        '
        Me.Label186.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label186.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label186.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label186.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label186.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label186.Height = 0.1965278!
        Me.Label186.HyperLink = Nothing
        Me.Label186.Left = 0!
        Me.Label186.Name = "Label186"
        Me.Label186.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label186.Text = "   eksportētās preces"
        Me.Label186.Top = 4.527953!
        Me.Label186.Width = 5.019444!
        '
        'Label187
        '
        Me.Label187.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label187.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label187.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label187.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label187.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label187.Height = 0.1965278!
        Me.Label187.HyperLink = Nothing
        Me.Label187.Left = 5.019685!
        Me.Label187.Name = "Label187"
        Me.Label187.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label187.Text = "48'"
        Me.Label187.Top = 4.527953!
        Me.Label187.Width = 0.39375!
        '
        'Label188
        '
        Me.Label188.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label188.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label188.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label188.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label188.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label188.Height = 0.1965278!
        Me.Label188.HyperLink = Nothing
        Me.Label188.Left = 5.41693!
        Me.Label188.Name = "Label188"
        Me.Label188.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label188.Text = "Label188"
        Me.Label188.Top = 4.527559!
        Me.Label188.Width = 1.673611!
        '
        'Label189
        '
        Me.Label189.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label189.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label189.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label189.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label189.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label189.Height = 0.1972222!
        Me.Label189.HyperLink = Nothing
        Me.Label189.Left = 0!
        Me.Label189.Name = "Label189"
        Me.Label189.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label189.Text = "Citās valstīs veiktie darījumi"
        Me.Label189.Top = 4.72441!
        Me.Label189.Width = 5.019444!
        '
        'Label190
        '
        Me.Label190.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label190.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label190.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label190.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label190.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label190.Height = 0.1972222!
        Me.Label190.HyperLink = Nothing
        Me.Label190.Left = 5.020866!
        Me.Label190.Name = "Label190"
        Me.Label190.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label190.Text = "48²"
        Me.Label190.Top = 4.724016!
        Me.Label190.Width = 0.39375!
        '
        'Label191
        '
        Me.Label191.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label191.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label191.Height = 0.1972222!
        Me.Label191.HyperLink = Nothing
        Me.Label191.Left = 5.41378!
        Me.Label191.Name = "Label191"
        Me.Label191.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label191.Text = "Label191"
        Me.Label191.Top = 4.724016!
        Me.Label191.Width = 1.673611!
        '
        'Label192
        '
        Me.Label192.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label192.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label192.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label192.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label192.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label192.Height = 0.1965278!
        Me.Label192.HyperLink = Nothing
        Me.Label192.Left = 0!
        Me.Label192.Name = "Label192"
        Me.Label192.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label192.Text = "Ar PVN neapliekamie darījumi"
        Me.Label192.Top = 4.921654!
        Me.Label192.Width = 5.019444!
        '
        'Label193
        '
        Me.Label193.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label193.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label193.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label193.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label193.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label193.Height = 0.1965278!
        Me.Label193.HyperLink = Nothing
        Me.Label193.Left = 5.019685!
        Me.Label193.Name = "Label193"
        Me.Label193.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label193.Text = "49"
        Me.Label193.Top = 4.92126!
        Me.Label193.Width = 0.39375!
        '
        'Label194
        '
        Me.Label194.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label194.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label194.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label194.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label194.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label194.Height = 0.1965278!
        Me.Label194.HyperLink = Nothing
        Me.Label194.Left = 5.413386!
        Me.Label194.Name = "Label194"
        Me.Label194.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label194.Text = "Label194"
        Me.Label194.Top = 4.921654!
        Me.Label194.Width = 1.673611!
        '
        'Label195
        '
        Me.Label195.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label195.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label195.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label195.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label195.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label195.Height = 0.1972222!
        Me.Label195.HyperLink = Nothing
        Me.Label195.Left = 0!
        Me.Label195.Name = "Label195"
        Me.Label195.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label195.Text = "No ES dalībvalstīm saņemtās preces un pakalpojumi (standartlikme)"
        Me.Label195.Top = 5.121654!
        Me.Label195.Width = 5.019444!
        '
        'Label196
        '
        Me.Label196.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label196.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label196.Height = 0.1979167!
        Me.Label196.HyperLink = Nothing
        Me.Label196.Left = 5.020833!
        Me.Label196.Name = "Label196"
        Me.Label196.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label196.Text = "50"
        Me.Label196.Top = 5.118183!
        Me.Label196.Width = 0.3958333!
        '
        'Label197
        '
        Me.Label197.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label197.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label197.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label197.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label197.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label197.Height = 0.1972222!
        Me.Label197.HyperLink = Nothing
        Me.Label197.Left = 5.413195!
        Me.Label197.Name = "Label197"
        Me.Label197.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label197.Text = "Label197"
        Me.Label197.Top = 5.121654!
        Me.Label197.Width = 1.673611!
        '
        'Label198
        '
        Me.Label198.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label198.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label198.Height = 0.1929334!
        Me.Label198.HyperLink = Nothing
        Me.Label198.Left = 0!
        Me.Label198.Name = "Label198"
        Me.Label198.Style = "font-size: 9pt; font-weight: normal; vertical-align: middle; ddo-char-set: 186"
        Me.Label198.Text = "No ES dalībvalstīm saņemtās preces (PVN samazinātā likme 12% apmērā)"
        Me.Label198.Top = 5.318878!
        Me.Label198.Width = 5.019444!
        '
        'Label199
        '
        Me.Label199.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label199.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label199.Height = 0.1979167!
        Me.Label199.HyperLink = Nothing
        Me.Label199.Left = 5.020833!
        Me.Label199.Name = "Label199"
        Me.Label199.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" &
    "o-char-set: 186"
        Me.Label199.Text = "51"
        Me.Label199.Top = 5.3161!
        Me.Label199.Width = 0.3958333!
        '
        'Label200
        '
        Me.Label200.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label200.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label200.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label200.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label200.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label200.Height = 0.1965278!
        Me.Label200.HyperLink = Nothing
        Me.Label200.Left = 5.413195!
    End Sub
End Class
