Imports Msg.DMsg
Imports Zalktis_C
Imports VistaDB.Diagnostics

Imports Zalktis.Zalktis_Citi
Imports System.Data.OleDb
Partial Friend Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the Handles mnuLogi.Click clause on mnuLogi_Click can bind to
    ''' it. frmMain_Load clears its Image on every start.
    ''' </summary>
    Public WithEvents mnuLogi As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Like most menu handlers here, this passes the form's default instance (the class name used
    ''' as a value). Repeated clicks therefore hand ParaditF the same form object, not a new one.
    ''' </summary>
    Sub mnunodatskalgam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunodatskalgam.Click

        ParaditF(frmalguatskaites)

    End Sub

    Sub mnuparametrinodokliem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuparametrinodokliem.Click

        ParaditF(frmfinkont)

    End Sub

    ''' <summary>
    ''' Sets a new password for the current user by writing a hash into the Personal row whose
    ''' PersonalID equals Sistēmdati.LietID. It needs an identified user and a Yes to the
    ''' confirmation. InputBox returns an empty string on Cancel, and Trim makes blank input empty
    ''' too, so both end in the "not entered" message with no write. Errors go to ErrorSystem.Kluda
    ''' with Erl(), the last numeric statement label reached, so those labels act as the error
    ''' position.
    ''' </summary>
    Sub mnuparole_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

