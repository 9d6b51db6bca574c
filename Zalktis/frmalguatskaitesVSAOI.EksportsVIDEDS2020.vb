Imports System.ServiceModel.Description
Imports System.IO.Compression
Imports System.IO
Imports System.Xml
Imports System.Text
Imports VistaDB.Provider
Imports System.Security.Cryptography
Imports System.Data.Common
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis_Library
Imports System.Data.SqlClient


Partial Friend Class frmalguatskaitesVSAOI
    Inherits System.Windows.Forms.Form

#Region "Eksports uz VID EDS 2020.xxxx versiju - VSAOI aprēķins - maksātāji līgumu formā"


    ''' <summary>
    ''' Builds the monthly social insurance declaration XML for the year and month of
    ''' DateTimePicker1, in a fixed order: confirm, ask for a file name, refuse a name that already
    ''' exists, then stream the document. Tabs 1 to 8 take their rows from IGrid1 to IGrid8, and
    ''' Tab15 takes its rows from IGrid9. Tab9 to Tab14, Tab16 and Pielikumi are always written
    ''' empty. Each row writes PersonasKods without hyphens, so "123456-12345" becomes
    ''' "12345612345", and a name cut to 120 characters. Amount cells go through CDec, so they rely
    ''' on the BeforeCommitEdit handlers having stored numbers.
    ''' </summary>
    Private Sub Eksport_To_VIDEDS_2020_xxxx()
        ' Eksports uz VID EDS
10:     On Error GoTo ErrorHandler
19:     Dim Fails As String = ""

111:    If MessageBox.Show("Vai izveidot eksportējamo failu uz VID EDS ?", Dažādi.ZalktisVersija, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
114:        Exit Sub
        End If
160:    Fails = Zalktis_Citi.FailuSistēma.GetNewSaveFile("Eksportējamā faila veidošana uz VID EDS", "*.xml", "VID EDS datu faila formāts(*.xml)|*.xml", "")
170:    If Fails = "" Then
171:        MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
172:        Exit Sub
180:    End If

190:    If IO.File.Exists(Fails) Then
200:        MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
210:        Exit Sub
        End If

2090:   Dim xmlXTfails As New System.Xml.XmlTextWriter(Fails, System.Text.Encoding.UTF8) 'Failam XMl

2110:   xmlXTfails.WriteStartDocument()
2120:   xmlXTfails.WriteStartElement("DokDDZv3")
2130:   xmlXTfails.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140:   xmlXTfails.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

2150:   xmlXTfails.WriteElementString("ParskGads", DateTimePicker1.Value.Year)
2160:   xmlXTfails.WriteElementString("ParskMen", DateTimePicker1.Value.Month)

2170:   If DatuIegūšana.GetAtslega("NMR").Length > 0 Then
            ' The key is tested for length before cleaning, and the element holds the last 11
            ' characters of the cleaned value. A prefixed value such as "LV12345678901" is written
            ' as "12345678901", and a value of 11 characters or fewer is written whole.
            xmlXTfails.WriteElementString("NmrKods", Strings.Right(Dažādi.xmlTekstaParbaude(DatuIegūšana.GetAtslega("NMR")), 11))
        Else
            ' This is only a warning. NmrKods is left out, the export continues and the file is
            ' still created.
            MessageBox.Show("Galvenajos parametros nav ievadīts uzņēmuma nodokļu maksātāja numurs!" & vbNewLine &
                            "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' From reporting year 2021 on, the header carries no IzmaksasDatums and Text1 is not
        ' checked at all. Each row still writes its own IemaksuDatums when its cell holds a date.
        If DateTimePicker1.Value.Year < 2021 Then
2190:       If Val(Text1.Text) > 0 And Val(Text1.Text) < 32 Then
                ' Val reads only the leading number, so "15abc" or " 15" are both written as 15.
                ' The check accepts any value above 0 and below 32 regardless of the month's
                ' length, so 31 passes for February.
                xmlXTfails.WriteElementString("IzmaksasDatums", Val(Text1.Text).ToString.Trim)
            Else
                ' This is only a warning. IzmaksasDatums is left out and the remaining elements
                ' are still written.
                MessageBox.Show("Nav norādīts vai ir nekorekti norādīts darba ienākumu izmaksas datums!" & vbNewLine &
                                "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        End If

2220:   If DatuIegūšana.GetAtslega("Phone").Length > 0 Then
            ' Only the first 20 characters of the cleaned phone value are kept; the length test
            ' above is made on the raw value.
            xmlXTfails.WriteElementString("Talrunis", Strings.Left(Dažādi.xmlTekstaParbaude(DatuIegūšana.GetAtslega("Phone")), 20))
        Else
            ' This is only a warning. Talrunis is left out and the export continues.
            MessageBox.Show("Galvenajos parametros nav ievadīts tālruņa numurs!" & vbNewLine &
                            "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'TAB#1 <TAB#1>
        '1. DN (nodarbinātajiem);
2300:   xmlXTfails.WriteStartElement("Tab1")
2320:   For i = 0 To IGrid1.Rows.Count - 1
2330:       xmlXTfails.WriteStartElement("R")
2350:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid1.Cells(i, "PK").Value).Replace("-", "").Trim)
2360:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid1.Cells(i, "VU").Value), 120))
2370:       xmlXTfails.WriteElementString("Statuss", "DN")
2380:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "2").Value))
2390:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "3").Value))
2400:       If CDec(IGrid1.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "4").Value))
2410:       If CDec(IGrid1.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "5").Value))
2420:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "6").Value))
2430:       xmlXTfails.WriteElementString("DarbaVeids", "1") ' vienmēr līguma darbs

2440:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid1.Cells(i, "7").Value) > 0, 1, 0))
2450:       If CDec(IGrid1.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid1.Cells(i, "7").Value))
2460:       If IsDate(IGrid1.Cells(i, "OivDatums").Value) Then
2470:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid1.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
2480:       End If
2490:       If IsNumeric(IGrid1.Cells(i, "Stundas").Value) Then
2500:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid1.Cells(i, "Stundas").Value)))))
2510:       End If

2520:       xmlXTfails.WriteEndElement()
2521:  Next

2600:   xmlXTfails.WriteEndElement() 'Tab1

        'TAB#2 <Tab2>
        '2. DI (nodarbinātajiem individuālajā darba līgumā);
2680:   xmlXTfails.WriteStartElement("Tab2")
2700:   For i = 0 To IGrid2.Rows.Count - 1
2710:       xmlXTfails.WriteStartElement("R")
2730:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid2.Cells(i, "PK").Value).Replace("-", "").Trim)
2740:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid2.Cells(i, "VU").Value), 120))
2750:       xmlXTfails.WriteElementString("Statuss", "DI")
2760:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "2").Value))
2770:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "3").Value))
2780:       xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "4").Value))
2790:       xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "5").Value))
2800:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "6").Value))
2810:       xmlXTfails.WriteElementString("DarbaVeids", "1") ' vienmēr līguma darbs
2820:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid2.Cells(i, "7").Value) > 0, 1, 0))
2830:       xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid2.Cells(i, "7").Value))
2840:       If IsDate(IGrid2.Cells(i, "OivDatums").Value) Then
2850:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid2.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
2860:       End If
2870:       If IsNumeric(IGrid2.Cells(i, "Stundas").Value) Then
2880:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid2.Cells(i, "Stundas").Value)))))
2890:       End If
2900:       xmlXTfails.WriteEndElement()
2910:  Next
2990:   xmlXTfails.WriteEndElement() 'Tab2

        '3. DP (darba ņēmēji profesionālā darba ņēmēja līgumā);
3010:   xmlXTfails.WriteStartElement("Tab3")
3030:   For i = 0 To IGrid3.Rows.Count - 1
3040:       xmlXTfails.WriteStartElement("R")
3060:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid3.Cells(i, "PK").Value).Replace("-", "").Trim)
3070:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid3.Cells(i, "VU").Value), 120))
3080:       xmlXTfails.WriteElementString("Statuss", "DP")
3090:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "2").Value))
3100:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "3").Value))
3110:       xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "4").Value))
3120:       xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "5").Value))
3130:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "6").Value))
3140:       xmlXTfails.WriteElementString("DarbaVeids", "1") ' vienmēr līguma darbs
3150:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid3.Cells(i, "7").Value) > 0, 1, 0))
3160:       xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid3.Cells(i, "7").Value))
3170:       If IsDate(IGrid3.Cells(i, "OivDatums").Value) Then
3180:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid3.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3190:       End If
3200:       If IsNumeric(IGrid3.Cells(i, "Stundas").Value) Then
3210:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid3.Cells(i, "Stundas").Value)))))
3220:       End If
3230:       xmlXTfails.WriteEndElement()
3240:  Next
3320:   xmlXTfails.WriteEndElement() 'Tab3

        'TAB#4 <Tab4>
        '4. DZ (nodarbinātajiem Publisko aģentu līgumā);
3340:   xmlXTfails.WriteStartElement("Tab4")
3360:   For i = 0 To IGrid4.Rows.Count - 1
3370:       xmlXTfails.WriteStartElement("R")
3390:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid4.Cells(i, "PK").Value).Replace("-", "").Trim)
3400:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid4.Cells(i, "VU").Value), 120))
3410:       xmlXTfails.WriteElementString("Statuss", "DN")
3460:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid4.Cells(i, "6").Value))
3470:       xmlXTfails.WriteElementString("DarbaVeids", Dažādi.xmlTekstaParbaude(IGrid4.Cells(i, "DarbaVeids").Value))
3480:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid4.Cells(i, "7").Value) > 0, 1, 0))
3490:       If CDec(IGrid4.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid4.Cells(i, "7").Value))
3500:       If IsDate(IGrid4.Cells(i, "OivDatums").Value) Then
3510:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid4.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3520:       End If
3530:       If IsNumeric(IGrid4.Cells(i, "Stundas").Value) Then
3540:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid4.Cells(i, "Stundas").Value)))))
3550:       End If
3560:       xmlXTfails.WriteEndElement()
3570:  Next
3650:   xmlXTfails.WriteEndElement() 'Tab4

        'tab5 <Tab5>
        '5. CN (pašnodarbinātajiem);
3700:   xmlXTfails.WriteStartElement("Tab5")
3720:   For i = 0 To IGrid5.Rows.Count - 1
3730:       xmlXTfails.WriteStartElement("R")
3750:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid5.Cells(i, "PK").Value).Replace("-", "").Trim)
3760:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid5.Cells(i, "VU").Value), 120))
3770:       xmlXTfails.WriteElementString("Statuss", "CN")
3780:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "2").Value))
3790:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "3").Value))
3800:       If CDec(IGrid5.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "4").Value))
3810:       If CDec(IGrid5.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "5").Value))
3820:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "6").Value))
3830:       xmlXTfails.WriteElementString("DarbaVeids", "1") ' vienmēr līguma darbs nodarbinātie
3840:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid5.Cells(i, "7").Value) > 0, 1, 0))
3850:       If CDec(IGrid5.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid5.Cells(i, "7").Value))
3860:       If IsDate(IGrid5.Cells(i, "OivDatums").Value) Then
3870:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid5.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3880:       End If
3890:       If IsNumeric(IGrid5.Cells(i, "Stundas").Value) Then
3900:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid5.Cells(i, "Stundas").Value)))))
3910:       End If
3920:       xmlXTfails.WriteEndElement()
3921:  Next
4000:   xmlXTfails.WriteEndElement() 'Tab5

        '6. CP (pašnodarbinātajiem profesionālā darba ņēmēja līgumā);
4300:   xmlXTfails.WriteStartElement("Tab6")
4320:   For i = 0 To IGrid6.Rows.Count - 1
4330:       xmlXTfails.WriteStartElement("R")
4350:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid6.Cells(i, "PK").Value).Replace("-", "").Trim)
4360:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid6.Cells(i, "VU").Value), 120))
4370:       xmlXTfails.WriteElementString("Statuss", "CP")
4380:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "2").Value))
4390:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "3").Value))
4400:       If CDec(IGrid6.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "4").Value))
4410:       If CDec(IGrid6.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "5").Value))
4420:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "6").Value))

4430:       xmlXTfails.WriteElementString("DarbaVeids", "1") 'vienmēr līguma darbs Profesionālie nodarbinātie
4440:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid6.Cells(i, "7").Value) > 0, 1, 0))
4450:       If CDec(IGrid6.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid6.Cells(i, "7").Value))
4460:       If IsDate(IGrid6.Cells(i, "OivDatums").Value) Then
4470:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid6.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
4480:       End If
4490:       If IsNumeric(IGrid6.Cells(i, "Stundas").Value) Then
4500:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid6.Cells(i, "Stundas").Value)))))
4510:       End If
4520:       xmlXTfails.WriteEndElement()
4521:  Next
4600:   xmlXTfails.WriteEndElement() 'Tab6

        '7. VL (algotājiem deklarēto līgumā);
5300:   xmlXTfails.WriteStartElement("Tab7")
5320:   For i = 0 To IGrid7.Rows.Count - 1
5330:       xmlXTfails.WriteStartElement("R")
5350:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid7.Cells(i, "PK").Value).Replace("-", "").Trim)
5360:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid7.Cells(i, "VU").Value), 120))
5370:       xmlXTfails.WriteElementString("Statuss", "VL")
5380:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "2").Value))
5390:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "3").Value))
5400:       If CDec(IGrid7.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "4").Value))
5410:       If CDec(IGrid7.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "5").Value))
5420:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "6").Value))

5430:       xmlXTfails.WriteElementString("DarbaVeids", "1") 'vienmēr līguma darbs
5440:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid7.Cells(i, "7").Value) > 0, 1, 0))
5450:       If CDec(IGrid7.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid7.Cells(i, "7").Value))
5460:       If IsDate(IGrid7.Cells(i, "OivDatums").Value) Then
5470:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid7.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
5480:       End If
5490:       If IsNumeric(IGrid7.Cells(i, "Stundas").Value) Then
5500:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid7.Cells(i, "Stundas").Value)))))
5510:       End If
5520:       xmlXTfails.WriteEndElement()
5521:  Next
5530:   xmlXTfails.WriteEndElement() 'Tab7
        'TAB#8<TAB8>
        '8 - VLP 16.07.2012
6300:   xmlXTfails.WriteStartElement("Tab8")
6320:   For i = 0 To IGrid8.Rows.Count - 1

6330:       xmlXTfails.WriteStartElement("R")
6350:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid8.Cells(i, "PK").Value).Replace("-", "").Trim)
6360:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid8.Cells(i, "VU").Value), 120))
6370:       xmlXTfails.WriteElementString("Statuss", "VLP")

6380:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "2").Value))
6390:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "3").Value))
6400:       If CDec(IGrid8.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "4").Value))
6410:       If CDec(IGrid8.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "5").Value))
6420:       xmlXTfails.WriteElementString("IeturetaisNodoklis", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "6").Value))
6430:       xmlXTfails.WriteElementString("DarbaVeids", "1") ' vienmēr līguma darbs
6440:       xmlXTfails.WriteElementString("RiskaNodevasPazime", IIf(CDec(IGrid8.Cells(i, "7").Value) > 0, 1, 0))
6450:       If CDec(IGrid8.Cells(i, "7").Value) > 0 Then xmlXTfails.WriteElementString("RiskaNodeva", Dažādi.xmlCiparuParbaude(IGrid8.Cells(i, "7").Value))
6460:       If IsDate(IGrid8.Cells(i, "OivDatums").Value) Then
6470:           xmlXTfails.WriteElementString("IemaksuDatums", CDate(IGrid8.Cells(i, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
6480:       End If
6490:       If IsNumeric(IGrid8.Cells(i, "Stundas").Value) Then
6500:           xmlXTfails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid8.Cells(i, "Stundas").Value)))))
6510:       End If
6520:       xmlXTfails.WriteEndElement()
6521:  Next
6600:   xmlXTfails.WriteEndElement() 'Tab8

7000:   xmlXTfails.WriteStartElement("Tab9")
7010:   xmlXTfails.WriteEndElement()
7015:   xmlXTfails.WriteStartElement("Tab10")
7020:   xmlXTfails.WriteEndElement()
7030:   xmlXTfails.WriteStartElement("Tab11")
7040:   xmlXTfails.WriteEndElement()
7050:   xmlXTfails.WriteStartElement("Tab12")
7060:   xmlXTfails.WriteEndElement()
7070:   xmlXTfails.WriteStartElement("Tab13")
7080:   xmlXTfails.WriteEndElement()
7090:   xmlXTfails.WriteStartElement("Tab14")
7100:   xmlXTfails.WriteEndElement()
        '15. AS (atsavinātās nekustamās mantas (dzīvokļa) - memoriālais norēķins
7110:   xmlXTfails.WriteStartElement("Tab15")
7320:   For i = 0 To IGrid9.Rows.Count - 1
7330:       xmlXTfails.WriteStartElement("R")
7350:       xmlXTfails.WriteElementString("PersonasKods", CStr(IGrid9.Cells(i, "PK").Value).Replace("-", "").Trim)
7360:       xmlXTfails.WriteElementString("VardsUzvards", Strings.Left(Dažādi.xmlTekstaParbaude(IGrid9.Cells(i, "VU").Value), 120))
7370:       xmlXTfails.WriteElementString("Statuss", "AS")
7371:       xmlXTfails.WriteElementString("DarbaVeids", "1") 'vienmēr līguma darbs
7380:       xmlXTfails.WriteElementString("Ienakumi", Dažādi.xmlCiparuParbaude(IGrid9.Cells(i, "2").Value))
7390:       xmlXTfails.WriteElementString("Iemaksas", Dažādi.xmlCiparuParbaude(IGrid9.Cells(i, "3").Value))
7400:       If CDec(IGrid9.Cells(i, "4").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetieIenakumi", Dažādi.xmlCiparuParbaude(IGrid9.Cells(i, "4").Value))
7410:       If CDec(IGrid9.Cells(i, "5").Value) <> 0 Then xmlXTfails.WriteElementString("PrecizetasIemaksas", Dažādi.xmlCiparuParbaude(IGrid9.Cells(i, "5").Value))
7520:       xmlXTfails.WriteEndElement()
7521:  Next
7620:   xmlXTfails.WriteEndElement()

        '16. DV (gala iemaksa vai sociālās apdrošināšanas iemaksu pārmaksas atmaksas ierakstam, ja tiek atmaksāts budžetā nokļuvušais fiksētais maksājums, vai veiktas korekcijas).
7621:   xmlXTfails.WriteStartElement("Tab16")
7622:   xmlXTfails.WriteEndElement()


7630:   xmlXTfails.WriteStartElement("Pielikumi") 'Izvēlospoga lauks Jā/Nē
7640:   xmlXTfails.WriteEndElement()

8000:   xmlXTfails.WriteEndElement()
8010:   xmlXTfails.WriteEndDocument()

8020:   xmlXTfails.Close()

5070:   MessageBox.Show("Eksports ir pabeigts!" & vbNewLine & "Faila adrese:" & Fails, Dažādi.ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Information)

9200:   Exit Sub
' Erl returns the numeric label of the last labelled statement reached before the error, so
' unlabelled lines report the label above them. For example, a failure while writing NmrKods is
' logged as 2170, and one inside the payment-day branch as 2190. Renumbering or removing labels
' changes what ErrorSystem.Kluda records. The cursor is put back to the default here in case the
' failure left it changed.
ErrorHandler:
9201:   FileClose()
        ' Columns "4" and "5" are left out when zero in Tabs 1 and 5 to 8 and in Tab15, but Tabs 2
        ' and 3 always write them. Likewise, RiskaNodeva is written only for a "7" value above 0,
        ' except in Tabs 2 and 3, which write it even for 0. Tab4 writes no income amounts and
        ' takes DarbaVeids from its own cell. Stundas goes through CInt(Val(...)), so "7.6" is
        ' written as 8. The writer is created at label 2090, so a failure before that point finds
        ' it Nothing. In that case nothing is closed or deleted here.
        If xmlXTfails IsNot Nothing Then
            ' Closing releases the writer's hold on the file, so the Delete that follows can
            ' remove it.
            xmlXTfails.Close()
            ' A name that already existed ends the method before the writer is created. So the
            ' file removed here is always one this run created, and no earlier export is ever
            ' lost. The partial XML does not stay behind after a failure.
            IO.File.Delete(Fails)
        End If
9220:   Cursor.Current = Cursors.Default
9230:   ErrorSystem.Kluda(Me.Name, "Sub Eksport_To_VIDEDS_2020_xxxx", Erl, Err.Number, Err.Source, Err.Description)

    End Sub

#End Region

End Class
