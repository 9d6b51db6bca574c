' Lets the user enter or edit one opening-balance posting of an account: a Hrono header of type
' 100 with one Hronokont line, booked on either the debit or the credit side. Load fills the
' account list, the partner list and a three-row goods grid, and marks the form as new by setting
' ID to -1. uzstadijumi can then load an existing posting and store its ID. Choosing an account
' sets its currency, which controls are shown and the exchange rate, and the amount box converts
' the sum into the balance currency in Label15. Command1 validates the inputs and writes the
' posting, replacing the lines of an edited one. Each handler logs runtime errors through
' ErrorSystem.Kluda with the failing line label.
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_C

Friend Class FrmSakumaatlikjauns

	''' <summary>
	''' HronoID of the posting being edited, or -1 for a new one. Load sets -1 and uzstadijumi sets
	''' the loaded ID. Command1 uses ID &gt;= 0 to choose between replacing the old posting and
	''' closing, or inserting a new one and staying open for the next.
	''' </summary>
	Dim ID As Integer

	'Par šo kontu atlikumu grāmatojumu.
	Public Sub subprint()
		MsgBox("Varat šo kontu atlikumu grāmatojumu izdrukāt Hronoloģiskā žurnālā un kontu atlikumu pa kontiem virsgrāmatā!", MsgBoxStyle.Exclamation, "Kontu atlikumu grāmatojums")
	End Sub

	'Uzstādījumi, kad labo esošu ierakstu
	Public Sub uzstadijumi(ByRef IDE As Integer)
		' Must run after the form has loaded, because Load resets ID to -1 and refills both combo
		' lists. The query joins the header with its lines but reads only the first row (TOP 1),
		' so a posting with several lines shows just one of them.
		Dim rsa As DataTable
		Dim rwa As DataRow
		' Account code taken from Dkonts. A value of "0" there means the posting is on the credit
		' side, so Option2 is chosen and the code comes from KKonts instead.
		Dim Koda As String

10:		On Error GoTo Kļūda
20:
50:
100:	rsa = DAL.GetDataTable(Me.Name & " uzstadijumi;100", "SELECT TOP 1 * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = @HronoID", {"@HronoID"}, {IDE})
110:
120:	If rsa.Rows.Count = 0 Then
130:		rsa.Dispose()
150:		MessageBox.Show("Tādu atlikuma grāmatojumu nav ????", vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
160:		Exit Sub
		End If

190:	For Each rwa In rsa.Rows

200:		ID = IDE

			'Formas nosaukums un virsraksts
210:		Me.Text = "Kontu atlikuma grāmatojuma labošana"

			'Partners
220:		Call ComboIeraksts.SetComboIerakstsID(Combo1, rwa("PersonalID"))

			'Atlikums
260:		Koda = rwa("Dkonts")

270:		Option1.Checked = True

271:		If Koda = "0" Then
280:			Option2.Checked = True
290:			Koda = rwa("KKonts")
300:
			End If

			'Konts
320:		Call ComboIeraksts.SetComboAlternatīvsID(Combo2, Koda)

			'Summa valūtā
340:		Text6.Text = Str(CDec(rwa("Summa")))

			'Summa bilances valutā
350:		Label15.Text = Str(CDec(rwa("SummaLVL")))

			'Dokumenta nosaukums un numurs
360:		Text2.Text = rwa("DocName")

370:		Text3.Text = rwa("DocNr")

			'Pamatojums
380:		Text4.Text = rwa("Pamatojums")

			'Preces kods
390:		iGrid1.Cells(0, 1).Value = CStr(rwa("PreceID"))

			'daudzums
400:		iGrid1.Cells(1, 1).Value = CDec(rwa("DDaudzums"))

			'cena
410:		iGrid1.Cells(2, 1).Value = CDec(rwa("Cena"))
411:
		Next

420:	rsa.Dispose()
440:
9350:	Exit Sub

' Restores the cursor, reports the failing line label via Erl, then clears the error and returns
' to the caller.
Kļūda:

9380:	Cursor.Current = Cursors.Default

9390:	Call ErrorSystem.Kluda(Me.Name, "Sub Uzstadijumi", Erl(), Err.Number, Err.Source, Err.Description)

9400:	Err.Clear()

	End Sub

	'Atgriež darbības datumu
	Private Function AtlikDokDatums() As Date
		' All opening-balance postings use one date: that of the first Hrono record of type 100.
		' When no such record exists, the date picked on frmSakumaatlik is used instead. Each call
		' runs the query again, and the function is called several times per save and per amount
		' change.
		Dim Data As Object

10:		On Error GoTo Kļūda
20:
130:	Data = DAL.SelectScalar(Me.Name, "SELECT TOP 1 Datums FROM Hrono WHERE Tips = 100")

140:	If IsNothing(Data) Then
150:		AtlikDokDatums = frmSakumaatlik.DateTimePicker1.Value
160:
		Else
170:		AtlikDokDatums = CDate(Data)
180:
		End If

9010:	Exit Function

' On an error the function returns the default Date value after the error is logged.
Kļūda:

9030:	Cursor.Current = Cursors.Default

9040:	Call ErrorSystem.Kluda(Me.Name, "Sub AtlikDokDatums", Erl(), Err.Number, Err.Source, Err.Description)

9050:	Err.Clear()

	End Function

	' Mainot konta nr., nolasa konta valūtu un atbilstošo valūtas kursu tajā dienā.
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Combo2.SelectedIndexChanged
		' The selected item's alternatīvsID holds the account number, which is looked up in
		' Account to read its currency and type. The currency code is kept in Label11 for the rate
		' lookups here and in the amount handlers.
		Dim rsa As DataTable
		Dim Kons As ComboIeraksts

10:		On Error GoTo Kļūda
50:
60:		Kons = Combo2.Items(Combo2.SelectedIndex)

100:	rsa = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Konts = @Konts", {"@Konts"}, {Kons.alternatīvsID})

		'Label11 glabā konta valūtas kodu
110:	Label11.Text = rsa.Rows(0)("Valuta")

		'Ja tip=4 tad vairumprece, ja nē tad cits konts.
120:	Select Case CInt(rsa.Rows(0)("Tips"))

			' For type 0 the user picks the partner. For the hidden cases, Command1 fills in the
			' own company instead.
			Case 0 'veikala konts

130:			Label2.Visible = True
170:			Combo1.Visible = True
180:			iGrid1.Visible = False
190:
			Case 1, 2 'bankas konts vīzas konts

200:			Label2.Visible = False
210:			Combo1.Visible = False
220:			iGrid1.Visible = False
230:
			' Type 4 shows the goods grid, whose code, quantity and price Command1 saves with the
			' line.
			Case 4 'vairumprece
240:			Label2.Visible = False
250:			Combo1.Visible = False
260:			iGrid1.Visible = True
270:
			' An unknown type only reports its number and leaves the controls' visibility as it
			' was.
			Case Else
280:			MessageBox.Show("Nav tādu konta tipu ! Nr." & CInt(rsa.Rows(0)("Tips")), vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)
290:
		End Select

300:	rsa.Dispose()


		' ir iegūta konta valūta glabājas Label11
		' tagad nolasīsima pēc šīs valūtas valūtas kursu tajā dienā kad dara.

		'ja konta valūta = Bilances, tad unitāte, nekādas cipariņas
360:	If Label11.Text = Sistēmdati.BilancesValuta Then
370:		Label14.Text = "1"
380:
		Else
381:		Label14.Text = CStr(DatuIegūšana.Valkurss(Label11.Text, AtlikDokDatums()))

390:		If Label14.Text = "0" Then
				' Te valūtas kurses nav atrasts.
				Dim atb As Integer
400:			atb = MessageBox.Show("Ievadīsiet " & Label11.Text & " valūtas kursu " & AtlikDokDatums().ToString("dd.MM.yyyy") & " šim kontējumam ?", vbNullString, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
420:			If atb = vbYes Then
430:				Dažādi.ParaditF(frmValuta)
440:				Application.DoEvents()
450:				frmValuta.Option2.Checked = True
460:				frmValuta.uzstadijumi((Label11.Text))
470:				frmValuta.DateTimePicker1.Value = frmSakumaatlik.DateTimePicker1.Value
480:				Application.DoEvents()
490:				frmValuta.txtkurss.Focus()
500:
				End If
510:
			End If
520:
		End If

9350:	Exit Sub

Kļūda:

9380:	Cursor.Current = Cursors.Default

9390:	Call ErrorSystem.Kluda(Me.Name, "Combo2_SelectedIndexChanged", Erl(), Err.Number, Err.Source, Err.Description)

9400:	Err.Clear()

	End Sub


	''' <summary>
	''' Saves the posting. The amount is reconverted first so Label15 matches Text6. Then the
	''' account, partner, goods code, a positive amount and an unblocked date are checked in turn;
	''' each failure focuses the field and stops. The account number goes into the debit field when
	''' Option1 is checked and into the credit field otherwise, with the other field set to "0". For
	''' example, "2610 - Kase" on the debit side gives Debets "2610" and Kredits "0", since Val
	''' reads only the leading number.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click

		Dim Debets As String
		' When editing, this holds the existing ID passed to AddHrono; for a new posting it is -1.
		' It is then replaced by the ID AddHrono returns, which the line is attached to.
		Dim HronoID As Integer
		Dim Kredits As String
		' Partner ID of the own company, used whenever the partner list is hidden for bank, visa
		' or goods accounts.
		Dim BasuPartnerID As Integer
		Dim Kons As ComboIeraksts

