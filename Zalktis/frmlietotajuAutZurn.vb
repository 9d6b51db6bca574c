Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_Citi

''' <summary>
''' Sistēma → Lietotāji → Lietotāju autentifikācijas žurnāls: the log-ins, log-outs and password
''' checks LoginData writes to UserEventList (event codes 7, 8 and 9), newest first.
''' </summary>
Public Class frmlietotajuAutZurn

    Private Sub frmlietotajuAutZurn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                ' The columns get the keys "1" to "4", and Sarakstuaizpilde addresses cells by
                ' these keys rather than by position.
                .Cols.Add("1", "Laiks").CellStyle.FormatString = "{0:dd.MM.yyyy HH:mm:ss}"
                .Cols.Add("2", "Lietotājs")
                .Cols.Add("3", "Notikums")
                .Cols.Add("4", "Dators")
                .ReadOnly = True
                .RowMode = True
            End With
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmlietotajuAutZurn_Load", ex)
        End Try
    End Sub

    Friend Sub Sarakstuaizpilde()
        Try
            IGrid1.Rows.Clear()
            ' The left join keeps events whose user has no Lietotajs row. Rows come newest first,
            ' and the event ID breaks ties between events logged at the same time.
            Dim DT As DataTable = DAL.GetDataTable(Me.Name, "SELECT U.Laiks, L.Vards, L.Uzvards, L.Email, U.Description, U.Machine " &
                                                   "FROM UserEventList AS U LEFT JOIN Lietotajs AS L ON U.UserID = L.LietotajsID " &
                                                   "WHERE U.EventCode IN (7, 8, 9) ORDER BY U.Laiks DESC, U.UserEventListID DESC")
            For Each RW As DataRow In DT.Rows
                IGrid1.Rows.Add()
                Dim i As Integer = IGrid1.Rows.Count - 1
                IGrid1.Cells(i, "1").Value = RW("Laiks")
                ' A null Email, as from an unmatched user, shows an empty user rather than a
                ' half-filled name.
                IGrid1.Cells(i, "2").Value = If(IsDBNull(RW("Email")), "", RW("Vards") & " " & RW("Uzvards") & " (" & RW("Email") & ")")
                IGrid1.Cells(i, "3").Value = RW("Description")
                IGrid1.Cells(i, "4").Value = RW("Machine")
            Next
            ' Column widths are fitted after filling, so they follow the loaded text.
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("Sarakstuaizpilde", ex)
        End Try
    End Sub

End Class
