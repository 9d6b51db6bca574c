Imports Zalktis
Namespace Global.Bribezo
Partial Public Class arpvn06
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label201.Left = 0.0!
        Me.Label201.Name = "Label201"
        Me.Label201.Style = "font-size: 9.75pt; font-weight: bold; vertical-align: middle; ddo-char-set: 186"
        Me.Label201.Text = "APRĒĶINĀTAIS PVN (latos):"
        Me.Label201.Top = 5.602001!
        Me.Label201.Width = 5.019444!
        '
        'Label202
        '
        Me.Label202.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label202.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label202.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label202.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label202.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label202.Height = 0.1979167!
        Me.Label202.HyperLink = Nothing
        Me.Label202.Left = 5.020833!
        Me.Label202.Name = "Label202"
        Me.Label202.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label202.Text = ""
        Me.Label202.Top = 5.600613!
        Me.Label202.Width = 0.3958333!
        '
        'Label203
        '
        Me.Label203.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label203.Height = 0.1965278!
        Me.Label203.HyperLink = Nothing
        Me.Label203.Left = 5.413195!
        Me.Label203.Name = "Label203"
        Me.Label203.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label203.Text = ""
        Me.Label203.Top = 5.602001!
        Me.Label203.Width = 1.673611!
        '
        'Label204
        '
        Me.Label204.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label204.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label204.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label204.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label204.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label204.Height = 0.1972222!
        Me.Label204.HyperLink = Nothing
        Me.Label204.Left = 0.0!
        Me.Label204.Name = "Label204"
        Me.Label204.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label204.Text = "ar PVN standartlikmi apliekamiem darījumiem"
        Me.Label204.Top = 5.798529!
        Me.Label204.Width = 5.019444!
        '
        'Label205
        '
        Me.Label205.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label205.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label205.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label205.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label205.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label205.Height = 0.1979167!
        Me.Label205.HyperLink = Nothing
        Me.Label205.Left = 5.020833!
        Me.Label205.Name = "Label205"
        Me.Label205.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label205.Text = "52"
        Me.Label205.Top = 5.798529!
        Me.Label205.Width = 0.3958333!
        '
        'Label206
        '
        Me.Label206.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label206.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label206.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label206.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label206.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label206.Height = 0.1972222!
        Me.Label206.HyperLink = Nothing
        Me.Label206.Left = 5.413195!
        Me.Label206.Name = "Label206"
        Me.Label206.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label206.Text = "Label206"
        Me.Label206.Top = 5.798529!
        Me.Label206.Width = 1.673611!
        '
        'Label207
        '
        Me.Label207.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label207.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label207.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label207.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label207.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label207.Height = 0.1965278!
        Me.Label207.HyperLink = Nothing
        Me.Label207.Left = 0.0!
        Me.Label207.Name = "Label207"
        Me.Label207.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label207.Text = "ar PVN samazināto likmi apliekamiem darījumiem"
        Me.Label207.Top = 5.995751!
        Me.Label207.Width = 5.019444!
        '
        'Label208
        '
        Me.Label208.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label208.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label208.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label208.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label208.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label208.Height = 0.1979167!
        Me.Label208.HyperLink = Nothing
        Me.Label208.Left = 5.020833!
        Me.Label208.Name = "Label208"
        Me.Label208.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label208.Text = "53"
        Me.Label208.Top = 5.996446!
        Me.Label208.Width = 0.3958333!
        '
        'Label209
        '
        Me.Label209.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label209.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label209.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label209.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label209.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label209.Height = 0.1965278!
        Me.Label209.HyperLink = Nothing
        Me.Label209.Left = 5.413195!
        Me.Label209.Name = "Label209"
        Me.Label209.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label209.Text = "Label209"
        Me.Label209.Top = 5.995751!
        Me.Label209.Width = 1.673611!
        '
        'Label210
        '
        Me.Label210.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label210.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label210.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label210.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label210.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label210.Height = 0.1972222!
        Me.Label210.HyperLink = Nothing
        Me.Label210.Left = 0.0!
        Me.Label210.Name = "Label210"
        Me.Label210.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label210.Text = "par saņemtajiem pakalpojumiem"
        Me.Label210.Top = 6.192279!
        Me.Label210.Width = 5.019444!
        '
        'Label211
        '
        Me.Label211.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label211.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label211.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label211.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label211.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label211.Height = 0.1979167!
        Me.Label211.HyperLink = Nothing
        Me.Label211.Left = 5.020833!
        Me.Label211.Name = "Label211"
        Me.Label211.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label211.Text = "54"
        Me.Label211.Top = 6.194363!
        Me.Label211.Width = 0.3958333!
        '
        'Label212
        '
        Me.Label212.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label212.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label212.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label212.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label212.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label212.Height = 0.1972222!
        Me.Label212.HyperLink = Nothing
        Me.Label212.Left = 5.413195!
        Me.Label212.Name = "Label212"
        Me.Label212.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label212.Text = "Label212"
        Me.Label212.Top = 6.192279!
        Me.Label212.Width = 1.673611!
        '
        'Label213
        '
        Me.Label213.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label213.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label213.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label213.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label213.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label213.Height = 0.1965278!
        Me.Label213.HyperLink = Nothing
        Me.Label213.Left = 0.0!
        Me.Label213.Name = "Label213"
        Me.Label213.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label213.Text = "ar PVN standartlikmi apliekamām precēm un pakalp., kas saņemti no ES dalībvalstīm" & _
    ""
        Me.Label213.Top = 6.389501!
        Me.Label213.Width = 5.019444!
        '
        'Label214
        '
        Me.Label214.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label214.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label214.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label214.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label214.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label214.Height = 0.1965278!
        Me.Label214.HyperLink = Nothing
        Me.Label214.Left = 5.019444!
        Me.Label214.Name = "Label214"
        Me.Label214.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label214.Text = "55"
        Me.Label214.Top = 6.389501!
        Me.Label214.Width = 0.39375!
        '
        'Label215
        '
        Me.Label215.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label215.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label215.Height = 0.1965278!
        Me.Label215.HyperLink = Nothing
        Me.Label215.Left = 5.413195!
        Me.Label215.Name = "Label215"
        Me.Label215.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label215.Text = "Label215"
        Me.Label215.Top = 6.389501!
        Me.Label215.Width = 1.673611!
        '
        'Label216
        '
        Me.Label216.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label216.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label216.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label216.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label216.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label216.Height = 0.1972222!
        Me.Label216.HyperLink = Nothing
        Me.Label216.Left = 0.0!
        Me.Label216.Name = "Label216"
        Me.Label216.Style = "font-size: 9pt; font-weight: normal; ddo-char-set: 186"
        Me.Label216.Text = "ar PVN samazināto likmi apliekamām precēm, kas saņemtas no ES dalībvalstīm"
        Me.Label216.Top = 6.586028!
        Me.Label216.Width = 5.019444!
        '
        'Label217
        '
        Me.Label217.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label217.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label217.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label217.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label217.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label217.Height = 0.1972222!
        Me.Label217.HyperLink = Nothing
        Me.Label217.Left = 5.019444!
        Me.Label217.Name = "Label217"
        Me.Label217.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label217.Text = "56"
        Me.Label217.Top = 6.586028!
        Me.Label217.Width = 0.39375!
        '
        'Label218
        '
        Me.Label218.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label218.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label218.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label218.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label218.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label218.Height = 0.1972222!
        Me.Label218.HyperLink = Nothing
        Me.Label218.Left = 5.413195!
        Me.Label218.Name = "Label218"
        Me.Label218.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label218.Text = "Label218"
        Me.Label218.Top = 6.586028!
        Me.Label218.Width = 1.673611!
        '
        'Label219
        '
        Me.Label219.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label219.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label219.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label219.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label219.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label219.Height = 0.1965278!
        Me.Label219.HyperLink = Nothing
        Me.Label219.Left = 0.0!
        Me.Label219.Name = "Label219"
        Me.Label219.Style = "font-size: 9.75pt; font-weight: bold; vertical-align: middle; ddo-char-set: 186"
        Me.Label219.Text = "PRIEKŠNODOKLIS (latos), no tā:"
        Me.Label219.Top = 6.783252!
        Me.Label219.Width = 5.019444!
        '
        'Label220
        '
        Me.Label220.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label220.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label220.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label220.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label220.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label220.Height = 0.1965278!
        Me.Label220.HyperLink = Nothing
        Me.Label220.Left = 5.019444!
        Me.Label220.Name = "Label220"
        Me.Label220.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label220.Text = "60"
        Me.Label220.Top = 6.783252!
        Me.Label220.Width = 0.39375!
        '
        'Label221
        '
        Me.Label221.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label221.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label221.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label221.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label221.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label221.Height = 0.1965278!
        Me.Label221.HyperLink = Nothing
        Me.Label221.Left = 5.413195!
        Me.Label221.Name = "Label221"
        Me.Label221.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label221.Text = "Label221"
        Me.Label221.Top = 6.783252!
        Me.Label221.Width = 1.673611!
        '
        'Label222
        '
        Me.Label222.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label222.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label222.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label222.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label222.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label222.Height = 0.1972222!
        Me.Label222.HyperLink = Nothing
        Me.Label222.Left = 0.0!
        Me.Label222.Name = "Label222"
        Me.Label222.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label222.Text = "par importētām precēm savas saimnieciskās darbības nodrošināšanai"
        Me.Label222.Top = 6.979778!
        Me.Label222.Width = 5.019444!
        '
        'Label223
        '
        Me.Label223.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label223.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label223.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label223.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label223.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label223.Height = 0.1972222!
        Me.Label223.HyperLink = Nothing
        Me.Label223.Left = 5.019444!
        Me.Label223.Name = "Label223"
        Me.Label223.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label223.Text = "61"
        Me.Label223.Top = 6.979778!
        Me.Label223.Width = 0.39375!
        '
        'Label224
        '
        Me.Label224.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label224.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label224.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label224.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label224.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label224.Height = 0.1972222!
        Me.Label224.HyperLink = Nothing
        Me.Label224.Left = 5.413195!
        Me.Label224.Name = "Label224"
        Me.Label224.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label224.Text = "Label224"
        Me.Label224.Top = 6.979778!
        Me.Label224.Width = 1.673611!
        '
        'Label225
        '
        Me.Label225.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label225.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label225.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label225.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label225.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label225.Height = 0.1965278!
        Me.Label225.HyperLink = Nothing
        Me.Label225.Left = 0.0!
        Me.Label225.Name = "Label225"
        Me.Label225.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label225.Text = "par precēm un pakalpojumiem iekšzemē savas saimn. darbības nodrošināšanai"
        Me.Label225.Top = 7.177001!
        Me.Label225.Width = 5.019444!
        '
        'Label226
        '
        Me.Label226.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label226.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label226.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label226.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label226.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label226.Height = 0.1965278!
        Me.Label226.HyperLink = Nothing
        Me.Label226.Left = 5.019444!
        Me.Label226.Name = "Label226"
        Me.Label226.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label226.Text = "62"
        Me.Label226.Top = 7.177001!
        Me.Label226.Width = 0.39375!
        '
        'Label227
        '
        Me.Label227.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label227.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label227.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label227.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label227.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label227.Height = 0.1965278!
        Me.Label227.HyperLink = Nothing
        Me.Label227.Left = 5.413195!
        Me.Label227.Name = "Label227"
        Me.Label227.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label227.Text = "Label227"
        Me.Label227.Top = 7.177001!
        Me.Label227.Width = 1.673611!
        '
        'Label228
        '
        Me.Label228.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label228.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label228.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label228.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label228.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label228.Height = 0.1972222!
        Me.Label228.HyperLink = Nothing
        Me.Label228.Left = 0.0!
        Me.Label228.Name = "Label228"
        Me.Label228.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label228.Text = "aprēķ. priekšnodoklis saskaņā ar likuma 10.panta 1.daļas 3.punktu(izņemot 64.rind" & _
    "u)"
        Me.Label228.Top = 7.373528!
        Me.Label228.Width = 5.019444!
        '
        'Label229
        '
        Me.Label229.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label229.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label229.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label229.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label229.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label229.Height = 0.1972222!
        Me.Label229.HyperLink = Nothing
        Me.Label229.Left = 5.019444!
        Me.Label229.Name = "Label229"
        Me.Label229.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label229.Text = "63"
        Me.Label229.Top = 7.373528!
        Me.Label229.Width = 0.39375!
        '
        'Label230
        '
        Me.Label230.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label230.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label230.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label230.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label230.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label230.Height = 0.1972222!
        Me.Label230.HyperLink = Nothing
        Me.Label230.Left = 5.413195!
        Me.Label230.Name = "Label230"
        Me.Label230.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label230.Text = "Label230"
        Me.Label230.Top = 7.373528!
        Me.Label230.Width = 1.673611!
        '
        'Label231
        '
        Me.Label231.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label231.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label231.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label231.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label231.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label231.Height = 0.1965278!
        Me.Label231.HyperLink = Nothing
        Me.Label231.Left = 0.0!
        Me.Label231.Name = "Label231"
        Me.Label231.Style = "font-size: 9pt; vertical-align: middle; ddo-char-set: 186"
        Me.Label231.Text = "aprēķinātais priekšnodoklis par precēm un pakalp.,kas saņemti no ES dalībvalstīm"
        Me.Label231.Top = 7.570751!
        Me.Label231.Width = 5.019444!
        '
        'Label232
        '
        Me.Label232.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label232.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label232.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label232.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label232.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label232.Height = 0.1965278!
        Me.Label232.HyperLink = Nothing
        Me.Label232.Left = 5.019444!
        Me.Label232.Name = "Label232"
        Me.Label232.Style = "font-size: 9pt; font-weight: bold; text-align: center; vertical-align: middle; dd" & _
    "o-char-set: 186"
        Me.Label232.Text = "64"
        Me.Label232.Top = 7.570751!
        Me.Label232.Width = 0.39375!
        '
        'Label233
        '
        Me.Label233.Border.BottomColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label233.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.LeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label233.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.RightColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label233.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Border.TopColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label233.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
        Me.Label233.Height = 0.1965278!
        Me.Label233.HyperLink = Nothing
        Me.Label233.Left = 5.413195!
        Me.Label233.Name = "Label233"
        Me.Label233.Style = "font-size: 9pt; text-align: right; vertical-align: middle; ddo-char-set: 186"
        Me.Label233.Text = "Label233"
        Me.Label233.Top = 7.570751!
        Me.Label233.Width = 1.673611!
        '
        'Label234
        '
        Me.Label234.Height = 0.1972222!
        Me.Label234.HyperLink = Nothing
        Me.Label234.Left = 0.3149607!
        Me.Label234.Name = "Label234"
        Me.Label234.Style = "font-size: 9pt; ddo-char-set: 186"
        Me.Label234.Text = "Aizpilda VID amatpersona"
        Me.Label234.Top = 8.323636!
        Me.Label234.Width = 1.575!
        '
        'Label235
        '
        Me.Label235.Height = 0.1972222!
        Me.Label235.HyperLink = Nothing
        Me.Label235.Left = 5.925378!
        Me.Label235.Name = "Label235"
        Me.Label235.Style = "font-size: 9pt; text-align: center; ddo-char-set: 186"
        Me.Label235.Text = "Saņemts VID"
        Me.Label235.Top = 8.323636!
        Me.Label235.Width = 1.18125!
        '
        'Line85
        '
        Me.Line85.Height = 0!
        Me.Line85.Left = 0.3149607!
        Me.Line85.LineWeight = 1.0!
        Me.Line85.Name = "Line85"
    End Sub

End Class
End Namespace