10:		On Error GoTo Kļūda
15:
16:
17:
18:
19:
20:
21:		Call Text6_TextChanged(Text6, New System.EventArgs)

		'Vispirms pārbauda konta numuru.
100:	If Combo2.SelectedIndex = -1 Then
110:		MsgBox("Nav ievadīts konts !" & vbNewLine & "Ievadiet !", MsgBoxStyle.Critical, "Neizpildāmā operācija")
120:		Combo2.Focus()
130:		Exit Sub
		End If

150:	BasuPartnerID = DatuIegūšana.PasuPersonalID

		'atļauts darīt kā tikai dara BasuPartnerID.
160:	If Combo1.Visible = False Then

			'Atgriež pašrocīgo uzņēmumu.
180:		ComboIeraksts.SetComboIerakstsID(Combo1, BasuPartnerID)
199:
		End If

200:	If Combo1.SelectedIndex = -1 Then
210:		MsgBox("Nav ievadīts partneris !" & vbNewLine & "Ievadiet !", MsgBoxStyle.Critical, "Neizpildāmā operācija")
220:		Combo1.Focus()
230:		Exit Sub
		End If


241:	If iGrid1.Visible = True And CStr(iGrid1.Cells(0, 1).Value) = vbNullString Then
242:		MsgBox("Nav ievadīts preces kods/nosaukums !" & vbNewLine & "Ievadiet !", MsgBoxStyle.Critical, "Neizpildāmā operācija")
243:		iGrid1.SetCurCell(0, 1)
244:		Exit Sub
		End If

