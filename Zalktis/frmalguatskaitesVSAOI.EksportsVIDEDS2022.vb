Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex

Partial Friend Class frmalguatskaitesVSAOI

	Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Builds one XML file for the period picked in DateTimePicker1 under a DokDDZv4 root. It starts
  ''' with ParskGads and ParskMen, where the month is written without a leading zero, so March gives
  ''' "3". Next come the NmrKods and Talrunis header fields, then Tab1 to Tab8 filled from IGrid1 to
  ''' IGrid8 in that order. Each grid row becomes one R element, and its Statuss is fixed per table:
  ''' DN, DI, DP, DN, CN, CP, VL and VLP. After those come the empty Tab9 to Tab14, Tab16 and
  ''' Pielikumi elements. Grid cells are read by column key ("PK", "VU", "2" to "7", "OivDatums",
  ''' "Stundas") and not by position. Renaming a column breaks the export at the first row that uses
  ''' it.
  ''' </summary>
  Private Sub Eksport_To_VIDEDS_2022() 'Datu eksports VID EDS xml produktīvs

    ' Every step, from the confirmation to the final message, is inside this block. Any failure,
    ' including a cell that cannot be converted, skips the "Eksports ir pabeigts" message and goes
    ' to the log instead.
    Dim FailaNosaukums As String = ""
    ' Declared outside the Try, like FailaNosaukums, so that the Catch can see it. It stays
    ' Nothing until the writer is built. A failure before that point, at the prompts or the path
    ' checks, therefore leaves no file for the Catch to remove.
    Dim txtFails As XmlTextWriter = Nothing
    ' In every table, PersonasKods loses its hyphens and outer spaces, so "123456-12345" becomes
    ' "12345612345", and VardsUzvards is cut to 120 characters after xmlTekstaParbaude.
    ' RiskaNodevasPazime is 1 only when column "7" is above zero: 12.50 gives 1, while 0 or a
    ' negative value gives 0. In Tab1 and Tab4 to Tab8, RiskaNodeva and the two Precizet elements
    ' are written only when their value is positive or non-zero. Tab2 and Tab3 always write them,
    ' so they can appear with zero. Tab4 writes no Ienakumi or Iemaksas and takes DarbaVeids from
    ' its grid, while the other tables write "1". Stundas goes through Val and then CInt, which
    ' rounds half to even: "7.6" gives 8, "6.5" gives 6 and "7.5" gives 8. IemaksuDatums is
    ' written only for cells that IsDate accepts, as yyyy-MM-dd followed by "T00:00:00". The three
    ' Exit Sub paths still pass through the Finally block.
    Try
19:   FailaNosaukums = ""


