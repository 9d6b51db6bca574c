' Lists the users of the Lietotajs table in a read-only grid and lets an administrator add a user,
' edit a user's name, surname and role, change an email address or set a new password. Load
' defines the grid columns and fills them through Sarakstuaizpilde, which Activated, the details
' window's close handler and each successful edit call again so the grid matches the database.
' Every button first checks that the logged-in user is an administrator, and the three edit
' buttons then require a selected grid row. The hidden LietotajsID column carries the key that the
' LoginData update and event-log calls receive.
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Citi.Dažādi
Imports Msg.DMsg

Public Class frmDBUsers
    ''' <summary>
    ''' Rebuilds the grid from scratch by clearing all rows and appending one row per table record
    ''' in LietotajsID order. Each cell is written at Rows.Count - 1, which is the row added just
    ''' before it. On an exception the error goes to ErrorSystem.KludaEx, and the grid keeps
    ''' whatever rows were added up to that point.
    ''' </summary>
    Private Sub Sarakstuaizpilde()
        Dim DT1 As New DataTable
        Try
            With Me.IGrid1
                .Rows.Clear()
                DT1 = DAL.GetDataTable(Me.Name, "SELECT * FROM Lietotajs ORDER by LietotajsID")

                For Each RW As DataRow In DT1.Rows
                    .Rows.Add()
                    .Cells(.Rows.Count - 1, "LietotajsID").Value = CInt(RW("LietotajsID"))
                    .Cells(.Rows.Count - 1, "Vards").Value = CStr(RW("Vards"))
                    .Cells(.Rows.Count - 1, "Uzvards").Value = CStr(RW("Uzvards"))
                    .Cells(.Rows.Count - 1, "EMail").Value = CStr(RW("EMail"))
                    ' Shows the numeric role as text: 0 → "Slēgts", 1 → "Administrators", 2 →
                    ' "Lietotājs", and any other value → "Nav informācijas???". Button2_Click maps
                    ' this text back to a number, so the labels here must stay in step with that
                    ' code.
                    .Cells(.Rows.Count - 1, "LomaID").Value = CStr(IIf(CInt(RW("LomaID")) = 0, "Slēgts", IIf(CInt(RW("LomaID")) = 1, "Administrators", IIf(CInt(RW("LomaID")) = 2, "Lietotājs", "Nav informācijas???"))))
                    .Cells(.Rows.Count - 1, "HashDate").Value = CDate(RW("HashDate"))
                    .Cells(.Rows.Count - 1, "Laiks").Value = CDate(RW("Laiks"))
                Next
                ' The table is cleared here and disposed in Finally, so it is released on both the
                ' success path and the error path.
                DT1.Clear()
                .Cols.AutoWidth()
                .Rows.AutoHeight()
            End With
        Catch ex As Exception
            ErrorSystem.KludaEx("SarakstuAizpilde", ex)
        Finally
            DT1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The columns must exist before Sarakstuaizpilde runs, because it addresses cells by these
    ''' column keys. LietotajsID is hidden but still holds the key that the buttons read. ReadOnly
    ''' together with RowMode makes the grid act as a whole-row picker, with CurRow as the
    ''' selection.
    ''' </summary>
    Private Sub frmDBUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                .Cols.Add("LietotajsID", "LietotajsID")
                .Cols.Add("LomaID", "Loma")
                .Cols.Add("Vards", "Vārds")
                .Cols.Add("Uzvards", "Uzvārds")
                .Cols.Add("EMail", "E-pasta adrese")
                .Cols.Add("HashDate", "Paroles datums")
                .Cols.Add("Laiks", "Izmaiņu datums")
                .ReadOnly = True
                .RowMode = True
                .Cols("LietotajsID").Visible = False
                .SelRowsBackColor = Color.Blue
                .SelRowsBackColorNoFocus = Color.FromArgb(128, 128, 255)
                .SelRowsForeColor = Color.White
                .SelRowsForeColorNoFocus = Color.White

                Sarakstuaizpilde()
            End With
        Catch ex As Exception
            ErrorSystem.KludaEx("Load", ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Only administrators may add users, and the check runs before the details window opens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then
            ShowMessage(ZalktisVersija(), "Tikai administrators var pievienot jauna lietotāja datus!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If

        Try

            ' A new FormClosed handler is attached on each click. The IsDisposed test stops a
            ' refill of this list once it has been closed.
            ParaditF(frmDBUserDetails)
            ' Mono raises no Activated here when the details window closes, so the list is filled then, if still open.
            AddHandler frmDBUserDetails.FormClosed, Sub() If Not IsDisposed Then frmDBUsers_Activated(Me, EventArgs.Empty)

        Catch ex As Exception
            ErrorSystem.KludaEx("Button1_Click", ex)
        End Try


    End Sub
    ''' <summary>
    ''' Lietotāja dati tiek laboti
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Name, surname and role are edited in sequence, then checked, then confirmed, and only
        ' then saved.
        If LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then
            ShowMessage(ZalktisVersija(), "Tikai administrators var labot datus!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If

        Try
            If IsNothing(Me.IGrid1.CurRow) Then
                ShowMessage(ZalktisVersija(), Environment.NewLine + "Nav izvēlēts konkrēts lietotājs labošanai!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            Dim Result As DialogResult
            ' The key comes from the hidden LietotajsID column of the selected row, so the update
            ' targets that record even though the key is never shown.
            Dim LietotajsID As Integer = CInt(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LietotajsID").Value)
            Dim Vards As String = CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "Vards").Value)
            Dim Uzvards As String = CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "Uzvards").Value)
            ' Converts the displayed role text back to its number. Any text other than "Slēgts" or
            ' "Administrators" becomes 2, and that includes the "Nav informācijas???" fallback.
            Dim Loma As Integer = If(CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LomaID").Value) = "Slēgts",
                                    0, If(CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LomaID").Value) = "Administrators", 1, 2))
            Dim OldLoma As String = Loma.ToString()
            ' The original role is kept so the last-administrator check can compare it with the
            ' role chosen in the combo box.
            Dim OldLoma1 As Integer = Loma
            Result = Zalktis_C.ClassBoxes.InputBox("Vārda labojums", "Lūdzu ievadiet labojumu vārdam, ja tas ir nepieciešams", Vards)
            ' Cancelling the name prompt, or the surname prompt below, ends the edit with nothing
            ' saved.
            If Result <> Windows.Forms.DialogResult.OK Then Exit Sub 'Tad, ja nospiests kaut kas cits
            Result = Zalktis_C.ClassBoxes.InputBox("Uzvārda labojums", "Lūdzu ievadiet labojumu uzvārdam, ja tas ir nepieciešams", Uzvards)
            If Result <> Windows.Forms.DialogResult.OK Then Exit Sub 'Tad, ja nospiests kaut kas cits
            ' The combo entries are listed in the same 0, 1, 2 order as the role numbers used in
            ' this method.
            Result = Zalktis_C.ClassInputBox.ComboInputBox("Lomas labojums", "Lūdzu ievadiet labojumu, ja tas ir nepieciešams", Loma, New String() {"Slēgts", "Administrators", "Parasts lietotājs"})
            Vards = Vards.Trim()

            ' Trimming runs before the length test, so " Al " becomes "Al", has length 2 and is
            ' rejected. The surname below follows the same rule.
            If Vards.Length < 3 Then
                ShowMessage(ZalktisVersija(), "Jūs ievadījāt ļoti īsu vārdu." + Environment.NewLine +
                            "Nepieciešams garāks vārds!" + Environment.NewLine +
                            "Lietotāju datu izmaiņa pārtraukta!", MsgButtons.OK, MsgIcons.Warning, "")
                Exit Sub
            End If
            Uzvards = Uzvards.Trim()
            If Uzvards.Length < 3 Then
                ShowMessage(ZalktisVersija(), "Jūs ievadījāt ļoti īsu uzvārdu." + Environment.NewLine +
                            "Nepieciešams garāks uzvārds!" + Environment.NewLine +
                            "Lietotāju datu izmaiņa pārtraukta!", MsgButtons.OK, MsgIcons.Warning, "")
                Exit Sub
            End If

            ' Only role numbers 0 to 2 are accepted.
            If Loma > 2 Or Loma < 0 Then
                ShowMessage(ZalktisVersija(), "Jūs nepareizi ievadījāt Lomu." + Environment.NewLine +
             "Lietotāju datu izmaiņa pārtraukta!", MsgButtons.OK, MsgIcons.Warning, "")
                Exit Sub
            End If

            'Pārbauda, cik ir administratori
            Dim AdmCount As Integer = CInt(DAL.SelectScalar("frmDBUsers.Button2_Click", "Select count(*) FROM Lietotajs Where LomaID = 1", New String() {}, New Object() {}))
            ' Guards against losing the last administrator. With one administrator in the table,
            ' AdmCount is 1, and demoting that user (OldLoma1 = 1, new Loma ≠ 1) is refused. With
            ' two administrators the same change goes through.
            If AdmCount < 2 Then
                If OldLoma1 = 1 And Loma <> 1 Then
                    ShowMessage(ZalktisVersija(), "Jūs vēlējies noņemt pēdējam administratoram administratora lomu." + Environment.NewLine +
              "Lietotāju datu izmaiņa pārtraukta!", MsgButtons.OK, MsgIcons.Warning, "")
                    Exit Sub
                End If
            End If
            Dim Teksts As String = ZalktisVersija()
            ' The user sees the final values before anything is written. Yes saves them, and any
            ' other answer reports that the change was cancelled.
            Select Case ShowMessage(Teksts,
                                    "Jūsu ievadītie dati:" + Environment.NewLine +
                                    "Vārds: " + Vards + Environment.NewLine +
                                    "Uzvārds: " + Uzvards + Environment.NewLine +
                                    "Loma: " + If(Loma = 0, "slēgts lietotājs", If(Loma = 1, "Administrators", "Lietotājs")) + Environment.NewLine +
                                    "Vai saglabāt izmaiņas?", MsgButtons.YesNo, MsgIcons.Question, "")
                Case Windows.Forms.DialogResult.Yes
                    ' The update is followed by an event-log entry of type 3 for the same user and
                    ' a refill of the grid to show the stored values.
                    LoginData.UpdateUser(LietotajsID, Vards, Uzvards, Loma)
                    LoginData.AddUserEventList(LietotajsID, 3, "Lietotāja" + Vards + " " + Uzvards + " dati tiek saglabāti!")
                    ShowMessage(ZalktisVersija(), "Dati atjaunoti!", MsgButtons.OK, MsgIcons.Information, "")
                    Sarakstuaizpilde()
                Case Else
                    ShowMessage(ZalktisVersija(), Environment.NewLine + "Lietotāju datu izmaiņa pārtraukta!", MsgButtons.OK, MsgIcons.Warning, "")
            End Select
        Catch ex As Exception
            ErrorSystem.KludaEx("Button2_Click", ex)
        End Try


    End Sub

    ''' <summary>
    ''' Refills on every activation, so changes made in other windows show up when this form regains
    ''' focus, and when frmDBUserDetails closes (Button1_Click).
    ''' </summary>
    Private Sub frmDBUsers_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmDBLietotaji_Activated", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the email address of the selected user. Only the administrator check, the selection
    ''' check and address validation come before the write.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then
            ShowMessage(ZalktisVersija(), "Tikai administrators var labot datus!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If

        Try
            If IsNothing(Me.IGrid1.CurRow) Then
                ShowMessage(ZalktisVersija(), Environment.NewLine + "Nav izvēlēts konkrēts lietotājs labošanai!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            ' The current address is passed to the prompt as its starting text, and LastEmail is
            ' the value that is then validated and saved.
            Dim LastEmail As String = CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "EMail").Value)
            ' Only the OK result is handled, so any other result leaves the address unchanged and
            ' shows no message.
            Select Case Zalktis_C.ClassBoxes.InputBox("Email adreses nomaiņa",
                                     Environment.NewLine + "Vai tiešām jums nepieciešams email adresi nomainīt?" + Environment.NewLine +
                                     "Iesaku to darīt tikai divos gadījumos, ja vairs nepastāv vecā e-pasta adrese" + Environment.NewLine +
                                     "vai lai izlabotu kļūdu e-pasta adresē", LastEmail)
                Case Windows.Forms.DialogResult.OK
                    ' Rejects addresses that DerigaEAdrese does not accept before the database is
                    ' touched.
                    If Not DerigaEAdrese(LastEmail) Then
                        ShowMessage(ZalktisVersija(), Environment.NewLine + "Jūsu ievadītā email adrese " + LastEmail + " nav derīga! " + Environment.NewLine +
                               "Lūdzu pārbaudiet emailadresi un vēlreiz mēģiniet ievadīt pareizi!", MsgButtons.OK, MsgIcons.Error, "")
                        Exit Sub
                    End If
                    ' UpdateEMail returns False when the change is not stored. The message for
                    ' that case points to a possible duplicate address.
                    If LoginData.UpdateEMail(CInt(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LietotajsID").Value), LastEmail) Then
                        ' Event type 4 is logged only after a successful update.
                        LoginData.AddUserEventList(CInt(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LietotajsID").Value), 4, "Nomainīta E-Pasta adrese")
                        ShowMessage(ZalktisVersija(), "Dati atjaunoti!", MsgButtons.OK, MsgIcons.Information, "")
                        Sarakstuaizpilde()
                    Else
                        ShowMessage(ZalktisVersija(), "Epasta adrese nav nomainīta, jo iespējams, ka nav pieļauta dubultota e-pasta adereses ievade!", MsgButtons.OK, MsgIcons.Information, "")
                    End If
            End Select

        Catch ex As Exception
            ErrorSystem.KludaEx("Button3_Click", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a new password for the selected user once the prompt, CheckPassword and the
    ''' administrator check have all passed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then
            ShowMessage(ZalktisVersija(), "Tikai administrators var ievadīt jaunu paroli!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If


        ' The prompt starts empty, so no existing password is shown, and ResultText is the value
        ' then checked and saved.
        Dim ResultText As String = String.Empty
        ' ResultB starts as No, so nothing is saved unless the prompt returns OK.
        Dim ResultB As Windows.Forms.DialogResult = Windows.Forms.DialogResult.No

        Try
            If IsNothing(Me.IGrid1.CurRow) Then
                ShowMessage(ZalktisVersija(), Environment.NewLine + "Nav izvēlēts konkrēts lietotājs labošanai!", MsgButtons.OK, MsgIcons.Error, "")
                Exit Sub
            End If
            ResultB = Zalktis_C.ClassBoxes.InputBox("Paroles nomaiņa",
                                     Environment.NewLine + "Ievadiet jaunu paroli lietotājam " + CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "Vards").Value) + CStr(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "Uzvards").Value) + "!" + Environment.NewLine +
                                     "Parolē nedrīkst ievadīt tukšu simbolu. " + Environment.NewLine +
                                     "Paroles garumam ir jābūt vismaz ar 5-20 burtiem, cipariem vai simboliem", ResultText)
            If ResultB = Windows.Forms.DialogResult.OK Then

                ' A password that CheckPassword rejects ends the method before UpdatePSW is
                ' called.
                If Zalktis_C.Class2.CheckPassword(ResultText) = False Then
                    ShowMessage(ZalktisVersija(), Environment.NewLine + "Jūsu ievadītā parole nav derīga!" + Environment.NewLine +
                                "Lūdzu ņemt vērā ieteikumu paroles veidošanā!" + Environment.NewLine +
                                "Mēģiniet vēlreiz izveidot paroli!", MsgButtons.OK, MsgIcons.Error, "")
                    Exit Sub
                End If

                LoginData.UpdatePSW(CInt(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LietotajsID").Value), ResultText)
                ' Event type 4 is also used for email changes, so the two kinds of entry differ
                ' only in their text.
                LoginData.AddUserEventList(CInt(Me.IGrid1.Cells(Me.IGrid1.CurRow.Index, "LietotajsID").Value), 4, "Nomainīta parole!")

                ShowMessage(ZalktisVersija(), "Dati atjaunoti!", MsgButtons.OK, MsgIcons.Information, "")
                Sarakstuaizpilde()

            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("Button4_Click", ex)
        End Try
    End Sub
End Class