250:	If IsNumeric(Text6.Text) = False Then
260:		MsgBox("Nepareiza atlikuma summa (necipari) !" & vbNewLine & "Ievadiet !", MsgBoxStyle.Critical, "Neizpildāmā operācija")
270:		Text6.Focus()
280:		Exit Sub
		ElseIf CDec(Text6.Text) <= 0 Then
300:		MsgBox("Nepareiza atlikuma summa (ne nulle vai negatīvs) !" & vbNewLine & "Ievadiet !", MsgBoxStyle.Critical, "Neizpildāmā operācija")
310:		Text6.Focus()
320:		Exit Sub
		End If

350:	If DatuPārbaude.IrBloketsDatums(AtlikDokDatums()) Then
360:		MessageBox.Show("Nevar iegrāmatot šo grāmatojumu, jo tam ir nobloķēts datums. Lai iegrāmatotu, izmainiet parametros bloķēto datumu caur administratora rīkiem !", "Neizpildāmā darbība", MessageBoxButtons.OK, MessageBoxIcon.Error)
370:		Exit Sub
		End If

		' Accounts without the goods grid store code "0" with zero quantity and price.
		Dim PreceID As String
		Dim DDaudzums As Decimal
		Dim Cena As Double

400:	If Not iGrid1.Visible Then
410:		PreceID = "0"
420:		DDaudzums = 0
430:		Cena = 0
440:
		Else
450:		PreceID = CStr(iGrid1.Cells(0, 1).Value)
460:		DDaudzums = CDec(iGrid1.Cells(1, 1).Value)
470:		Cena = CDbl(iGrid1.Cells(2, 1).Value)
480:
		End If

		'1. Darījuma saturs

		' 1.1 Konts ir tas kuru ievadīja
		' 1.2 Lauks debetā-kredītā
