' A form for entering or editing one employee's amount with a start and end date. On load it takes
' the record ID from the employee form's grid Tag and the employee ID, then queries that record: a
' found row fills the controls, otherwise defaults are set for a new entry. The menu item
' validates the dates against each other and against blocked periods, then calls saglabat, which
' hands the values to AddAlgaNeapliekMin, refreshes the employee form and closes. Each routine
' reports errors through ErrorSystem.Kluda with the numbered line from Erl.
Imports Zalktis.Zalktis_Citi

Friend Class frmAlgaPrognNeaapliekMinJauns
    ''' <summary>
    ''' Set by Load: True when no row matched the ID. It picks the "jaunu"/"labotu" wording in the
    ''' click messages and decides whether Load checks the end date against blocked periods.
    ''' </summary>
    Dim JaunaStatusaIevade As Boolean = False
    ''' <summary>
    ''' Stays -1 until Load reads the grid Tag; saglabat passes it unchanged to AddAlgaNeapliekMin.
    ''' </summary>
    Dim AlgaNeapliekMinimumsID As Integer = -1
    Dim PersonalID As Integer
    ''' <summary>
    ''' Does no validation itself and relies on ToolStripMenuItem1_Click having checked the dates
    ''' first.
    ''' </summary>
    Sub saglabat()
10:     On Error GoTo ErrorHandler

        Dim DatumsNo As DateTime
        Dim DatumsLidz As DateTime
        Dim AlgaNeapliekMinimums As Decimal

        DatumsNo = DateTimePickerNo.Value
        DatumsLidz = DateTimePickerLidz.Value
        AlgaNeapliekMinimums = numtxt_NeapliekMin.Value

140:    Call Zalktis_DB.DatuIevade.AddAlgaNeapliekMin(AlgaNeapliekMinimumsID, PersonalID, DatumsNo, DatumsLidz, AlgaNeapliekMinimums)

150:    frmdarbinieks.paradit()
200:    Me.Close()


9999:   Exit Sub
' Erl returns the numeric labels such as 140 or 150, so keeping them lets the log show which step
' failed.
ErrorHandler:
10020:  ErrorSystem.Kluda(Me.Name, "Sub Saglabat", Erl, Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub

    Private Sub frmAlgaPrognNeaapliekMinJauns_Load(sender As Object, e As EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

        AlgaNeapliekMinimumsID = frmdarbinieks.IGridPrognNeapliekMinimums.Tag
50:     PersonalID = frmdarbinieks.KlientsID
        ' Set before the reader assigns a value, so a stored amount above 1000 makes the
        ' NumericUpDown throw, and control jumps to ErrorHandler.
        numtxt_NeapliekMin.Maximum = 1000

100:    Using cmd As New OleDb.OleDbCommand("", DBcnn)
110:
200:        cmd.CommandText = "SELECT * FROM AlgaNeapliekMin WHERE AlgaNeapliekMInID = ?"
            ' OleDb binds ? placeholders by position, so only the order of added parameters
            ' matters, not the name.
            cmd.Parameters.AddWithValue("@AlgaNeapliekMInID", AlgaNeapliekMinimumsID)
210:        Using reader As OleDb.OleDbDataReader = cmd.ExecuteReader
            If reader.Read Then
                JaunaStatusaIevade = False
                Me.Text = "Labot ziņu par prognozēto neapliekamo minimumu darbiniekam:" & frmdarbinieks.List1.SelectedItem.ToString
                DateTimePickerNo.Value = reader("DatumsNo")
                DateTimePickerLidz.Value = reader("DatumsLidz")
                numtxt_NeapliekMin.Value = reader("AlgaNeapliekMinimums")
            Else
                JaunaStatusaIevade = True
                Me.Text = "Jauna ziņa par prognozēto neapliekamo minimumu darbiniekam:" & frmdarbinieks.List1.SelectedItem.ToString
                DateTimePickerNo.Value = Now
                ' The default period is one calendar month, for example 31 January gives 28 or 29
                ' February.
                DateTimePickerLidz.Value = Now.AddMonths(1)
                numtxt_NeapliekMin.Value = 0
            End If
260:        reader.Close()
            End Using
270:
        End Using

        ' Only existing records whose checked end date falls in a blocked period lose the save
        ' item. New entries rely on the click checks.
        If JaunaStatusaIevade = False Then
            If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePickerLidz.Value) And DateTimePickerLidz.Checked = True Then
                Me.ToolStripMenuItem1.Enabled = False
            End If
        End If

9999:   Exit Sub
ErrorHandler:
10020:  ErrorSystem.Kluda(Me.Name, "frmAlgaPrognNeaapliekMinJauns_Load", Erl, Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
10:     On Error GoTo ErrorHandler

        ' The ordering check is skipped when the end picker's checkbox is cleared.
        If (DateTimePickerNo.Value > DateTimePickerLidz.Value) And DateTimePickerLidz.Checked = True Then
            Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'No' nevar būt lielāks par datumu 'līdz'" & Environment.NewLine _
                           & "Mēginiet vēlreiz pareizi ievadīt šos datumus!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
            Exit Sub
        End If

        ' The start date is always checked for a blocked period, whatever the checkbox state.
        If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePickerNo.Value) Then
            Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'No' iekļaujas bloķētā laika periodā un nevar saglabāt kā " & IIf(JaunaStatusaIevade = True, "jaunu", "labotu") & " ierakstu datubāzē!" & Environment.NewLine _
                           & "Mēginiet vēlreiz pareizi ievadīt šos datumus vai mainīt bloķēšanas periodu!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
            Exit Sub
        End If

        If Zalktis_DB.DatuPārbaude.IrBloketsDatums(DateTimePickerLidz.Value) And DateTimePickerLidz.Checked = True Then
            Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'līdz' iekļaujas bloķētā laika periodā un nevar saglabāt kā " & IIf(JaunaStatusaIevade = True, "jaunu", "labotu") & " ierakstu datubāzē!" & Environment.NewLine _
                           & "Mēginiet vēlreiz pareizi ievadīt šos datumus vai mainīt bloķēšanas periodu!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
            Exit Sub
        End If

520:    Call saglabat()

530:    Me.Close()

9999:   Exit Sub
' The error is logged and cleared, and the form stays open.
ErrorHandler:
10020:  ErrorSystem.Kluda(Me.Name, "ToolStripMenuItem1_Click", Erl, Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub
End Class
