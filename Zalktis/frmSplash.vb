Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports Msg.DMsg

''' <summary>
''' The start window (frmMain_Shown and Sistēma → Datubāžu faila maiņa): IGrid1 lists the company
''' database files kept in the settings under "Zalktis", "frmSplash", "Faili1" … "Faili100" (where
''' frmsplashdb_LVL_EUR also adds the file it makes), opens the chosen one and logs the user in.
''' </summary>
Public Class frmSplash

    ''' <summary>
    ''' The settings keys run from Faili1 to Faili100. Every loop over the list walks all of them,
    ''' so a key emptied by a removal stays a gap instead of closing up, and the next added file
    ''' fills the lowest empty key.
    ''' </summary>
    Private Const FailuSkaits As Integer = 100

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            With IGrid1
                ' arSplash and frmsplashdb_LVL_EUR read the cells by these keys.
                .Cols.Add("2", "Uzņēmums, firma")
                .Cols.Add("DBvaluta", "Bilances valūta")
                .Cols.Add("FailaCels", "Faila ceļš")
                ' The grid is read-only and selects whole rows, so CurRow is the chosen file for
                ' Button1 and ToolStripButton3, and the cells change only through
                ' Sarakstuaizpilde.
                .ReadOnly = True
                .RowMode = True
            End With
            Sarakstuaizpilde()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmSplash_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills IGrid1 from the settings; each file that exists is opened for a moment to read its
    ''' company name and balance currency.
    ''' </summary>
    Friend Sub Sarakstuaizpilde()
        Try
            ' Every listed file is probed with OpenAccessDBConnection, so the Access mode is set
            ' before any of them is opened.
            Sistēmdati.DBrežīms = ZalktisDBType.AccessDB
            ' When the window is shown again to change the database, the current one is still open
            ' on DBcnn. It is closed first, because each probe below opens and closes that same
            ' connection.
            If DBcnn.State = ConnectionState.Open Then DBcnn.Close()
            IGrid1.Rows.Clear()
            For i As Integer = 1 To FailuSkaits
                Dim Fails As String = GetSetting("Zalktis", "frmSplash", "Faili" & i, "")
                ' An empty key is a gap left by NoņemtNoSaraksta and gets no row.
                If Fails = "" Then Continue For
                IGrid1.Rows.Add()
                Dim Rinda As Integer = IGrid1.Rows.Count - 1
                ' The path is written before the file is checked, so a missing or unreadable file
                ' still has a row and can be removed from the list.
                IGrid1.Cells(Rinda, "FailaCels").Value = Fails
                If Dažādi.ExistFile(Fails) AndAlso DAL.OpenAccessDBConnection(Me.Name, Fails) Then
                    ' GetAtslega reads from the file just opened on DBcnn.
                    IGrid1.Cells(Rinda, "2").Value = DatuIegūšana.GetAtslega("Company")
                    IGrid1.Cells(Rinda, "DBvaluta").Value = DatuIegūšana.GetAtslega("Bilancesvaluta")
                    ' The connection is closed right after the two values are read, so no company
                    ' file stays open until the user logs in to one.
                    DBcnn.Close()
                Else
                    IGrid1.Cells(Rinda, "2").Value = "Fails nav pieejams!"
                End If
            Next
            IGrid1.Cols.AutoWidth()
        Catch ex As Exception
            ErrorSystem.KludaEx("Sarakstuaizpilde", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the file into the first free settings place, as frmsplashdb_LVL_EUR does.
    ''' </summary>
    Friend Function PievienotSarakstam(Fails As String) As Boolean
        ' A path that is already listed counts as success and is not written a second time.
        For i As Integer = 1 To FailuSkaits
            If GetSetting("Zalktis", "frmSplash", "Faili" & i, "") = Fails Then Return True
        Next
        ' The file goes into the lowest empty key. For example, with Faili1 and Faili3 in use and
        ' Faili2 removed, the new file goes into Faili2.
        For i As Integer = 1 To FailuSkaits
            If GetSetting("Zalktis", "frmSplash", "Faili" & i, "") = "" Then
                SaveSetting("Zalktis", "frmSplash", "Faili" & i, Fails)
                Return True
            End If
        Next
        ' This is reached only when all 100 keys hold other files.
        ShowMessage(Dažādi.ZalktisVersija(), "Datubāžu sarakstā jau ir " & FailuSkaits & " faili. Vispirms noņemiet kādu no saraksta!", MsgButtons.OK, MsgIcons.Warning, "")
        Return False
    End Function

    Friend Sub NoņemtNoSaraksta(Fails As String)
        For i As Integer = 1 To FailuSkaits
            ' Every key that holds the path is deleted, not only the first one.
            If GetSetting("Zalktis", "frmSplash", "Faili" & i, "") = Fails Then DeleteSetting("Zalktis", "frmSplash", "Faili" & i)
        Next
    End Sub

    ''' <summary>
    ''' Opens the company database and logs the user in: DBcnn on the file, Apkope.DBkontrole and
    ''' DBupdate, then LoginData (the first administrator when the database has no user yet,
    ''' otherwise CheckPSW) and AddUserLogIN; Sistēmdati then holds the database and the user.
    ''' A refusal shows its reason and leaves DBcnn closed.
    ''' </summary>
    Friend Function AtvērtDatubāzi(Fails As String, Lietotājs As String, Parole As String) As Boolean
        Try
            ' Only the user name is trimmed here. The password goes to CheckPSW as it was typed.
            Lietotājs = Lietotājs.Trim()
            If Lietotājs = "" Then
                ShowMessage(Dažādi.ZalktisVersija(), "Nav ievadīts lietotājs (e-pasta adrese)!", MsgButtons.OK, MsgIcons.Warning, "")
                Return False
            End If
            If Not Dažādi.ExistFile(Fails) Then
                ShowMessage(Dažādi.ZalktisVersija(), "Datubāzes fails nav pieejams: " & Fails, MsgButtons.OK, MsgIcons.Error, "")
                Return False
            End If

            Sistēmdati.DBrežīms = ZalktisDBType.AccessDB
            ' These are set before the connection opens, so after a refusal they still name the
            ' file that was tried.
            Sistēmdati.DBFails = Fails
            If Not DAL.OpenAccessDBConnection(Me.Name, Fails) Then Return False
            ' When DBkontrole fails, the file is not a Zalktis database. The connection is closed
            ' before returning, so the next attempt starts with DBcnn closed.
            If Not Apkope.DBkontrole() Then
                ShowMessage(Dažādi.ZalktisVersija(), "Šis fails nav Zalktis datubāze: " & Fails, MsgButtons.OK, MsgIcons.Error, "")
                DBcnn.Close()
                Return False
            End If
            If Not Apkope.DBupdate() Then
                DBcnn.Close()
                Return False
            End If

            Dim LietotajsID As Integer
            ' A database with no user rows at all takes the first-administrator path instead of a
            ' password check.
            If CInt(DAL.SelectScalar(Me.Name, "SELECT Count(*) FROM Lietotajs")) = 0 Then
                LietotajsID = PirmaisAdministrators(Lietotājs, Parole)
            Else
                Dim ID As Object = DAL.SelectScalar(Me.Name, "SELECT LietotajsID FROM Lietotajs WHERE Email = ?", {"Email"}, {Lietotājs})
                ' An unknown e-mail becomes -1, which still goes to CheckPSW. The "wrong user or
                ' password" message is then shown only when CheckPSW returns False.
                LietotajsID = If(ID Is Nothing OrElse IsDBNull(ID), -1, CInt(ID))
                If Not LoginData.CheckPSW(LietotajsID, Parole) Then
                    ShowMessage(Dažādi.ZalktisVersija(), "Nepareizs lietotājs vai parole!", MsgButtons.OK, MsgIcons.Error, "")
                    LietotajsID = -1
                End If
            End If
            ' OrElse means AddUserLogIN is called only with a real ID. A -1 from the steps above
            ' or from AddUserLogIN closes the connection and refuses the login.
            If LietotajsID = -1 OrElse LoginData.AddUserLogIN(LietotajsID) = -1 Then
                DBcnn.Close()
                Return False
            End If

            Dim Lietotaji As DataTable = DAL.GetDataTable(Me.Name, "SELECT Vards, Uzvards FROM Lietotajs WHERE LietotajsID = ?", {"LietotajsID"}, {LietotajsID})
            Sistēmdati.LietName = CStr(Lietotaji.Rows(0)("Vards")) & " " & CStr(Lietotaji.Rows(0)("Uzvards"))
            Sistēmdati.DBFirma = DatuIegūšana.GetAtslega("Company")
            Sistēmdati.BilancesValuta = DatuIegūšana.GetAtslega("Bilancesvaluta")
            ' The balance currency's code is set to the same text as the currency itself.
            Sistēmdati.BilancesValutaKods = Sistēmdati.BilancesValuta
            ' The main window title becomes "<application title> - <company> (<first name>
            ' <surname>)".
            My.Forms.frmMain.Text = My.Application.Info.Title & " - " & Sistēmdati.DBFirma & " (" & Sistēmdati.LietName & ")"
            Return True
        Catch ex As Exception
            ErrorSystem.KludaEx("AtvērtDatubāzi; Fails:" & Fails, ex)
            ' Like the refusal paths, an exception leaves DBcnn closed.
            If DBcnn.State = ConnectionState.Open Then DBcnn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A database with no user yet: the one who opens it becomes its first administrator, with the
    ''' e-mail address and password entered and the name asked for here.
    ''' </summary>
    Private Function PirmaisAdministrators(Email As String, Parole As String) As Integer
        ' The e-mail format is checked only when the first administrator is made. Later logins
        ' only look the address up.
        If Not Dažādi.DerigaEAdrese(Email) Then
            ShowMessage(Dažādi.ZalktisVersija(), "Datubāzē vēl nav neviena lietotāja, jūs kļūsiet par tās pirmo administratoru." & Environment.NewLine &
                        "Lietotāja vārdam jābūt derīgai e-pasta adresei!", MsgButtons.OK, MsgIcons.Warning, "")
            Return -1
        End If
        ' The password is trimmed both for this check and for the hash below, so spaces at its
        ' ends are not part of the stored password.
        If Not Zalktis_C.Class2.CheckPassword(Parole.Trim()) Then
            ShowMessage(Dažādi.ZalktisVersija(), "Jūsu ievadītā parole nav derīga!" & Environment.NewLine &
                        "Parolē nedrīkst ievadīt tukšu simbolu. Paroles garumam ir jābūt vismaz ar 5-20 burtiem, cipariem vai simboliem", MsgButtons.OK, MsgIcons.Warning, "")
            Return -1
        End If
        Dim Vards As String = "", Uzvards As String = ""
        ' Cancelling either input box returns -1, which refuses the login without a further
        ' message.
        If Zalktis_C.ClassBoxes.InputBox(Dažādi.ZalktisVersija(), "Datubāzē vēl nav neviena lietotāja, jūs kļūsiet par tās pirmo administratoru." & Environment.NewLine & "Ievadiet savu vārdu!", Vards) <> DialogResult.OK Then Return -1
        If Zalktis_C.ClassBoxes.InputBox(Dažādi.ZalktisVersija(), "Ievadiet savu uzvārdu!", Uzvards) <> DialogResult.OK Then Return -1
        ' Both names need at least 3 characters after trimming. For example, "Jo" is refused.
        If Vards.Trim().Length < 3 OrElse Uzvards.Trim().Length < 3 Then
            ShowMessage(Dažādi.ZalktisVersija(), "Jūs ievadījāt ļoti īsu vārdu vai uzvārdu. Nepieciešams garāks!", MsgButtons.OK, MsgIcons.Warning, "")
            Return -1
        End If
        ' Only the hash of the trimmed password is passed on, not the password itself.
        Return LoginData.AddFirstAdminLietotajs(Email, Vards.Trim(), Uzvards.Trim(), SHA.GeneratePasswordHash(Parole.Trim()))
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ToolStripButton1.Click
        If IsNothing(IGrid1.CurRow) Then
            ShowMessage(Dažādi.ZalktisVersija(), "Nav izvēlēts datubāzes fails!", MsgButtons.OK, MsgIcons.Warning, "")
            Exit Sub
        End If
        ' After a refusal the window stays open with the user name kept, and only the password box
        ' is cleared for the next try.
        If AtvērtDatubāzi(CStr(IGrid1.Cells(IGrid1.CurRow.Index, "FailaCels").Value), TextBox1.Text, TextBox2.Text) Then
            Me.Close()
        Else
            TextBox2.Text = ""
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' An empty result means the dialog was cancelled.
        Dim Fails As String = FailuSistēma.GetExistOpenFile("Zalktis datubāzes fails", "Zalktis datubāzes (*.zal)|*.zal|Visi faili (*.*)|*.*", "zal")
        ' The grid is refilled after a successful add, which includes a file that was already
        ' listed.
        If Fails <> "" AndAlso PievienotSarakstam(Fails) Then Sarakstuaizpilde()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If IsNothing(IGrid1.CurRow) Then Exit Sub
        Dim Fails As String = CStr(IGrid1.Cells(IGrid1.CurRow.Index, "FailaCels").Value)
        ' Only the settings key is removed. The database file stays on disk.
        If ShowMessage(Dažādi.ZalktisVersija(), "Vai noņemt no saraksta failu " & Fails & " ?" & Environment.NewLine & "Pats fails netiek dzēsts.", MsgButtons.YesNo, MsgIcons.Question, "") = DialogResult.Yes Then
            NoņemtNoSaraksta(Fails)
            Sarakstuaizpilde()
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            Dim F As New frmpirmsdruka
            ' The report prints the file list shown in IGrid1.
            Dim R As New arSplash
            R.Run()
            F.Viewer1.Document = R.Document
            Dažādi.ParaditF(F)
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton4_Click", ex)
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dažādi.ParaditF(New frmsplashdb_LVL_EUR)
    End Sub

End Class
