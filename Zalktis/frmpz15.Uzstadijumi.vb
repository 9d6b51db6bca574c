Option Strict Off
Option Explicit On
Imports Zalktis.Zalktis_DB

Imports Zalktis_Library.BasicTools
Imports System.Array
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Ex
Imports Zalktis.DataIO
Imports Zalktis.Basic
Imports Zalktis.Zalktis_Beneficiār_izejošais_maksājums

Partial Friend Class frmpz15
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Combo7 As System.Windows.Forms.ComboBox
	Public WithEvents Combo6 As System.Windows.Forms.ComboBox
	Public WithEvents cbx_carrier As System.Windows.Forms.ComboBox
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Combo11 As System.Windows.Forms.ComboBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents cbx_PrintTemplates As System.Windows.Forms.ComboBox
	Public WithEvents Combo8 As System.Windows.Forms.ComboBox
	Public WithEvents Combo10 As System.Windows.Forms.ComboBox
	Public WithEvents Combo9 As System.Windows.Forms.ComboBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents cbx_Customer As System.Windows.Forms.ComboBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
#End Region
	
	
	''' <summary>
	''' Loads the stored record whose HronoID equals IDE into the form's header controls and both
	''' grids. It runs one joined query several times, and each pass picks only the rows of one
	''' Hronokont.Tips: 1 for goods lines, 2 for the Uzcenojums row, 3 for the PVN row, and 4 for
	''' the Nol columns and the Combo3 account. The PZrekviziti row is read last, and then
	''' Parrekinat runs on the filled grids. Errors are logged and not rethrown.
	''' </summary>
	Function Uzstādījumi(ByRef IDE As Integer) As Integer
		Dim tips As Integer
		
		Dim i As Integer
		Dim DBrīkst As OleDb.OleDbDataReader = Nothing
		
		Try
30:
35:
			Using DBkom As New OleDb.OleDbCommand("", DBcnn)
36:
37:
				IGrid1.Rows.Clear()
				
				' Izvēlas grāmatošanas datus
40:
				' Every pass re-executes this same text, and ORDER BY HronokontID keeps the row
				' order the same each time. The Tips 4 pass relies on that order to pair its rows
				' with the grid rows built by the Tips 1 pass.
				DBkom.CommandText = "SELECT * FROM Hrono, Hronokont, Prece " & " WHERE Hronokont.PreceID = Prece.PreceID " & " And Hrono.HronoID = Hronokont.HronoID " & " And Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
41:
				DBrīkst = DBkom.ExecuteReader
				
50:
				' An empty result means no such HronoID. The method warns and leaves before any
				' control is changed, so the form keeps its previous contents.
				If DBrīkst.Read() = False Then
60:
					DBrīkst.Close()
70:
					DBkom.Dispose()
80:
					MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "Nepareiza grāmatojuma atvēršana", MessageBoxButtons.OK, MessageBoxIcon.Error)
90:
					
					Exit Function
				End If
				
200:
				' Hrono is filtered to the single IDE, so Hrono.Tips is the same on every joined
				' row. Reading it from the first row is enough.
				tips = CInt(DBrīkst.Item("Hrono.Tips"))
				
220:
				' A type other than 10 only raises a warning and loading continues. Later the
				' goods lines take their Debets/Kredits from GetAtslega keys instead of the stored
				' DKonts/KKonts.
				If tips <> 10 Then
230:
270:
					MessageBox.Show("Tiek iekopēti dati no cita tipa noliktavas dokumenta !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
290:
				End If
				
				' Setting -1 first makes the next assignment a real change even when this customer
				' is already selected. That change raises cbx_Customer_SelectedIndexChanged, which
				' rebuilds the Combo8/Combo9 address lists before Fadr and Kadr are written into
				' them.
				cbx_Customer.SelectedValue = -1
				cbx_Customer.SelectedValue = CInt(DBrīkst.Item("PersonalID"))
				
320:
				ComboIeraksts.SetComboIerakstsID(Me.ComboBox2, CInt(DBrīkst.Item("ProjektsID")))
				
360:
				Application.DoEvents()
361:
				DateTimePicker1.Value = DBrīkst.Item("Datums")
362:
				' A null term and the placeholder date 1900-01-01 are handled the same way. For
				' example, a stored 01.01.1900 formats as "01011900", so the picker is left
				' unchecked and shows the current date.
				If IsDBNull(DBrīkst.Item("Dateterm")) Then
					DateTimePicker2.Value = DateTime.Now
363:
					DateTimePicker2.Checked = False
364:
				ElseIf CDate(DBrīkst.Item("DateTerm")).ToString("ddMMyyyy") = "01011900" Then
365:
					DateTimePicker2.Value = DateTime.Now
366:
					DateTimePicker2.Checked = False
				Else
367:
					DateTimePicker2.Value = DBrīkst.Item("Dateterm")
368:
					DateTimePicker2.Checked = True
369:
				End If
				
370:
				DateTimePicker3.Value = DBrīkst.Item("SagDatums")
				
				
380:
				ComboBox1.Text = DBrīkst.Item("Valutaskods")
				
390:
				Combo10.Text = DBrīkst.Item("Hrono.Rezerve1")
				
450:
				Combo8.Text = DBrīkst.Item("Fadr")
455:
				Combo9.Text = DBrīkst.Item("Kadr")
460:
				Text2.Text = DBrīkst.Item("DocNr")
465:
				Text3.Text = DBrīkst.Item("DocName")
				
				
470:
				Text1.Text = DBrīkst.Item("Pamatojums")
				
480:
				Combo5.Text = DBrīkst.Item("Hrono.Rezerve2")
				
490:
				' Rezerve3 is text, and Val turns a non-numeric value into 0. That 0 is then set
				' as the selected template value.
				cbx_PrintTemplates.SelectedValue = CInt(Val(DBrīkst.Item("Hrono.Rezerve3")))
				
500:
				' Only the value 1 checks the box; every other value unchecks it.
				If CInt(DBrīkst.Item("Kontets")) = 1 Then Check1.CheckState = System.Windows.Forms.CheckState.Checked Else Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
				
				
570:
				
578:
				' A data reader is forward-only, so each pass closes it and runs the query again
				' to read all rows from the start.
				DBrīkst.Close()
579:
				DBrīkst = DBkom.ExecuteReader
580:
				While DBrīkst.Read()
					
590:
					If CInt(DBrīkst.Item("Hronokont.Tips")) = 1 Then
600:
						IGrid1.Rows.Add()
610:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "PreceID").Value = CStr(DBrīkst.Item("Hronokont.PreceID"))
611:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Nosaukums").Value = CStr(DBrīkst.Item("Hronokont.PreceID"))
						
620:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Mervieniba").Value = CStr(DBrīkst.Item("Mervieniba"))
						
629:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Daudzums").Value = CDec(DBrīkst.Item("DDaudzums"))
						
630:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Cena").Value = CDec(DBrīkst.Item("Cena"))
631:
						' Rezerve2 holds the amount in hundredths. For example, "1250" becomes
						' 1250 × 0.01 = 12.50.
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Summa").Value = CDec(Val(DBrīkst.Item("Hronokont.Rezerve2"))) * 0.01D
632:
						' Val reads the leading number of the text, so "15" gives a discount of 15
						' and an empty value gives 0.
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Atlaide").Value = CInt(Val(DBrīkst.Item("Hronokont.Rezerve1")))
633:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Summaaratl").Value = CDec(DBrīkst.Item("Summa"))
634:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "SummaLVL").Value = CDec(DBrīkst.Item("SummaLVL"))
						
635:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Derigums").Value = CStr(DBrīkst.Item("Prece.Rezerve1"))
636:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Temperatura").Value = CStr(DBrīkst.Item("Prece.Rezerve2"))
637:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Svitrkods").Value = CStr(DBrīkst.Item("Svitrkods"))
638:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Svars").Value = CStr(DBrīkst.Item("Svars"))
639:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Materials").Value = CStr(DBrīkst.Item("Materials"))
						
640:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Piezimes").Value = CStr(DBrīkst.Item("Text"))
						
						
641:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "Partija").Value = Convert.ToString(DBrīkst.Item("Partija"))
642:
						' A PartijaPazime of 0, or a value that is not numeric, gives False; any
						' other number gives True.
						IGrid1.Cells(IGrid1.Rows.Count - 1, "PartijaPazime").Value = CBool(IIf(CInt(Val(DBrīkst.Item("PartijaPazime"))) = 0, False, True))
643:
						Igrid1ColPartijaKontrole()
						
644:
						IGrid1.Cells(IGrid1.Rows.Count - 1, "AkcizeMarka").Value = Convert.ToString(DBrīkst.Item("AkcizeMarka"))
						
						
645:
						' Only type 10 records use their own stored accounts. Records of other
						' types take defaults from the two GetAtslega keys.
						If tips = 10 Then
646:
							IGrid1.Cells(IGrid1.Rows.Count - 1, "Debets").Value = CStr(DBrīkst.Item("DKonts"))
647:
							IGrid1.Cells(IGrid1.Rows.Count - 1, "Kredits").Value = CStr(DBrīkst.Item("KKonts"))
648:
						Else
649:
							IGrid1.Cells(IGrid1.Rows.Count - 1, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
650:
							IGrid1.Cells(IGrid1.Rows.Count - 1, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredienem")
651:
						End If
						
670:
					End If
690:
				End While
				
710:
				
711:
				' The sums are zeroed first so that a record without a Tips 2 row shows 0. If
				' there are several Tips 2 rows, the last one read wins.
				IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value = 0D
712:
				IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value = 0D
713:
				DBrīkst.Close()
714:
				DBrīkst = DBkom.ExecuteReader
715:
				While DBrīkst.Read()
716:
					If CInt(DBrīkst.Item("Hronokont.Tips")) = 2 Then
717:
						IGrid2.Cells("rindaUzcenojums", "SummaVAL").Value = CDec(DBrīkst.Item("Summa"))
718:
						IGrid2.Cells("rindaUzcenojums", "SummaLVL").Value = CDec(DBrīkst.Item("SummaLVL"))
719:
						IGrid2.Cells("rindaUzcenojums", "Debets").Value = CStr(DBrīkst.Item("DKonts"))
720:
						IGrid2.Cells("rindaUzcenojums", "Kredits").Value = CStr(DBrīkst.Item("KKonts"))
721:
					End If
722:
				End While
				
735:
				DBrīkst.Close()
736:
				DBrīkst = DBkom.ExecuteReader
				
740:
				' Postenis starts at -1 and stays there when no Tips 3 row exists. Otherwise it
				' takes the number Val reads from that row's Text.
				IGrid2.Cells("rindaPVN", "Postenis").Value = -1D
750:
				While DBrīkst.Read()
760:
					If CInt(DBrīkst.Item("Hronokont.Tips")) = 3 Then
769:
						IGrid2.Cells("rindaPVN", "Postenis").Value = CDec(Val(DBrīkst.Item("Text")))
770:
						IGrid2.Cells("rindaPVN", "SummaVAL").Value = CDec(DBrīkst.Item("Summa"))
771:
						IGrid2.Cells("rindaPVN", "SummaLVL").Value = CDec(DBrīkst.Item("SummaLVL"))
772:
						IGrid2.Cells("rindaPVN", "Debets").Value = CStr(DBrīkst.Item("DKonts"))
773:
						IGrid2.Cells("rindaPVN", "Kredits").Value = CStr(DBrīkst.Item("KKonts"))
774:
					End If
790:
				End While
				
900:
				' i counts the Tips 4 rows. The n-th Tips 4 row fills grid row n, so the first
				' Tips 4 row goes to row 0, the second to row 1, and so on.
				i = 0
910:
				DBrīkst.Close()
911:
				DBrīkst = DBkom.ExecuteReader
920:
				While DBrīkst.Read()
930:
					If CInt(DBrīkst.Item("Hronokont.Tips")) = 4 Then
940:
						IGrid1.Cells(i, "NolCena").Value = CDec(DBrīkst.Item("Cena"))
950:
						IGrid1.Cells(i, "NolSumma").Value = CDec(DBrīkst.Item("Summa"))
960:
						IGrid1.Cells(i, "NolDebets").Value = CStr(DBrīkst.Item("DKonts"))
970:
						IGrid1.Cells(i, "NolKredits").Value = CStr(DBrīkst.Item("KKonts"))
975:
						i = i + 1
980:
					End If
991:
				End While
				
1000:
				DBrīkst.Close()
1001:
				DBrīkst = DBkom.ExecuteReader
1002:
				While DBrīkst.Read()
					
1003:
					' Only the first Tips 4 row is used here, because of the Exit While below. Its
					' KKonts picks the Combo3 item whose leading number matches it.
					If CInt(DBrīkst.Item("Hronokont.Tips")) = 4 Then
						
						' ieliek starpības kontu.
1004:
						For i = 0 To Combo3.Items.Count - 1
							' Val keeps only the leading number of an item, so an item "5720
							' something" compares as "5720". The loop does not stop at a match, so
							' the last matching item is the one selected.
							If CStr(Val(Combo3.Items(i))).Trim = CStr(DBrīkst.Item("KKonts")) Then
								' When this changes the selection, Combo3_SelectedIndexChanged
								' fires. It writes the selected account into NolKredits on every
								' grid row, replacing the values that the Tips 4 pass stored per
								' row.
								Combo3.SelectedIndex = i
							End If
							
						Next 
1007:
						
						Exit While
					End If
					
1009:
				End While
				
1010:
				DBrīkst.Close()
				
				' Ielasa rekvizītus
1500:
				DBkom.CommandText = "SELECT * FROM PZrekviziti WHERE HronoID = " & IDE
1501:
				DBrīkst = DBkom.ExecuteReader
1510:
				' PZrekviziti is optional. Without a row, the carrier and transport fields keep
				' whatever they held before.
				If DBrīkst.Read() Then
					
1520:
					cbx_carrier.SelectedValue = CInt(DBrīkst.Item("TransportspersonalID"))
					
1530:
					Combo6.Text = DBrīkst.Item("Automarka")
					
1540:
					Combo7.Text = DBrīkst.Item("Soferis")
					
1550:
					Combo11.Text = DBrīkst.Item("Darijumaapraksts")
					
1560:
					Text4.Text = DBrīkst.Item("Iepakojums")
1570:
					Text5.Text = DBrīkst.Item("DRN")
					
					
1600:
				End If
1610:
				DBrīkst.Close()
				
2020:
				
			End Using
			
2030:
			Parrekinat(0, 100)
			
2800:
			' Widths and heights are fitted only after Parrekinat, so that they measure the final
			' cell contents.
			IGrid2.Cols.AutoWidth()
2810:
			IGrid2.Rows.AutoHeight()
2820:
			IGrid1.Rows.AutoHeight()
2830:
			IGrid1.Cols("PreceID").AutoWidth()
2840:
			IGrid1.Cols("Mervieniba").AutoWidth()
2850:
			IGrid1.Cols("Daudzums").AutoWidth()
2860:
			IGrid1.Cols("Cena").AutoWidth()
2870:
			IGrid1.Cols("Summa").AutoWidth()
2880:
			IGrid1.Cols("Atlaide").AutoWidth()
2890:
			IGrid1.Cols("Summaaratl").AutoWidth()
2900:
			IGrid1.Cols("Debets").AutoWidth()
2910:
			IGrid1.Cols("Kredits").AutoWidth()
2920:
			IGrid1.Cols("NolCena").AutoWidth()
2930:
			IGrid1.Cols("NolSumma").AutoWidth()
2940:
			IGrid1.Cols("NolDebets").AutoWidth()
2950:
			IGrid1.Cols("NolKredits").AutoWidth()
2960:
			IGrid1.Cols("SummaLVL").AutoWidth()
			
9040:
			
		Catch ex As Exception
			' The reader may still be open when the error occurs. It is closed here so the shared
			' DBcnn can run later commands.
			If DBrīkst IsNot Nothing AndAlso Not DBrīkst.IsClosed Then DBrīkst.Close()
			Cursor = Cursors.Default
			Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
		End Try
	End Function
	
	' Pārbūvē tabulu pie Jauns
	Private Sub Pārbūvēttabulu()
		' Resets the header fields and the goods grid so the form can take a new record. It then
		' runs the same code as a click on Command2.
		Try
			Text2.Text = ""
			Text1.Text = ""
			DateTimePicker1.Value = Date.Now
			
			DateTimePicker2.Value = Date.Now
			DateTimePicker2.Checked = False
			
			
			Label5.Text = "Jauns"
			' -1 is set here in place of a stored HronoID.
			hronoidentifikacija = -1
			IGrid1.Rows.Clear()
			
			Command2_Click(Command2, New EventArgs())
			
		Catch ex As Exception
			Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
		End Try
	End Sub
	
	
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		Try
			
20:
			' A cleared selection (-1) leaves the grid unchanged.
			If Combo3.SelectedIndex = -1 Then Exit Sub
			
			
30:
			
			' Nomaina kredit kontu visām precēm
40:
			Dim j As Integer
			For j = 0 To Me.IGrid1.Rows.Count - 1
50:
				' Each row receives the leading number of the selected text, for example "5720"
				' from "5720 something". Text that does not start with a number gives "0".
				IGrid1.Cells(j, "NolKredits").Value = CStr(Val(Combo3.Text)).Trim
60:
				
			Next j
			
		Catch ex As Exception
			Cursor = Cursors.Default
			Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
		End Try
	End Sub
	
	''' <summary>
	''' Rebuilds the Combo8 and Combo9 address lists as two identical lists. Each list holds a
	''' header and the company's own addresses, then a second header followed by the chosen
	''' customer's address and the addresses of the Personal records linked to that customer through
	''' Tips1. Each address is formatted as "street, city, postcode".
	''' </summary>
	Private Sub cbx_Customer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbx_Customer.SelectedIndexChanged
		Dim DBrīkst As OleDb.OleDbDataReader = Nothing
		Try
			
20:
			Using DBkom As New OleDb.OleDbCommand("", DBcnn)
21:
				
22:
				' Index 0 is treated like no selection, so the lists keep their previous items.
				If Me.cbx_Customer.SelectedIndex <= 0 Then Exit Sub
				
40:
				Combo8.Items.Clear()
50:
				Combo9.Items.Clear()
				
				
60:
				Combo8.Items.Add("***Pašu firmas adreses***")
70:
				Combo9.Items.Add("***Pašu firmas adreses***")
				
				' Izlasa adreses
100:
				' The company's own addresses come from Tips 10 records whose Tips1 is the own
				' PersonalID, together with Tips 2 records. They are ordered by Tips, so Tips 2
				' entries come first.
				DBkom.CommandText = "SELECT Adresscity,Adressstreet, Pastaindekss FROM Personal" & " WHERE ((Tips = 10 And Tips1 = " & DatuIegūšana.PasuPersonalID() & ") Or Tips = 2)" & " ORDER BY Tips"
101:
				DBrīkst = DBkom.ExecuteReader
110:
				While DBrīkst.Read()
120:
					Combo8.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
					
					
130:
					Combo9.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
					
					
150:
				End While
160:
				DBrīkst.Close()
				
				' Ielasa klienta adreses
560:
				Combo8.Items.Add("***Klienta adreses***")
570:
				Combo9.Items.Add("***Klienta adreses***")
600:
				' Only a Tips below 10 matches the customer's own row here. Tips 10 records are
				' read in the next query as linked addresses.
				DBkom.CommandText = "SELECT * FROM Personal" & " WHERE Tips < 10 And PersonalID = " & Convert.ToInt32(cbx_Customer.SelectedValue)
601:
				DBrīkst = DBkom.ExecuteReader
602:
				DBrīkst.Read()
610:
				Combo8.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
620:
				Combo9.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
				
630:
				DBrīkst.Close()
				
				' Meklē sociālos kapitālus
700:
				' Tips 10 records whose Tips1 equals the selected customer are added after the
				' customer's own address.
				DBkom.CommandText = "SELECT * FROM Personal" & " WHERE Tips = 10 And Tips1 = " & Convert.ToInt32(cbx_Customer.SelectedValue)
701:
				DBrīkst = DBkom.ExecuteReader
710:
				While DBrīkst.Read()
720:
					Combo8.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
					
					
730:
					Combo9.Items.Add(CStr(DBrīkst.Item("Adressstreet")) & ", " & CStr(DBrīkst.Item("Adresscity")) & ", " & CStr(DBrīkst.Item("Pastaindekss")))
					
					
750:
				End While
760:
				DBrīkst.Close()
				
770:
			End Using
			
		Catch ex As Exception
			' The reader is closed if an error left it open, so the shared connection stays
			' usable.
			If DBrīkst IsNot Nothing AndAlso Not DBrīkst.IsClosed Then DBrīkst.Close()
			Cursor.Current = Cursors.Default
			Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
		End Try
	End Sub
End Class
