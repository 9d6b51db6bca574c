''' <summary>
''' Aģentu ieņēmumu kopsavilkums: the money an agent's invoices brought in through the cash desk
''' and the bank in the month of DateTimePicker1 - the cash receipt orders (Hrono Tips 4) and
''' incoming bank documents (Tips 2) linked (table Piesaiste) to invoices whose agent
''' (PZrekviziti.AgentsID) is the one in CB_Agents, or any agent for item 0. IGrid1 columns:
''' 0 HronoID, 1 agent's PersonalID, 2 date, 3 document, 4 number, 5 agent, 6 content,
''' 7 amount linked; arkases_agentukopsavilkums prints them grouped by agent.
''' </summary>
Friend Class Frmkases_agentukopsavilkums

    ''' <summary>
    ''' PersonalID of each CB_Agents item by index; -1 for all agents.
    ''' </summary>
    Private ReadOnly AgentiPieCombo As New List(Of Integer)

    Private Sub Frmkases_agentukopsavilkums_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Date.Now
            IGrid1.Cols.Add("0", "ID", 50)
            IGrid1.Cols.Add("1", "Aģenta ID", 50)
            IGrid1.Cols.Add("2", "Datums", 80)
            IGrid1.Cols.Add("3", "Dokuments", 150)
            IGrid1.Cols.Add("4", "Numurs", 80)
            IGrid1.Cols.Add("5", "Aģents", 160)
            IGrid1.Cols.Add("6", "Saturs", 200)
            IGrid1.Cols.Add("7", "Saņemts", 80)
            IGrid1.Cols("1").Visible = False
            IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("7").CellStyle.FormatString = "{0:0.00}"
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True

            ' Item 0 ("all agents") and the -1 sentinel are added together, and each employee's
            ' name and PersonalID are added together, so an index in CB_Agents always finds its
            ' PersonalID at the same index in AgentiPieCombo.
            CB_Agents.Items.Clear()
            AgentiPieCombo.Clear()
            CB_Agents.Items.Add("<visi aģenti>")
            AgentiPieCombo.Add(-1)
            Dim darbinieki As DataTable = DB.GetDarbiniekiAktivs(Me.Name)
            If darbinieki IsNot Nothing Then
                For Each rinda As DataRow In darbinieki.Rows
                    CB_Agents.Items.Add(CStr(rinda("UV")))
                    AgentiPieCombo.Add(CInt(rinda("PersonalID")))
                Next
            End If
            ' Setting the index raises no handler here, so the list is filled by the explicit call
            ' that follows.
            CB_Agents.SelectedIndex = 0
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        ' Any day picked selects its whole month: 15 March gives @No = 1 March and @Lidz = 1
        ' April.
        Dim mēnesis As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, 1)
        Dim nosaukumi As New List(Of String) From {"@No", "@Lidz"}
        Dim vērtības As New List(Of Object) From {mēnesis, mēnesis.AddMonths(1)}
        ' The ? placeholders are positional: values are matched by order, not by the @ names, so
        ' the agent value must be added after the two dates, just as its placeholder follows them.
        ' SUM with this GROUP BY gives one row per payment document and agent: a bank payment
        ' linked to two invoices of one agent shows once with both amounts summed; linked to
        ' invoices of two agents it shows twice.
        Dim sql As String = "SELECT Maksa.HronoID, PZrekviziti.AgentsID, Maksa.Datums, Maksa.DocName, Maksa.Docnr, Agents.Name, Agents.Vards, Maksa.Pamatojums, SUM(Piesaiste.PiesaisteSumma) AS Summa " &
            "FROM Hrono AS Maksa, Piesaiste, PZrekviziti, Personal AS Agents " &
            "WHERE Piesaiste.PayHronoID = Maksa.HronoID AND PZrekviziti.HronoID = Piesaiste.InvoiceHronoID AND Agents.PersonalID = PZrekviziti.AgentsID " &
            "AND (Maksa.Tips = 2 OR Maksa.Tips = 4) AND Maksa.Kontets = 1 AND Maksa.Datums > ? AND Maksa.Datums < ? "
        ' Index 0 means all agents, so no agent filter is added.
        If CB_Agents.SelectedIndex > 0 Then
            sql &= "AND PZrekviziti.AgentsID = ? "
            nosaukumi.Add("@AgentsID")
            vērtības.Add(AgentiPieCombo(CB_Agents.SelectedIndex))
        End If
        sql &= "GROUP BY Maksa.HronoID, PZrekviziti.AgentsID, Maksa.Datums, Maksa.DocName, Maksa.Docnr, Agents.Name, Agents.Vards, Maksa.Pamatojums " &
               "ORDER BY Agents.Name, Agents.Vards, PZrekviziti.AgentsID, Maksa.Datums, Maksa.HronoID"
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, sql, nosaukumi.ToArray(), vērtības.ToArray()).Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            ' Cells are filled by column index in the order the Load handler created them. A
            ' DBNull in any read column makes the cast fail; this method has no handler, so the
            ' error goes to the caller's Catch, and rows added before it stay in the grid.
            IGrid1.Cells(r, 0).Value = CInt(rinda("HronoID"))
            IGrid1.Cells(r, 1).Value = CInt(rinda("AgentsID"))
            IGrid1.Cells(r, 2).Value = CDate(rinda("Datums"))
            IGrid1.Cells(r, 3).Value = CStr(rinda("DocName"))
            IGrid1.Cells(r, 4).Value = CStr(rinda("Docnr"))
            IGrid1.Cells(r, 5).Value = CStr(rinda("Name")) & " " & CStr(rinda("Vards"))
            IGrid1.Cells(r, 6).Value = CStr(rinda("Pamatojums"))
            IGrid1.Cells(r, 7).Value = CDec(rinda("Summa"))
        Next
    End Sub

    ''' <summary>
    ''' Changing the month or the agent does not refresh the list by itself; this button does.
    ''' </summary>
    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Command1_Click", ex)
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim F As New frmpirmsdruka
            Dim atskaite As New arkases_agentukopsavilkums
            atskaite.Run()
            F.Viewer1.Document = atskaite.Document
            Cursor = Cursors.Default
            Dažādi.ParaditF(F)
        Catch ex As Exception
            ' The cursor is reset in the Catch too, so a failed run does not leave the wait cursor
            ' showing.
            Cursor = Cursors.Default
            ErrorSystem.KludaEx("Command2_Click", ex)
        End Try
    End Sub

End Class
