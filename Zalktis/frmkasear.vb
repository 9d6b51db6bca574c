''' <summary>
''' Kases grāmata: the cash account and period the cash reports arkase, arkase1, arkase2 and
''' arkase5 read from this window while they run. Combo1 lists the cash accounts (Account.Tips 1)
''' as "Konts Nosaukums"; KontsSarakstsPieCombo1 holds the account of each item by index and
''' Combo1.Tag the currency of the selected one. Combo2 picks the orders arkase2 lists.
''' </summary>
Friend Class frmkasear

    Friend KontsSarakstsPieCombo1 As New List(Of String)
    Private ReadOnly ValutasPieCombo1 As New List(Of String)

    Private Sub frmkasear_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
            DateTimePicker2.Value = Date.Now
            Combo2.Items.Clear()
            Combo2.Items.AddRange(New String() {"Visi kases orderi", "Kases ieņēmumu orderi", "Kases izdevumu orderi"})
            Combo2.SelectedIndex = 0
            ParaditKontus()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refills Combo1 with the cash accounts of the chart of accounts, keeping the selected
    ''' account where it is still there.
    ''' </summary>
    Friend Sub ParaditKontus()
        Dim iepriekšējais As String = If(Combo1.SelectedIndex = -1, "", KontsSarakstsPieCombo1(Combo1.SelectedIndex))
        Combo1.Items.Clear()
        KontsSarakstsPieCombo1.Clear()
        ValutasPieCombo1.Clear()
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, "SELECT Konts, Nosaukums, Valuta FROM Account WHERE Sinan = 1 AND Tips = 1 ORDER BY Konts").Rows
            KontsSarakstsPieCombo1.Add(CStr(rinda("Konts")))
            ValutasPieCombo1.Add(CStr(rinda("Valuta")))
            Combo1.Items.Add(CStr(rinda("Konts")) & " " & CStr(rinda("Nosaukums")))
        Next
        If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = Math.Max(0, KontsSarakstsPieCombo1.IndexOf(iepriekšējais))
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
        If Combo1.SelectedIndex = -1 Then Return "Nav izvēlēts kases konts! Kases kontus (tips 1) ievada kontu plānā."
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then Return "Perioda sākuma datums ir vēlāks par beigu datumu!"
        Return ""
    End Function

    ''' <summary>
    ''' Runs the report for the account and period in the window and shows it in the preview.
    ''' </summary>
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
        Paradit(New arkase)
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Paradit(New arkase1)
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        Paradit(New arkase5)
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Paradit(New arkase2)
    End Sub

    ''' <summary>
    ''' Opens a new cash receipt (Tips 4) or payment (Tips 5) order on the selected account.
    ''' </summary>
    Private Sub JaunsOrderis(tips As Integer)
        Dažādi.ParaditF(My.Forms.frmkasesord)
        Application.DoEvents()
        My.Forms.frmkasesord.JaunsDokuments(tips)
        If Combo1.SelectedIndex <> -1 Then
            My.Forms.frmkasesord.Combo6.SelectedIndex = My.Forms.frmkasesord.Combo6.FindStringExact(Combo1.Text)
        End If
    End Sub

    Private Sub Command5_Click(sender As Object, e As EventArgs) Handles Command5.Click
        JaunsOrderis(4)
    End Sub

    Private Sub Command6_Click(sender As Object, e As EventArgs) Handles Command6.Click
        JaunsOrderis(5)
    End Sub

    Private Sub Command7_Click(sender As Object, e As EventArgs) Handles Command7.Click
        Dažādi.ParaditF(My.Forms.Frmkases_agentukopsavilkums)
    End Sub

    ''' <summary>
    ''' Accounts added in the chart of accounts meanwhile appear when the window is activated.
    ''' </summary>
    Private Sub frmkasear_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        Try
            ParaditKontus()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Activated", ex)
        End Try
    End Sub

End Class
