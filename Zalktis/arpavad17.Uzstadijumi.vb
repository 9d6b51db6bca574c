' Fills the fields of this section report from the parent form stored by UzstVecakForma and from
' database lookups, so UzstVecakForma must run before uzstadijumi. uzstadijumi records the print
' layout code, then reads the document date, number, company details and bank details, and the
' selected customer from Personal. It then chooses the currency unit words and copies the totals
' from the IGrid2 rows of the parent form. Last, it writes the gross amount in words and fills the
' signature, date and payment lines. Any runtime error jumps to a handler that reports the failing
' numbered statement and clears the error.
Imports Zalktis.Zalktis_DB

Partial Public Class arpavad17
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Report controls declared WithEvents so the class can attach handlers to them with Handles
    ''' clauses; uzstadijumi sets the Text of several of them.
    ''' </summary>
    Private WithEvents Label86 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label73 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label89 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label90 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label93 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label96 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label91 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label92 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label24 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label42 As GrapeCity.ActiveReports.SectionReportModel.Label


	''' <summary>
	''' Stores the form that uzstadijumi reads every input from. Call it before uzstadijumi, or
	''' VecalForma has nothing to read. No return value is assigned, so callers always receive
	''' False.
	''' </summary>
	Function UzstVecakForma(ByVal f As System.Windows.Forms.Form) As Boolean
		VecalForma = f
	End Function

	''' <summary>
	''' The numeric labels on statements give Erl a value, so the error handler can report which
	''' step failed; keep them when inserting or moving statements.
	''' </summary>
	Public Sub uzstadijumi(ByVal IzdrukasVeidLapa As Int32)
10:		On Error GoTo ErrorHandler
20:		Using mDC As New OleDb.OleDbCommand("", DBcnn)
30:			Dim mDRd As OleDb.OleDbDataReader
40:			Dim Pazime As String = ""
3300:		IzdrukasVeidlapasKods = IzdrukasVeidLapa

3310:		Select Case IzdrukasVeidLapa

			' The only branch, so every IzdrukasVeidLapa value takes this path. The Account loop
			' stops at the first row whose "<Konts>Pazime" key equals "1". If no row matches,
			' Pazime keeps the last row's Konts. If there are no rows, Pazime stays empty and the
			' bank keys are looked up as plain "banka", "bankkods" and "Konts1". The customer
			' block runs only when cbx_Customer has a selection.
			Case Else
3320:			Label3.Text = VecalForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(VecalForma.DateTimePicker1.Value.Month)
3330:			Label5.Text = "Nr. " & VecalForma.Combo10.Text & " " & VecalForma.Text2.Text
3340:			Label19.Text = DatuIegūšana.GetAtslega("Company")
3350:			Label20.Text = DatuIegūšana.GetAtslega("NMR")
3360:			Label21.Text = DatuIegūšana.GetAtslega("PVN")
3370:			Label22.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")
3380:			Label23.Text = VecalForma.Combo8.Text
3390:			mDC.CommandText = "SELECT Konts FROM Account WHERE Sinan = 1 AND Tips = 2"
3391:			mDRd = mDC.ExecuteReader

3400:			While mDRd.Read()
3410:				Pazime = CType(mDRd.Item("Konts"), String).Trim
3420:				If "1" = DatuIegūšana.GetAtslega(Pazime + "Pazime") Then
3430:					Exit While
				End If
3460:			End While
3470:			mDRd.Close()
3480:			Label16.Text = DatuIegūšana.GetAtslega(Pazime + "banka")
3490:			Label17.Text = DatuIegūšana.GetAtslega(Pazime + "bankkods")
3500:			Label18.Text = DatuIegūšana.GetAtslega(Pazime + "Konts1")

3520:			If VecalForma.cbx_Customer.SelectedIndex <> -1 Then
3530:				mDC.CommandText = "SELECT * FROM Personal WHERE PersonalID = " & Convert.ToInt32(VecalForma.cbx_Customer.SelectedValue)
3531:				mDRd = mDC.ExecuteReader
3540:				If mDRd.Read() Then
3550:					Label37.Text = CStr(mDRd.Item("Name")) & " " & CStr(mDRd.Item("Vards"))
3560:					If CInt(mDRd.Item("Tips")) = KlientsTipi.JuridiskaPersona Then
						Label38.Text = mDRd.Item("NmrNr")
					Else
						' Other customer types show NmrNr only when their RaditPKrekinos column is
						' 1; any other value leaves Label38 blank.
						If CInt(mDRd.Item("RaditPKrekinos")) = 1 Then
							Label38.Text = mDRd.Item("NmrNr")
						Else
							Label38.Text = ""
						End If
					End If
3570:					Label39.Text = mDRd.Item("PvnNr")
3580:					Label40.Text = CStr(mDRd.Item("Adressstreet")) & ", " & CStr(mDRd.Item("Adresscity")) & ", " & CStr(mDRd.Item("Pastaindekss"))
3590:					Label41.Text = VecalForma.Combo9.Text
3600:					Label34.Text = mDRd.Item("BankName")
3610:					Label35.Text = mDRd.Item("Bankcode")
3620:					Label36.Text = mDRd.Item("konts1")
3630:				End If
3640:				mDRd.Close()
3650:			End If
		End Select
5698:		Dim SummaLatos As String = "", SummaEurosCentos As String = ""
5699:		Dim SummaSantimosLatos As String = "", SummaCentosCentos As String = ""

3700:		If VecalForma.ComboBox1.Text = "LVL" Then
3701:			SummaLatos = "lats"
3702:			SummaSantimosLatos = "santīms"

3705:			SummaEurosCentos = "lati"
3706:			SummaCentosCentos = "santīmi"
3707:		ElseIf VecalForma.ComboBox1.Text = "EUR" Then
3708:			SummaLatos = "EUR"
3709:			SummaSantimosLatos = "cents"

3710:			SummaEurosCentos = "EUR"
3711:			SummaCentosCentos = "centi"
3712:		Else
3713:			mDC.CommandText = "SELECT * FROM Nauda WHERE Kods = ?"
			' OleDb binds parameters by position to the "?" placeholder, so the "@Kods" name does
			' not affect matching. If no Nauda row matches, all four unit words stay empty. The
			' name and the fractional-unit word are then printed as blanks.
			mDC.Parameters.AddWithValue("@Kods", VecalForma.ComboBox1.Text)
3714:			mDRd = mDC.ExecuteReader
3715:			If mDRd.Read() Then
3716:				SummaLatos = CType(mDRd.Item("Nosaukums"), String).ToLower
3717:				SummaSantimosLatos = CType(mDRd.Item("Sika"), String).ToLower
3718:				SummaEurosCentos = CType(mDRd.Item("NosaukumsDaudz"), String).ToLower
3719:				SummaCentosCentos = CType(mDRd.Item("SikaDaudz"), String).ToLower
3721:			End If
3720:			mDRd.Close()
3722:		End If

5714:		Label6.Text = VecalForma.Combo11.Text
		' The totals below read IGrid2 cells by row key and column key. The "0.00;-0.00; " format
		' prints a zero markup as a single space. Label89 shows "Uzcenojums" only for a positive
		' markup, so zero and negative values both read "Atlaide". A Postenis value of -1 in the
		' rindaPVN row blanks both VAT labels. Otherwise the rate text and VAT amount are shown.
		Label60.Text = "Summa, " & VecalForma.ComboBox1.Text 'Summa, Ls

5780:		Label90.Text = CDec(VecalForma.IGrid2.Cells.Item("rindaUzcenojums", "SummaVAL").Value).ToString("0.00;-0.00; ")
5781:		Label89.Text = IIf(CDec(VecalForma.IGrid2.Cells.Item("rindaUzcenojums", "SUmmaVAL").Value) > 0, "Uzcenojums", "Atlaide")

5782:		Label67.Text = CDec(VecalForma.IGrid2.Cells.Item("rindaNeto", "SummaVAL").Value).ToString("0.00")

5783:		If CInt(VecalForma.IGrid2.Cells.Item("rindaPVN", "Postenis").Value) = -1 Then
5784:			Label68.Text = ""
5785:			Label69.Text = ""
5786:		Else
5787:			Label68.Text = "Pievienotās vērtības nodoklis, " & VecalForma.IGrid2.Cells.Item("rindaPVN", "Postenis").Text & " likme"
5788:			Label69.Text = CDec(VecalForma.IGrid2.Cells.Item("rindaPVN", "SummaVAL").Value).ToString("0.00")
5789:		End If
5790:		Label71.Text = CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value).ToString("0.00")

		' The singular unit word is used when the whole part of the gross ends in the digit 1 but
		' not in 11; otherwise the plural is used. For LVL, 21.50 picks "lats" and 25.50 picks "lati". The
		' cents are the fraction times 100 formatted as two digits, so both amounts print "50"
		' followed by SummaCentosCentos.
		Dim Piesaistīt As String

5881:		If Int(CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value)).ToString.Substring(Int(CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value)).ToString.Length - 1, 1) = "1" AndAlso Not Int(CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value)).ToString.EndsWith("11") Then
5882:			Piesaistīt = SummaLatos
5883:		Else
5884:			Piesaistīt = SummaEurosCentos
5885:		End If

		' The fraction is gross minus Int(gross), times 100, formatted as two digits. For 3.05 it
		' is "05", which ends in 5, so SummaCentosCentos follows. For 3.01 it is "01", which ends
		' in 1 but not 11, so SummaSantimosLatos follows. Int rounds down, so a gross of -2.30
		' yields "70". Any digits past the second decimal are rounded away by the "00" format.
		Dim Centi As String = Format((CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value) - Int(CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value))) * 100, "00")
5890:		Label73.Text = Zalktis_Citi.Dažādi.CipariToTekstsLv(CDec(VecalForma.IGrid2.Cells.Item("rindaBruto", "SummaVAL").Value)) & " " & Piesaistīt & " " & Centi & " " & If(Centi.EndsWith("1") AndAlso Not Centi.EndsWith("11"), SummaSantimosLatos, SummaCentosCentos)

5900:		Label84.Text = DatuIegūšana.GetAtslega("ppr-vards-uzv").Replace("{Darbinieks}", Sistēmdati.LietName)
5901:		Label85.Text = DatuIegūšana.GetAtslega("ppr-datums").Replace("{Datums}", VecalForma.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesii(VecalForma.DateTimePicker1.Value.Month))

5910:		TextBox5.Text = VecalForma.Text1.Text

5920:		Label83.Text = VecalForma.Combo5.Text & IIf(VecalForma.DateTimePicker2.Checked = False, " ", ", apmaksas termiņš: " & VecalForma.DateTimePicker2.Value.ToString("yyyy\.\g\a\d\a dd\.") & Zalktis_Citi.Dažādi.Menesis(VecalForma.DateTimePicker2.Value.Month) & ".")
8000:		End Using
9000:		Exit Sub

' Reports the class and method name, the Erl label of the failing statement, and the error number,
' source and description through Kluda. It then clears the error and leaves the Sub. Fields set
' before the failure keep their values, and later ones stay unset.
ErrorHandler:
9030:		Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "Public sub uzstadijumi", Erl, Err.Number, Err.Source, Err.Description)
9040:		Err.Clear()
	End Sub
End Class