111:  If MessageBox.Show("Vai izveidot eksportējamo failu uz VID EDS ?", ZalktisVersija, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
112:
114:    Exit Sub
      End If


160:  FailaNosaukums = FailuSistēma.GetNewSaveFile("Eksportējamā faila veidošana uz VID EDS", "*.xml", "VID EDS datu faila formāts(*.xml)|*.xml", "")

170:  If FailaNosaukums = "" Then
171:    MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt eksportu!", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
172:    Exit Sub
      End If

180:

190:  If IO.File.Exists(FailaNosaukums) Then
200:    MessageBox.Show("Tāds fails ar ievadīto nosaukumu jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Error)
210:    Exit Sub
      End If

2090: txtFails = New XmlTextWriter(FailaNosaukums, System.Text.Encoding.UTF8)

2110: txtFails.WriteStartDocument()
2120: txtFails.WriteStartElement("DokDDZv4")


2130: txtFails.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")
2140: txtFails.WriteAttributeString("xmlns:xsd", "http://www.w3.org/2001/XMLSchema")

2150: txtFails.WriteElementString("ParskGads", CStr(DateTimePicker1.Value.Year))
2160: txtFails.WriteElementString("ParskMen", CStr(DateTimePicker1.Value.Month))

2170: If DatuIegūšana.GetAtslega("NMR").Length > 0 Then
        ' The number is cut to its last 11 characters after xmlTekstaParbaude, so a 13-character
        ' value with a two-letter prefix keeps only the trailing 11. The key is read a second time
        ' here, not reused from the length check.
        txtFails.WriteElementString("NmrKods", Microsoft.VisualBasic.Right(xmlTekstaParbaude(DatuIegūšana.GetAtslega("NMR")), 11))
      Else
        ' A missing number does not stop the export. NmrKods is simply left out, the file is still
        ' written, and this warning is the only sign that it may be rejected on import.
        MessageBox.Show("Galvenajos parametros nav ievadīts uzņēmuma nodokļu maksātāja numurs!" & vbCrLf & "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If

2220: If DatuIegūšana.GetAtslega("Phone").Length > 0 Then
        ' The phone is cut to its first 20 characters after xmlTekstaParbaude. Any characters past
        ' 20 are dropped without a warning.
        txtFails.WriteElementString("Talrunis", Microsoft.VisualBasic.Left(xmlTekstaParbaude(DatuIegūšana.GetAtslega("Phone")), 20))
      Else
        ' As with the tax number, a missing phone only leaves out Talrunis and shows this warning.
        ' The rest of the file is still produced.
        MessageBox.Show("Galvenajos parametros nav ievadīts tālruņa numurs!" & vbCrLf & "Eksporta fails var būt nederīgs ieimportēšanai VID EDS !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If


2300: txtFails.WriteStartElement("Tab1")
2320: For I = 0 To IGrid1.Rows.Count - 1

2330:   txtFails.WriteStartElement("R")


2350:   txtFails.WriteElementString("PersonasKods", CStr(IGrid1.Cells(I, "PK").Value).Replace("-", "").Trim)
2360:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid1.Cells(I, "VU").Value)), 120))
2370:   txtFails.WriteElementString("Statuss", "DN")
2380:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "2").Value)))
2390:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "3").Value)))
2400:   If CDec(IGrid1.Cells(I, "4").Value) <> 0 Then txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "4").Value)))
2410:   If CDec(IGrid1.Cells(I, "5").Value) <> 0 Then txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "5").Value)))
2420:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "6").Value)))
2430:   txtFails.WriteElementString("DarbaVeids", "1")
2440:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid1.Cells(I, "7").Value) > 0, 1, 0)))
2450:   If CDec(IGrid1.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid1.Cells(I, "7").Value)))
2460:   If IsDate(IGrid1.Cells(I, "OivDatums").Value) Then
2470:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid1.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
2480:
        End If

2490:   If IsNumeric(IGrid1.Cells(I, "Stundas").Value) Then
2500:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid1.Cells(I, "Stundas").Value)))))
2510:
        End If

2520:   txtFails.WriteEndElement() 'R
2521:
      Next
2600: txtFails.WriteEndElement() 'tab1


2670:

      '----------------------------------------------------------

2680: txtFails.WriteStartElement("Tab2")

2700: For I = 0 To IGrid2.Rows.Count - 1


2710:   txtFails.WriteStartElement("R")


2730:   txtFails.WriteElementString("PersonasKods", CStr(IGrid2.Cells(I, "PK").Value).Replace("-", "").Trim)
2740:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid2.Cells(I, "VU").Value)), 120))
2750:   txtFails.WriteElementString("Statuss", "DI")
2760:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "2").Value)))
2770:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "3").Value)))
2780:   txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "4").Value)))
2790:   txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "5").Value)))
2800:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "6").Value)))
2810:   txtFails.WriteElementString("DarbaVeids", "1")
2820:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid2.Cells(I, "7").Value) > 0, 1, 0)))
2830:   txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid2.Cells(I, "7").Value)))
2840:   If IsDate(IGrid2.Cells(I, "OivDatums").Value) Then
2850:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid2.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
2860:
        End If

2870:   If IsNumeric(IGrid2.Cells(I, "Stundas").Value) Then
2880:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid2.Cells(I, "Stundas").Value)))))
2890:
        End If

2900:   txtFails.WriteEndElement() 'R
2910:
      Next
