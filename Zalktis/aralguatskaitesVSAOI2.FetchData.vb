' Builds a printed report by pulling rows one at a time from the form frmalguatskaitesVSAOI,
' instead of from a bound data source. On each FetchData event, the form's selected tab (index 0
' to 8) picks which of the nine grids IGrid1 to IGrid9 to read. The cells of the current row are
' then copied into report fields "1" to "11", with field "1" holding the 1-based row number, and
' the shared row cursor moves forward. Tab 8 fills only fields "1" to "8". Any runtime error is
' passed to ErrorSystem.Kluda together with the numbered line label from Erl, and then EOF is set
' so the report stops. ReportStart applies a portrait layout through arDruka.arSetPortrets before
' any rows are fetched.
Imports Zalktis.Zalktis_Citi

Partial Public Class aralguatskaitesVSAOI2
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Zero-based row cursor into whichever grid the selected tab picks, shared by all FetchData
    ''' calls of this report instance and starting at the Integer default of 0. Each call first
    ''' compares it with Rows.Count - 1 and only reads and advances when a row remains. For a grid
    ''' of 3 rows, calls with values 0, 1 and 2 emit rows numbered 1, 2 and 3, and the fourth call
    ''' sees 3 &gt; 2 and sets EOF. For an empty grid, 0 &gt; -1 on the first call, so no rows
    ''' print. It is only incremented, never reset, in this class.
    ''' </summary>
    Private vsaoCount As Integer

    '******************************************************************************************************************************************   
    ' Nolasīs datus no izvēlētās cilnes tabulas un pievienos tos atskaitei
    '******************************************************************************************************************************************
    Private Sub aralguatskaitesVSAOI2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo 9030
20:
30:     eArgs.EOF = False

        '*************************************************************************************************
        '*   Kopsavilkums
        '*************************************************************************************************
100:    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 0 Then
110:        If vsaoCount > frmalguatskaitesVSAOI.IGrid1.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub
150:        Fields.Item("1").Value = vsaoCount + 1
160:        Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, "PK").Value
170:        Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, "VU").Value
180:        Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 2).Value
190:        Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 3).Value
200:        Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 4).Value
210:        Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 5).Value
220:        Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 6).Value
230:        Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, 7).Value
240:        Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, "OivDatums").Value
241:        Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid1.Cells(vsaoCount, "Stundas").Value


250:        vsaoCount = vsaoCount + 1

        Else
            '*************************************************************************************************
            '*   Saderīgie
            '*************************************************************************************************
260:
270:        If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 1 Then
280:            If vsaoCount > frmalguatskaitesVSAOI.IGrid2.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub
310:            Fields.Item("1").Value = vsaoCount + 1
320:            Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, "PK").Value
330:            Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, "VU").Value
340:            Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 2).Value
350:            Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 3).Value
360:            Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 4).Value
370:            Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 5).Value
380:            Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 6).Value
390:            Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, 7).Value
400:            Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, "OivDatums").Value
401:            Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid2.Cells(vsaoCount, "Stundas").Value
410:            vsaoCount = vsaoCount + 1
420:        Else
            '*************************************************************************************************
            '*   Nesaderīgie
            '*************************************************************************************************
430:            If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 2 Then
440:                If vsaoCount > frmalguatskaitesVSAOI.IGrid3.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub
470:                Fields.Item("1").Value = vsaoCount + 1
480:                Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, "PK").Value
490:                Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, "VU").Value
500:                Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 2).Value
510:                Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 3).Value
520:                Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 4).Value
530:                Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 5).Value
540:                Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 6).Value
550:                Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, 7).Value
560:                Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, "OivDatums").Value
561:                Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid3.Cells(vsaoCount, "Stundas").Value
570:                vsaoCount = vsaoCount + 1
580:            Else
                    '*************************************************************************************************
                    '*   Iespējamie
                    '*************************************************************************************************
590:                If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 3 Then
600:                    If vsaoCount > frmalguatskaitesVSAOI.IGrid4.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub
630:                    Fields.Item("1").Value = vsaoCount + 1
640:                    Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, "PK").Value
650:                    Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, "VU").Value
660:                    Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 2).Value
670:                    Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 3).Value
680:                    Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 4).Value
690:                    Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 5).Value
700:                    Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 6).Value
710:                    Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, 7).Value
720:                    Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, "OivDatums").Value
721:                    Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid4.Cells(vsaoCount, "Stundas").Value
730:                    vsaoCount = vsaoCount + 1
740:                Else
                        '*************************************************************************************************
                        '*   Atvasinātie
                        '*************************************************************************************************
780:                    If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 4 Then

790:                        If vsaoCount > frmalguatskaitesVSAOI.IGrid5.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub

