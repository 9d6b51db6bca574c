' Builds error reports and usage records and sends them out, chiefly from
' WriterExceptionLogRecord. It copies an exception's details and machine facts into an
' ExceptionData object, formats them as text, and may show that text in a dialog. It then appends
' the text to a local log file through Logieraksts and posts the object as JSON through
' WritetoLogdb. WriteStaticTodb and WriteLicenseRegistrationTodb post their own payloads to the
' same base address, each with a different suffix. Every method catches its own exceptions, so a
' failed report or post never reaches the caller.
Imports System.Net.Http
Imports Newtonsoft.Json

Namespace Zalktis_Exception_Extension
''' <summary>
''' Zalktis Exception logging
''' </summary>
Public Class Logs
    ''' <summary>
    ''' Picks whether WriterExceptionLogRecord shows its report in a dialog: File_Db_Paz does,
    ''' File_Db_Nepaz writes the file and web records without one.
    ''' </summary>
    Public Enum Channels
        File_Db_Paz
        File_Db_Nepaz
    End Enum
    ''' <summary>
    '''  Ieraksta info par pēdējo kļūdu log failā un db
    ''' </summary>
    ''' <param name="Kanals">0-Ja FALSE - Iekavēties paziņojums par kļūdu
    ''' 1-Negaidiet pazinojumu par kļūdu, iekļauj programmas manuālajā režīmsā.
    ''' </param>
    Public Shared Sub WriterExceptionLogRecord(ByVal ex As Exception, Optional ByVal Message As String = "", Optional ByVal Kanals As Channels = Channels.File_Db_Paz)
        Dim logData As New ExceptionData

        ' An exception while gathering details stops the gathering, and the report is still shown,
        ' logged and sent with the details collected so far.
        Try
            logData.Datums = Now
            logData.App = My.Application.Info.AssemblyName
            logData.AppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "."
            ' The build time is taken from the last write time of the exe named after the assembly
            ' in the application folder.
            logData.AppDate = My.Computer.FileSystem.GetFileInfo(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe").LastWriteTime
            logData.ExType = ex.HResult

            ' A missing source, stack trace or inner exception is stored as "[Null]", so the
            ' report shows a visible marker instead of an empty field.
            If IsNothing(ex.Source) Then
                logData.ExSource = "[Null]"
            Else
                logData.ExSource = ex.Source
            End If

            logData.ExMethod = System.Convert.ToString(ex.TargetSite)

            If IsNothing(ex.StackTrace) Then
                logData.ExStackTrace = "[Null]"
            Else
                logData.ExStackTrace = ex.StackTrace
            End If

            If IsNothing(ex.InnerException) Then
                logData.ExInnerExcep = "[Null]"
            Else
                ' Only the inner exception's stack and message are kept, joined by a colon; deeper
                ' inner exceptions are not followed.
                logData.ExInnerExcep = ex.InnerException.StackTrace & ":" & ex.InnerException.Message
            End If

            logData.ExMessage = ex.Message

            Dim st As StackFrame = New StackFrame(1, True)
            logData.UserMessage = "File:" & st.GetFileName & ":" & st.GetFileLineNumber() & "; Method:" & st.GetMethod.ToString & Environment.NewLine & Message

            logData.MachineName = Zalktis_C.Citi.Dažādi.IegutDatorVardu
            logData.UserName = Zalktis_C.Citi.Dažādi.IegutLietotajVardu

            Dim Licenzija() As String = {"", "", ""}
            logData.LicInfo1 = CInt(Zalktis_C.Citi.Dažādi.Val(Licenzija(0)))
            logData.LicInfo2 = CInt(Zalktis_C.Citi.Dažādi.Val(Licenzija(1)))
            logData.licInfo3 = Convert.ToString(Licenzija(2))

            logData.OsName = Environment.OSVersion.ToString()
            logData.ReleaseID = Zalktis_C.Class2.GetMachineReleaseID
            logData.MonSize = Windows.Forms.Screen.PrimaryScreen.Bounds.Size.ToString
            logData.AppPath = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName.ToString & ".exe"
            logData.PathDB = Convert.ToString(DBcnn.DataSource.ToString)
            logData.PathDBType = ""
            ' Records how the current culture formats numbers and money; under US English this
            ' gives "0.00; $0.00, 1.00, $1.00".
            logData.NumericFormat = Format(0, "0.00") & "; " & FormatCurrency(0) & ", " & (1).ToString("0.00") & ", " & (1).ToString("C")
            logData.MachineID = Zalktis_C.Citi.Dažādi.GetMachineGuid()
            logData.IP = ""
        Catch
        End Try

        Try
            'Teksta veidošana ziņojumam par kļūdu
            Dim KluduTeksts As String = "Programmas kļūdu paziņojums:" & Environment.NewLine & Environment.NewLine
            ' The "o" round-trip format writes a full ISO 8601 timestamp. It is read again here,
            ' so it can differ slightly from Datums.
            KluduTeksts += String.Format("******* exception time: {0} ********", DateTime.Now.ToString("o")) & Environment.NewLine
            KluduTeksts += String.Format("**{0}**{1}**{2}**", logData.App, logData.AppVersion, logData.AppDate) & Environment.NewLine
            KluduTeksts += String.Format("ex type: {0}", logData.ExType) & Environment.NewLine
            KluduTeksts += String.Format("name of app or object causing ex: {0}", logData.ExSource) & Environment.NewLine
            KluduTeksts += String.Format("ex method: {0}", logData.ExMethod) & Environment.NewLine
            KluduTeksts += String.Format("ex stack: {0}", logData.ExStackTrace) & Environment.NewLine
            KluduTeksts += String.Format("ex inner: {0}", logData.ExInnerExcep) & Environment.NewLine
            KluduTeksts += String.Format("ex msg: {0}", logData.ExMessage) & Environment.NewLine
            KluduTeksts += String.Format("user msg: {0}", logData.UserMessage) & Environment.NewLine & "----" & Environment.NewLine
            KluduTeksts += String.Format("Name: {0}; User: {1}; L: {2}-{3}", logData.MachineName, logData.UserName, logData.LicInfo1, logData.LicInfo2) & Environment.NewLine
            KluduTeksts += String.Format("OS: {0}; ReleaseID: {1}; Mon:{2}", logData.OsName, logData.ReleaseID, logData.MonSize) & Environment.NewLine
            KluduTeksts += String.Format("AppP: {0}", logData.AppPath) & Environment.NewLine
            KluduTeksts += String.Format("DBPType: {0}; DBP: {1}", logData.PathDBType, logData.PathDB) & Environment.NewLine
            KluduTeksts += String.Format("MIP: {0};MID: {1}", logData.IP, logData.MachineID) & Environment.NewLine
            KluduTeksts += String.Format("numb: {0}", logData.NumericFormat) & Environment.NewLine
            KluduTeksts += "*" & Environment.NewLine & Environment.NewLine

            ' The dialog is modal, so the file and web writes below wait until the user closes it.
            If Kanals = Channels.File_Db_Paz Then
                MessageBox.Show(KluduTeksts)
            End If

            Logieraksts(KluduTeksts)
            ' WritetoLogdb is an Async Sub, so this call returns at its first Await and the post
            ' finishes in the background after this method returns.
            WritetoLogdb(logData)
            KluduTeksts = Nothing
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Appends the report as UTF-16 text to Datubaze\Zalktis.log on the drive that holds the system
    ''' directory; with C:\Windows\system32 the path is C:\Datubaze\Zalktis.log. Each record starts
    ''' with a dot and two blank lines. The file is created if missing, but a missing folder throws,
    ''' and that is caught here.
    ''' </summary>
    Private Shared Sub Logieraksts(Teksts As String)
        Dim ErrCode As Integer
        Try
            Using objWriter As New IO.StreamWriter(Environment.SystemDirectory.ToString.Substring(0, 1) & ":\Datubaze\Zalktis.log", True, System.Text.Encoding.Unicode)
                objWriter.Write("." & Environment.NewLine & Environment.NewLine & Teksts)
                objWriter.Flush()
                objWriter.Close()
            End Using

        Catch e As Exception
            ErrCode = 9030
        End Try
    End Sub
    ''' <summary>
    ''' Serializes the whole ExceptionData to JSON and posts it to the configured base address plus
    ''' "ErrMsg".
    ''' </summary>
    Private Async Shared Sub WritetoLogdb(er As ExceptionData)
        Try

            ' The app setting ErrorLogUrl overrides the built-in base; If returns the second value
            ' only when the setting is Nothing. The base must end with a slash, because the suffix
            ' is appended directly.
            Dim url As String = If(System.Configuration.ConfigurationManager.AppSettings("ErrorLogUrl"), "https://reports.example/api/v1/Zalktis/")
            url = url & "ErrMsg"

            Dim jsonString As String = JsonConvert.SerializeObject(er)
            Dim content As New StringContent(jsonString, System.Text.Encoding.UTF8, "application/json")

            Using ht As New HttpClient()
                Using response As HttpResponseMessage = Await ht.PostAsync(url, content)

                    If response.IsSuccessStatusCode Then
                        Dim responseString As String = response.Content.ReadAsStringAsync().Result
                    End If
                End Using
            End Using
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Posts one field ID and value pair, together with the app, licence numbers and machine
    ''' identity, to the base address plus "StaticMsg". As an Async Sub it cannot be awaited, so
    ''' callers get no result or error back.
    ''' </summary>
    Public Async Shared Sub WriteStaticTodb(ByVal App As String, ByVal AppVersion As String, ByVal LicInfo1 As Integer, ByVal LicInfo2 As Integer,
                                            ByVal LauksID As Integer, ByVal Vertiba As String)

        Dim er As StaticData
        Try
            er = New StaticData
            er.DateStamp = Now
            er.App = App
            er.AppVersion = AppVersion
            er.LauksID = LauksID
            er.Vertiba = Vertiba
            er.MachineName = Zalktis_C.Citi.Dažādi.IegutDatorVardu
            er.UserName = Zalktis_C.Citi.Dažādi.IegutLietotajVardu
            er.LicInfo1 = LicInfo1
            er.LicInfo2 = LicInfo2
            er.MachineID = Zalktis_C.Citi.Dažādi.GetMachineGuid()
            Dim url As String = If(System.Configuration.ConfigurationManager.AppSettings("ErrorLogUrl"), "https://reports.example/api/v1/Zalktis/")
            url = url & "StaticMsg"

            Dim jsonString As String = JsonConvert.SerializeObject(er)
            Dim content As New StringContent(jsonString, System.Text.Encoding.UTF8, "application/json")

            Using ht As New HttpClient()
                Using response As HttpResponseMessage = Await ht.PostAsync(url, content)

                    If response.IsSuccessStatusCode Then
                        Dim responseString As String = response.Content.ReadAsStringAsync.Result
                    End If
                End Using
            End Using
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Posts licence registration details with the machine identity to the base address plus
    ''' "LicRegMsg". On a success status it shows the server's reply text in a message box; on any
    ''' other status nothing is shown.
    ''' </summary>
    Public Async Shared Sub WriteLicenseRegistrationTodb(ByVal App As String, ByVal AppVersion As String, ByVal LicInfo1 As Integer, ByVal Licinfo2 As Integer)

        Dim er As LicenseRegistrationInAppData
        Try
            er = New LicenseRegistrationInAppData
            er.dateStamp = Now
            er.app = App
            er.appVersion = AppVersion
            er.licInfo1 = LicInfo1
            er.licInfo2 = Licinfo2
            er.machineName = Zalktis_C.Citi.Dažādi.IegutDatorVardu
            er.userName = Zalktis_C.Citi.Dažādi.IegutLietotajVardu
            er.machineID = Zalktis_C.Citi.Dažādi.GetMachineGuid
            ' The IP field is sent as a single space rather than a real address.
            er.iPAdrese = " "
            Dim url As String = If(System.Configuration.ConfigurationManager.AppSettings("ErrorLogUrl"), "https://reports.example/api/v1/Zalktis/")
            url = url & "LicRegMsg"

            Dim jsonString As String = JsonConvert.SerializeObject(er)
            Dim content As New StringContent(jsonString, System.Text.Encoding.UTF8, "application/json")

            Dim ht As New HttpClient()
            Dim response As HttpResponseMessage = Await ht.PostAsync(url, content)

            If response.IsSuccessStatusCode Then
                Dim responseString As String = response.Content.ReadAsStringAsync.Result
                MessageBox.Show(responseString, "", MessageBoxButtons.OK)
            End If


        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