500:	If Option1.Checked Then
510:		Debets = Trim(CStr(Val(Combo2.Text)))
520:		Kredits = "0"
530:
		Else
540:		Debets = "0"
550:		Kredits = Trim(CStr(Val(Combo2.Text)))
560:
		End If

		'Ja labo tad vispirms izdzēš
600:	If ID >= 0 Then
610:		DAL.CRUD(Me.Name, "DELETE FROM Hronokont WHERE HronoID = @HronoID", {"@HronoID"}, {ID})
620:		HronoID = ID
630:
		Else
640:		HronoID = -1
650:
		End If

900:	Kons = Combo1.Items(Combo1.SelectedIndex)

1000:	HronoID = DatuIevade.AddHrono(Me.Name, HronoID, 1, AtlikDokDatums(), AtlikDokDatums(), Date.Now, 100, Trim(Text2.Text), Trim(Text3.Text), Trim(Label11.Text), Kons.ItemData, Trim(Text4.Text), "", "", "", "", "", -1)

1010:	DatuIevade.AddHronoKont(-1, HronoID, Debets, DDaudzums, Kredits, PreceID, CDec(Label15.Text), CDec(Text6.Text), "", 0, "", "", "", Cena, "", ".", "")

1090:	If ID >= 0 Then
1091:		Close()
1092:
		Else

1100:		ID = -1

			'Formas nosaukums
1110:		Me.Text = "Jauns kontu atlikuma grāmatojums"

			'Nostrādājis pirms izmainās dokumenta nosaukums un numurs.tagad izmaina atpakaļ.

1120:		If Text2.Text = vbNullString Then Text2.Text = "Konta atlikums"

1130:		If Text3.Text = vbNullString Then Text3.Text = "."

1140:		If Text4.Text = vbNullString Then Text4.Text = "Konta atlikums"

