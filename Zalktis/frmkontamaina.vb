' Lets the user renumber an account in the chart of accounts. The load handler fills a dropdown
' with accounts. The button handler then validates the new number, copies the chosen account's row
' under that number, and repoints Hronokont and Parskchild rows from the old number to the new
' one. It then deletes the old Account row and logs the change through
' DatuIevade.AddSistemzurnals. Both handlers send any runtime error to ErrorSystem.Kluda together
' with Erl(), so the numeric line labels identify where a failure happened.
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB

Partial Friend Class frmkontamaina
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The new account is inserted first, with Nosaukums, Valuta, Tips, KontsSlegums and KontsTips
    ''' copied from the old row, so it exists before other rows are repointed to it. The old Account
    ''' row is deleted only at the end. The old number is Val of the combo text, which stops parsing
    ''' at the " - " separator: "2610 - Kase" gives 2610.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrorHandler

        'mainīgie
31:     Dim Kolonas(0) As String
32:     Dim Vertiba(0) As String
33:     Dim Result As Integer
34:     Dim Dt As DataTable

        '==================================================================================================================
        'Nosakām jauno kontu kā skaitli
60:     Text1.Text = Trim(Math.Abs(Int(Val(Text1.Text))))

100:    If Combo1.SelectedIndex = -1 Then
110:        MessageBox.Show("Nav izvēlēts nomaināms konts !" & vbNewLine & "Mēģiniet vēlreiz !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:        Exit Sub

        End If
        'Vērtibas pārbaude
140:    If DatuPārbaude.KontsEksiste(Trim(Val(Combo1.Text))) = False Then
150:        MessageBox.Show("Nav izvēlēts nomaināms(neekstistējošais) konts !" & vbNewLine & "Mēģiniet vēlreiz !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
160:        Exit Sub

        End If

210:    If Val(Text1.Text) = 0 Then
220:        MessageBox.Show("Jaunais konts nav pareizi ievadīts ! Jaunais konts var sastāvēt tikai no cipariem !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
230:        Exit Sub

        End If

        'Vai eksistē jaunais konts Kontu-Plānā
        Kolonas(0) = "@JaunaisKonts"
        ' Text1 already holds the normalized number: "-12.7x" gives Val -12.7, Int -13 and Abs 13.
        ' So the duplicate check and the later insert use the same digits-only string, and an
        ' entry that normalizes to zero has already been rejected.
        Vertiba(0) = Text1.Text

250:    Result = CInt(DAL.SelectScalar(Me.Name, "SELECT COUNT(*) FROM Account WHERE Konts = @JaunaisKonts", Kolonas, Vertiba))

260:    If Result > 0 Then
270:        MessageBox.Show("Jaunais konts - " & Text1.Text & " eksistē kontu plānā. Nevar mainīt veco kontu uz eksistējošo. Lūdzu izvēlet jaunu kontu !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
280:        Exit Sub

        End If

300:    Kolonas(0) = "@VecaisKonts"
310:    Vertiba(0) = Trim(Val(Combo1.Text))

320:    Dt = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Konts = @VecaisKonts", Kolonas, Vertiba)

330:    DatuIevade.AddAccount(Text1.Text.Trim, Dt.Rows(0)("Nosaukums").ToString, Dt.Rows(0)("Valuta").ToString, 1, Dt.Rows(0)("Tips"), " ", " ", Dt.Rows(0)("KontsSlegums"), Dt.Rows(0)("KontsTips"), 1)

340:    Dt.Dispose()
        'Vērtibas maiņa
        '==================================================================================================================

550:    ReDim Kolonas(1)
560:    ReDim Vertiba(1)

570:    Kolonas(0) = "@JaunaisKonts"
580:    Vertiba(0) = Text1.Text
581:    Kolonas(1) = "@VecaisKonts"
582:    Vertiba(1) = Trim(Val(Combo1.Text))

600:    DAL.CRUD(Me.Name, "UPDATE Hronokont SET DKonts = @JaunaisKonts WHERE DKonts = @VecaisKonts", Kolonas, Vertiba)

610:    DAL.CRUD(Me.Name, "UPDATE Hronokont SET KKonts = @JaunaisKonts WHERE KKonts = @VecaisKonts", Kolonas, Vertiba)

620:    DAL.CRUD(Me.Name, "UPDATE Parskchild SET Parskkonts = @JaunaisKonts WHERE Parskkonts = @VecaisKonts", Kolonas, Vertiba)

630:    DAL.CRUD(Me.Name, "UPDATE Hronokont SET DKonts = @JaunaisKonts WHERE DKonts = @VecaisKonts", Kolonas, Vertiba)

        'Konta nomasana kontu-plānā
        '==================================================================================================================
650:    ReDim Kolonas(0)
660:    ReDim Vertiba(0)

670:    Kolonas(0) = "@VecaisKonts"
680:    Vertiba(0) = Trim(Val(Combo1.Text))

690:    DAL.CRUD(Me.Name, "DELETE FROM Account WHERE Konts = @VecaisKonts", Kolonas, Vertiba)
        '==================================================================================================================


700:    DatuIevade.AddSistemzurnals(Globals.Sistēmdati.LietName, "Kontu plānā konts " & Val(Combo1.Text) & " nomainīts uz kontu " & Text1.Text)
710:    MessageBox.Show("Operācija ir izpildīta !" & vbNewLine & "Konts " & Val(Combo1.Text) & " nomainīts uz kontu " & Text1.Text, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        'paslepam formu
720:    Me.Close()

        '==================================================================================================================
9200:   Exit Sub

' Any failing step jumps here. The error is reported with its label number, and the method returns
' without closing the form.
ErrorHandler:
9230:   ErrorSystem.Kluda(Me.Name, "Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
        ' Steps that ran before the error are not undone here, so a retry may find the new account
        ' already present in Account.
        Exit Sub
    End Sub

    ''' <summary>
    ''' The default size is applied only in the Normal window state. Accounts with Sinan = 1 are
    ''' then listed in Konts order as "Konts - Nosaukums", the format Command1_Click reads back with
    ''' Val.
    ''' </summary>
    Private Sub frmkontamaina_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler


        'Nodefinējam, ka form izmērs vienmēr noklusejuma redzamībai
20:     If Me.WindowState = FormWindowState.Normal Then Me.SetBounds(0, 0, 373, 300)

        ' The table is disposed once the combo is filled, because each combo item holds a copied
        ' string rather than a reference to a row.
        Dim Dt As DataTable

50:     Dt = DAL.GetDataTable(Me.Name, "SELECT * FROM Account WHERE Sinan = 1 ORDER BY Konts")

100:    For Each Row As DataRow In Dt.Rows

130:        Combo1.Items.Add(Row("Konts") & " - " & Row("Nosaukums"))

150:    Next
160:    Dt.Dispose()
9200:   Exit Sub

' Errors are reported under the name "Form_Load", and the combo may be left partly filled if a row
' fails while the list is being built.
ErrorHandler:
9230:   ErrorSystem.Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()
        Exit Sub
    End Sub
End Class
