' Keeps report definitions as text in a database table keyed by a code, and opens them in a
' designer or preview window. It also supplies file, folder, registry and dialog helpers for the
' rest of the program. Reports are written with an insert-or-update on the code and read back with
' a fallback to a sample row when the code is absent. The data folder returned by DatubazeMape is
' created on demand and is the starting folder for several dialogs, while GetNewSaveFile reads and
' writes a per-user setting so the next save starts where the last one ended. Most helpers log
' failures and return a neutral value ("", False, Nothing or Unknown) instead of throwing;
' GetFileEncoding lets I/O errors reach the caller.
Imports FastReport
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_DB

Namespace Zalktis_Citi
Public Class ReportSystem


    ''' <summary>
    ''' Writes Saturs under Kods with one reused command: a count query decides between insert and
    ''' update, so calling twice with the same code replaces the text rather than adding a second
    ''' row. Returns True on success and False, after logging, on any database failure.
    ''' </summary>
    Public Shared Function SetFileString(ByVal Kods As String, ByVal Saturs As String, Optional Pw As String = "") As Boolean
        Try
            If Pw = "" Then Pw = Globals.Parole
            Using Savienojums = New VistaDB.Provider.VistaDBConnection(Globals.ConnectienStringForCodeOnlyForDeveloping)
                Using Komanda = New VistaDB.Provider.VistaDBCommand("", Savienojums)
                    Savienojums.Open()
                    Komanda.CommandText = "SELECT count(*) FROM Reports WHERE Kods= @Kods"
                    ' The @Kods parameter added here stays on the command and is reused by the
                    ' insert or update below, so each branch adds only @Saturs and @LastChange.
                    Komanda.Parameters.Add("@Kods", VistaDB.VistaDBType.NVarChar).Value = Kods
                    ' ExecuteScalar returns the row count for the code; zero means the code is new
                    ' and gets a row.
                    If CInt(Komanda.ExecuteScalar) = 0 Then
                        Komanda.Parameters.Add("@Saturs", VistaDB.VistaDBType.NText).Value = Saturs
                        Komanda.Parameters.Add("@LastChange", VistaDB.VistaDBType.DateTime).Value = Now()
                        Komanda.CommandText = "INSERT INTO Reports (Kods, Saturs, LastChange) VALUES (@Kods, @Saturs, @LastChange)"
                        Komanda.ExecuteNonQuery()
                    Else
                        Komanda.Parameters.Add("@Saturs", VistaDB.VistaDBType.NText).Value = Saturs
                        Komanda.Parameters.Add("@LastChange", VistaDB.VistaDBType.DateTime).Value = Now()
                        Komanda.CommandText = "UPDATE Reports SET Saturs = @Saturs, LastChange = @LastChange WHERE Kods = @Kods"
                        Komanda.ExecuteNonQuery()
                    End If
                End Using
            End Using
            Return True
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "SetFileString", Logs.Channels.FileDbPaz)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored text for Kods. If no row has that code it returns the text of the row
    ''' coded 'paraugs', and Nothing when that row is missing too or when reading fails, which is
    ''' logged. It reads through a different connection string from the one SetFileString writes
    ''' through.
    ''' </summary>
    Friend Shared Function GetFileString(ByVal Kods As String) As String
        Try
            Dim Teksts As String
            Using Savienojums = New VistaDB.Provider.VistaDBConnection(Globals.ConnectienStringForCode)
                Using Komanda = New VistaDB.Provider.VistaDBCommand("", Savienojums)
                    Savienojums.Open()
                    Komanda.CommandText = "SELECT Saturs FROM Reports WHERE Kods = @Kods"
                    Komanda.Parameters.Add("@Kods", VistaDB.VistaDBType.NVarChar).Value = Kods
                    Dim Lasitajs As VistaDB.Provider.VistaDBDataReader
                    Lasitajs = Komanda.ExecuteReader
                    ' The first reader is closed before the fallback query runs on the same
                    ' command; @Kods stays attached but the fallback query does not use it.
                    If Not Lasitajs.HasRows Then
                        Lasitajs.Close()
                        Komanda.CommandText = "SELECT Saturs FROM Reports WHERE Kods = 'paraugs'"
                        Lasitajs = Komanda.ExecuteReader
                    End If
                    ' Only the first matching row is read, so with duplicate codes the others are
                    ' ignored.
                    If Lasitajs.Read Then
                        Teksts = Convert.ToString(Lasitajs.Item("Saturs"))
                    Else
                        Teksts = Nothing
                    End If
                    Lasitajs.Close()
                End Using
            End Using
            Return Teksts
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "GetFileString", Logs.Channels.FileDbPaz)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Offers the designer only when every check passes: if the shared connection is open, the
    ''' "Company" setting must contain a fixed text, and four specific files must exist in the
    ''' application folder. A closed connection skips the company check. Whether or not the designer
    ''' was shown, the report is then shown in the preview form, and the function returns False in
    ''' every case.
    ''' </summary>
    Friend Shared Function FReport_Design(FRkods As String, ByVal fr As FastReport.Report) As Boolean
        Dim atlauts As Boolean = True
        If DBcnn.State = ConnectionState.Open Then
            ' InStr returns 0 when the text is not found, which withdraws permission.
            If InStr(Zalktis_DB.DatuIegūšana.GetAtslega("Company"), "Zalktis Programmas") = 0 Then atlauts = False
        End If
        If Not Dažādi.ExistFile(System.AppDomain.CurrentDomain.BaseDirectory & "\zalktislicence.doc") Then atlauts = False
        If Not Dažādi.ExistFile(System.AppDomain.CurrentDomain.BaseDirectory & "\welvadexlicence.doc") Then atlauts = False
        If Not Dažādi.ExistFile(System.AppDomain.CurrentDomain.BaseDirectory & "\zalktis.docx") Then atlauts = False
        If Not Dažādi.ExistFile(System.AppDomain.CurrentDomain.BaseDirectory & "\welvadex.docx") Then atlauts = False
        If atlauts Then
            ' The designer opens only after the user answers Yes.
            If DialogResult.Yes = Msg.DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Vai palaist Design?", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Information, "") Then
                Dim frd As New frmfr_Design
                ' The designer control receives the same fr object that is previewed below, so
                ' design changes carry into the preview.
                frd.DesignerControl1.Report = fr
                frd.Label1.Text = FRkods
                frd.PerformLayout()
                Dažādi.ParaditF(frd)
                frd.DesignerControl1.RefreshLayout()
            End If
        End If
        Dim ff As New frmfr_pirmsdruka
        ' Attaching the preview control before Show directs the report output into this form's
        ' control.
        fr.Preview = ff.PreviewControl1
        fr.Show()
        Zalktis_Citi.Dažādi.ParaditF(ff)
        Return False
    End Function