1150:		MessageBox.Show("Konta atlikums ir iegrāmatots !" & vbNewLine & vbNewLine & "Tagad varat ievadīt jaunu konta atlikuma gramatojumu !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
1160:
		End If

9010:	Exit Sub

Kļūda:

9030:	Cursor.Current = Cursors.Default

9040:	Call ErrorSystem.Kluda(Me.Name, "Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)

9050:	Err.Clear()

	End Sub

	''' <summary>
	''' Looks the rate up again on each activation, so a rate just entered in frmValuta is picked up
	''' when the user returns to this form.
	''' </summary>
	Private Sub FrmSakumaatlikjauns_Activated(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Activated

10:		On Error GoTo Kļūda

300:	Label14.Text = CStr(DatuIegūšana.Valkurss(Label11.Text, AtlikDokDatums()))

9200:	Exit Sub

Kļūda:

9220:	Cursor.Current = Cursors.Default

9230:	Call ErrorSystem.Kluda(Me.Name, "Form_Activate", Erl(), Err.Number, Err.Source, Err.Description)

9240:	Err.Clear()

	End Sub

	''' <summary>
	''' Sets the form up for a new posting. The grid gets a caption column and a value column with
	''' three rows, and the code cell offers goods of groups 2 and 3, filtered by leading text as
	''' the user types. Selecting the first account fires Combo2_SelectedIndexChanged, so currency,
	''' visibility and rate are set before the partner list is filled. Setting Text6 to "0" triggers
	''' the conversion if the box held other text.
	''' </summary>
	Private Sub FrmSakumaatlikjauns_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Me.Load
		Dim rsa As DataTable
		Dim rwa As DataRow
		' Drop-down list for the goods code cell. Each item has the PreceID as its value and
		' "(PreceID) Nosaukums" as its shown text.
		Dim xDrop As iGDropDownList

10:		On Error GoTo Kļūda
30:
50:		ID = -1


200:	Label10.Text = "Summa bilances valūtā," & Sistēmdati.BilancesValuta

400:	iGrid1.Rows.Clear()
410:	iGrid1.Cols.Add("1", "Posteņi")
420:	iGrid1.Cols.Add("2", "Vērtība")

430:	iGrid1.Rows.Count = 3

440:	iGrid1.Cells(0, "1").Value = "Preces kods"
450:	iGrid1.Cells(1, "1").Value = "Daudzums"
460:	iGrid1.Cells(2, "1").Value = "Cena"

470:	rsa = DAL.GetDataTable(Me.Name, "SELECT PreceID, Nosaukums FROM Prece WHERE PakPreGru = 2 OR PakPreGru = 3 ORDER BY Nosaukums")

490:	xDrop = New iGDropDownList()
500:
		' Tagad piepildīt ar iespējamām vērtībām tabulā kuras atrādīsimies 0-tajā kolonā (PreceID)
510:	For Each rwa In rsa.Rows
520:		xDrop.Items.Add(CStr(rwa("PreceID")), "(" & CStr(rwa("PreceID")) & ") " & CStr(rwa("Nosaukums")))
530:
		Next

540:	rsa.Clear()

550:	xDrop.AutoWidth = True
560:	xDrop.MaxVisibleRowCount = 15

		'Meklēšana sarakstā, rakstot simbolus
570:	xDrop.SearchAsType.DropDownMode = iGSearchAsTypeMode.Filter
580:	xDrop.SearchAsType.MatchRule = iGMatchRule.StartsWith

590:	iGrid1.Cells(0, "2").DropDownControl = xDrop

		' Iezīmēto šūnu fona krāsa, kad režģis nav fokusā
600:	iGrid1.SelCellsBackColorNoFocus = Color.White

		' Rediģēšanas režīmā ļaus rediģēt ar viena klikšķa, kas ir dropdown saraksta gadījumā
		' ļoti ērti
610:	iGrid1.Cells(0, "2").TypeFlags = iGCellTypeFlags.ComboPreferValue
621:	iGrid1.Cells(0, "2").SingleClickEdit = iGBool.True

		' Iestat sākuma vērtības
630:	iGrid1.Cells(1, "2").FormatString = "{0:0.0000}"
640:	iGrid1.Cells(2, "2").FormatString = "{0:0.000000}"
650:	iGrid1.Cells(1, "2").TextAlign = iGContentAlignment.MiddleRight
660:	iGrid1.Cells(2, "2").TextAlign = iGContentAlignment.MiddleRight

670:	iGrid1.Cells(1, "2").Value = 0D
680:	iGrid1.Cells(2, "2").Value = 0.0

690:	iGrid1.Cols("1").AutoWidth()

		' Iegūst kontu plānā atzīmētos kontus (Sinan = 1)
730:	rsa = DAL.GetDataTable(Me.Name, "SELECT AccountID, Konts, Nosaukums FROM Account WHERE Sinan = 1 ORDER BY Konts")

750:	Combo2.Items.Clear()

760:	If rsa.Rows.Count = 0 Then MessageBox.Show("Kontu plānā nav neviena konta !", vbNullString, MessageBoxButtons.OK, MessageBoxIcon.Error)

770:	For Each rwa In rsa.Rows
780:		Combo2.Items.Add(New ComboIeraksts(rwa("AccountID"), CStr(rwa("Konts")) & " - " & CStr(rwa("Nosaukums")), rwa("Konts")))
800:
		Next

805:	rsa.Clear()

806:	If Combo2.Items.Count > 0 Then Combo2.SelectedIndex = 0

		' Iegūst partnerus, kuru tips ir mazāks par 5

810:	rsa = DAL.GetDataTable(Me.Name, "SELECT PersonalID, Name, Vards FROM Personal WHERE Tips < 5 ORDER BY Name, Vards")

830:	Combo1.Items.Clear()

840:	For Each rwa In rsa.Rows
850:		Combo1.Items.Add(New ComboIeraksts(rwa("PersonalID"), CStr(rwa("Name")) & " " & CStr(rwa("Vards"))))
890:
		Next

900:	rsa.Dispose()

910:	If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = 0

1000:	Text6.Text = "0"

9000:	Exit Sub

Kļūda:

9020:	Cursor.Current = Cursors.Default

9030:	Call ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)

9040:	Err.Clear()

	End Sub


	''' <summary>
	''' Converts the amount into the balance currency. Text6 (taken as 0 when not numeric) is
	''' multiplied by the rate for the posting date, passed through Dažādi.Apalot and written to
	''' Label15 with two decimals. For example, 150 at a rate of 0.7 gives the product 105, shown as
	''' "105.00". When Label14 is empty, no rate is looked up and Label15 becomes "0".
	''' </summary>
	Private Sub Text6_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text6.TextChanged

10:		On Error GoTo Kļūda

140:	If Label14.Text <> vbNullString Then
150:		Label15.Text = String.Format("{0:0.00}", Dažādi.Apalot(CDec(IIf(IsNumeric(Text6.Text), Text6.Text, 0)) * DatuIegūšana.Valkurss(Label11.Text, AtlikDokDatums())))
151:
		Else
152:		Label15.Text = "0"
160:
		End If

9070:	Exit Sub

Kļūda:

9090:	Cursor.Current = Cursors.Default

9100:	Call ErrorSystem.Kluda(Me.Name, "Text6_TextChanged", Erl(), Err.Number, Err.Source, Err.Description)

9110:	Err.Clear()

	End Sub


	''' <summary>
	''' Normalises the text through Dažādi.Apalot when focus leaves the box. Non-numeric input is
	''' read with Val first, so "12abc" becomes 12. The conversion is then run explicitly in case
	''' the text itself did not change.
	''' </summary>
	Private Sub Text6_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Text6.Leave

10:		On Error GoTo Kļūda

40:		If IsNumeric(Text6.Text) = True Then
50:			Text6.Text = Dažādi.Apalot(CDec(Text6.Text))
60:
		Else
70:			Text6.Text = Dažādi.Apalot(CDec(Val(Text6.Text)))
80:
		End If

100:	Text6_TextChanged(Text6, New System.EventArgs)

9050:	Exit Sub

Kļūda:

9070:	Cursor.Current = Cursors.Default

9080:	Call ErrorSystem.Kluda(Me.Name, "Text6_LostFocus", Erl(), Err.Number, Err.Source, Err.Description)

9090:	Err.Clear()

	End Sub


	''' <summary>
	''' Keeps quantity × price equal to the balance-currency amount in Label15, working on the value
	''' column (index 1). A new price is scaled by 10000, passed through Apalot and scaled back by
	''' 0.0001, and the quantity is then recomputed as Label15 / price. A new quantity sets the
	''' price to Label15 / quantity in the same way: with Label15 at 105.00 and quantity 8, 13.125
	''' becomes 131250 before Apalot. A zero entry sets the other cell to 0 instead of dividing.
	''' </summary>
	Private Sub IGrid1_AfterCommitEdit1(ByVal sender As Object, ByVal e As iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
10:		On Error GoTo Kļūda

		'Mainot cenu, pārrēķina daudzumu
100:	If e.RowIndex = 2 And e.ColIndex = 1 Then
110:
120:		IGrid1.Cells(2, 1).Value = CDbl(Dažādi.Apalot(CDec(IGrid1.Cells(2, 1).Value) * 10000)) * 0.0001
130:		If CDbl(IGrid1.Cells(2, 1).Value) = 0 Then
140:			IGrid1.Cells(1, 1).Value = 0D
150:
			Else
160:			IGrid1.Cells(1, 1).Value = CDec(Label15.Text) / CDec(IGrid1.Cells(2, 1).Value)
170:
			End If
180:
		End If

		'Mainot daudzumu, pārrēķina cenu
200:	If e.RowIndex = 1 And e.ColIndex = 1 Then
210:
220:		IGrid1.Cells(1, 1).Value = CDec(IGrid1.Cells(1, 1).Value)
230:		If CDec(IGrid1.Cells(1, 1).Value) = 0 Then
240:			IGrid1.Cells(2, 1).Value = 0D
250:
			Else
260:			IGrid1.Cells(2, 1).Value = CDbl(Dažādi.Apalot(CDec(Label15.Text) / CDec(IGrid1.Cells(1, 1).Value) * 10000)) * 0.0001
270:
			End If
280:
		End If
9030:	Exit Sub
Kļūda:
		
9060:	Cursor.Current = Cursors.Default

9070:	Call ErrorSystem.Kluda(Me.Name, "iGrid1_AfterCommitEdit", Erl(), Err.Number, Err.Source, Err.Description)

9080:	Err.Clear()
	End Sub

	''' <summary>
	''' Column 0 holds the row captions, so editing is refused there and only the value column can
	''' change.
	''' </summary>
	Private Sub IGrid1_RequestEdit(ByVal sender As Object, ByVal e As iGRequestEditEventArgs) Handles IGrid1.RequestEdit
		If e.ColIndex = 0 Then e.DoDefault = False
	End Sub
End Class
