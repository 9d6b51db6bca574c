' Applies a shared A4 page setup, portrait or landscape, to ActiveReports section reports. On even
' build numbers it also adds a centered, zoomed watermark chosen by Sistēmdati.DemoID. Both setup
' routines return True on success, or log through Kluda and return False. GetGcImageFromAppFolder
' supplies the watermark image, and any exception it throws lands in the calling routine's
' handler.
Imports Zalktis.Zalktis_DB

Namespace Zalktis_Citi
Class arDruka
    ''' <summary>
    ''' Sizes are in inches: 8.26 by 11.69 is A4, and the margins are about 1 cm at top and bottom
    ''' and 2 cm on the left. Print width = 8.26 − 0.7874 − 0 − 0.1 ≈ 7.37.
    ''' </summary>
    Friend Shared Function arSetPortrets(frm As GrapeCity.ActiveReports.SectionReport) As Boolean
        '10:
        On Error GoTo L0
        '11:
        arSetPortrets = False
        '100:
        '110:
        frm.Document.Printer.PrinterName = ""
        '120:
        frm.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.A4
        '130:
        frm.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        '140:
        frm.PageSettings.PaperWidth = 8.26!
        '150:
        frm.PageSettings.PaperHeight = 11.69!
        '160:
        frm.PageSettings.Margins.Top = 0.394100726!
        '170:
        frm.PageSettings.Margins.Bottom = 0.3940868!
        '180:
        frm.PageSettings.Margins.Left = 0.787401676!
        '190:
        frm.PageSettings.Margins.Right = 0!
        '200:
        frm.PrintWidth = frm.PageSettings.PaperWidth - frm.PageSettings.Margins.Left - frm.PageSettings.Margins.Right - 0.1!
        '210:
        If Int((My.Application.Info.Version.Build) / 2) = (My.Application.Info.Version.Build) / 2 Then
            ' Reached only for even build numbers: build 42 gives Int(21) = 21, while build 43
            ' compares 21 with 21.5. DemoID values other than these two cases leave the report
            ' without a watermark.
            Select Case Sistēmdati.DemoID
                Case ProgrammTips.Demo
                    '220:
                    frm.Watermark = GetGcImageFromAppFolder("demo.png")
                    '230:
                    frm.WatermarkAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.Center
                    '240:
                    frm.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
                Case ProgrammTips.Apmācību
                    frm.Watermark = GetGcImageFromAppFolder("apmaciba.png")
                    '241:
                    frm.WatermarkAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.Center
                    '242:
                    frm.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
                    '250:
            End Select
            '251:
        End If
        '260:
        arSetPortrets = True
Izbēgt:
        '9000:
        Exit Function
' Any failure, including a missing watermark image, is logged with the report's Name, and the
' result stays False.
L0:

        '9030:
        Kluda("Zalktis_Citi", "arSetPortrets " & frm.Name, Erl, Err.Number, Err.Source, Err.Description)
        '9040:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Landscape version of arSetPortrets with the margins changed to 2 cm top and 1 cm bottom and
    ''' left. PaperHeight is not set here, so the width comes from the report's current page height;
    ''' with 11.69 it is 11.69 − 0.394 − 0 − 0.1 ≈ 11.20.
    ''' </summary>
    Friend Shared Function arSetAinava(frm As GrapeCity.ActiveReports.SectionReport) As Boolean
        '10:
        On Error GoTo Izbēgt
        arSetAinava = False
        '100:
        '110:
        frm.Document.Printer.PrinterName = ""
        '120:
        '121:
        frm.PageSettings.PaperKind = GrapeCity.ActiveReports.Printing.PaperKind.A4
        '130:
        frm.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        '141:
        '150:
        '160:
        frm.PageSettings.Margins.Top = 0.787401676!
        '170:
        frm.PageSettings.Margins.Bottom = 0.394100726!
        '180:
        frm.PageSettings.Margins.Left = 0.394100726!
        '190:
        frm.PageSettings.Margins.Right = 0!
        '200:
        frm.PrintWidth = frm.PageSettings.PaperHeight - frm.PageSettings.Margins.Left - frm.PageSettings.Margins.Right - 0.1!
        '210:
        If Int((My.Application.Info.Version.Build) / 2) = (My.Application.Info.Version.Build) / 2 Then
            Select Case Sistēmdati.DemoID
                Case ProgrammTips.Demo
                    frm.Watermark = GetGcImageFromAppFolder("demo.png")
                    '230:
                    frm.WatermarkAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.Center
                    '240:
                    frm.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
                Case ProgrammTips.Apmācību
                    frm.Watermark = GetGcImageFromAppFolder("apmaciba.png")
                    '241:
                    frm.WatermarkAlignment = GrapeCity.ActiveReports.SectionReportModel.PictureAlignment.Center
                    '242:
                    frm.WatermarkSizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
                    '250:
            End Select
        End If
        '260:
        arSetAinava = True
        '9000:
        Exit Function
' Here Izbēgt is the error handler and is reached only through On Error GoTo; the success path
' leaves at the Exit Function above it.
Izbēgt:

        '9030:
        Kluda("Zalktis_Citi", "arSetAinava", Erl, Err.Number, Err.Source, Err.Description)
        '9040:
        Err.Clear()
    End Function
    ''' <summary>
    ''' First tries the embedded resource ikonas.demo. fileName is used only when that lookup throws
    ''' or does not yield a System.Drawing.Image.
    ''' </summary>
    Friend Shared Function GetGcImageFromAppFolder(ByVal fileName As String) As GrapeCity.ActiveReports.Document.Drawing.Image
        Dim obj As Object = Nothing
        Try
            obj = My.Resources.ikonas.demo
        Catch
            obj = Nothing
        End Try
        If obj IsNot Nothing AndAlso TypeOf obj Is System.Drawing.Image Then
            Using ms As New System.IO.MemoryStream()
                DirectCast(obj, System.Drawing.Image).Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                ' The resource bitmap is re-encoded as PNG into memory, and the stream is rewound
                ' to 0 so FromStream reads it from the start.
                ms.Position = 0
                Return GrapeCity.ActiveReports.Document.Drawing.Image.FromStream(ms)
            End Using
        Else
            Dim fullPath = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, fileName)
            ' A missing file raises FileNotFoundException. The calling arSet routine catches it
            ' through On Error, logs it and returns False.
            If Not System.IO.File.Exists(fullPath) Then Throw New System.IO.FileNotFoundException("Image file not found: " & fileName)
            Using fs As New System.IO.FileStream(fullPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Return GrapeCity.ActiveReports.Document.Drawing.Image.FromStream(fs)
            End Using
        End If
    End Function
End Class
End Namespace
