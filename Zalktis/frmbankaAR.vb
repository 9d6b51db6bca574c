''' <summary>
''' Bankas dokumenti: the bank account and period the bank reports arbanka, arbanka1 and arbanka2
''' read from this window while they run. Combo1 lists the bank accounts (Account.Tips 2) as
''' "Konts Nosaukums", whose leading number the reports take with Val; Combo1.Tag holds the
''' currency of the selected account. New incoming and outgoing bank documents open in frmkasesord.
''' </summary>
Friend Class frmbankaAR

    Private ReadOnly KontiPieCombo1 As New List(Of String)
    Private ReadOnly ValutasPieCombo1 As New List(Of String)

    Private Sub frmbankaAR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
            DateTimePicker2.Value = Date.Now
            ParaditKontus()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refills Combo1 with the bank accounts, keeping the selected account where it is still there.
    ''' </summary>
    Friend Sub ParaditKontus()
        Dim iepriekšējais As String = If(Combo1.SelectedIndex = -1, "", KontiPieCombo1(Combo1.SelectedIndex))
        Combo1.Items.Clear()
        KontiPieCombo1.Clear()
        ValutasPieCombo1.Clear()
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Valuta FROM Account WHERE Sinan = 1 AND Tips = 2 ORDER BY Konts").Rows
            KontiPieCombo1.Add(CStr(rinda("Konts")))
            ValutasPieCombo1.Add(CStr(rinda("Valuta")))
            Combo1.Items.Add(CStr(rinda("Konts")) & " " & CStr(rinda("Nosaukums")))
        Next
        If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = Math.Max(0, KontiPieCombo1.IndexOf(iepriekšējais))
    End Sub

    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        If Combo1.SelectedIndex = -1 Then
            Combo1.Tag = Nothing
        Else
            Combo1.Tag = ValutasPieCombo1(Combo1.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' What stops a report, in the words shown to the user; "" when the account and period are
    ''' set.
    ''' </summary>
    Friend Function PārbaudītAtlasi() As String
        If Combo1.SelectedIndex = -1 Then Return "Nav izvēlēts bankas konts! Bankas kontus (tips 2) ievada kontu plānā."
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then Return "Perioda sākuma datums ir vēlāks par beigu datumu!"
        Return ""
    End Function

    Private Sub Paradit(atskaite As GrapeCity.ActiveReports.SectionReport)
        Try
            Dim kļūda As String = PārbaudītAtlasi()
            If kļūda <> "" Then
                MessageBox.Show(kļūda, "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("Paradit", ex)
        End Try
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Paradit(New arbanka1)
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Paradit(New arbanka)
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Paradit(New arbanka2)
    End Sub

    ''' <summary>
    ''' Opens a new incoming (Tips 2) or outgoing (Tips 3) bank document on the selected account.
    ''' </summary>
    Private Sub JaunsDokuments(tips As Integer)
        Dažādi.ParaditF(My.Forms.frmkasesord)
        Application.DoEvents()
        My.Forms.frmkasesord.JaunsDokuments(tips)
        If Combo1.SelectedIndex <> -1 Then
            My.Forms.frmkasesord.Combo6.SelectedIndex = My.Forms.frmkasesord.Combo6.FindStringExact(Combo1.Text)
        End If
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        JaunsDokuments(2)
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        JaunsDokuments(3)
    End Sub

    Private Sub frmbankaAR_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ParaditKontus()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Activated", ex)
        End Try
    End Sub

End Class