2990: txtFails.WriteEndElement() 'tab2


      '----------------------------------------------------------

3000:
3010: txtFails.WriteStartElement("Tab3")

3030: For I = 0 To IGrid3.Rows.Count - 1


3040:   txtFails.WriteStartElement("R")


3060:   txtFails.WriteElementString("PersonasKods", CStr(IGrid3.Cells(I, "PK").Value).Replace("-", "").Trim)
3070:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid3.Cells(I, "VU").Value)), 120))
3080:   txtFails.WriteElementString("Statuss", "DP")
3090:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "2").Value)))
3100:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "3").Value)))
3110:   txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "4").Value)))
3120:   txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "5").Value)))
3130:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "6").Value)))
3140:   txtFails.WriteElementString("DarbaVeids", "1")
3150:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid3.Cells(I, "7").Value) > 0, 1, 0)))
3160:   txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid3.Cells(I, "7").Value)))
3170:   If IsDate(IGrid3.Cells(I, "OivDatums").Value) Then
3180:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid3.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3190:
        End If

3200:   If IsNumeric(IGrid3.Cells(I, "Stundas").Value) Then
3210:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid3.Cells(I, "Stundas").Value)))))
3220:
        End If

3230:   txtFails.WriteEndElement() 'R
3240:
      Next
3320: txtFails.WriteEndElement() 'tab3


      '----------------------------------------------------------
3330:
3340: txtFails.WriteStartElement("Tab4")
3360: For I = 0 To IGrid4.Rows.Count - 1


3370:   txtFails.WriteStartElement("R")


3390:   txtFails.WriteElementString("PersonasKods", CStr(IGrid4.Cells(I, "PK").Value).Replace("-", "").Trim)
3400:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid4.Cells(I, "VU").Value)), 120))
3410:   txtFails.WriteElementString("Statuss", "DN")
3460:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid4.Cells(I, "6").Value))) 'IGrid4
3470:   txtFails.WriteElementString("DarbaVeids", xmlTekstaParbaude(CStr(IGrid4.Cells(I, "DarbaVeids").Value)))
3480:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid4.Cells(I, "7").Value) > 0, 1, 0)))
3490:   If CDec(IGrid4.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid4.Cells(I, "7").Value)))
3500:   If IsDate(IGrid4.Cells(I, "OivDatums").Value) Then
3510:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid4.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3520:
        End If

3530:   If IsNumeric(IGrid4.Cells(I, "Stundas").Value) Then
3540:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid4.Cells(I, "Stundas").Value)))))
3550:
        End If

3560:   txtFails.WriteEndElement() 'R
3570:
      Next
3650: txtFails.WriteEndElement() 'tab4

3700: txtFails.WriteStartElement("Tab5")

3720: For I = 0 To IGrid5.Rows.Count - 1

3730:   txtFails.WriteStartElement("R")


3750:   txtFails.WriteElementString("PersonasKods", CStr(IGrid5.Cells(I, "PK").Value).Replace("-", "").Trim)
3760:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid5.Cells(I, "VU").Value)), 120))
3770:   txtFails.WriteElementString("Statuss", "CN")
3780:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "2").Value)))
3790:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "3").Value)))
3800:   If CDec(IGrid5.Cells(I, "4").Value) <> 0 Then txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "4").Value)))
3810:   If CDec(IGrid5.Cells(I, "5").Value) <> 0 Then txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "5").Value)))
3820:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "6").Value)))
3830:   txtFails.WriteElementString("DarbaVeids", "1")
3840:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid5.Cells(I, "7").Value) > 0, 1, 0)))
3850:   If CDec(IGrid5.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid5.Cells(I, "7").Value)))
3860:   If IsDate(IGrid5.Cells(I, "OivDatums").Value) Then
3870:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid5.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
3880:
        End If
3890:   If IsNumeric(IGrid5.Cells(I, "Stundas").Value) Then
3900:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid5.Cells(I, "Stundas").Value)))))
3910:
        End If