830:                        Fields.Item("1").Value = vsaoCount + 1
840:                        Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, "PK").Value
850:                        Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, "VU").Value
860:                        Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 2).Value
870:                        Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 3).Value
880:                        Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 4).Value
890:                        Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 5).Value
900:                        Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 6).Value
910:                        Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, 7).Value
920:                        Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, "OivDatums").Value
921:                        Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid5.Cells(vsaoCount, "Stundas").Value
930:                        vsaoCount = vsaoCount + 1
                        '*************************************************************************************************
                        '*   Nenoteiktie KK
                        '*************************************************************************************************
980:                    ElseIf frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 5 Then
990:                        If vsaoCount > frmalguatskaitesVSAOI.IGrid6.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub

1030:                        Fields.Item("1").Value = vsaoCount + 1
1040:                        Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, "PK").Value
1050:                        Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, "VU").Value
1060:                        Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 2).Value
1070:                        Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 3).Value
1080:                        Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 4).Value
1090:                        Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 5).Value
1100:                        Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 6).Value
1110:                        Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, 7).Value
1120:                        Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, "OivDatums").Value
1121:                        Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid6.Cells(vsaoCount, "Stundas").Value
1130:                        vsaoCount = vsaoCount + 1
1140:                    Else
                            '*************************************************************************************************
                            '*   Neatpazīti
                            '*************************************************************************************************
1150:                        If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 6 Then
1160:                            If vsaoCount > frmalguatskaitesVSAOI.IGrid7.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub
1190:                            Fields.Item("1").Value = vsaoCount + 1
1200:                            Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, "PK").Value
1210:                            Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, "VU").Value
1220:                            Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 2).Value
1230:                            Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 3).Value
1240:                            Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 4).Value
1250:                            Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 5).Value
1260:                            Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 6).Value
1270:                            Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, 7).Value
1280:                            Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, "OivDatums").Value
1291:                            Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid7.Cells(vsaoCount, "Stundas").Value
1300:                            vsaoCount = vsaoCount + 1
1340:                        Else
                                '*************************************************************************************************
                                '*   Nepieviešami
                                '*************************************************************************************************
1350:                            If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 7 Then

1360:                                If vsaoCount > frmalguatskaitesVSAOI.IGrid8.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub

1390:                                Fields.Item("1").Value = vsaoCount + 1
1400:                                Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, "PK").Value
1410:                                Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, "VU").Value
1420:                                Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 2).Value
1430:                                Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 3).Value
1440:                                Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 4).Value
1450:                                Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 5).Value
1460:                                Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 6).Value
1470:                                Fields.Item("9").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, 7).Value
1480:                                Fields.Item("10").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, "OivDatums").Value
1491:                                Fields.Item("11").Value = frmalguatskaitesVSAOI.IGrid8.Cells(vsaoCount, "Stundas").Value
1500:                                vsaoCount = vsaoCount + 1
1540:                            Else
                                    '*************************************************************************************************
                                    '*   Nepieviešami - novecojuši
                                    '*************************************************************************************************

1550:                                If frmalguatskaitesVSAOI.TabControl1.SelectedIndex = 8 Then
1560:                                    If vsaoCount > frmalguatskaitesVSAOI.IGrid9.Rows.Count - 1 Then eArgs.EOF = True : Exit Sub

1590:                                    Fields.Item("1").Value = vsaoCount + 1
1600:                                    Fields.Item("2").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, "PK").Value
1610:                                    Fields.Item("3").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, "VU").Value
1620:                                    Fields.Item("4").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, 2).Value
1630:                                    Fields.Item("5").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, 3).Value
1640:                                    Fields.Item("6").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, 4).Value
1650:                                    Fields.Item("7").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, 5).Value
1660:                                    Fields.Item("8").Value = frmalguatskaitesVSAOI.IGrid9.Cells(vsaoCount, 6).Value
1670:
1680:
1691:
1700:                                    vsaoCount = vsaoCount + 1
1740:                                End If
1750:                            End If
1760:                        End If
1770:                    End If
1780:                End If
1790:            End If
1800:        End If
1820:    End If

9000:   Exit Sub

9030:   ErrorSystem.Kluda("aralguatskaitesVSAOI2", "aralguatskaitesVSAOI_FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

    End Sub

    '******************************************************************************************************************************************
    ' Iestatīs izdrukai portreta izkārtojumu
    '******************************************************************************************************************************************
    Private Sub aralguatskaitesVSAOI2_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo 9030

100:    arDruka.arSetPortrets(Me)

9000:   Exit Sub

9030:   ErrorSystem.Kluda("aralguatskaitesVSAOI2", "aralguatskaitesVSAOI1_ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub

End Class
