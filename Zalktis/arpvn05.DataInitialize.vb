' Fills the printed labels of a section report from the current state of the form frmpvn05 and
' from two values read through DatuIegūšana.GetAtslega. The DataInitialize handler splits several
' strings into single characters, one per label, so each character lands in its own box on the
' page. It also copies grid cells, checkbox states and text box contents across. Both handlers log
' errors through ErrorSystem.Kluda using Erl, which depends on the numbered lines, and then return
' with the error cleared, so any labels after the failing line stay unset.
Imports GrapeCity.ActiveReports
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class arpvn05
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Label3 is declared in this part of the class and receives the text of IGrid1 row 25, column
    ''' 4.
    ''' </summary>
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' Reads frmpvn05 directly rather than the report's data source, so the form must still hold
    ''' its values when the report initialises. Mid returns an empty string when the start position
    ''' lies past the end of the text, so a short ComboBox1 value leaves its later digit labels
    ''' blank.
    ''' </summary>
    Private Sub arpvn05_DataInitialize(sender As Object, e As EventArgs)
        Const RoutineName As String = "ActiveReport_DataInitialize"
10:     On Error GoTo ErrorHandler
20:
200:    Label122.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 1, 1)
210:    Label123.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 2, 1)
220:    Label124.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 3, 1)
230:    Label125.Text = Mid(frmpvn05.ComboBox1.Text.Trim, 4, 1)
240:    Select Case frmpvn05.ComboBox2.SelectedIndex
            ' SelectedIndex 0–11 is shifted by one and padded to two digits: index 2 becomes "03",
            ' so Label127 gets "0" and Label128 gets "3". Indexes 12–17 instead tick one of six
            ' labels and leave both digit labels as designed. An index of -1 matches no case, so
            ' nothing is set.
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
250:            Label127.Text = Mid(CStr((frmpvn05.ComboBox2.SelectedIndex + 1).ToString("00")), 1, 1)
251:            Label128.Text = Mid(CStr((frmpvn05.ComboBox2.SelectedIndex + 1).ToString("00")), 2, 1)
            Case 12
252:            Label119.Text = "√"
253:
            Case 13
254:            Label131.Text = "√"
255:
            Case 14
256:            Label133.Text = "√"
257:
            Case 15
258:            Label135.Text = "√"
259:
            Case 16
260:            Label137.Text = "√"
261:
            Case 17
262:            Label139.Text = "√"
263:
        End Select

290:    Dim rindkods As String = DatuIegūšana.GetAtslega("PVN")

300:    Label152.Text = Mid(rindkods, 3, 1)
310:    Label151.Text = Mid(rindkods, 4, 1)
320:    Label150.Text = Mid(rindkods, 5, 1)
330:    Label149.Text = Mid(rindkods, 6, 1)
340:    Label148.Text = Mid(rindkods, 7, 1)
350:    Label147.Text = Mid(rindkods, 8, 1)
360:    Label146.Text = Mid(rindkods, 9, 1)
370:    Label145.Text = Mid(rindkods, 10, 1)
380:    Label144.Text = Mid(rindkods, 11, 1)
390:    Label143.Text = Mid(rindkods, 12, 1)
400:    Label142.Text = Mid(rindkods, 13, 1)

