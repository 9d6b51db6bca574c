Imports Zalktis.Zalktis_DAL
Imports Msg.DMsg
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Zalktis_C.Class_VID_EDS
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DB.DatuIegūšana
Imports Zalktis.Zalktis_Ex.Logs
Imports System.Security.Policy
Imports MimeKit.Encodings
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Zalktis_C

Partial Friend Class frmalguatskaitesVSAOI
    Inherits Form

    ''' <summary>
    ''' Builds the DDZv4 report from eight grids, one table per grid, each with a fixed status.
    ''' It checks the registration number, phone and API certificate data, posts the JSON to VID
    ''' EDS and reports the returned status code. A failed check stops with a message before
    ''' posting; an exception is logged and shown to the user.
    ''' </summary>
    Private Async Sub Button4_Click(sender As Object, e As EventArgs) Handles btnOnline_vid_eds.Click

        'VID-eds_import_v4_online
        Try

            Dim newDDZmodel As New cls_Zalktis_VID_Eds.DDZv4DataModels.DDZv4Model
            ' The first row object is made here; each loop replaces it after every Add.
            Dim newDDZItem As New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            ' Every table gets its own list before any loop runs. Add below then always has a
            ' list to go to, and a grid with no rows yields an empty list rather than none.
            newDDZmodel.Tabula1 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula2 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula3 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula4 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula5 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula6 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula7 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)
            newDDZmodel.Tabula8 = New List(Of cls_Zalktis_VID_Eds.DDZv4DataModels.R15)

            '1.Atskaites gads, kurā garā forma iesniedzama.
            newDDZmodel.ParskGads = DateTimePicker1.Value.Year

            '2.Atskaites mēnesis ielīmējas teksta veidā.
            newDDZmodel.ParskMen = DateTimePicker1.Value.Month.ToString("00")

            '3.Nodokļu maksātāja reģistrācijas numurs.
            If Zalktis_DB.DatuIegūšana.GetAtslega("NMR").Length > 0 Then
                ' Only the last 11 characters of the checked registration number are kept. A
                ' 13-character value loses its first 2; a shorter one is kept whole.
                newDDZmodel.NmrKods = Strings.Right(xmlTekstaParbaude(Zalktis_DB.DatuIegūšana.GetAtslega("NMR")), 11)
            Else
                ' Leaving here stops before any table is built or anything is sent, so a
                ' report without a registration number never reaches the service.
                MessageBox.Show("Galvenajos parametros nav ievadīts uzņēmuma nodokļu maksātāja numurs!" & vbNewLine &
                                    "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '4.Telefona numurs).
            If Zalktis_DB.DatuIegūšana.GetAtslega("Phone").Length > 0 Then
                ' The phone number is cut to its first 20 characters. A missing one stops the
                ' export the same way as a missing registration number.
                newDDZmodel.Talrunis = Strings.Left(xmlTekstaParbaude(Zalktis_DB.DatuIegūšana.GetAtslega("Phone")), 20)
            Else
                MessageBox.Show("Galvenajos parametros nav ievadīts tālruņa numurs!" & vbNewLine &
                                    "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            End If

            '5.Kontaktpersonas e-pasts.
            newDDZmodel.Epasts = Convert.ToString(DAL.SelectScalar("Button2_Click", "SELECT Email FROM Lietotajs WHERE LietotajsID=" & Sistēmdati.LietID))

            '6.Persona, kura noraida EDS datu apmaiņu (DDZv4 personas grupa). Citos failos šādas personas grupas nav.

            '7.Aprēķinātā nodokļa informācijas (DDZv4 personas grupa).
            For i = 0 To IGrid1.Rows.Count - 1
                ' An empty PK cell converts to Nothing, and Replace on it throws. The outer
                ' Catch then writes a log record and shows an error message, so nothing is
                ' sent. Hyphens and surrounding spaces are removed, e.g. "123456-12345"
                ' becomes "12345612345".
                newDDZItem.PersonasKods = CType(IGrid1.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                ' Names are cut to 120 characters after xmlTekstaParbaude, so a longer name is
                ' sent shortened without a warning.
                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid1.Cells(i, "VU").Value, String)), 120)
                ' Grid 1 and grid 4 both use status DN. Their rows are told apart in the
                ' report only by the table they are added to, Tabula1 or Tabula4.
                newDDZItem.Statuss = "DN"

                ' Cells are cast to Decimal first, so an empty cell counts as 0, and a text
                ' cell that is not a number throws into the outer Catch. The Double sent is
                ' the nearest binary value to that Decimal.
                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid1.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid1.Cells(i, "3").Value, Decimal))
                ' In grid 1 a zero correction is written as 0, while grids 5 to 8 assign
                ' Nothing for zero. For a non-nullable numeric property the two are the same
                ' value. For a nullable one, Nothing becomes null in the JSON under
                ' Newtonsoft's default settings, while 0 stays 0.
                If CType(IGrid1.Cells(i, "4").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid1.Cells(i, "4").Value, Decimal))
                Else
                    newDDZItem.PrecizetieIenakumi = 0
                End If
                If CType(IGrid1.Cells(i, "5").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid1.Cells(i, "5").Value, Decimal))
                Else
                    newDDZItem.PrecizetasIemaksas = 0
                End If
                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid1.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                ' The flag is True only for a positive amount in column 7; zero and negative
                ' amounts both give False.
                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid1.Cells(i, "7").Value, Decimal) > 0, True, False))

                ' Grid 1 sends a zero or negative risk fee as 0. Grids 2 and 3 copy column 7
                ' as it stands, so a negative value there reaches the report with its flag
                ' False.
                If CType(IGrid1.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid1.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = 0
                End If

                ' IsDate also accepts text that parses as a date, and the CType then reads it
                ' by the current culture. The hyphens in the format are literal, so the
                ' separator does not follow the culture. The time part is always T00:00:00, so
                ' only the calendar day is sent.
                If IsDate(IGrid1.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid1.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    ' Grid 1 writes an empty string when the date cell is not a date; grids 2
                    ' to 8 assign Nothing. With default Newtonsoft settings the first is sent
                    ' as "" and the second as null.
                    newDDZItem.IemaksuDatums = ""
                End If

2490:               If IsNumeric(IGrid1.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
2500:                   newDDZItem.Stundas = Val(IGrid1.Cells(i, "Stundas").Value)
2510:
                Else
                    ' IsNumeric judges text by the current culture, but Val reads only up to
                    ' the first character it cannot use and takes only "." as the decimal
                    ' point. Under a culture with a comma decimal separator, a text cell "7,5"
                    ' passes the check yet gives 7. A non-numeric or empty cell gives 0 here
                    ' and Nothing in grids 2 to 8.
                    newDDZItem.Stundas = 0
                End If

                ' Pension contributions and solidarity tax are never taken from the grids.
                ' Every row of every table sends them as 0 here or as Nothing in the other
                ' tables.
                newDDZItem.PensijuIemaksas = 0
                newDDZItem.SolidaritatesNodoklis = 0
                newDDZItem.PrecizetasPensijuIemaksas = 0
                newDDZItem.PrecizetaisSolidaritatesNodoklis = 0

                newDDZmodel.Tabula1.Add(newDDZItem)
                ' A fresh R15 is made after each Add because the list keeps what was added. If
                ' R15 is a class, filling the same instance again would overwrite the entry
                ' just added, and every row of the table would end up with the last row's
                ' values. Each loop leaves a fresh instance behind for the next loop to fill.
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next

2670:
            '11.Staji, kas apmaksāti no darba devēja līdzekļiem (atkarībā no šī noteikumu punkta apakšpunktiem) vai sākotnēji aprēķināts nodoklis par darbiem dabā, vai prēmijām, vai cita veida naudas pabalstiem un preču iegādes izdevumi (neatkarīgi no tā, vai nodokli maksāja algas vai naudas pabalsta izmaksas laikā).

2680:
            '13.	Kļūdaini iesniegtas prēmijas un cita veida naudas pabalsti vai sākotnēji aprēķināts nodoklis par prēmijām un cita veida naudas pabalstiem, kļūdaini uzrādītas preču iegādes kompensācijas, neatkarīgi no tā, vai nodokli maksāja algas vai naudas pabalsta izmaksas laikā (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (C  veids).
2700:           For i = 0 To IGrid2.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid2.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid2.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "DI"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid2.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid2.Cells(i, "3").Value, Decimal))
                ' Unlike grids 1 and 5 to 8, grids 2 and 3 copy the corrections without a zero
                ' check, so zero is always sent as 0.
                newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid2.Cells(i, "4").Value, Decimal))

                newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid2.Cells(i, "5").Value, Decimal))

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid2.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid2.Cells(i, "7").Value, Decimal) > 0, True, False))

                ' The risk fee is copied whatever its sign, so a negative amount is sent while
                ' the flag is False.
                newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid2.Cells(i, "7").Value, Decimal))

                If IsDate(IGrid2.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid2.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing


                End If
2870:               If IsNumeric(IGrid2.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
2880:                   newDDZItem.Stundas = Val(IGrid2.Cells(i, "Stundas").Value)

                Else
                    newDDZItem.Stundas = Nothing
2890:
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula2.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next

            '9.	Prēmijas un cita veida naudas pabalsti vai sākotnēji aprēķināts nodoklis par cita veida naudas pabalstiem, neatkarīgi no tā, vai nodokli maksāja algas vai naudas pabalsta izmaksas laikā (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (P  veids).
            'PAPILD BUT
3000:
3010:
3030:           For i = 0 To IGrid3.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid3.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid3.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "DP"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid3.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid3.Cells(i, "3").Value, Decimal))
                newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid3.Cells(i, "4").Value, Decimal))


                newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid3.Cells(i, "5").Value, Decimal))

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid3.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid3.Cells(i, "7").Value, Decimal) > 0, True, False))

                newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid3.Cells(i, "7").Value, Decimal))
