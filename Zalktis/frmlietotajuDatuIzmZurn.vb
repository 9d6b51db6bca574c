Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Sistēma → Lietotāji → Lietotāju datu izmaiņu žurnāls: the changes of users' data LoginData and
''' frmDBUsers write to UserEventList (every event but the log-ins, log-outs and password checks),
''' with whose data changed and who changed them, newest first.
''' </summary>
Public Class frmlietotajuDatuIzmZurn

    Private Sub frmlietotajuDatuIzmZurn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                .Cols.Add("1", "Laiks").CellStyle.FormatString = "{0:dd.MM.yyyy HH:mm:ss}"
                .Cols.Add("2", "Lietotājs")
                .Cols.Add("3", "Izmaiņa")
                .Cols.Add("4", "Izmaiņu veica")
                .Cols.Add("5", "Dators")
                .ReadOnly = True
                .RowMode = True
            End With
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmlietotajuDatuIzmZurn_Load", ex)
        End Try
    End Sub

    Friend Sub Sarakstuaizpilde()
        Try
            IGrid1.Rows.Clear()
            ' Lietotajs is joined twice: L is the user whose data changed and M is the one who
            ' made the change. M's names are renamed MVards and MUzvards so they don't clash with
            ' L's. The codes excluded here are exactly those frmlietotajuAutZurn shows, so each
            ' event with a code appears in exactly one of the two logs.
            Dim DT As DataTable = DAL.GetDataTable(Me.Name, "SELECT U.Laiks, L.Vards, L.Uzvards, L.Email, U.Description, M.Vards AS MVards, M.Uzvards AS MUzvards, U.Machine " &
                                                   "FROM (UserEventList AS U LEFT JOIN Lietotajs AS L ON U.UserID = L.LietotajsID) " &
                                                   "LEFT JOIN Lietotajs AS M ON U.ChangeByUserID = M.LietotajsID " &
                                                   "WHERE U.EventCode NOT IN (7, 8, 9) ORDER BY U.Laiks DESC, U.UserEventListID DESC")
            For Each RW As DataRow In DT.Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = RW("Laiks")
                ' The changed user is blank when there is no matching user or the user has no
                ' Email.
                IGrid1.Cells(i, "2").Value = If(IsDBNull(RW("Email")), "", RW("Vards") & " " & RW("Uzvards") & " (" & RW("Email") & ")")
                IGrid1.Cells(i, "3").Value = RW("Description")
                ' The changer is blank when ChangeByUserID matches no user, for example when it is
                ' empty.
                IGrid1.Cells(i, "4").Value = If(IsDBNull(RW("MVards")), "", RW("MVards") & " " & RW("MUzvards"))
                IGrid1.Cells(i, "5").Value = RW("Machine")
            Next
            ' Widths are fitted only after all rows are added.
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("Sarakstuaizpilde", ex)
        End Try
    End Sub

End Class
