''' <summary>
''' Sistēma: the start, opening a company database with the login, the password change, and the
''' screens that list the users' and the postings' events.
''' </summary>
<Collection("Database")>
Public Class SistemaTests
    Inherits CompanyDatabase

    ''' <summary>
    ''' Passwords are compared with their case: "parole1" is refused where this one opens.
    ''' </summary>
    Private Const Parole As String = "Parole1"

    Private Function PirmaisAdministrators() As Integer
        Return LoginData.AddFirstAdminLietotajs("anna@example.lv", "Anna", "Bērziņa", Zalktis_Citi.SHA.GenerateSHA256String(Parole))
    End Function

    Private Shared Sub SāktProgrammu()
        ' The program runs in the domain RunAsProgram makes. Results go back through the domain's
        ' data, where the test reads them with GetData.
        Using Ziņas As New Dialogi
            Dim Pārbaude As New Windows.Forms.Timer With {.Interval = 300}
            ' The timer runs on the program's UI thread every 300 ms until the main window is
            ' visible with a child window. It then records the top menu captions and the child
            ' windows' names, and closes the main window so ExecuteAssembly can return.
            AddHandler Pārbaude.Tick,
                Sub()
                    Dim Galvenā = Windows.Forms.Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                    If Galvenā Is Nothing OrElse Not Galvenā.Visible OrElse Galvenā.MdiChildren.Length = 0 Then Exit Sub
                    Pārbaude.Stop()
                    AppDomain.CurrentDomain.SetData("Izvēlnes", String.Join("|", Galvenā.MainMenu1.Items.Cast(Of Windows.Forms.ToolStripItem)().Select(Function(i) i.Text)))
                    AppDomain.CurrentDomain.SetData("Logi", String.Join("|", Galvenā.MdiChildren.Select(Function(f) f.Name)))
                    Galvenā.Close()
                End Sub
            Pārbaude.Start()
            ' This runs the program's entry point in the current domain and returns when the
            ' program ends.
            AppDomain.CurrentDomain.ExecuteAssembly(GetType(frmMain).Assembly.Location)
            ' This is set after the program has ended, so it holds every message of the run.
            AppDomain.CurrentDomain.SetData("Ziņas", Ziņas.Teksti.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub StartShowsTheSevenMenusAndTheDatabaseChoice()
        Dim Programma = RunAsProgram(AddressOf SāktProgrammu)
        Assert.Equal("Sistēma|Žurnāls-virsgrāmata|Noliktava|Alga|Pamatlīdzekļi|Pamatdati|Logi", Programma.GetData("Izvēlnes"))
        ' frmSplash is the only child window at start.
        Assert.Equal("frmSplash", Programma.GetData("Logi"))
        ' The odd build is the demo build: its notice (with the end date) is the one message at the start.
        Assert.StartsWith("Tā ir demonstrācijas versija!", CType(Programma.GetData("Ziņas"), String()).Single())
    End Sub

    ''' <summary>Each attempt "user|password" the test hands on frmSplash, as its button makes it.</summary>
    Private Shared Sub Pieslēgties()
        Dim Fails = CStr(AppDomain.CurrentDomain.GetData("DataFile"))
        ' The attempts come through an environment variable, which the whole process shares, so a
        ' value set in the test's domain is seen in this one. Attempts are split on ";", and user
        ' and password on "|".
        Dim Mēģinājumi = Environment.GetEnvironmentVariable("ZALKTIS_MEGINAJUMI").Split(";"c)
        Dim Splash As New frmSplash
        For i = 0 To Mēģinājumi.Length - 1
            ' A new Dialogi for each attempt keeps each attempt's messages apart in Ziņa0, Ziņa1
            ' and so on.
            Using Ziņas As New Dialogi
                Dim Atvērts = Splash.AtvērtDatubāzi(Fails, Mēģinājumi(i).Split("|"c)(0), Mēģinājumi(i).Split("|"c)(1))
                ' An attempt only counts as opened when AtvērtDatubāzi returned True and the
                ' connection is open.
                AppDomain.CurrentDomain.SetData("Atvērts" & i, Atvērts AndAlso DBcnn.State = ConnectionState.Open)
                AppDomain.CurrentDomain.SetData("Ziņa" & i, String.Join("|", Ziņas.Teksti))
            End Using
        Next
        ' These are recorded after all attempts, so they show the state the last attempt left.
        AppDomain.CurrentDomain.SetData("Lietotājs", Sistēmdati.LietID & "|" & Sistēmdati.LietName & "|" & Sistēmdati.UserSessionID)
        AppDomain.CurrentDomain.SetData("Datubāze", Sistēmdati.DBFails & "|" & Sistēmdati.DBFirma & "|" & Sistēmdati.BilancesValuta)
        AppDomain.CurrentDomain.SetData("Virsraksts", Global.Zalktis.My.MyProject.Forms.frmMain.Text)
        DBcnn.Close()
    End Sub

    Private Function Pieslēgšanās(ParamArray Mēģinājumi As String()) As AppDomain
        ' The test's own connection is closed before the program opens the same file.
        DBcnn.Close()
        Environment.SetEnvironmentVariable("ZALKTIS_MEGINAJUMI", String.Join(";", Mēģinājumi))
        Return RunAsProgram(AddressOf Pieslēgties)
    End Function

    <Fact>
    Public Sub LoginOpensTheDatabaseForItsUser()
        DatuIevade.SetAtslega("Company", "SIA Paraugs")
        Dim ID = PirmaisAdministrators()

        Dim Programma = Pieslēgšanās("Anna@Example.lv|" & Parole)

        Assert.True(Programma.GetData("Atvērts0"))
        Assert.Equal("", Programma.GetData("Ziņa0"))
        ' The connection was closed for the program run, so it is reopened before querying.
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
        ' The session the login made is read back, since its ID is part of the session text.
        Dim Sesija = CInt(DAL.SelectScalar("tests", "SELECT LietotajsDarbsID FROM LietotajsDarbs WHERE LietotajsID = ?", {"@ID"}, {ID}))
        Assert.Equal(ID & "|Anna Bērziņa|" & Sesija, Programma.GetData("Lietotājs"))
        Assert.Equal(DataFile & "|SIA Paraugs|EUR", Programma.GetData("Datubāze"))
        Assert.Contains("SIA Paraugs", CStr(Programma.GetData("Virsraksts")))
    End Sub

    <Fact>
    Public Sub LoginRefusesWithTheProgramsMessage()
        ' A database with no user yet: who opens it becomes its first administrator, named by an e-mail address.
        Dim Programma = Pieslēgšanās("anna|" & Parole)
        Assert.False(Programma.GetData("Atvērts0"))
        Assert.Contains("pirmo administratoru", CStr(Programma.GetData("Ziņa0")))
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
        Assert.Equal(0, CInt(DAL.SelectScalar("tests", "SELECT Count(*) FROM Lietotajs")))

        Dim ID = PirmaisAdministrators()
        ' The blank user is a single space. The second attempt uses the right user with the
        ' password in the wrong case.
        Programma = Pieslēgšanās(" |" & Parole, "anna@example.lv|parole1")

        Assert.False(Programma.GetData("Atvērts0"))
        Assert.Contains("Nav ievadīts lietotājs", CStr(Programma.GetData("Ziņa0")))
        Assert.False(Programma.GetData("Atvērts1"))
        Assert.Contains("Nepareizs lietotājs vai parole!", CStr(Programma.GetData("Ziņa1")))
        ' "0||0" shows the user ID, name and session stayed empty after both refused attempts.
        Assert.Equal("0||0", Programma.GetData("Lietotājs"))
        Assert.True(DAL.OpenAccessDBConnection("tests", DataFile))
        ' No session row is written by a refused login.
        Assert.Equal(0, CInt(DAL.SelectScalar("tests", "SELECT Count(*) FROM LietotajsDarbs")))
        ' The wrong password is still logged for that user, as event code 9.
        Assert.Equal("Pārbaudīta parole: nepareiza", DAL.SelectScalar("tests", "SELECT Description FROM UserEventList WHERE UserID = ? AND EventCode = 9", {"@ID"}, {ID}))
    End Sub

    <Fact>
    Public Sub PasswordChangeReplacesTheOldPassword()
        Dim ID = PirmaisAdministrators()
        ' LietID makes the change recorded as made by this same user.
        Sistēmdati.LietID = ID

        Assert.True(LoginData.UpdatePSW(ID, "Jauna123"))

        Assert.True(LoginData.CheckPSW(ID, "Jauna123"))
        Assert.False(LoginData.CheckPSW(ID, Parole))
        ' Every state of the user stays in its history, with who made the change.
        Assert.Equal(2, CInt(DAL.SelectScalar("tests", "SELECT Count(*) FROM LietotajsHistory WHERE LietotajsID = ?", {"@ID"}, {ID})))
        Dim hash = DAL.SelectScalar("tests", "SELECT Hash FROM Lietotajs WHERE LietotajsID = ?", {"@ID"}, {ID})
        ' The history row holding the current hash is the change, and it names the user who made
        ' it.
        Assert.Equal(ID, CInt(DAL.SelectScalar("tests", "SELECT ChangeByUserID FROM LietotajsHistory WHERE Hash = ?", {"@Hash"}, {hash})))
        ' The password is kept salted, not as its plain SHA-256.
        Assert.NotEqual(Zalktis_Citi.SHA.GenerateSHA256String("Jauna123"), hash)
    End Sub

    <Fact>
    Public Sub UserAddedInItsWindowShowsInTheUserListAtOnce()
        ' The user list opens inside the main window and needs a current user, so both are set
        ' first.
        OpenMainWindow()
        Sistēmdati.LietID = PirmaisAdministrators()
        Dim Galvenā = Global.Zalktis.My.MyProject.Forms.frmMain
        Try
            Galvenā.LietotājiToolStripMenuItem.PerformClick()
            Dim Saraksts = Global.Zalktis.My.MyProject.Forms.frmDBUsers
            ' Maximized, as its buttons lie below the main window's area otherwise.
            Saraksts.WindowState = Windows.Forms.FormWindowState.Maximized
            ' Button1 opens frmDBUserDetails, the window for a new user.
            Saraksts.Button1.PerformClick()
            ' The window stores the user as its Saglabāt does (past the password check, which holds
            ' only in the program itself) and closes.
            LoginData.AddNewUser("juris@example.lv", "Juris", "Liepa", Zalktis_Citi.SHA.GenerateSHA256String(Parole), 2)
            ' Closing the details window is what makes the list refresh, as the assert after
            ' DoEvents shows.
            Global.Zalktis.My.MyProject.Forms.frmDBUserDetails.Close()
            Windows.Forms.Application.DoEvents()
            Assert.Equal({"Anna", "Juris"}, Enumerable.Range(0, Saraksts.IGrid1.Rows.Count).Select(Function(r) CStr(Saraksts.IGrid1.Cells(r, "Vards").Value)))
        Finally
            ' This runs even when an assert fails, so no window or default main window is left for
            ' the next test.
            For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                f.Dispose()
            Next
            Global.Zalktis.My.MyProject.Forms.frmMain = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A working session from the program's start: Anna logs in (once with a wrong password
    ''' first), changes her password, posts an entry and changes it, logs out through Datubāžu
    ''' faila maiņa and in again; then the Sistēma item named by ZALKTIS_LOGS opens its screen, whose
    ''' rows (and with ZALKTIS_DRUKAT its printed texts) are handed back.
    ''' </summary>
    Private Shared Sub Sesija()
        Using Ziņas As New Dialogi
            ' This follows the same timer pattern as SāktProgrammu. The session's steps run once,
            ' the first time the main window shows a child.
            Dim Solis As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler Solis.Tick,
                Sub()
                    Dim Galvenā = Windows.Forms.Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                    If Galvenā Is Nothing OrElse Not Galvenā.Visible OrElse Galvenā.MdiChildren.Length = 0 Then Exit Sub
                    Solis.Stop()
                    Try
                        Dim Fails = CStr(AppDomain.CurrentDomain.GetData("DataFile"))
                        Dim Splash = Global.Zalktis.My.MyProject.Forms.frmSplash
                        ' The first attempt uses a wrong password, which gives the second message
                        ' Ekrāns expects.
                        Splash.AtvērtDatubāzi(Fails, "anna@example.lv", "cita")
                        Splash.AtvērtDatubāzi(Fails, "anna@example.lv", Parole)
                        Splash.Close()
                        LoginData.UpdatePSW(Sistēmdati.LietID, "Jauna123")
                        ' These are the two accounts the posting uses, added directly to the
                        ' Account table.
                        For Each Konts In {"2310", "6110"}
                            DAL.CRUD("tests", "INSERT INTO Account (Konts, Nosaukums, Valuta, Sinan, Tips, KontsSlegums, KontsTips, Aktivs) VALUES (?, ?, 'EUR', 1, 0, 0, 0, 1)", {"@Konts", "@Nosaukums"}, {Konts, Konts})
                        Next
                        Dim Klients = DatuIevade.AddPersonal(-1, "SIA Klients", "", "", "", "", "", "", "", "", "", "", 0, 0, "", "", 0, "", "", 1, "", "", 1, 0, 0)
                        ' The posting is dated today, which the log tests check against
                        ' Date.Today.
                        Dim Datums = Date.Today.AddHours(10)
                        Dim HronoID = DatuIevade.AddHrono("tests", -1, 1, Datums, Datums, Datums, 0, "Rēķins", "R-1", "EUR", Klients, "", "", "", "", "", "", -1)
                        Dim KontID = DatuIevade.AddHronoKont(-1, HronoID, "2310", 0, "6110", "", 100D, 100D, "", 0, "", "", "", 0, "", "", "")
                        ' ID −1 creates the posting; passing its ID and KontID again edits it. The
                        ' edit changes the sum from 100 to 120, which gives the register's "Jauns
                        ' ieraksts" and "Labojums" rows.
                        DatuIevade.AddHrono("tests", HronoID, 1, Datums, Datums, Datums, 0, "Rēķins", "R-1", "EUR", Klients, "", "", "", "", "", "", -1)
                        DatuIevade.AddHronoKont(KontID, HronoID, "2310", 0, "6110", "", 120D, 120D, "", 0, "", "", "", 0, "", "", "")
                        ' mnuFileOpen logs the user out and brings frmSplash back, where the new
                        ' password opens the database again.
                        Izvēlne(Galvenā, "mnuFileOpen").PerformClick()
                        Global.Zalktis.My.MyProject.Forms.frmSplash.AtvērtDatubāzi(Fails, "anna@example.lv", "Jauna123")
                        Global.Zalktis.My.MyProject.Forms.frmSplash.Close()
                        AppDomain.CurrentDomain.SetData("HronoID", HronoID)

                        Izvēlne(Galvenā, Environment.GetEnvironmentVariable("ZALKTIS_LOGS")).PerformClick()
                        Dim Logs = Galvenā.ActiveMdiChild
                        ' The grid is found by name through all nested controls, since each screen
                        ' places it differently.
                        Dim Režģis = CType(Logs.Controls.Find("IGrid1", True)(0), TenTec.Windows.iGridLib.iGrid)
                        ' Each row becomes its cells' texts joined by "|", in column order, for
                        ' the tests to split.
                        AppDomain.CurrentDomain.SetData("Rindas", Enumerable.Range(0, Režģis.Rows.Count).Select(Function(r) String.Join("|", Enumerable.Range(0, Režģis.Cols.Count).Select(Function(k) Convert.ToString(Režģis.Cells(r, k).Value)))).ToArray())
                        If Environment.GetEnvironmentVariable("ZALKTIS_DRUKAT") = "1" Then
                            ' Button2 opens the print preview, which becomes the active child
                            ' window.
                            CType(Logs.Controls.Find("Button2", True)(0), Windows.Forms.Button).PerformClick()
                            Dim Skats = CType(Galvenā.ActiveMdiChild, frmpirmsdruka)
                            AppDomain.CurrentDomain.SetData("Druka", Skats.Viewer1.Document.Pages.SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)()).Select(Function(t) t.Text).ToArray())
                        End If
                    Finally
                        ' The main window is closed even when a step throws, so ExecuteAssembly
                        ' returns and the test does not hang.
                        Galvenā.Close()
                    End Try
                End Sub
            Solis.Start()
            AppDomain.CurrentDomain.ExecuteAssembly(GetType(frmMain).Assembly.Location)
            AppDomain.CurrentDomain.SetData("Ziņas", Ziņas.Teksti.ToArray())
        End Using
    End Sub

    Private Shared Function Izvēlne(Galvenā As frmMain, Nosaukums As String) As Windows.Forms.ToolStripItem
        ' Visas flattens the menu depth first, each item followed by its dropdown items. It calls
        ' itself, which works because the variable already holds the lambda when it is called.
        Dim Visas As Func(Of Windows.Forms.ToolStripItemCollection, IEnumerable(Of Windows.Forms.ToolStripItem)) =
            Function(c) c.Cast(Of Windows.Forms.ToolStripItem)().SelectMany(Function(i) {i}.Concat(If(TypeOf i Is Windows.Forms.ToolStripMenuItem, Visas(CType(i, Windows.Forms.ToolStripMenuItem).DropDownItems), {})))
        ' Single fails when no item, or more than one item, has the name.
        Return Visas(Galvenā.MainMenu1.Items).Single(Function(i) i.Name = Nosaukums)
    End Function

    Private Function Ekrāns(Izvēlne As String, Optional Drukāt As Boolean = False) As AppDomain
        DatuIevade.SetAtslega("Company", "SIA Paraugs")
        PirmaisAdministrators()
        DBcnn.Close()
        Environment.SetEnvironmentVariable("ZALKTIS_LOGS", Izvēlne)
        ' An empty value, not "1", turns printing off.
        Environment.SetEnvironmentVariable("ZALKTIS_DRUKAT", If(Drukāt, "1", ""))
        Dim Programma = RunAsProgram(AddressOf Sesija)
        ' Only the demo notice and the refused password are told: no step of the session met an error.
        Dim Ziņas = CType(Programma.GetData("Ziņas"), String())
        ' Two messages are expected: the notice at start and the refused first password.
        Assert.Equal(2, Ziņas.Length)
        Assert.Contains("Nepareizs lietotājs vai parole!", Ziņas(1))
        Return Programma
    End Function

    ''' <summary>
    ''' The log screens show the user in this form.
    ''' </summary>
    Private Const Anna As String = "Anna Bērziņa (anna@example.lv)"

    <Fact>
    Public Sub AuthenticationLogListsTheLogInsAndOuts()
        Dim Rindas = CType(Ekrāns("LietotājuAutentifikācijasŽurnālsToolStripMenuItem").GetData("Rindas"), String())
        ' Rows are newest first: the wrong password, the right one and login session 1, then
        ' logout of session 1, the password check and login session 2 after the logout.
        Assert.Equal({Anna & "|Lietotājs ieiet datubāzē; UserSessionID=2",
                      Anna & "|Pārbaudīta parole: pareiza",
                      Anna & "|Lietotājs iziet no datubāzes,UserSessionID=1",
                      Anna & "|Lietotājs ieiet datubāzē; UserSessionID=1",
                      Anna & "|Pārbaudīta parole: pareiza",
                      Anna & "|Pārbaudīta parole: nepareiza"}, Rindas.Select(Function(r) r.Split("|"c)(1) & "|" & r.Split("|"c)(2)))
        ' Column 0 holds each event's time, and all of them are today.
        Assert.All(Rindas, Sub(r) Assert.Equal(Date.Today, CDate(r.Split("|"c)(0)).Date))
    End Sub

    <Fact>
    Public Sub DataChangeLogListsWhoChangedWhat()
        Dim Rindas = CType(Ekrāns("LietotājuDatuIzmaiņuŽurnālsToolStripMenuItem").GetData("Rindas"), String())
        ' Columns 1 to 3, newest first: the password change, then the first administrator's
        ' addition, which has no third value.
        Assert.Equal({Anna & "|Mainīta parole|Anna Bērziņa",
                      Anna & "|Pievienots pirmais administrators|"}, Rindas.Select(Function(r) String.Join("|", r.Split("|"c).Skip(1).Take(3))))
    End Sub

    <Fact>
    Public Sub RegisterListsThePostingChangesAndPrintsThroughArierlog()
        Dim Programma = Ekrāns("ReģistrsToolStripMenuItem", Drukāt:=True)
        Dim HronoID = CInt(Programma.GetData("HronoID"))
        Assert.Equal({HronoID & "|Rēķins|R-1|Jauns ieraksts|100|Anna Bērziņa",
                      HronoID & "|Rēķins|R-1|Labojums|120|Anna Bērziņa"},
                     CType(Programma.GetData("Rindas"), String()).Select(Function(r) String.Join("|", r.Split("|"c).Where(Function(v, i) {0, 2, 3, 4, 5, 10}.Contains(i)))))
        ' The posting heads its group once; both of its rows follow with who made them.
        Dim Druka = CType(Programma.GetData("Druka"), String())
        ' "R-1" printed once shows the posting heads its group a single time.
        Assert.Single(Druka, "R-1")
        Assert.Contains("Jauns ieraksts", Druka)
        Assert.Contains("Labojums", Druka)
        Assert.Equal(2, Druka.Where(Function(t) t = "Anna Bērziņa").Count())
    End Sub

    <Fact>
    Public Sub RegisterSummaryCountsEachUsersRecords()
        Dim Rindas = CType(Ekrāns("PamataInformācijaToolStripMenuItem").GetData("Rindas"), String())
        ' Anna is the only user, and the first three columns give her name and two counts of 1.
        Assert.Equal({"Anna Bērziņa|1|1"}, Rindas.Select(Function(r) String.Join("|", r.Split("|"c).Take(3))))
    End Sub

End Class