End Class

''' <summary>
''' Shared helpers for files, folders, registry values and file dialogs; they keep no state between
''' calls except the folder on disk and the stored save-path setting.
''' </summary>
Friend Class FailuSistēma

    ''' <summary>
    ''' Sets or clears the read-only attribute of FileName and returns True; if the file is missing
    ''' or the change fails, the error is logged with the failing line label and the result stays
    ''' False.
    ''' </summary>
    Friend Shared Function SetFileReadAccess(FileName As String, SetReadOnly As Boolean) As Boolean
10:     On Error GoTo Server_Err_Label
100:
110:    Dim Fi1 As New System.IO.FileInfo(FileName)
130:
140:    Fi1.IsReadOnly = SetReadOnly
150:    SetFileReadAccess = True
900:    Exit Function
Server_Err_Label:
10000:  ErrorSystem.Kluda("Zalktis_Citi", "SetFileReadAccess; FileName:" & FileName, Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
10060:  Err.Clear()
    End Function

    ''' <summary>
    ''' Opens the file for reading and writing with OpenOrCreate, so a missing file is created empty
    ''' as a side effect. True means both read and write are allowed; a file that cannot be opened
    ''' this way, such as one locked or denied, raises an error that is logged and gives False.
    ''' </summary>
    Friend Shared Function GetFileCanReadWrite(Filename As String) As Boolean
