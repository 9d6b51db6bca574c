' Builds a monthly report XML file from eight on-screen grids and writes it to a new file chosen
' by the user, for import into VID EDS. Each grid becomes one TabN section. The single method
' first asks for confirmation and a file name that does not exist yet. It then streams the
' document from top to bottom through one XmlTextWriter, so the order of the Write calls is
' exactly the order of elements in the file. Header values come from the form's date picker and
' from stored company keys, and each grid row becomes an R element built from fixed column keys.
' If a step throws after the writer exists, the partly written file is closed, deleted and the
' error is logged.
Imports System.Xml
Imports System.IO
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_Ex.Logs.Channels
Imports Zalktis.Zalktis_Ex.Logs
Imports Zalktis.Zalktis_C.KlasifikatoruIzvele.Ar_vardu

Partial Friend Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

#Region "Eksportēt failu uz VID EDS"

    ''' <summary>
    ''' Runs the whole export with modal prompts. It returns early without touching the disk if the
    ''' user declines, gives no name, or picks an existing file. An exception is caught here and
    ''' only logged, so callers get no signal of failure beyond the log record.
    ''' </summary>
    Private Sub Eksport_To_VIDEDS_2025()
        Dim Line As Integer
        Dim FileName As String = ""
        ' Declared before the Try so the Catch block can test whether the writer was created, and
        ' only then close it and delete the partial file.
        Dim xmlFile As XmlTextWriter = Nothing
        Try
            Line = 19

            Line = 111
            ' Answering No ends the method before any file dialog or disk access.
            If MessageBox.Show("Vai izveidot eksportējamo failu uz VID EDS ?", ZalktisVersija, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Line = 112
                Line = 114
                Exit Sub
            End If
            Line = 160
            ' The dialog is opened with an empty default name. An empty result is treated as no
            ' name given.
            FileName = FailuSistēma.GetNewSaveFile("Eksportējamā faila veidošana uz VID EDS", "*.xml", "VID EDS datu faila formāts(*.xml)|*.xml", "")
            Line = 170
            If FileName = "" Then
                Line = 171
                MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Line = 172
                Exit Sub
            End If
            Line = 180
            Line = 190
            ' An existing file is rejected, not overwritten, so each run for the same period needs
            ' a new name. It also means the delete in the Catch block targets the file this run
            ' has just created.
            If File.Exists(FileName) Then
                Line = 200
                MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Line = 210
                Exit Sub
            End If
            Line = 2090
            ' Creating the writer creates the file at once. From here on, a failure leaves a file
            ' on disk that the Catch block must remove. The UTF8 encoding instance writes a
            ' byte-order mark, and the declaration names utf-8.
            xmlFile = New XmlTextWriter(FileName, System.Text.Encoding.UTF8)
            Line = 2110
            ' The XML declaration must be written before the root element.
            xmlFile.WriteStartDocument()
            Line = 2120
            ' The root element DokDDZv5 stays open until the WriteEndElement near the end. Every
            ' header element and TabN section below is written as its child.
            xmlFile.WriteStartElement("DokDDZv5")
            Line = 2130
            ' The namespace declarations are written as plain attributes with the xmlns prefix,
            ' declaring xsi and xsd on the root. No element written below uses either prefix.
            xmlFile.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
            Line = 2140
            xmlFile.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")
            Line = 2150
            ' Year and month are Integers passed where a String is expected, so they are converted
            ' implicitly with no padding: March is written as 3, not 03. The picker's day and time
            ' are ignored.
            xmlFile.WriteElementString("ParskGads", DateTimePicker1.Value.Year)
            Line = 2160
            xmlFile.WriteElementString("ParskMen", DateTimePicker1.Value.Month)
            Line = 2170
            ' The NMR key is fetched twice, once for the length test and once for the value. When
            ' it is empty the user is warned, but the export goes on and NmrKods is left out of
            ' the file. Strings.Right keeps only the last 11 characters of the checked text, so a
            ' 13-character value loses its first two characters and a shorter value is kept whole.
            If Zalktis_DB.DatuIegūšana.GetAtslega("NMR").Length > 0 Then
                xmlFile.WriteElementString("NmrKods", Strings.Right(xmlTekstaParbaude(Zalktis_DB.DatuIegūšana.GetAtslega("NMR")), 11))
            Else
                MessageBox.Show("Galvenajos parametros nav ievadīts uzņēmuma nodokļu maksātāja numurs!" + vbCrLf + "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Line = 2220
            ' Same pattern as NmrKods: a missing phone only warns and leaves out Talrunis.
            ' Otherwise the checked text is cut to its first 20 characters with Strings.Left.
            If Zalktis_DB.DatuIegūšana.GetAtslega("Phone").Length > 0 Then
                xmlFile.WriteElementString("Talrunis", Strings.Left(xmlTekstaParbaude(Zalktis_DB.DatuIegūšana.GetAtslega("Phone")), 20))
            Else
                MessageBox.Show("Galvenajos parametros nav ievadīts tālruņa numurs!" + vbCrLf + "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Line = 2300
            ' Tabula 1 - I grupa 
            xmlFile.WriteStartElement("Tab1")
            Line = 2320
            ' Writes one R element per grid row, in grid order. An empty grid gives For 0 To -1,
            ' so the loop body never runs and Tab1 is written as an empty element. Cells are read
            ' by column key, so renaming a grid column key breaks the matching lookup in every
            ' table that uses it.
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Line = 2330
                xmlFile.WriteStartElement("R")
                Line = 2350
                ' Dashes are removed and surrounding spaces trimmed, so 123456-12345 becomes
                ' 12345612345. All other characters pass through unchanged.
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid1.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 2360
                ' The name is checked first and truncated afterwards, so the 120-character cap
                ' applies to the checked text, not the raw cell.
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid1.Cells(i, "VU").Value)), 120))
                Line = 2370
                ' Each table writes its own fixed Statuss code. Tab1 and Tab4 share one code, and
                ' each other table has its own.
                xmlFile.WriteElementString("Statuss", "DN")
                Line = 2380
                ' Columns 2 through 7 hold the amounts. Each is passed as the raw cell value to
                ' xmlCiparuParbaude, and the result is written as it is.
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid1.Cells(i, "2").Value))
                Line = 2390
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid1.Cells(i, "3").Value))
                Line = 2400
                ' In this table the corrected amounts are optional. Columns 4 and 5 are written
                ' only when non-zero, so a zero correction produces no element rather than a 0.
                ' CDec of a blank cell value (Nothing) gives 0, but text that cannot convert
                ' throws and aborts the whole export through the Catch block.
                If CDec(IGrid1.Cells(i, "4").Value) <> 0 Then xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid1.Cells(i, "4").Value))
                Line = 2410
                If CDec(IGrid1.Cells(i, "5").Value) <> 0 Then xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid1.Cells(i, "5").Value))
                Line = 2420
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid1.Cells(i, "6").Value))
                Line = 2430
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 2440
                ' IIf yields the Integer 1 when column 7 is positive and 0 otherwise, including
                ' for negative values. The result is written as the text 1 or 0.
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid1.Cells(i, "7").Value) > 0, 1, 0))
                Line = 2450
                ' Uses the same positive test as the flag above, so RiskaNodeva appears exactly
                ' when the flag is 1.
                If CDec(IGrid1.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid1.Cells(i, "7").Value))
                Line = 2460
                ' Only cells that IsDate accepts produce IemaksuDatums; any other value leaves the
                ' element out. The date is rewritten as year-month-day with a fixed midnight time
                ' appended, so any time part in the cell is dropped.
                If IsDate(IGrid1.Cells(i, "OivDatums").Value) Then
                    Line = 2470
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid1.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 2480
                End If
                Line = 2490
                ' Hours are written only when IsNumeric accepts the cell. Val followed by CInt
                ' rounds to a whole number, with ties going to the even neighbour: 7.5 is written
                ' as 8 and 6.5 as 6.
                If IsNumeric(IGrid1.Cells(i, "Stundas").Value) Then
                    Line = 2500
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid1.Cells(i, "Stundas").Value)))))
                    Line = 2510
                End If
                ' Only the exact text Jā, including case and the accented letter, gives true. A
                ' blank, null or any other value gives false, because Convert.ToString turns
                ' Nothing into an empty string.
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid1.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 2520
                ' Closes this row's R. Start and end calls must pair in order, or the following
                ' elements would be nested under the wrong parent.
                xmlFile.WriteEndElement()
                Line = 2521
            Next
            Line = 2600
            xmlFile.WriteEndElement()

            Line = 2670

            Line = 2680
            xmlFile.WriteStartElement("Tab2")
            Line = 2700
            ' Tab2 differs from Tab1 in writing PrecizetieIenakumi, PrecizetasIemaksas and
            ' RiskaNodeva for every row, so zero amounts appear as elements here. It also uses its
            ' own Statuss code.
            For i As Integer = 0 To IGrid2.Rows.Count - 1
                Line = 2710
                xmlFile.WriteStartElement("R")
                Line = 2730
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid2.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 2740
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid2.Cells(i, "VU").Value)), 120))
                Line = 2750
                xmlFile.WriteElementString("Statuss", "DI")
                Line = 2760
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid2.Cells(i, "2").Value))
                Line = 2770
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid2.Cells(i, "3").Value))
                Line = 2780
                xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid2.Cells(i, "4").Value))
                Line = 2790
                xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid2.Cells(i, "5").Value))
                Line = 2800
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid2.Cells(i, "6").Value))
                Line = 2810
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 2820
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid2.Cells(i, "7").Value) > 0, 1, 0))
                Line = 2830
                ' Written whatever the sign of column 7, so a row can carry a RiskaNodeva of zero
                ' next to a flag of 0.
                xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid2.Cells(i, "7").Value))
                Line = 2840
                If IsDate(IGrid2.Cells(i, "OivDatums").Value) Then
                    Line = 2850
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid2.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 2860
                End If
                Line = 2870
                If IsNumeric(IGrid2.Cells(i, "Stundas").Value) Then
                    Line = 2880
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid2.Cells(i, "Stundas").Value)))))
                    Line = 2890
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid2.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 2900
                xmlFile.WriteEndElement()
                Line = 2910
            Next
            Line = 2990
            xmlFile.WriteEndElement()
            Line = 3000

            Line = 3010
            'Tabula 3 - III grupa 
            xmlFile.WriteStartElement("Tab3")
            Line = 3030
            ' Tab3 uses the same element set as Tab2, with the corrections and risk amount always
            ' written. It differs only in its source grid and Statuss code.
            For i As Integer = 0 To IGrid3.Rows.Count - 1
                Line = 3040
                xmlFile.WriteStartElement("R")

                Line = 3060
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid3.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 3070
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid3.Cells(i, "VU").Value)), 120))
                Line = 3080
                xmlFile.WriteElementString("Statuss", "DP")
                Line = 3090
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid3.Cells(i, "2").Value))
                Line = 3100
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid3.Cells(i, "3").Value))
                Line = 3110
                xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid3.Cells(i, "4").Value))
                Line = 3120
                xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid3.Cells(i, "5").Value))
                Line = 3130
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid3.Cells(i, "6").Value))
                Line = 3140
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 3150
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid3.Cells(i, "7").Value) > 0, 1, 0))
                Line = 3160
                xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid3.Cells(i, "7").Value))
                Line = 3170
                If IsDate(IGrid3.Cells(i, "OivDatums").Value) Then
                    Line = 3180
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid3.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 3190
                End If
                Line = 3200
                If IsNumeric(IGrid3.Cells(i, "Stundas").Value) Then
                    Line = 3210
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid3.Cells(i, "Stundas").Value)))))
                    Line = 3220
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid3.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 3230
                xmlFile.WriteEndElement()
                Line = 3240
            Next
            Line = 3320
            xmlFile.WriteEndElement()
            Line = 3330

            Line = 3340
            xmlFile.WriteStartElement("Tab4")
            Line = 3360
            ' Tab4 rows carry no income, contribution or correction amounts: after Statuss, the
            ' only amount written is column 6.
            For i As Integer = 0 To IGrid4.Rows.Count - 1
                Line = 3370
                xmlFile.WriteStartElement("R")
                Line = 3390
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid4.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 3400
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid4.Cells(i, "VU").Value)), 120))
                Line = 3410
                xmlFile.WriteElementString("Statuss", "DN")
                Line = 3460
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid4.Cells(i, "6").Value))
                Line = 3470
                ' DarbaVeids comes from the grid's own DarbaVeids column, passed through
                ' xmlTekstaParbaude. Every other table writes the fixed value 1 here.
                xmlFile.WriteElementString("DarbaVeids", xmlTekstaParbaude(CStr(IGrid4.Cells(i, "DarbaVeids").Value)))
                Line = 3480
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid4.Cells(i, "7").Value) > 0, 1, 0))
                Line = 3490
                If CDec(IGrid4.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid4.Cells(i, "7").Value))
                Line = 3500
                If IsDate(IGrid4.Cells(i, "OivDatums").Value) Then
                    Line = 3510
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid4.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 3520
                End If
                Line = 3530
                If IsNumeric(IGrid4.Cells(i, "Stundas").Value) Then
                    Line = 3540
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid4.Cells(i, "Stundas").Value)))))
                    Line = 3550
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid4.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 3560
                xmlFile.WriteEndElement()
                Line = 3570
            Next
            Line = 3650
            xmlFile.WriteEndElement()
            Line = 3700

            xmlFile.WriteStartElement("Tab5")
            Line = 3720
            ' Tab5 through Tab8 follow the Tab1 layout, with optional corrections and an optional
            ' risk amount. They differ only in source grid and Statuss code.
            For i As Integer = 0 To IGrid5.Rows.Count - 1
                Line = 3730
                xmlFile.WriteStartElement("R")
                Line = 3750
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid5.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 3760
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid5.Cells(i, "VU").Value)), 120))
                Line = 3770
                xmlFile.WriteElementString("Statuss", "CN")
                Line = 3780
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid5.Cells(i, "2").Value))
                Line = 3790
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid5.Cells(i, "3").Value))
                Line = 3800
                If CDec(IGrid5.Cells(i, "4").Value) <> 0 Then xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid5.Cells(i, "4").Value))
                Line = 3810
                If CDec(IGrid5.Cells(i, "5").Value) <> 0 Then xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid5.Cells(i, "5").Value))
                Line = 3820
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid5.Cells(i, "6").Value))
                Line = 3830
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 3840
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid5.Cells(i, "7").Value) > 0, 1, 0))
                Line = 3850
                If CDec(IGrid5.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid5.Cells(i, "7").Value))
                Line = 3860
                If IsDate(IGrid5.Cells(i, "OivDatums").Value) Then
                    Line = 3870
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid5.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 3880
                End If
                Line = 3890
                If IsNumeric(IGrid5.Cells(i, "Stundas").Value) Then
                    Line = 3900
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid5.Cells(i, "Stundas").Value)))))
                    Line = 3910
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid5.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 3920
                xmlFile.WriteEndElement()
                Line = 3921
            Next
            Line = 4000
            xmlFile.WriteEndElement()
            Line = 4010

            Line = 4300
            xmlFile.WriteStartElement("Tab6")
            Line = 4320
            For i As Integer = 0 To IGrid6.Rows.Count - 1
                Line = 4330
                xmlFile.WriteStartElement("R")
                Line = 4350
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid6.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 4360
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid6.Cells(i, "VU").Value)), 120))
                Line = 4370
                xmlFile.WriteElementString("Statuss", "CP")
                Line = 4380
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid6.Cells(i, "2").Value))
                Line = 4390
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid6.Cells(i, "3").Value))
                Line = 4400
                If CDec(IGrid6.Cells(i, "4").Value) <> 0 Then xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid6.Cells(i, "4").Value))
                Line = 4410
                If CDec(IGrid6.Cells(i, "5").Value) <> 0 Then xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid6.Cells(i, "5").Value))
                Line = 4420
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid6.Cells(i, "6").Value))
                Line = 4430
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 4440
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid6.Cells(i, "7").Value) > 0, 1, 0))
                Line = 4450
                If CDec(IGrid6.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid6.Cells(i, "7").Value))
                Line = 4460
                If IsDate(IGrid6.Cells(i, "OivDatums").Value) Then
                    Line = 4470
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid6.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 4480
                End If
                Line = 4490
                If IsNumeric(IGrid6.Cells(i, "Stundas").Value) Then
                    Line = 4500
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid6.Cells(i, "Stundas").Value)))))
                    Line = 4510
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid6.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 4520
                xmlFile.WriteEndElement()
                Line = 4521
            Next
            Line = 4600
            xmlFile.WriteEndElement()

            'Tabula 7 - VII grupa 
            Line = 5300
            xmlFile.WriteStartElement("Tab7")
            Line = 5320
            For i As Integer = 0 To IGrid7.Rows.Count - 1
                Line = 5330
                xmlFile.WriteStartElement("R")
                Line = 5350
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid7.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 5360
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid7.Cells(i, "VU").Value)), 120))
                Line = 5370
                xmlFile.WriteElementString("Statuss", "VL")
                Line = 5380
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid7.Cells(i, "2").Value))
                Line = 5390
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid7.Cells(i, "3").Value))
                Line = 5400
                If CDec(IGrid7.Cells(i, "4").Value) <> 0 Then xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid7.Cells(i, "4").Value))
                Line = 5410
                If CDec(IGrid7.Cells(i, "5").Value) <> 0 Then xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid7.Cells(i, "5").Value))
                Line = 5420
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid7.Cells(i, "6").Value))
                Line = 5430
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 5440
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid7.Cells(i, "7").Value) > 0, 1, 0))
                Line = 5450
                If CDec(IGrid7.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid7.Cells(i, "7").Value))
                Line = 5460
                If IsDate(IGrid7.Cells(i, "OivDatums").Value) Then
                    Line = 5470
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid7.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 5480
                End If
                Line = 5490
                If IsNumeric(IGrid7.Cells(i, "Stundas").Value) Then
                    Line = 5500
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid7.Cells(i, "Stundas").Value)))))
                    Line = 5510
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid7.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 5520
                xmlFile.WriteEndElement()
                Line = 5521
            Next
            Line = 5530
            xmlFile.WriteEndElement()

            ' Tab8 is the last section filled from a grid. Every section after it is written
            ' empty.
            Line = 6300
            ' Tabula 8 - VIII grupa 
            xmlFile.WriteStartElement("Tab8")
            Line = 6320
            For i As Integer = 0 To IGrid8.Rows.Count - 1
                Line = 6330
                xmlFile.WriteStartElement("R")
                Line = 6350
                xmlFile.WriteElementString("PersonasKods", CStr(IGrid8.Cells(i, "PK").Value).Replace("-", "").Trim)
                Line = 6360
                xmlFile.WriteElementString("VardsUzvards", Strings.Left(xmlTekstaParbaude(CStr(IGrid8.Cells(i, "VU").Value)), 120))
                Line = 6370
                xmlFile.WriteElementString("Statuss", "VLP")
                Line = 6380
                xmlFile.WriteElementString("Ienakumi", xmlCiparuParbaude(IGrid8.Cells(i, "2").Value))
                Line = 6390
                xmlFile.WriteElementString("Iemaksas", xmlCiparuParbaude(IGrid8.Cells(i, "3").Value))
                Line = 6400
                If CDec(IGrid8.Cells(i, "4").Value) <> 0 Then xmlFile.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(IGrid8.Cells(i, "4").Value))
                Line = 6410
                If CDec(IGrid8.Cells(i, "5").Value) <> 0 Then xmlFile.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(IGrid8.Cells(i, "5").Value))
                Line = 6420
                xmlFile.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(IGrid8.Cells(i, "6").Value))
                Line = 6430
                xmlFile.WriteElementString("DarbaVeids", "1")
                Line = 6440
                xmlFile.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid8.Cells(i, "7").Value) > 0, 1, 0))
                Line = 6450
                If CDec(IGrid8.Cells(i, "7").Value) > 0 Then xmlFile.WriteElementString("RiskaNodeva", xmlCiparuParbaude(IGrid8.Cells(i, "7").Value))
                Line = 6460
                If IsDate(IGrid8.Cells(i, "OivDatums").Value) Then
                    Line = 6470
                    xmlFile.WriteElementString("IemaksuDatums", CDate(IGrid8.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") + "T00:00:00")
                    Line = 6480
                End If
                Line = 6490
                If IsNumeric(IGrid8.Cells(i, "Stundas").Value) Then
                    Line = 6500
                    xmlFile.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid8.Cells(i, "Stundas").Value)))))
                    Line = 6510
                End If
                xmlFile.WriteElementString("IenakumiIzmaksatiSkaidraNauda", If(Convert.ToString(IGrid8.Cells(i, "SkaidraNauda").Value) = "Jā", "true", "false"))
                Line = 6520
                xmlFile.WriteEndElement()
                Line = 6521
            Next
            Line = 6600
            xmlFile.WriteEndElement()

            Line = 7000
            ' Tab9 to Tab14 have no data source here and are written as empty elements, which
            ' XmlTextWriter renders in self-closing form. They keep their place in the sequence
            ' between Tab8 and Tab16.
            xmlFile.WriteStartElement("Tab9")
            Line = 7010
            xmlFile.WriteEndElement()
            Line = 7015
            xmlFile.WriteStartElement("Tab10")
            Line = 7020
            xmlFile.WriteEndElement()
            Line = 7030
            xmlFile.WriteStartElement("Tab11")
            Line = 7040
            xmlFile.WriteEndElement()
            Line = 7050
            xmlFile.WriteStartElement("Tab12")
            Line = 7060
            xmlFile.WriteEndElement()
            Line = 7070
            xmlFile.WriteStartElement("Tab13")
            Line = 7080
            xmlFile.WriteEndElement()
            Line = 7090
            xmlFile.WriteStartElement("Tab14")
            Line = 7100
            xmlFile.WriteEndElement()

            Line = 7110
            Line = 7320
            Line = 7330
            Line = 7350
            Line = 7360
            Line = 7370
            Line = 7371
            Line = 7380
            Line = 7390
            Line = 7400
            Line = 7410


            Line = 7520
            Line = 7521
            Line = 7620
            Line = 7621
            ' Tab16 and Pielikumi are also written empty. No Tab15 element is produced, so Tab16
            ' directly follows Tab14 in the file.
            xmlFile.WriteStartElement("Tab16")
            Line = 7622
            xmlFile.WriteEndElement()
            Line = 7630
            xmlFile.WriteStartElement("Pielikumi")
            Line = 7640
            xmlFile.WriteEndElement()
            Line = 8000
            ' Closes the root DokDDZv5. WriteEndDocument would also close any element still open,
            ' but this explicit call keeps the nesting visible.
            xmlFile.WriteEndElement()
            Line = 8010
            xmlFile.WriteEndDocument()
            Line = 8020

            ' Close flushes the buffered output and releases the file handle. Because the success
            ' message is shown only after this point, the file is complete on disk when the user
            ' sees it.
            xmlFile.Close()
            Line = 8050
            xmlFile.Dispose()

            Line = 5070
            ' The message puts the full path on a second line so the user can find the file.
            MessageBox.Show("Eksports ir pabeigts!" & vbCrLf & "Faila adrese:" + FileName, ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Only true when the writer was constructed. A failure before that, such as in the
            ' dialogs, deletes nothing. Closing first releases the writer's handle on the file
            ' before File.Delete removes it.
            If xmlFile IsNot Nothing Then
                xmlFile.Close()
                File.Delete(FileName)
            End If
            ' Logs the exception with the method name to the FileDbPaz channel. No message box is
            ' shown to the user on this path.
            WriterExceptionLogRecord(ex, "Eksport_To_VIDEDS_2025", Channels.FileDbPaz)
        Finally
            ' FileClose with no arguments closes the files opened through the VB FileOpen
            ' function. The XmlTextWriter is closed by the Close call above, or in the Catch block
            ' when writing fails.
            FileClose()
        End Try
    End Sub

#End Region


End Class