3920:   txtFails.WriteEndElement() 'R
3921:
      Next
4000: txtFails.WriteEndElement() 'tab5
      '----------------------------------------------------------
4010:


      '----------------------------------------------------------
4300: txtFails.WriteStartElement("Tab6")


4320: For I = 0 To IGrid6.Rows.Count - 1

4330:   txtFails.WriteStartElement("R")
4350:   txtFails.WriteElementString("PersonasKods", CStr(IGrid6.Cells(I, "PK").Value).Replace("-", "").Trim)
4360:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid6.Cells(I, "VU").Value)), 120))
4370:   txtFails.WriteElementString("Statuss", "CP")
4380:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "2").Value)))
4390:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "3").Value)))
4400:   If CDec(IGrid6.Cells(I, "4").Value) <> 0 Then txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "4").Value)))
4410:   If CDec(IGrid6.Cells(I, "5").Value) <> 0 Then txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "5").Value)))
4420:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "6").Value)))
4430:   txtFails.WriteElementString("DarbaVeids", "1")
4440:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid6.Cells(I, "7").Value) > 0, 1, 0)))
4450:   If CDec(IGrid6.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid6.Cells(I, "7").Value)))
4460:   If IsDate(IGrid6.Cells(I, "OivDatums").Value) Then
4470:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid6.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
4480:
        End If
4490:   If IsNumeric(IGrid6.Cells(I, "Stundas").Value) Then
4500:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid6.Cells(I, "Stundas").Value)))))
4510:
        End If
4520:   txtFails.WriteEndElement() 'R
4521:
      Next
4600: txtFails.WriteEndElement() 'tab6

      '----------------------------------------------------------
5300: txtFails.WriteStartElement("Tab7")

5320: For I = 0 To IGrid7.Rows.Count - 1

5330:   txtFails.WriteStartElement("R")
5350:   txtFails.WriteElementString("PersonasKods", CStr(IGrid7.Cells(I, "PK").Value).Replace("-", "").Trim)
5360:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid7.Cells(I, "VU").Value)), 120))
5370:   txtFails.WriteElementString("Statuss", "VL")
5380:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "2").Value)))
5390:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "3").Value)))
5400:   If CDec(IGrid7.Cells(I, "4").Value) <> 0 Then txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "4").Value)))
5410:   If CDec(IGrid7.Cells(I, "5").Value) <> 0 Then txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "5").Value)))
5420:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "6").Value)))
5430:   txtFails.WriteElementString("DarbaVeids", "1")
5440:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid7.Cells(I, "7").Value) > 0, 1, 0)))
5450:   If CDec(IGrid7.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid7.Cells(I, "7").Value)))
5460:   If IsDate(IGrid7.Cells(I, "OivDatums").Value) Then
5470:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid7.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
5480:
        End If
5490:   If IsNumeric(IGrid7.Cells(I, "Stundas").Value) Then
5500:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid7.Cells(I, "Stundas").Value)))))
5510:
        End If
5520:   txtFails.WriteEndElement() 'R
5521:
      Next
5530: txtFails.WriteEndElement() 'tab7

      '----------------------------------------------------------
6300: txtFails.WriteStartElement("Tab8")
6320: For I = 0 To IGrid8.Rows.Count - 1


6330:   txtFails.WriteStartElement("R")