3170:               If IsDate(IGrid3.Cells(i, "OivDatums").Value) Then
3180:                   newDDZItem.IemaksuDatums = CType(IGrid3.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing
3190:


                End If
3200:               If IsNumeric(IGrid3.Cells(i, "Stundas").Value) Then
3210:
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
                    newDDZItem.Stundas = Val(IGrid3.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
3220:
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula3.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15
3240:


            Next

            '8.Nodokļa aprēķins darbiniekiem par neapliekamiem ienākumiem (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (N  veids).
3330:
3340:
3360:           For i = 0 To IGrid4.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid4.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid4.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "DN"

                ' Income, contributions and their corrections are fixed at 0 for this table.
                ' Only the withheld tax, risk fee, payment date, hours and the DarbaVeids cell
                ' come from grid 4.
                newDDZItem.Ienakumi = 0
                newDDZItem.Iemaksas = 0

                newDDZItem.PrecizetieIenakumi = 0

                newDDZItem.PrecizetasIemaksas = 0

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid4.Cells(i, "6").Value, Decimal))
                ' This is the only table whose DarbaVeids is read from the grid; all other
                ' tables send "1". An empty cell gives Nothing.
                newDDZItem.DarbaVeids = CType(IGrid4.Cells(i, "DarbaVeids").Value, String)

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid4.Cells(i, "7").Value, Decimal) > 0, True, False))

                If CType(IGrid4.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid4.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = Nothing
                End If

                If IsDate(IGrid4.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid4.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing

                End If
                If IsNumeric(IGrid4.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
                    newDDZItem.Stundas = Val(IGrid4.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula4.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next


            '5.	Nodokļa aprēķins par citiem gadījumiem (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (C  veids).
            For i = 0 To IGrid5.Rows.Count - 1
                ' Grids 5 to 8 set zero corrections, a non-positive risk fee, a missing date
                ' and non-numeric hours to Nothing, where grid 1 writes 0 or "".
                newDDZItem.PersonasKods = CType(IGrid5.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid5.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "CN"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid5.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid5.Cells(i, "3").Value, Decimal))
                If CType(IGrid5.Cells(i, "4").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid5.Cells(i, "4").Value, Decimal))
                Else
                    newDDZItem.PrecizetieIenakumi = Nothing
                End If
                If CType(IGrid5.Cells(i, "5").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid5.Cells(i, "5").Value, Decimal))
                Else
                    newDDZItem.PrecizetasIemaksas = Nothing
                End If

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid5.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid5.Cells(i, "7").Value, Decimal) > 0, True, False))

                If CType(IGrid5.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid5.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = Nothing
                End If

                If IsDate(IGrid5.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid5.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing

                End If
                If IsNumeric(IGrid5.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
                    newDDZItem.Stundas = Val(IGrid5.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula5.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next
            '6.	Prēmijas un cita veida naudas pabalsti vai aprēķināts nodoklis par prēmijām un cita veida naudas pabalstiem, neatkarīgi no tā, vai nodokli maksāja algas vai naudas pabalsta izmaksas laikā (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (P  veids).
            For i = 0 To IGrid6.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid6.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid6.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "CP"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid6.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid6.Cells(i, "3").Value, Decimal))
                If CType(IGrid6.Cells(i, "4").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid6.Cells(i, "4").Value, Decimal))
                Else
                    newDDZItem.PrecizetieIenakumi = Nothing
                End If
                If CType(IGrid6.Cells(i, "5").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid6.Cells(i, "5").Value, Decimal))
                Else
                    newDDZItem.PrecizetasIemaksas = Nothing
                End If

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid6.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid6.Cells(i, "7").Value, Decimal) > 0, True, False))

                If CType(IGrid6.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid6.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = Nothing
                End If

                If IsDate(IGrid6.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid6.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing

                End If
                If IsNumeric(IGrid6.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
                    newDDZItem.Stundas = Val(IGrid6.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula6.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next

            '2.	2. Nodokļa aprēķins persona ar kuru saistīta vienota līguma līdzēja vai sociālā riska nodevas maksātāja juridiskā statusa izmantošana vai aprēķināts nodoklis par dīkstāvi izsludinātajos ārkārtējās situācijas periodos, kā arī papildrīkojuma periodā un pielāgotas darba nedēļas darba dienās (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (VL  veids).
            For i = 0 To IGrid7.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid7.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid7.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "VL"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid7.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid7.Cells(i, "3").Value, Decimal))
                If CType(IGrid7.Cells(i, "4").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid7.Cells(i, "4").Value, Decimal))
                Else
                    newDDZItem.PrecizetieIenakumi = Nothing
                End If
                If CType(IGrid7.Cells(i, "5").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid7.Cells(i, "5").Value, Decimal))
                Else
                    newDDZItem.PrecizetasIemaksas = Nothing
                End If

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid7.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid7.Cells(i, "7").Value, Decimal) > 0, True, False))


                If CType(IGrid7.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid7.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = Nothing
                End If

                If IsDate(IGrid7.Cells(i, "OivDatums").Value) Then
                    newDDZItem.IemaksuDatums = CType(IGrid7.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing
                End If

                If IsNumeric(IGrid7.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
                    newDDZItem.Stundas = Val(IGrid7.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula7.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15

            Next

            '3.	3. Nodokļa aprēķins persona ar kuru saistīts vienota līguma slēdzējs, vai saistīta pensijas, slimības,  bet neizmantoja iepriekšējā periodā sociālā risku nodevas maksātāja juridisko statusu (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā), (VLP  veids).
            For i = 0 To IGrid8.Rows.Count - 1
                newDDZItem.PersonasKods = CType(IGrid8.Cells(i, "PK").Value, String) _
                                    .Replace("-", "").Trim()

                newDDZItem.VardsUzvards = Strings.Left(xmlTekstaParbaude(CType(IGrid8.Cells(i, "VU").Value, String)), 120)
                newDDZItem.Statuss = "VLP"

                newDDZItem.Ienakumi = Convert.ToDouble(CType(IGrid8.Cells(i, "2").Value, Decimal))
                newDDZItem.Iemaksas = Convert.ToDouble(CType(IGrid8.Cells(i, "3").Value, Decimal))
                If CType(IGrid8.Cells(i, "4").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetieIenakumi = Convert.ToDouble(CType(IGrid8.Cells(i, "4").Value, Decimal))
                Else
                    newDDZItem.PrecizetieIenakumi = Nothing
                End If
                If CType(IGrid8.Cells(i, "5").Value, Decimal) <> 0 Then
                    newDDZItem.PrecizetasIemaksas = Convert.ToDouble(CType(IGrid8.Cells(i, "5").Value, Decimal))
                Else
                    newDDZItem.PrecizetasIemaksas = Nothing
                End If

                newDDZItem.IeturetaisNodoklis = Convert.ToDouble(CType(IGrid8.Cells(i, "6").Value, Decimal))
                newDDZItem.DarbaVeids = "1"

                newDDZItem.RiskaNodevasPazime = CBool(IIf(CType(IGrid8.Cells(i, "7").Value, Decimal) > 0, True, False))
                If CType(IGrid8.Cells(i, "7").Value, Decimal) > 0 Then
                    newDDZItem.RiskaNodeva = Convert.ToDouble(CType(IGrid8.Cells(i, "7").Value, Decimal))
                Else
                    newDDZItem.RiskaNodeva = Nothing
                End If
6460:               If IsDate(IGrid8.Cells(i, "OivDatums").Value) Then
6470:                   newDDZItem.IemaksuDatums = CType(IGrid8.Cells(i, "OivDatums").Value, Date).ToString("yyyy-MM-dd") & "T00:00:00"
                Else
                    newDDZItem.IemaksuDatums = Nothing
                End If
6490:               If IsNumeric(IGrid8.Cells(i, "Stundas").Value) Then
                    '12.	Stundas (DDZv4 viena darbinieka sadaļa DDZv4 personas grupā).
6500:                   newDDZItem.Stundas = Val(IGrid8.Cells(i, "Stundas").Value)
                Else
                    newDDZItem.Stundas = Nothing
6510:
                End If

                newDDZItem.PensijuIemaksas = Nothing
                newDDZItem.SolidaritatesNodoklis = Nothing
                newDDZItem.PrecizetasPensijuIemaksas = Nothing
                newDDZItem.PrecizetaisSolidaritatesNodoklis = Nothing

                newDDZmodel.Tabula8.Add(newDDZItem)
                newDDZItem = New cls_Zalktis_VID_Eds.DDZv4DataModels.R15
6521:
            Next

            'Versiju statusu apejoj ar validāciju
            '10.Statuss. DDZv4 Versiju statusa vērtību sarakstu skatīt tabulā.

            Dim sert = GetMultiKeyValuesbyUserID({"vid-eds-api-sertifikats", "vid-eds-api-datums"})

            ' VB string comparison treats Nothing as equal to "", so a missing key stops here
            ' just as an empty one does. sert must hold two entries, in the order of the keys
            ' asked for. This check runs only after all eight tables are built, so a bad grid
            ' cell ends in the Catch before missing certificate data is reported.
            If sert(0) = "" Or sert(1) = "" Then
                ShowMessage(ZalktisVersija, "Nav ievadīti VID EDS API saskarnes APi sertifikāta dati!" & Environment.NewLine & Environment.NewLine &
                            "Mēģiniet vēl ievadīt caur Zalktis izvēlni:" & Environment.NewLine &
                            "Pamatdati > Galveni pamatdati > Datu apmaiņa!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If

            ' Indented formatting only adds whitespace; the data sent is the same as in
            ' compact JSON.
            Dim serializedJson As String = JsonConvert.SerializeObject(newDDZmodel, Formatting.Indented)


            Dim infoTeksts As String = ""
            Dim ListInfo As String = ""

            MessageBox.Show(CalculateTalons())

            ' The token sent is the certificate value, a colon, and the result of
            ' CalculateTalons. The 409 message asks for a new security token to create a
            ' report again for the same period.
            Dim talons As String = GetAtslegaByUserID("vid-eds-api-sertifikats") & ":" & CalculateTalons()
            Dim item As Zalktis_C.Models.videds.AuthAnswerDataModels =
            PostDDZv4version1(serializedJson, talons)

            ' Only 201 reaches the information message after the Select. Every listed failure
            ' code shows an error, writes a log record and leaves. If the call returns
            ' Nothing, reading StatusaKods throws and the outer Catch logs it and shows an error.
            Select Case item.StatusaKods
                Case 201
                    infoTeksts += "Datu savienojuma rezultāta kods: " & item.StatusaKods & Environment.NewLine &
                            "Darba devēja ziņojuma nodošana VID EDS ir veiksmīga!" & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", " & "datu eksports veiksmīgs!" & Environment.NewLine & Environment.NewLine &
                               "Varat autorizēties VID EDS un pārbaudīt iesniegto ziņojumu un var izpildīt pēdējo soli - iesniegt!" & Environment.NewLine
                Case 400
                    infoTeksts += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Pieprasījuma dati ir kļūdaini!" & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Pieprasījuma dati ir kļūdaini!" & Environment.NewLine &
                                    item.StatusaZina & Environment.NewLine
                    ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Error, "")
                    ' New Exception carries no message or stack trace of its own, so the log
                    ' record is identified by the ListInfo text, which includes the service's
                    ' StatusaZina. The user sees infoTeksts, which leaves StatusaZina out.
                    WriterExceptionLogRecord(New Exception, ListInfo, Channels.FileDb)
                    Exit Sub
                Case 401
                    infoTeksts += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Lietotājs nav autentificēts." & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Lietotājs nav autentificēts." & Environment.NewLine &
                                    item.StatusaZina & Environment.NewLine
                    ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Error, "")
                    WriterExceptionLogRecord(New Exception, ListInfo, Channels.FileDb)
                    Exit Sub
                Case 403
                    infoTeksts += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Lietotājam nav tiesību veikt eksportu uz VID EDS." & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Lietotājam nav tiesību veikt eksportu uz VID EDS." & Environment.NewLine &
                                    item.StatusaZina & Environment.NewLine
                    ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Error, "")
                    WriterExceptionLogRecord(New Exception, ListInfo, Channels.FileDb)
                    Exit Sub
                Case 409
                    ' 409 means a document for this period already exists. Sending the same
                    ' report again gives the same code.
                    infoTeksts += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Dokumenta unikalitātes ierobežojums. " &
                                   "Dokuments par norādīto periodu jau izveidots. " &
                                   "Lai izveidotu atkārtoti, izmantojiet jaunu drošības talonu." & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Dokumenta unikalitātes ierobežojums. " &
                                    "Dokuments par norādīto periodu jau izveidots. " &
                                    "Lai izveidotu atkārtoti, izmantojiet jaunu drošības talonu." & Environment.NewLine &
                                  item.StatusaZina & Environment.NewLine
                    ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Error, "")
                    WriterExceptionLogRecord(New Exception, ListInfo, Channels.FileDb)
                    Exit Sub
                Case 429
                    infoTeksts += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Pārsniegts izsaukumu skaita ierobežojums" & Environment.NewLine
                    ListInfo += "Kods:" & item.StatusaKods & ", datu eksports nav veiksmīgs. Pārsniegts izsaukumu skaita ierobežojums" & Environment.NewLine &
                                    item.StatusaZina & Environment.NewLine
                    ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Error, "")
                    WriterExceptionLogRecord(New Exception, ListInfo, Channels.FileDb)
                    Exit Sub
                ' Any code not listed, including other 2xx codes such as 200, is handled as a
                ' failure. Here the user does see StatusaZina.
                Case Else
                    ShowMessage(ZalktisVersija, "Nezināms kods:" & item.StatusaKods & Environment.NewLine &
                                "Statusa ziņa: " & item.StatusaZina, MsgButtons.OK, MsgIcons.Error, "")
                    WriterExceptionLogRecord(New Exception, "DDZv4 onlineeksports:Nezināms kods:" & item.StatusaKods & Environment.NewLine &
                                "Statusa ziņa: " & item.StatusaZina, Channels.FileDb)
                    Exit Sub
            End Select

            ' This line is reached only for 201.
            ShowMessage(ZalktisVersija, infoTeksts, MsgButtons.OK, MsgIcons.Information, "")


        Catch ex As Exception
            ' Every exception above, from a bad cell to a failed request, ends here. It is
            ' logged to FileDbPaz, which shows it to the user in the error form, while status
            ' code failures are shown and go to FileDb.
            WriterExceptionLogRecord(ex, "", Channels.FileDbPaz)
        End Try
    End Sub

End Class
