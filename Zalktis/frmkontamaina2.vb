' Lets the user merge one account into another. The load handler fills two lists with the same
' accounts where Sinan = 1. The button handler treats the Combo1 choice as the account to replace
' and the ComboBox1 choice as the one kept. Once both accounts share Valuta and Tips, it repoints
' Hronokont and Parskchild rows to the kept account, deletes the old Account row and writes a
' system journal entry. Errors in both handlers go to ErrorSystem.Kluda together with Erl.
Option Strict Off
Option Explicit On

Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Friend Class frmkontamaina2
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The equal-index check ignores -1, so with nothing chosen in either list the "not selected"
	''' message shows instead of "same account".
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

10:     On Error GoTo ErrorHandler

31:     Dim Kriterija(0) As String
32:     Dim KriterijaV(0) As String
        Dim F1 As DataTable
        Dim Valuta As String
        Dim ValutasTips As Integer
        ' Stays False unless both accounts match in Valuta and Tips, so a mismatch skips every
        ' update and the delete.
        Dim LauciKopa As Boolean = False

60:     If Combo1.SelectedIndex = ComboBox1.SelectedIndex AndAlso Combo1.SelectedIndex <> -1 Then
70:         MessageBox.Show("Nevar izvēlēties vienādu kontu!" & vbNewLine & "Mēģiniet vēlreiz !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
80:         Exit Sub
90:     End If

100:    If Combo1.SelectedIndex = -1 Then
110:        MessageBox.Show("Nav izvēlēts nomaināms konts !" & vbNewLine & "Mēģiniet vēlreiz !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:        Exit Sub
130:    End If

140:    If ComboBox1.SelectedIndex = -1 Then
150:        MessageBox.Show("Nav izvēlēts esošais konts !" & vbNewLine & "Mēģiniet vēlreiz !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:        Exit Sub
170:    End If

        'pārbauda, vai abiem kontiem ir vienādas valūtas un tie ir tajā pašā mērogā, t.i., vienādā valūtas tipā
        'ja tā neizpildās, tad netiek taisīta arī pārvadīšana
        Kriterija(0) = "@IeprieksejsKonts"
        ' Val reads the leading number of an item such as "2610 - Kase", giving 2610, and Trim
        ' turns it into the string "2610" used as the query parameter; every parameter below is
        ' parsed the same way.
        KriterijaV(0) = Trim(Val(Combo1.Text))
251:    F1 = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Konts = @IeprieksejsKonts", Kriterija, KriterijaV)
252:    Valuta = F1.Rows(0).Item("Valuta")
253:    ValutasTips = F1.Rows(0).Item("Tips")
254:    F1.Clear()
255:    Kriterija(0) = "@EsossKonts"
256:    KriterijaV(0) = Trim(Val(ComboBox1.Text))
257:    F1 = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Konts = @EsossKonts", Kriterija, KriterijaV)
258:    If Valuta = CStr(F1.Rows(0).Item("Valuta")) And ValutasTips = CInt(F1.Rows(0).Item("Tips")) Then
            LauciKopa = True
        Else
            ' After this message the handler still reaches Me.Close, so the form shuts with
            ' nothing changed.
            MessageBox.Show("Šādu darbību nevar veikt, jo starp abiem kontiem ir dažādi valūtas kodi vai dažādi tipi.", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        F1.Dispose()

        ' The updates run before the delete, so no Hronokont or Parskchild row still holds the
        ' number by the time it leaves Account.
        If LauciKopa = True Then
550:        ReDim Kriterija(1)
560:        ReDim KriterijaV(1)
570:        Kriterija(0) = "@JaunaisKonts"
580:        KriterijaV(0) = Trim(Val(ComboBox1.Text))
581:        Kriterija(1) = "@VecaisKonts"
582:        KriterijaV(1) = Trim(Val(Combo1.Text))

600:        DAL.CRUD(Me.Name, "UPDATE Hronokont SET DKonts = @JaunaisKonts WHERE DKonts = @VecaisKonts", Kriterija, KriterijaV)
610:        DAL.CRUD(Me.Name, "UPDATE Hronokont SET KKonts = @JaunaisKonts WHERE KKonts = @VecaisKonts", Kriterija, KriterijaV)
620:        DAL.CRUD(Me.Name, "UPDATE Parskchild SET Parskkonts = @JaunaisKonts WHERE Parskkonts = @VecaisKonts", Kriterija, KriterijaV)
630:        DAL.CRUD(Me.Name, "UPDATE Hronokont SET DKonts = @JaunaisKonts WHERE DKonts = @VecaisKonts", Kriterija, KriterijaV)

650:        ReDim Kriterija(0)
660:        ReDim KriterijaV(0)
670:        Kriterija(0) = "@VecaisKonts"
680:        KriterijaV(0) = Trim(Val(Combo1.Text))
690:        DAL.CRUD(Me.Name, "DELETE FROM Account WHERE Konts = @VecaisKonts", Kriterija, KriterijaV)

700:        Call DatuIevade.AddSistemzurnals(Globals.Sistēmdati.LietName, "Kontu plānā konts " & Val(Combo1.Text) & " nomainīts uz kontu " & Trim(Val(ComboBox1.Text)))

710:        MessageBox.Show("Operācija ir izpildīta !" & vbNewLine & "Konts " & Val(Combo1.Text) & " nomainīts uz kontu " & Trim(Val(ComboBox1.Text)), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
720:    Me.Close()
9200:   Exit Sub
' Reached on any runtime error, including Rows(0) on an empty result when an account row is not
' found; the sub then ends without closing the form.
ErrorHandler:
9230:   ErrorSystem.Kluda(Me.Name, "Command1_Click", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
    End Sub

	''' <summary>
	''' Sets a fixed position and size only when the window is neither maximized nor minimized, then
	''' fills both lists from one query ordered by Konts.
	''' </summary>
	Private Sub frmkontamaina2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler

20:     If Me.WindowState = FormWindowState.Normal Then Me.SetBounds(50, 50, 373, 300)

50:     Dim Tabula As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Sinan = 1 ORDER BY Konts")
100:    For Each ModRow As DataRow In Tabula.Rows
130:        Combo1.Items.Add(CStr(ModRow("Konts")) & " - " & CStr(ModRow("Nosaukums")))
            ' Both lists get identical items in the same order, so equal SelectedIndex values mean
            ' the same account.
            ComboBox1.Items.Add(CStr(ModRow("Konts")) & " - " & CStr(ModRow("Nosaukums")))
150:    Next
160:    Tabula.Dispose()

9200:   Exit Sub
' A failure here leaves the lists filled only up to the row that failed.
ErrorHandler:
9230:   ErrorSystem.Kluda(Me.Name, "Form_Load", Erl, Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
    End Sub
End Class