6350:   txtFails.WriteElementString("PersonasKods", CStr(IGrid8.Cells(I, "PK").Value).Replace("-", "").Trim)
6360:   txtFails.WriteElementString("VardsUzvards", Microsoft.VisualBasic.Left(xmlTekstaParbaude(CStr(IGrid8.Cells(I, "VU").Value)), 120))
6370:   txtFails.WriteElementString("Statuss", "VLP")
6380:   txtFails.WriteElementString("Ienakumi", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "2").Value)))
6390:   txtFails.WriteElementString("Iemaksas", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "3").Value)))
6400:   If CDec(IGrid8.Cells(I, "4").Value) <> 0 Then txtFails.WriteElementString("PrecizetieIenakumi", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "4").Value)))
6410:   If CDec(IGrid8.Cells(I, "5").Value) <> 0 Then txtFails.WriteElementString("PrecizetasIemaksas", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "5").Value)))
6420:   txtFails.WriteElementString("IeturetaisNodoklis", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "6").Value)))
6430:   txtFails.WriteElementString("DarbaVeids", "1")
6440:   txtFails.WriteElementString("RiskaNodevasPazime", CStr(IIf(CDec(IGrid8.Cells(I, "7").Value) > 0, 1, 0)))
6450:   If CDec(IGrid8.Cells(I, "7").Value) > 0 Then txtFails.WriteElementString("RiskaNodeva", xmlCiparuParbaude(CDec(IGrid8.Cells(I, "7").Value)))
6460:   If IsDate(IGrid8.Cells(I, "OivDatums").Value) Then
6470:     txtFails.WriteElementString("IemaksuDatums", CDate(IGrid8.Cells(I, "OivDatums").Value).ToString("yyyy-MM-dd") & "T00:00:00")
6480:
        End If
6490:   If IsNumeric(IGrid8.Cells(I, "Stundas").Value) Then
6500:     txtFails.WriteElementString("Stundas", Trim(CStr(CInt(Val(IGrid8.Cells(I, "Stundas").Value)))))
6510:
        End If
6520:   txtFails.WriteEndElement() 'R
6521:
      Next
6600: txtFails.WriteEndElement() 'tab8

      '----------------------------------------------------------
7000: txtFails.WriteStartElement("Tab9")
7010: txtFails.WriteEndElement()

7015: txtFails.WriteStartElement("Tab10")
7020: txtFails.WriteEndElement()

7030: txtFails.WriteStartElement("Tab11")
7040: txtFails.WriteEndElement()

7050: txtFails.WriteStartElement("Tab12")
7060: txtFails.WriteEndElement()

7070: txtFails.WriteStartElement("Tab13")
7080: txtFails.WriteEndElement()

7090: txtFails.WriteStartElement("Tab14")
7100: txtFails.WriteEndElement()

      '----------------------------------------------------------
7110:
7320:
7330:
7350:
7360:
7370:
7371:
7380:
7390:
7400:
7410:
7520:
7521:
7620:

      '----------------------------------------------------------
7621: txtFails.WriteStartElement("Tab16")
7622: txtFails.WriteEndElement()

      '----------------------------------------------------------
7630: txtFails.WriteStartElement("Pielikumi")
7640: txtFails.WriteEndElement()

      '----------------------------------------------------------

8000: txtFails.WriteEndElement()
8010: txtFails.WriteEndDocument()
8020: txtFails.Close()
8050: txtFails.Dispose()

      '------------------------------------------------------------------

5070: MessageBox.Show("Eksports ir pabeigts!" & vbCrLf & "Faila adrese:" & FailaNosaukums, ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      ' The method name is passed as the log tag, so log entries for this export can be told apart
      ' from other exports that write to the same channel.
      Logs.WriterExceptionLogRecord(ex, "Eksport_To_VIDEDS_2022", Logs.Channels.FileDbPaz)
      ' Construction of the writer is the only point at which this reference stops being Nothing,
      ' and nothing resets it afterwards. The test therefore tells whether a file was created on
      ' disk, not whether the writer is still open.
      If txtFails IsNot Nothing Then
        ' Closing comes first because the open writer holds the file, and deleting it while still
        ' open would not go through. An exception raised here or in the delete leaves the Catch
        ' without removing the file, and only the Finally block still runs.
        txtFails.Close()
        ' A partly written XML is removed instead of being left behind with unclosed elements. The
        ' path was checked to be free before the writer was made, so what is removed here is the
        ' file this run created. The user can then repeat the export under the same name.
        IO.File.Delete(FailaNosaukums)
      End If
    Finally
      ' FileClose with no arguments closes every file opened with the Visual Basic FileOpen
      ' numbers. It runs on both success and failure, and it does not act on the XmlTextWriter.
      FileClose()
    End Try
  End Sub


End Class