410:    Label280.Text = Mid(rindkods, 3, 1)
420:    Label278.Text = Mid(rindkods, 4, 1)
430:    Label277.Text = Mid(rindkods, 5, 1)
440:    Label276.Text = Mid(rindkods, 6, 1)
450:    Label275.Text = Mid(rindkods, 7, 1)
460:    Label274.Text = Mid(rindkods, 8, 1)
470:    Label273.Text = Mid(rindkods, 9, 1)
480:    Label272.Text = Mid(rindkods, 10, 1)
490:    Label271.Text = Mid(rindkods, 11, 1)
500:    Label270.Text = Mid(rindkods, 12, 1)
510:    Label269.Text = Mid(rindkods, 13, 1)

        ' The two blocks above copy characters 3 to 13 of the "PVN" key, skipping the first two,
        ' into two identical label sets numbered downward. A key shorter than 13 characters leaves
        ' the trailing labels empty.
        Label158.Text = DatuIegūšana.GetAtslega("Company")

        ' Each IGrid1 row feeds one label: rows 0–13 use column 2, rows 14–19 use column 6, and
        ' rows 20–25 use column 4.
        Label161.Text = frmpvn05.IGrid1.Cells(0, 2).Text
        Label164.Text = frmpvn05.IGrid1.Cells(1, 2).Text
        Label169.Text = frmpvn05.IGrid1.Cells(2, 2).Text
        Label170.Text = frmpvn05.IGrid1.Cells(3, 2).Text
        Label173.Text = frmpvn05.IGrid1.Cells(4, 2).Text
        Label176.Text = frmpvn05.IGrid1.Cells(5, 2).Text
        Label179.Text = frmpvn05.IGrid1.Cells(6, 2).Text
        Label182.Text = frmpvn05.IGrid1.Cells(7, 2).Text
        Label185.Text = frmpvn05.IGrid1.Cells(8, 2).Text
        Label188.Text = frmpvn05.IGrid1.Cells(9, 2).Text
        Label191.Text = frmpvn05.IGrid1.Cells(10, 2).Text
        Label194.Text = frmpvn05.IGrid1.Cells(11, 2).Text
        Label197.Text = frmpvn05.IGrid1.Cells(12, 2).Text
        Label200.Text = frmpvn05.IGrid1.Cells(13, 2).Text
        Label203.Text = frmpvn05.IGrid1.Cells(14, 6).Text
        Label206.Text = frmpvn05.IGrid1.Cells(15, 6).Text
        Label209.Text = frmpvn05.IGrid1.Cells(16, 6).Text
        Label212.Text = frmpvn05.IGrid1.Cells(17, 6).Text
        Label215.Text = frmpvn05.IGrid1.Cells(18, 6).Text
        Label218.Text = frmpvn05.IGrid1.Cells(19, 6).Text
        Label221.Text = frmpvn05.IGrid1.Cells(20, 4).Text
        Label224.Text = frmpvn05.IGrid1.Cells(21, 4).Text
        Label227.Text = frmpvn05.IGrid1.Cells(22, 4).Text
        Label230.Text = frmpvn05.IGrid1.Cells(23, 4).Text
        Label233.Text = frmpvn05.IGrid1.Cells(24, 4).Text
        Label3.Text = frmpvn05.IGrid1.Cells(25, 4).Text

        ' Rows 27–29 fill one label from column 4 and one from column 6, row 30 uses only column
        ' 4, and row 31 uses only column 6. A row the grid lacks raises an error, which skips
        ' every later assignment.
        Label284.Text = frmpvn05.IGrid1.Cells(26, 4).Text
        Label290.Text = frmpvn05.IGrid1.Cells(27, 4).Text
        Label291.Text = frmpvn05.IGrid1.Cells(27, 6).Text
        Label306.Text = frmpvn05.IGrid1.Cells(28, 4).Text
        Label307.Text = frmpvn05.IGrid1.Cells(28, 6).Text
        Label308.Text = frmpvn05.IGrid1.Cells(29, 4).Text
        Label309.Text = frmpvn05.IGrid1.Cells(29, 6).Text
        Label310.Text = frmpvn05.IGrid1.Cells(30, 4).Text
        Label311.Text = frmpvn05.IGrid1.Cells(31, 6).Text

        ' The label gets an "X" mark or an empty string, so a previous value never carries over.
        If (frmpvn05.CheckBox1.Checked = True) Then
            Label337.Text = "X"
        Else
            Label337.Text = ""
        End If

        ' IGrid2 is copied column by column over six rows. The label numbers interleave, so row 0
        ' fills Label319, Label320 and Label321 in turn.
        Label319.Text = frmpvn05.IGrid2.Cells(0, 0).Text
        Label322.Text = frmpvn05.IGrid2.Cells(1, 0).Text
        Label325.Text = frmpvn05.IGrid2.Cells(2, 0).Text
        Label328.Text = frmpvn05.IGrid2.Cells(3, 0).Text
        Label331.Text = frmpvn05.IGrid2.Cells(4, 0).Text
        Label334.Text = frmpvn05.IGrid2.Cells(5, 0).Text

        Label320.Text = frmpvn05.IGrid2.Cells(0, 1).Text
        Label323.Text = frmpvn05.IGrid2.Cells(1, 1).Text
        Label326.Text = frmpvn05.IGrid2.Cells(2, 1).Text
        Label329.Text = frmpvn05.IGrid2.Cells(3, 1).Text
        Label332.Text = frmpvn05.IGrid2.Cells(4, 1).Text
        Label335.Text = frmpvn05.IGrid2.Cells(5, 1).Text

        Label321.Text = frmpvn05.IGrid2.Cells(0, 2).Text
        Label324.Text = frmpvn05.IGrid2.Cells(1, 2).Text
        Label327.Text = frmpvn05.IGrid2.Cells(2, 2).Text
        Label330.Text = frmpvn05.IGrid2.Cells(3, 2).Text
        Label333.Text = frmpvn05.IGrid2.Cells(4, 2).Text
        Label336.Text = frmpvn05.IGrid2.Cells(5, 2).Text

        If (frmpvn05.CheckBox2.Checked = True) Then
            Label343.Text = "X"
        Else
            Label343.Text = ""
        End If

        Label346.Text = frmpvn05.TextBox1.Text
        ' TextBox2 is split into 21 single-character labels. Characters past the 21st are not
        ' printed, and shorter text leaves the trailing boxes blank.
        Label348.Text = Mid(frmpvn05.TextBox2.Text, 1, 1)
        Label349.Text = Mid(frmpvn05.TextBox2.Text, 2, 1)
        Label350.Text = Mid(frmpvn05.TextBox2.Text, 3, 1)
        Label351.Text = Mid(frmpvn05.TextBox2.Text, 4, 1)
        Label352.Text = Mid(frmpvn05.TextBox2.Text, 5, 1)
        Label353.Text = Mid(frmpvn05.TextBox2.Text, 6, 1)
        Label354.Text = Mid(frmpvn05.TextBox2.Text, 7, 1)
        Label355.Text = Mid(frmpvn05.TextBox2.Text, 8, 1)
        Label356.Text = Mid(frmpvn05.TextBox2.Text, 9, 1)
        Label357.Text = Mid(frmpvn05.TextBox2.Text, 10, 1)
        Label358.Text = Mid(frmpvn05.TextBox2.Text, 11, 1)
        Label359.Text = Mid(frmpvn05.TextBox2.Text, 12, 1)
        Label360.Text = Mid(frmpvn05.TextBox2.Text, 13, 1)
        Label361.Text = Mid(frmpvn05.TextBox2.Text, 14, 1)
        Label362.Text = Mid(frmpvn05.TextBox2.Text, 15, 1)
        Label363.Text = Mid(frmpvn05.TextBox2.Text, 16, 1)
        Label364.Text = Mid(frmpvn05.TextBox2.Text, 17, 1)
        Label365.Text = Mid(frmpvn05.TextBox2.Text, 18, 1)
        Label366.Text = Mid(frmpvn05.TextBox2.Text, 19, 1)
        Label367.Text = Mid(frmpvn05.TextBox2.Text, 20, 1)
        Label368.Text = Mid(frmpvn05.TextBox2.Text, 21, 1)

        Label369.Text = frmpvn05.TextBox3.Text
        Label371.Text = frmpvn05.TextBox4.Text
        Label373.Text = frmpvn05.TextBox5.Text
        Label375.Text = frmpvn05.TextBox6.Text

        ' In the "dd.MM.yyyy" text, positions 3 and 6 are the literal dots and are skipped.
        ' Positions 1–2 hold the day, 4–5 the month and 7–10 the year, and they go to Label384
        ' down through Label377.
        Label384.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 1, 1)
        Label383.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 2, 1)
        Label382.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 4, 1)
        Label381.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 5, 1)
        Label380.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 7, 1)
        Label379.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 8, 1)
        Label378.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 9, 1)
        Label377.Text = Mid(frmpvn05.DateTimePicker2.Value.ToString("dd.MM.yyyy"), 10, 1)
        Label388.Text = Dažādi.ZalktisVersija()

9000:   Exit Sub

' Logs the declaring type and method name, the routine constant, the failing line from Erl, and
' the error number, source and description. It then clears the error and falls through to End Sub,
' so the report keeps the labels filled before the failure.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, RoutineName, CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetPortrets when it starts, and logs any error the same way
    ''' as the data handler.
    ''' </summary>
    Private Sub arpvn05_ReportStart(sender As Object, e As EventArgs)
        Const RoutineName As String = "ReportStart"
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, RoutineName, CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