10:     On Error GoTo Server_Err_Label
1000:
1010:   Using fs As New System.IO.FileStream(Filename, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
1020:       If (fs.CanWrite And fs.CanRead) Then
1030:           GetFileCanReadWrite = True
1040:
            Else
1050:           GetFileCanReadWrite = False
1060:
            End If
1070:
        End Using
1900:   Exit Function
Server_Err_Label:
10000:  ErrorSystem.Kluda("Zalktis_Citi", "GetFileCanReadWrite; FileName:" & Filename, Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
10060:  Err.Clear()
    End Function


    ''' <summary>
    ''' The folder is built on the system drive, e.g. a system directory of "C:\Windows\system32"
    ''' gives "C:\Datubaze". The return value is assigned first, so the path is still returned if a
    ''' later step fails and is logged. Where there is no system directory (Mono) it is in the user's home.
    ''' </summary>
    Friend Shared Function DatubazeMape() As String
10:     On Error GoTo Server_Err_Label
100:    DatubazeMape = If(Environment.SystemDirectory = "", System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Datubaze"), Environment.SystemDirectory.Substring(0, 1) + ":\Datubaze")
110:    If Not (System.IO.Directory.Exists(DatubazeMape)) Then
            ' Access rules are set only right after the folder is created, so an existing folder
            ' keeps whatever rules it already has.
            System.IO.Directory.CreateDirectory(DatubazeMape)
            Dim DirInfo As New System.IO.DirectoryInfo(DatubazeMape)
            ' Windows access rules: where there is no system directory (Mono) there are none to set.
            If Environment.SystemDirectory <> "" Then
120:            Dim dirSec As System.Security.AccessControl.DirectorySecurity = DirInfo.GetAccessControl()
130:            dirSec.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule( _
                              "BUILTIN\Users", System.Security.AccessControl.FileSystemRights.FullControl, _
                             System.Security.AccessControl.AccessControlType.Allow))
140:            DirInfo.SetAccessControl(dirSec)
            End If
        End If
        ' The Log subfolder is checked on every call, separately from the main folder, so a
        ' deleted Log folder is recreated the next time the path is asked for.
        If Not (System.IO.Directory.Exists(DatubazeMape + "\" + "Log")) Then
            System.IO.Directory.CreateDirectory(DatubazeMape + "\Log")
        End If
200:
900:    Exit Function
' If the very first step fails, no path was assigned and Nothing is returned after logging.
Server_Err_Label:
9010:   ErrorSystem.Kluda("Zalktis_Citi", "DatubazeMape", Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Function

    ''' <summary>
    ''' Ensures the data folder exists and grants the built-in Users group full control when
    ''' creating it. The result is set to True before any step and the handler does not change it,
    ''' so True comes back even when a step fails and is logged. Each DatubazeMape() call recomputes
    ''' the path and repeats that function's own folder checks.
    ''' </summary>
    Friend Shared Function TaisitDatubazeMapi() As Boolean
10:     On Error GoTo Server_Err_Label
15:     TaisitDatubazeMapi = True
17:     If Not (System.IO.Directory.Exists(DatubazeMape())) Then
100:        System.IO.Directory.CreateDirectory(DatubazeMape())
110:        Dim DirInfo As New System.IO.DirectoryInfo(DatubazeMape())
120:        Dim dirSec As System.Security.AccessControl.DirectorySecurity = DirInfo.GetAccessControl()
130:        dirSec.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule( _
                              "BUILTIN\Users", System.Security.AccessControl.FileSystemRights.FullControl, _
                             System.Security.AccessControl.AccessControlType.Allow))
140:        DirInfo.SetAccessControl(dirSec)
200:
        End If
900:    Exit Function
Server_Err_Label:
9010:   ErrorSystem.Kluda("Zalktis_Citi", "TaisitDatubazeMapi; mape: " & DatubazeMape(), Erl, Err.Number, Err.Source, Err.Description)
9020:   Err.Clear()
    End Function

    ''' <summary>
    ''' Values come from GetSetting under application "Quarevel", section "Zalktis" or "Welvadex".
    ''' Each key is the major and minor version padded to four digits plus a digit 1 to 3, e.g.
    ''' Majors 3 and Minors 12 give "000300121", "000300122" and "000300123".
    ''' </summary>
    Friend Shared Function LicInfoInRegister(ByVal Prognams As ProgName, Majors As Integer, Minors As Integer) As String()

        ' Three slots: the first two values as normalised numbers in text, the third as stored;
        ' slots never reached stay Nothing.
        Dim data(2) As String
        Try
            If Prognams = ProgName.Zalktis Then
                ' Joining values 1 and 2 with "-" and comparing with "-" is true when at least one
                ' of them is non-empty; when both are missing all slots stay Nothing.
                If GetSetting("Quarevel", "Zalktis", Majors.ToString("0000") & Minors.ToString("0000") & "1", "") & "-" & GetSetting("Quarevel", "Zalktis", Majors.ToString("0000") & Minors.ToString("0000") & "2", "") <> "-" Then
                    ' CInt normalises the stored number, so "007" becomes "7"; an empty or
                    ' non-numeric value throws, and the catch returns the slots filled so far,
                    ' e.g. value 1 "5" with value 2 empty gives {"5", Nothing, Nothing}.
                    data(0) = (CInt(GetSetting("Quarevel", "Zalktis", Majors.ToString("0000") & Minors.ToString("0000") & "1", ""))).ToString
                    data(1) = (CInt(GetSetting("Quarevel", "Zalktis", Majors.ToString("0000") & Minors.ToString("0000") & "2", ""))).ToString
                    data(2) = Convert.ToString(GetSetting("Quarevel", "Zalktis", Majors.ToString("0000") & Minors.ToString("0000") & "3", "")).ToString
                End If
            ElseIf Prognams = ProgName.Welvadex Then
                If GetSetting("Quarevel", "Welvadex", Majors.ToString("0000") & Minors.ToString("0000") & "1", "") & "-" & GetSetting("Quarevel", "Welvadex", Majors.ToString("0000") & Minors.ToString("0000") & "2", "") <> "-" Then
                    data(0) = (CInt(GetSetting("Quarevel", "Welvadex", Majors.ToString("0000") & Minors.ToString("0000") & "1", ""))).ToString
                    data(1) = (CInt(GetSetting("Quarevel", "Welvadex", Majors.ToString("0000") & Minors.ToString("0000") & "2", ""))).ToString
                    data(2) = Convert.ToString(GetSetting("Quarevel", "Welvadex", Majors.ToString("0000") & Minors.ToString("0000") & "3", "")).ToString

                End If
            Else
                ' Biedriba yields three empty strings, unlike a program whose keys are simply
                ' absent, which yields Nothing.
                data(0) = ""
                data(1) = ""
                data(2) = ""

            End If
        Catch ex As Exception
            ErrorSystem.KludaEx("", ex)
        Finally

        End Try
        Return data

    End Function

    ''' <summary>
    ''' Program identities; only Zalktis and Welvadex have registry sections in LicInfoInRegister.
    ''' </summary>
    Enum ProgName
        Zalktis
        Welvadex
        Biedriba
    End Enum

    ''' <summary>
    ''' Reads the MachineGuid value from the Cryptography key under HKLM; the result is "" when the
    ''' key or value is missing, since Convert.ToString of Nothing gives "", or when reading fails.
    ''' </summary>
    Friend Shared Function GetMachineGuid() As String
        GetMachineGuid = ""
        Try
            Dim registry_key As Microsoft.Win32.RegistryKey
            If Not Environment.Is64BitOperatingSystem Then
                Return Convert.ToString(My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Cryptography")?.GetValue("MachineGuid"))
            Else
                ' On a 64-bit system the 64-bit registry view is opened explicitly, so a 32-bit
                ' process reads the same value instead of the redirected WOW6432Node copy.
                registry_key = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64).OpenSubKey("SOFTWARE\\Microsoft\\Cryptography")
                Return Convert.ToString(registry_key?.GetValue("MachineGuid"))
            End If
        Catch ex As Exception
            ' Resets the wait cursor before logging; the result stays "" as set at the start.
            Cursor.Current = Cursors.Default
            ErrorSystem.KludaEx("nav", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the type of the drive named by the first character of the path, e.g. "C:\Data\a.vdb"
    ''' queries drive "C". Blank input and paths starting with "/" or "\" give Unknown without a
    ''' lookup, and a failed lookup is logged and also gives Unknown.
    ''' </summary>
    Friend Shared Function GetDriveType(ByVal Fails As String) As System.IO.DriveType
        Fails = Fails.Trim
        If Fails = "" Then Return System.IO.DriveType.Unknown
        Try
            If Fails.Substring(0, 1) <> "/" And Fails.ToString.Substring(0, 1) <> "\" Then
                Return My.Computer.FileSystem.GetDriveInfo(Fails.ToString.Substring(0, 1)).DriveType
            End If
        Catch ex As Exception
            ErrorSystem.KludaEx(("Fails:" & Fails), ex)
            Return System.IO.DriveType.Unknown
        Finally
        End Try
        Return System.IO.DriveType.Unknown
    End Function

    ''' <summary>
    ''' Guesses a file's encoding from a byte order mark in its first four bytes and reports ASCII
    ''' when there is none. The file is opened read-only with shared read access; a missing or
    ''' unreadable file throws to the caller, as there is no handler here.
    ''' </summary>
    Friend Shared Function GetFileEncoding(Fails As String) As System.Text.Encoding
        Dim FileEnc As Text.Encoding = Nothing
        Using fs As System.IO.FileStream = New System.IO.FileStream(Fails, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            If fs.CanSeek = True Then

                Dim record(3) As Byte
                ' A file shorter than four bytes leaves the unread slots at zero, so an empty file
                ' has no mark and comes out as ASCII.
                fs.Read(record, 0, 4)

                ' Marks recognised: EF BB BF (UTF-8), FF FE (UTF-16 little-endian), FE FF (UTF-16
                ' big-endian) and 00 00 FE FF (UTF-32 big-endian).
                Dim ByteOrderMark As Boolean = (record(0) = &HEF AndAlso record(1) = &HBB AndAlso record(2) = &HBF) _
                    OrElse (record(0) = &HFF AndAlso record(1) = &HFE) _
                    OrElse (record(0) = &HFE AndAlso record(1) = &HFF) _
                    OrElse (record(0) = 0 AndAlso record(1) = 0 AndAlso record(2) = &HFE AndAlso record(3) = &HFF)

                ' Each recognised mark maps to its own encoding; only the absence of a mark gives
                ' ASCII.
                If ByteOrderMark Then
                    ' The branch is chosen by the first byte alone, since the four marks differ
                    ' there; FF FE reaches the final branch.
                    If record(0) = &HEF Then
                        FileEnc = System.Text.Encoding.UTF8
                    ElseIf record(0) = &HFE Then
                        FileEnc = System.Text.Encoding.BigEndianUnicode
                    ElseIf record(0) = 0 Then
                        ' The arguments select big-endian order and a byte order mark.
                        FileEnc = New System.Text.UTF32Encoding(True, True)
                    Else
                        FileEnc = System.Text.Encoding.Unicode
                    End If
                Else
                    FileEnc = System.Text.Encoding.ASCII
                End If
                fs.Seek(0, System.IO.SeekOrigin.Begin)
            Else
                ' A stream that cannot seek is not inspected and is treated as ASCII.
                FileEnc = System.Text.Encoding.ASCII
            End If
        End Using
        Return FileEnc
    End Function

    ''' <summary>
    ''' Asks for a new file name to save to and returns its full path, or "" when the user cancels,
    ''' the name belongs to an existing file, or an error occurs. The dialog starts in FileDirectory
    ''' if it exists, else in the stored "DefaultNewSaveFilesPath" folder, else in the data folder.
    ''' </summary>
    Friend Shared Function GetNewSaveFile(ByVal Title As String, ByVal DefaultFileExt As String, ByVal PilnsFileExtSaraksts As String, Optional FileDirectory As String = "") As String
        Try
            Dim DefFails As String
            Dim SāktDir As String
            If Dažādi.ExistDir(FileDirectory) Then
                SāktDir = FileDirectory
            Else
                SāktDir = DatuIegūšana.GetAtslega("DefaultNewSaveFilesPath")
                If Dažādi.ExistDir(SāktDir) Then
                Else
                    SāktDir = DatubazeMape()
                End If
            End If
            Using OpenF = New SaveFileDialog
                OpenF.CheckPathExists = True
                OpenF.FileName = ""
                OpenF.InitialDirectory = SāktDir
                OpenF.DefaultExt = DefaultFileExt
                OpenF.Filter = PilnsFileExtSaraksts
                OpenF.Title = Title
                ' The naming instruction is shown before every dialog, not only after a bad name.
                MessageBox.Show("Eksportējamam faila nosaukumam rakstīt nosaukumu vienā vārdā bez punkta, " & Environment.NewLine & " garumzīmēm un atšifrējuma! ", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                OpenF.ShowDialog()
                DefFails = OpenF.FileName
            End Using
            ' Cancelling leaves FileName empty, which ends the call here.
            If DefFails = "" Then Return ""
            ' Existing files are refused whatever the dialog allowed, so the caller never gets a
            ' path to a file already on disk.
            If System.IO.File.Exists(DefFails) Then
                MessageBox.Show("Tāds fails ar ievadīto nosaukumu: " & DefFails & " jau eksistē. Nevar pārrakstīt tam datufailam. Lūdzu jaunu failu ar jaunu nosaukumu !", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return ""
            Else
                SāktDir = System.IO.Path.GetDirectoryName(DefFails)
                ' Storing the chosen folder per user makes it the starting folder of the next
                ' call.
                Zalktis.Zalktis_DB.DatuIevade.SetAtslegaByUserID("DefaultNewSaveFilesPath", SāktDir)
                Return DefFails
            End If
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Zalktis_Citi.FailuSistēma.GetNewSaveFile", Logs.Channels.FileDbPaz)
            Return ""
        Finally
            ' The cursor is reset on every exit, including the early returns.
            Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Returns the chosen file only if it exists on disk; a cancelled dialog leaves an empty name,
    ''' which fails the check and gives "". No initial folder is set here, unlike the other pickers.
    ''' </summary>
    Friend Shared Function GetExistOpenFile(ByVal Title As String, ByVal Filter As String, ByVal DefaultExt As String) As String
        Try
            Dim DefFails As String
            Using OpenF = New OpenFileDialog
                OpenF.Multiselect = False
                OpenF.CheckFileExists = True
                OpenF.CheckPathExists = True
                OpenF.ShowReadOnly = False
                OpenF.FileName = ""
                OpenF.DefaultExt = DefaultExt
                OpenF.Filter = Filter
                OpenF.Title = Title
                OpenF.ShowDialog()
                DefFails = OpenF.FileName
            End Using
            If Dažādi.ExistFile(DefFails) Then Return DefFails
            Return ""
        Catch ex As Exception
            ErrorSystem.KludaEx("GetExistOpenFile; Title:" & Title & ";Filter:" & Filter & ";DefaultExt:" & DefaultExt, ex)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Shows an open dialog starting in the data folder with FileName filled in, and returns
    ''' whatever name the dialog holds afterwards without checking that it exists.
    ''' </summary>
    Friend Shared Function GetExistPathFile(ByVal Title As String, ByVal FileName As String, ByVal Filters As String) As String
10:     On Error GoTo Server_Err_Label
11:
        Dim Frm As String
12:     Dim tDir As String = DatubazeMape()
19:     Using OpenF = New OpenFileDialog
120:        OpenF.Title = Title
130:        OpenF.FileName = FileName
131:        OpenF.InitialDirectory = tDir
137:        OpenF.Filter = Filters
160:        OpenF.ShowDialog()
165:        Frm = OpenF.FileName
166:
        End Using
        ' Returning here keeps the normal path from running into the error handler below.
        Return Frm
' Reached only on an error, which is logged before "" is returned.
Server_Err_Label:
9050:   ErrorSystem.Kluda("Zalktis_Failusistēma", "GetExistPathFile", Erl, Err.Number, Err.Source, Err.Description)
9060:   Err.Clear()
        Return ""
    End Function

    ''' <summary>
    ''' Lets the user pick a folder and returns the dialog's SelectedPath whatever the dialog
    ''' result; "" is returned after a logged error.
    ''' </summary>
    Friend Shared Function GetExistfolder(ByVal Title As String) As String
        Try
11:         Dim Frm As String
12:         Dim tDir As String = DatubazeMape()
19:         Using OpenF = New FolderBrowserDialog()
120:            OpenF.Description = Title
160:            OpenF.ShowDialog()
165:            Frm = OpenF.SelectedPath
166:
            End Using
            Return Frm
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "GetExistfolder", Logs.Channels.FileDbPaz)
        End Try
        Return ""
    End Function

End Class

End Namespace