10:         On Error GoTo ErrorHandler
20:         Dim SQL As OleDbCommand = Nothing
30:
50:         If Sistēmdati.LietID = 0 Then
60:             MessageBox.Show("Lietotājs nav noteikts. Vispirms ievadiet sevi datubāzes lietotāju sarakstā, tad pēc tam var uzlikt savu paroli.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
70:             Exit Sub
        End If

100:        Dim ResultMessage As Integer = MessageBox.Show("Vai jūs," + Sistēmdati.LietName + ", vēlaties mainīt savu paroli ?", String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

110:        If ResultMessage <> Windows.Forms.DialogResult.Yes Then
120:            Exit Sub
        End If

200:        Dim NZiņa As String = Trim(InputBox(Sistēmdati.LietName + ", ievadiet savu jaunu paroli !" + vbCrLf + vbCrLf + "Jāievēro, ka parolē ir nozīme lieliem vai maziem burtiem!" + vbCrLf + "Jāievēro, ka parolē jāievada tikai cipari un latīņu burti bez latviešu valodas īpatnējiem burtiem!" + vbCrLf + "Piemēram: 12346bcdfABDF-derīgi simboli." + vbCrLf + "Piemēram: \/.,+?!<>šžčķļņīūāē-neiesakāmi simboli."))

210:        If NZiņa <> String.Empty Then
211:            SQL = New OleDbCommand(String.Empty, DBcnn)
220:            SQL.CommandText = "Update Personal SET P = ? WHERE PersonalID = ?"
            ' Only the output of SHA.GeneratePasswordHash is stored, never the typed text. OleDb
            ' binds ? markers by position, not by name, so these two AddWithValue calls must stay
            ' in the same order as the markers in CommandText. The "@" names play no part in
            ' binding.
            SQL.Parameters.AddWithValue("@P", SHA.GeneratePasswordHash(NZiņa))
            ' The row key is the session's LietID, which the early exit above has already checked
            ' is not 0.
            SQL.Parameters.AddWithValue("@PersonalID", Sistēmdati.LietID)

221:            SQL.ExecuteNonQuery()
222:            SQL.Dispose()

230:            MessageBox.Show("Jums parole ir ievadīta un saglabāta tekošā datubāzes failā!", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
240:
        Else

250:            MessageBox.Show("Parole nav ievadīta. Mēģiniet vēlreiz.", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
260:
        End If

9000:       Exit Sub

' Reached from any failing statement after On Error, whether or not the command has been created
' yet, hence the Nothing test.
ErrorHandler:
        ' When ExecuteNonQuery fails, the Dispose on the normal path is skipped, so the command is
        ' released here instead.
        If SQL IsNot Nothing Then SQL.Dispose()
9020:       ErrorSystem.Kluda(Me.Name, "mnuparole", Erl(), Err.Number, Err.Source, Err.Description)
9030:       Err.Clear()
    End Sub

    Sub mnupartneri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnupartneri.Click

        ParaditF(frmKlienti)

    End Sub

    Sub mnuPLatskaites_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPLatskaites.Click

        ParaditF(frmplatskaites)

    End Sub

    Sub mnuPLgrupa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPLgrupa.Click

        ParaditF(frmplgrupa)

    End Sub

    Sub mnuplnol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuplnol.Click

        ParaditF(Frmplnol)

    End Sub

    Sub mnuPLsaraksti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPLsaraksti.Click

        ParaditF(frmplsaraksts)

    End Sub

    Sub mnupvn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnupvn.Click

        ParaditF(frmfin)

    End Sub

    Sub mnupzparam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnupzparam.Click

        ParaditF(frmkontshema)

    End Sub

    ''' <summary>
    ''' New builds a fresh form on every click, unlike the default instances used by most handlers.
    ''' Each click gives ParaditF a separate object, and no state carries over from an earlier
    ''' window.
    ''' </summary>
    Sub mnurekini_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnurekini.Click

        ParaditF(New frmreksaraksti)
    End Sub

    Sub mnurekins_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnurekins.Click

        ParaditF(New Frmrekins)

    End Sub

    Sub mnusasaite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusasaite.Click

        ParaditF(frmsasaite)

    End Sub

    Sub mnusistemzurnals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusistemzurnals.Click

        ParaditF(frmsistemzurnals)

    End Sub

    Sub mnutekstusagatves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutekstusagatves.Click

        ParaditF(frmtekstusagatves)

    End Sub

    Sub mnuvalkurss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuvalkurss.Click

        ParaditF(frmvalkurss)

    End Sub

    Sub mnuValûta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuValûta.Click

        ParaditF(frmValuta)

    End Sub

    Sub mnuvirsg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuvirsg.Click

        ParaditF(frmvirsg)

    End Sub

    Sub mnuHronologiskais_zurnals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHronologiskais_zurnals.Click

        ParaditF(frmhrono)

    End Sub

    Sub mnukontapgr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukontapgr.Click

        ParaditF(frmkontapgr)

    End Sub

    Sub mnuklientapgr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuklientapgr.Click

        ParaditF(frmklientapgr)

    End Sub

    Sub mnuklientuapgr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuklientuapgr.Click

        ParaditF(frmklientuapgr)

    End Sub

    Sub mnubanka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnubanka.Click

        ParaditF(frmbankaAR)

    End Sub

    Sub mnukase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukase.Click

        ParaditF(frmkasear)

    End Sub

    Sub mnuavanss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuavanss.Click

        ParaditF(Frmavans)

    End Sub

    Sub mnukvitssar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukvitssar.Click

        ParaditF(frmkvitsSarakstiIzvele)

    End Sub

    Sub mnukomunalarekinvediba_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukomunalarekinvediba.Click

        ParaditF(frmkomunalrek)

    End Sub

    Sub mnugrâmatojumi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnugrâmatojumi.Click

        ParaditF(frmgrama)

    End Sub

    Sub mnumu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnumu.Click

        ParaditF(frmmu)

    End Sub

    Sub mnudarbin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudarbin.Click

        ParaditF(frmdarbinieks)

    End Sub

    Sub mnudarbalaiks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudarbalaiks.Click

        ParaditF(frmalgastabelej1)

    End Sub

    Sub mnualgusar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnualgusar.Click

        ParaditF(frmalgusar_saraksti)

    End Sub

    Sub mnukontuplans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukontuplans.Click

        ParaditF(frmkontuplans)

    End Sub

    Sub mnuauton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuauton.Click

        ParaditF(frmdokautonumuracija)

    End Sub

    Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        ParaditF(frmAbout)

    End Sub

    Sub mnuToolsOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsOptions.Click

        ParaditF(frmoptio3)
    End Sub

    ''' <summary>
    ''' Application.Exit asks every open form, including MDI children, to close before the message
    ''' loop ends.
    ''' </summary>
    Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Disconnects from the current database. It refuses while any MDI child is open. Otherwise it
    ''' records the logout, closes the connection, resets the caption to the application title and
    ''' shows frmSplash again.
    ''' </summary>
    Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click

10:         On Error GoTo ErrorHandler

100:        If ActiveMdiChild Is Nothing Then
110:
        Else
120:            MessageBox.Show("Jums ir atvērtas formas. Tās visas jâaizver, lai atslēgtos no tekošās datubāzes !", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
130:            Exit Sub
        End If
        ' Runs before DBcnn is closed, while the connection is still in its earlier state.
        Zalktis_DB.LoginData.AddUserLogOUT()
200:        If DBcnn.State <> ConnectionState.Closed Then DBcnn.Close()
210:        Me.Text = My.Application.Info.Title

220:        ParaditF(frmSplash)
        ' Leaves before the handler below on the normal path.
        Exit Sub

ErrorHandler:

        ' Unlike the other handlers, this one reports errors only in a message box built from
        ' Err.Erl and Err.Description. No ErrorSystem record is written.
        MessageBox.Show("frmMain:mnuFileOpen:Erl:" + CStr(Err.Erl) + ", Messgae:" + Err.Description)

    End Sub

    ''' <summary>
    ''' The four Window menu items each map to one MdiLayout value and arrange the children of this
    ''' MDI parent.
    ''' </summary>
    Sub mnuWindowArrangeIcons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowArrangeIcons.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Sub mnuWindowTileVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileVertical.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Sub mnuWindowTileHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileHorizontal.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub


    ''' <summary>
    ''' Marks whether the key just pressed is the numeric keypad decimal key, for frmMain_KeyPress,
    ''' which WinForms raises after KeyDown for the same keystroke. Every other key clears the mark.
    ''' F1 opens zalktis.chm from the program folder when the file exists and otherwise does
    ''' nothing.
    ''' </summary>
    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
10:         On Error GoTo ErrorHandler


100:        If e.KeyCode = Keys.Decimal Then

110:            CharDecimal = True
120:
        Else

130:            CharDecimal = False
140:
        End If

200:        If e.KeyCode = Keys.F1 Then

            ' 1 - Open file, filename.xxx
210:            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\zalktis.chm") Then
220:                Dim hp As Process = Process.Start(My.Application.Info.DirectoryPath & "\zalktis.chm")
230:
            End If
240:
        End If
9550:       Exit Sub
' Errors in either key handler are logged through ErrorSystem.Kluda with the method name and the
' last statement label, then cleared, so a key event never stops the form.
ErrorHandler:

9580:       ErrorSystem.Kluda(Me.Name, "frmMain_KeyDown", Erl(), Err.Number, Err.Source, Err.Description)
9590:       Err.Clear()
    End Sub

    ''' <summary>
    ''' Where KeyDown flagged the keypad decimal key, this replaces the typed character with the
    ''' current culture's decimal separator. For example, under a culture that writes 1,5 for one
    ''' and a half, the keypad key yields ','. The flag is then cleared, so only that one keystroke
    ''' is changed.
    ''' </summary>
    Private Sub frmMain_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
10:         On Error GoTo ErrorHandler


100:        If CharDecimal = True Then

            ' CChar keeps the first character of NumberDecimalSeparator.
            e.KeyChar = CChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

        End If

120:        CharDecimal = False

        Exit Sub
ErrorHandler:

9580:       ErrorSystem.Kluda(Me.Name, "frmMain_KeyPress", Erl(), Err.Number, Err.Source, Err.Description)
9590:       Err.Clear()
    End Sub

    Private Sub DatubâzesEksportsUnImportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatubazesEksportsUnImportsToolStripMenuItem.Click


    End Sub

    Private Sub mnuna_Click(sender As Object, e As EventArgs) Handles mnuna.Click
    End Sub

    ''' <summary>
    ''' Opens the help file maximized through the shell. When zalktis.chm is missing from the
    ''' program folder, the handler returns without any message.
    ''' </summary>
    Private Sub ÂToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÂToolStripMenuItem.Click

        Dim ceļš = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "zalktis.chm")
        If Not System.IO.File.Exists(ceļš) Then

            Exit Sub

        End If
        Try
        Dim hp As New Process

        Dim FileName = New ProcessStartInfo(ceļš)
        ' UseShellExecute lets the operating system pick the program registered for .chm files,
        ' since a .chm is not an executable.
        FileName.UseShellExecute = True
        FileName.WindowStyle = ProcessWindowStyle.Maximized
        hp.StartInfo = FileName
        hp.Start()
        Catch ex As Exception
            ' No program on this computer opens the help file.
            ErrorSystem.KludaEx("Rokasgrāmata: " & ceļš, ex)
        End Try

    End Sub

    Private Sub DatuImportsNoStoraHouseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoStoraHouseToolStripMenuItem.Click

        ParaditF(frmDazaduDatuImportsEksports)

    End Sub

    Private Sub CitasIzmaksasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CitasIzmaksasToolStripMenuItem.Click

        ParaditF(frmCitasIzmaksas)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        ParaditF(frmautomasinu_celazimes_saraksti)

    End Sub

    ''' <summary>
    ''' Starts the system calculator by name. A failure to launch is written to the FileDbPaz log
    ''' channel and is not shown to the user.
    ''' </summary>
    Private Sub KalkulatorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KalkulatorsToolStripMenuItem.Click

        Dim programName As String = "calc.exe"
        Try
            ' With no path given, calc.exe is located through the shell's normal search.
            Process.Start(programName)
        Catch ex As Exception
            ' write exception info to a log file or to the event log
            Dim argEx As ArgumentException = New ArgumentException("Kļūda, not " &
                                            programName, ex)
            ' The log record carries the original exception ex together with the fixed note.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Nav pieejams kalkulators!", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try


    End Sub

    Private Sub DatuImportsNoAlgoregoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoAlgoregoToolStripMenuItem.Click


        ParaditF(frmDatuImportsNoAlgorego)
    End Sub

    Private Sub DatuImportsNoSales7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoSales7ToolStripMenuItem.Click


        ParaditF(frmDatuImportsNoSales7)

    End Sub

    Private Sub ZalktisDatuImportsUnEksportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZalktisDatuImportsUnEksportsToolStripMenuItem.Click


        ParaditF(frmZalktis_Dokumentu_Eksports)

    End Sub

    Private Sub ZalktisDatuImportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZalktisDatuImportsToolStripMenuItem.Click

        ParaditF(frmZalktis_Dokumentu_Imports)

    End Sub

    Private Sub DatuImportsNoNorgateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoNorgateToolStripMenuItem.Click

        ParaditF(frmDatuImportsNoNorgate)

    End Sub

    Private Sub DatuImportsNoDAIStxtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoDAIStxtToolStripMenuItem.Click

        ParaditF(frmDatuImportsNoDAIS)

    End Sub

    Private Sub mnuLogi_Click(sender As Object, e As EventArgs) Handles mnuLogi.Click

    End Sub

    Private Sub frmMain_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
    End Sub

    ''' <summary>
    ''' Start-up runs in four steps. It gathers diagnostic text about the environment, then resets
    ''' the session to no user. Next it applies either the demo/training time limit or the licence
    ''' check, depending on whether the build number is odd or even. Last, it may end the process
    ''' before the main window is shown.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Linenumber As Integer = 60
        Dim SQL As String
        Dim Info As DateTime

        Linenumber = 62

        Dim LicInfo As String()
        ' Reads licence data for this program's major and minor version. Elements 0 and 1 are
        ' joined with "-" in the diagnostic text.
        LicInfo = FailuSistēma.LicInfoInRegister(FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        ' Any exception while gathering diagnostics is logged, and start-up continues.
        Try
            ' SQL holds the diagnostic text here and is later reused for the executable path.
            SQL = "DB dzinējs: " + DBcnn.ToString + Environment.NewLine
            ' The Jet OLE DB provider's file version is added only when msjetoledb40.dll exists in
            ' the system folder.
            If Dažādi.ExistFile(System.Environment.GetFolderPath(Environment.SpecialFolder.System) + "\msjetoledb40.dll") Then
                SQL = SQL & System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.System) + "\msjetoledb40.dll").FileVersion + Environment.NewLine
            End If
            SQL = SQL & "Net.Framework: " & System.Environment.Version.ToString
            SQL = SQL & "; Lic.: " & LicInfo(0) & "-" & LicInfo(1) & Environment.NewLine
            SQL = SQL & "OS: " & System.Environment.OSVersion.ToString() & Environment.NewLine & "; ReleaseID:" & Class2.GetMachineReleaseID()
            SQL = SQL & "Mon.rez.: " & Screen.PrimaryScreen.Bounds.Size.ToString & Environment.NewLine
            SQL = SQL & "Programmas Name: " + Me.Text + Environment.NewLine
            SQL = SQL & "Programmas ceļš: " & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName.ToString & ".exe " & Environment.NewLine & "Programmas versija: " & My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "." & Environment.NewLine & "Programmas datums:" & My.Computer.FileSystem.GetFileInfo(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe").LastWriteTime.ToString & Environment.NewLine


            If DBcnn.State = ConnectionState.Open Then SQL = SQL & "Datubāzes faila adrese: " & DBcnn.DataSource.ToString & Environment.NewLine
            ' The drive type comes from the first character of the data source, e.g.
            ' "D:\Data\db.mdb" gives "D". Paths starting with "/" or "\" are skipped because they
            ' have no drive letter. The check runs only when the connection is open.
            If DBcnn.State = ConnectionState.Open Then If DBcnn.DataSource.ToString.Substring(0, 1) <> "/" And DBcnn.DataSource.ToString.Substring(0, 1) <> "\" Then SQL = SQL & "Diska info: " & My.Computer.FileSystem.GetDriveInfo(DBcnn.DataSource.ToString.Substring(0, 1)).DriveType.ToString() & Environment.NewLine
            ' Formatting zero as a number and as currency records the current culture's separators
            ' and currency symbol.
            SQL = SQL & "Ciparu apzīmējums: " + Format(0, "0.00") & "; " + FormatCurrency(0, 2) & Environment.NewLine
        Catch ex As Exception
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "Zalktis startēšanas kļūda", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try

        Parole = "PASSWORD_PART_1"
        Parole &= "PASSWORD_PART_2"

        ' LietID 0 with an empty name means no user is logged in, the state mnuparole_Click checks
        ' for. UserSessionID -1 marks that there is no session.
        Sistēmdati.LietID = 0
        Sistēmdati.LietName = String.Empty

        Sistēmdati.UserSessionID = -1

        mnuLogi.Image = Nothing

        JaunaZiņaToolStripMenuItem.Visible = False

        Linenumber = 1300

        ' True only for odd build numbers. For build 7, Int(3.5) = 3 differs from 3.5, so the
        ' demo/training branch runs. For build 8 both sides are 4, so the licence branch runs.
        If Int(My.Application.Info.Version.Build / 2) <> My.Application.Info.Version.Build / 2 Then
            Linenumber = 1301
            SQL = System.IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".exe")
            Linenumber = 1302

            ' The executable's last-modified time is the start date that both time limits count
            ' from.
            Info = FileDateTime(SQL)

            ' DemoID 1 is limited to 12 months from that date and DemoID 2 to 36 months. Any other
            ' DemoID passes this branch with no check.
            If Sistēmdati.DemoID = 1 Then
                Linenumber = 1310
                ' DateSerial rolls surplus months into the year, so an executable dated 15.03 of
                ' one year gives 15.03 of the next. The same date is computed again for the
                ' comparison below.
                MessageBox.Show("Tā ir demonstrācijas versija!" + vbCrLf + "Tās darbība ir ierobežota līdz " & Microsoft.VisualBasic.DateSerial(Info.Year, Info.Month + 12, Info.Day).ToString("dd.MM.yyyy.") & " , lai izmēģinātu tās darbību un piemērotību jūsu vajadzībām!" + vbCrLf + "Varat izmēģināt tās darbību tikai pāris mēnešus, lai noteiktu tās piemērotību jūsu vajadzībām!", ZalktisVersija, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' End stops the whole application at once, without raising further form events.
                If Date.Now > Microsoft.VisualBasic.DateSerial(Info.Year, Info.Month + 12, Info.Day) Then End
            ElseIf Sistēmdati.DemoID = 2 Then
                MessageBox.Show("Tā ir apmācības versija!" + vbCrLf + "Tās darbība ir ar ierobežojumiem!", "Zalktis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If Date.Now > Microsoft.VisualBasic.DateSerial(Info.Year, Info.Month + 36, Info.Day) Then End


            End If

            Linenumber = 1330
        Else

            Linenumber = 1335

            ' On even builds, an invalid licence shows frmlic modally and then ends the program,
            ' whatever the dialog returns.
            If Not Zalktis_C.Citi.Licencēšana.Derigalicence() Then
                Linenumber = 1340


                Linenumber = 1345

                frmlic.ShowDialog()
                End
            End If

            Linenumber = 1350
        End If
    End Sub

    Private Sub NoliktavasDokuemntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoliktavasDokuemntiToolStripMenuItem.Click

        ParaditF(frmpzsaraksti)

    End Sub

    Private Sub NolikatvasAtskaitesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NolikatvasAtskaitesToolStripMenuItem.Click

        ParaditF(frmpzatskaite)

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        ParaditF(frmpz14)

    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click

        ParaditF(frmpz12)

    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click

        ParaditF(Frmpz11)

    End Sub

    ''' <summary>
    ''' A new instance on each click, as with the other handlers that use New.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click

        ParaditF(New frmpz15)

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click

        ParaditF(frmpz13)

    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click

        ParaditF(frmpz16)

    End Sub

    Private Sub PrečuGrupuSarakstsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrečuGrupuSarakstsToolStripMenuItem.Click

        ParaditF(frmprecugrupa)

    End Sub

    Private Sub PrečuUnPakalpojumuSarakstsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrečuUnPakalpojumuSarakstsToolStripMenuItem.Click

        ParaditF(New frmprecusaraksts)

    End Sub

    Private Sub RecepšuSarakstsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecepšuSarakstsToolStripMenuItem.Click

        ParaditF(Frmreceptes)

    End Sub

    Private Sub ProjektuSarakstsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjektuSarakstsToolStripMenuItem.Click

        ParaditF(frmprojektusaraksts)


    End Sub

    Private Sub UniversālaisRēķinsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UniversālaisRēķinsToolStripMenuItem.Click
        ParaditF(New frmunirekins)
    End Sub

    ''' <summary>
    ''' Shown is raised after Load, so the splash form appears only once the start-up checks in
    ''' frmMain_Load have let the program continue.
    ''' </summary>
    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ParaditF(frmSplash)
    End Sub

    Private Sub EpastaSūtījumuŽurnālsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EpastaSūtījumuŽurnālsToolStripMenuItem.Click
        ParaditF(frmepasts_zurnals)

    End Sub

    Private Sub DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoEdiSoftpasūtījumiToolStripMenuItem.Click
        ParaditF(frmDatuImportsNoEdiSoft)
    End Sub

    Private Sub AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoratrlīdzībasIzmaksuSarakstiToolStripMenuItem.Click
        ParaditF(New frmalgaAutorligumuIzmaksusar_saraksti)

    End Sub

    Private Sub TelemaErēķinuImportsToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DatuImportsNoTaviRēķiniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoTaviRēķiniToolStripMenuItem.Click

        ParaditF(frmDatuImportsNoTaviRekini)

    End Sub

    Private Sub DatuImportsNoHorizonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatuImportsNoHorizonToolStripMenuItem.Click

        ParaditF(frmDatuImportsNoHorizon)
    End Sub

    Private Sub ĀjiParolesUnToTiesībasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ĀjiParolesUnToTiesībasToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Changes the current user's password through Zalktis_DB.LoginData.UpdatePSW once
    ''' Class2.CheckPassword accepts it. The prompt text only describes the rule; CheckPassword is
    ''' what decides. Any result other than OK changes nothing, and exceptions go to
    ''' ErrorSystem.KludaEx.
    ''' </summary>
    Private Sub ParolesMaiņaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParolesMaiņaToolStripMenuItem.Click
        Dim st As String = String.Empty
        Try


            Dim dlgResult As DialogResult = ClassBoxes.InputBox(Me.Text, "Ievadiet jaunu paroli!" & Environment.NewLine & "Parolē nedrīkst ievadīt tukšu simbolu. " & Environment.NewLine & "Paroles garumam ir jābūt vismaz ar 5-20 burtiem, cipariem vai simboliem", st)

            If dlgResult = DialogResult.OK Then

                ' A rejected password stops here with a message, and nothing is written.
                If Class2.CheckPassword(st) = False Then

                    Msg.DMsg.ShowMessage(ZalktisVersija, "Jūsu ievadītā parole nav derīga! Lūdzu ņemt vērā ieteikumu paroles veidošanā!", MsgButtons.OK, MsgIcons.Exclamation, "")

                    Exit Sub

                End If

                ' The plain text in st is handed to UpdatePSW for the row keyed by the session's
                ' LietID.
                Zalktis_DB.LoginData.UpdatePSW(Sistēmdati.LietID, st)

            End If

        Catch ex As Exception

            ErrorSystem.KludaEx("ParolesMaiņaToolStripMenuItem_Click", ex)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the database user list only when CheckLoma returns Administrators for the current
    ''' LietID. Every other role gets an explanatory message instead, and errors go to
    ''' ErrorSystem.KludaEx.
    ''' </summary>
    Private Sub LietotājiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LietotājiToolStripMenuItem.Click

        Try
            If Zalktis_DB.LoginData.CheckLoma(Sistēmdati.LietID) <> Loma.Administrators Then

                Msg.DMsg.ShowMessage(ZalktisVersija, "Jums kā parastam lietotājam nav tiesības apskatīt vai izmainīt datubāžu lietotāju sarakstu." & Environment.NewLine & "Lai izmainītu tos datus, palūdziet jūsu datubāzes administratoram to izdarīt!", MsgButtons.OK, MsgIcons.Exclamation, "")

                Exit Sub

            End If

            ParaditF(frmDBUsers)


        Catch ex As Exception

            ErrorSystem.KludaEx("LietotājiToolStripMenuItem_Click", ex)

        End Try
    End Sub

End Class
