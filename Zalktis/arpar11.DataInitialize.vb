' Fills the fixed header and footer content of an ActiveReports section report when its data
' initializes. It reads the reporting period from DateTimePicker1 on frmpar11, so that form must
' already hold the chosen date before the report runs. The year goes into one label, and an "X"
' goes into exactly one of twelve month labels, because Month is always 1 to 12; for a March date,
' only Label12 is marked. Company details come from keyed lookups through GetAtslega, with the
' street and city values joined by ", ". Eight unbound fields named "1" to "8" are declared on the
' report's Fields collection, and any runtime error goes to a central error logger instead of
' stopping the report.
Partial Public Class arpar11
  Inherits GrapeCity.ActiveReports.SectionReport

  ''' <summary>
  ''' Lines are numbered so that Erl can report which step failed. The steps run in order, so an
  ''' error skips everything after it: later labels stay unchanged and later fields are not added.
  ''' </summary>
  Private Sub arpar11_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10: On Error GoTo ErrorHF
200: Label10.Text = frmpar11.DateTimePicker1.Value.Year.ToString

210: If frmpar11.DateTimePicker1.Value.Month = 1 Then Label4.Text = "X"
211: If frmpar11.DateTimePicker1.Value.Month = 2 Then Label7.Text = "X"
212: If frmpar11.DateTimePicker1.Value.Month = 3 Then Label12.Text = "X"
213: If frmpar11.DateTimePicker1.Value.Month = 4 Then Label14.Text = "X"
214: If frmpar11.DateTimePicker1.Value.Month = 5 Then Label16.Text = "X"
215: If frmpar11.DateTimePicker1.Value.Month = 6 Then Label19.Text = "X"
216: If frmpar11.DateTimePicker1.Value.Month = 7 Then Label21.Text = "X"
217: If frmpar11.DateTimePicker1.Value.Month = 8 Then Label23.Text = "X"
218: If frmpar11.DateTimePicker1.Value.Month = 9 Then Label26.Text = "X"
219: If frmpar11.DateTimePicker1.Value.Month = 10 Then Label28.Text = "X"
220: If frmpar11.DateTimePicker1.Value.Month = 11 Then Label30.Text = "X"
221: If frmpar11.DateTimePicker1.Value.Month = 12 Then Label33.Text = "X"

280: Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290: Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
300: Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity")
310: Label5.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

400: Label1.Text = "Piezīmes." & vbCrLf &
    "02 aile – darījuma dalībnieku nosaukums un reģistrācijas kods, ar kuriem deklarētājam pārskata mēnesī bijuši savstarpēji darījumi. Ja darījuma dalībnieks ir juridiska persona – nerezidents, norāda ārvalsts darījuma dalībnieka (komercsabiedrības, kooperatīvās sabiedrības, individuālā uzņēmuma (arī zemnieku vai zvejnieku saimniecības) vai citas privāto tiesību juridiskās personas) nosaukumu." & vbCrLf &
    "04 aile – kuģu aģentēšanas un gaisakuģu aģentēšanas uzņēmumi norāda darbības veidu, bet pārējās komercsabiedrības, kooperatīvās sabiedrības, individuālā uzņēmuma (arī zemnieku vai zvejnieku saimniecības) vai citas privāto tiesību juridiskās personas – darījuma veidu (pirkums, pirkums mazumtirdzniecībā, starptautiskie autopārvadājumi, kravas ekspedīcijas darījums, norēķini ar piegādātājiem un darbuzņēmējiem, norēķini par nekustamā īpašuma iznomāšanu (nomāšanu), izīrēšanu (īrēšanu) un pārdošanu (pirkšanu), kā arī par to maiņu ar pirkuma un pārdevuma elementiem, par patentu pirkšanu (pārdošanu), pārdevums, aizdevums, kapitāla ieguldījums uzņēmējsabiedrībās un noguldījumi, dividenžu un procentu maksājumi, apdrošināšanas operācijas, līgumsodu piedziņa, ziedojumi, dāvinājumi un citi). Ja savstarpējie norēķini veikti par dažādiem darījumiem, šajā ailē ieraksta ""vairāki darījumi""" & vbCrLf &
    "05, 06, 07 aile – skaidrā naudā veikto darījumu kopsumma, saņemtās un izdotās skaidrās naudas summas ar konkrēto darījuma dalībnieku:" & vbCrLf &
    "1) ja mēneša laikā darījuma dalībniekiem bijis tikai viens savstarpējs skaidrā naudā veikts darījums, kas pārsniedz 3000 latu apmēru vai 10000 latu apmēru kuģu aģentēšanas, gaisakuģu aģentēšanas komercsabiedrībām, kā arī starptautisko autopārvadājumu un kravas ekspedīcijas komercsabiedrībām, deklarācijā norāda šī viena darījuma summu;" & vbCrLf &
    "2) ja mēneša laikā darījuma dalībniekiem bijuši vairāki savstarpēji skaidrā naudā veikti darījumi (darījuma operācijas), tos saskaita un deklarācijā norāda darījumu kopsummu."

2010: Fields.Add("1")
2020: Fields.Add("2")
2030: Fields.Add("3")
2040: Fields.Add("4")
2050: Fields.Add("5")
2060: Fields.Add("6")
2070: Fields.Add("7")
2080: Fields.Add("8")

2100: Label50.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
9000: Exit Sub
' Passes the full type and method name, the failing line number from Erl, and the error number,
' source and description to Kluda. It then clears the error so the handler returns normally and
' report generation goes on.
ErrorHF:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

End Class
