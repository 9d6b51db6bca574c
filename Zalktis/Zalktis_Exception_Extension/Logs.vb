' Gathers details about an exception, the application and the machine into an ExceptionData
' record, turns them into a text report, and can show that report in a dialog or message box. The
' report is then appended to Zalktis.log in the database folder, and the record is posted as JSON
' to an HTTP endpoint. The channel argument decides only how the report is shown; the logging and
' posting steps run whatever channel is chosen. A separate entry point posts license registration
' data to the same base URL and stores the server's numeric reply in Sistēmdati.Starpdats. Both
' HTTP methods are Async Sub, so callers go on before the post finishes and cannot observe its
' outcome.
Imports System.IO
Imports System.Net.Http
Imports Newtonsoft.Json
Imports Zalktis_C.Citi
Imports Zalktis.Zalktis_Citi

Namespace Zalktis_Exception_Extension

Public Class Logs

    Private LicRegDataResult As Integer

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Write the exception log request
    ''' </summary>
    ''' <param name="ex">Exception</param>
    ''' <param name="Message">Message</param>
    Public Shared Sub WriterExceptionLogRecord(ex As Exception, Optional ByVal Message As String = "", Optional ByVal Kanals As Channels = Channels.FileDbPaz)

        ' The record is created before the Try, so fields that were never reached keep their
        ' defaults and still appear in the report.
        Dim excDt As New ExceptionData

        ' An exception while gathering details stops the gathering, and the report is still shown,
        ' logged and sent with the details collected so far.
        Try
            excDt.Datums = Now
            excDt.App = My.Application.Info.AssemblyName
            excDt.AppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "."
            excDt.AppDate = My.Computer.FileSystem.GetFileInfo(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe").LastWriteTime
            excDt.ExType = ex.HResult

            ' "[Null]" puts an explicit marker in the report instead of a blank when the exception
            ' carries no source.
            If IsNothing(ex.Source) Then
                excDt.ExSource = "[Null]"
            Else
                excDt.ExSource = ex.Source
            End If

            excDt.ExMethod = Convert.ToString(ex.TargetSite)

            If IsNothing(ex.StackTrace) Then
                excDt.ExStackTrace = "[Null]"
            Else
                excDt.ExStackTrace = ex.StackTrace
            End If

            If IsNothing(ex.InnerException) Then
                excDt.ExInnerExcep = "[Null]"
            Else
                ' Only one level of inner exception is recorded, as its stack trace, a colon, and
                ' its message.
                excDt.ExInnerExcep = ex.InnerException.StackTrace & ":" & ex.InnerException.Message
            End If

            excDt.ExMessage = ex.Message
            ' Frame 1 is the method that called WriterExceptionLogRecord. Without debug symbols
            ' its file name is empty and its line number is 0.
            Dim st = New StackFrame(1, True)
            excDt.UserMessage = "File:" & st.GetFileName() & ":" & st.GetFileLineNumber() & "; Method:" & st.GetMethod().ToString() & Environment.NewLine & Message

            excDt.MachineName = Zalktis_C.Citi.Dažādi.IegutDatorVardu()
            excDt.UserName = Zalktis_C.Citi.Dažādi.IegutLietotajVardu()

            Dim Registrācija As String()
            ' The array must have at least three elements; a shorter one throws here and the
            ' remaining details are left empty.
            Registrācija = Zalktis.Zalktis_Citi.FailuSistēma.LicInfoInRegister(FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
            ' Val converts the registry text before CInt narrows it to Integer.
            excDt.LicInfo1 = CInt(Zalktis_C.Citi.Dažādi.Val(Registrācija(0)))
            excDt.LicInfo2 = CInt(Zalktis_C.Citi.Dažādi.Val(Registrācija(1)))
            excDt.licInfo3 = Convert.ToString(Registrācija(2))

            excDt.OsName = Environment.OSVersion.ToString()
            excDt.ReleaseID = Zalktis_C.Class2.GetMachineReleaseID
            excDt.MonSize = Screen.PrimaryScreen.Bounds.Size.ToString

            excDt.AppPath = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName.ToString & ".exe"
            ' If the connection has no data source, this throws and the drive type, machine ID and
            ' IP stay unset.
            excDt.PathDB = Convert.ToString(DBcnn.DataSource.ToString)
            excDt.PathDBType = Zalktis.Zalktis_Citi.FailuSistēma.GetDriveType(DBcnn.DataSource.ToString).ToString
            ' Records how the current culture formats numbers and currency, e.g. under en-US this
            ' gives "0.00; $0.00, 1.00, $1.00".
            excDt.NumericFormat = Format(0, "0.00") & "; " & FormatCurrency(0) & ", " & (1).ToString("0.00") & ", " & (1).ToString("C")
            excDt.MachineID = Zalktis.Zalktis_Citi.FailuSistēma.GetMachineGuid
            excDt.IP = Zalktis.Zalktis_Citi.ErrorSystem.GetIP()
        Catch
        End Try

        Try
            Dim pazinojums As String = "Programmas kļūdu paziņojums:" & Environment.NewLine & Environment.NewLine
            ' The timestamp is read again here in round-trip "o" format, so it can differ slightly
            ' from Datums taken at the start.
            pazinojums += String.Format("******* exception time: {0} ********", DateTime.Now.ToString("o")) & Environment.NewLine
            pazinojums += String.Format("**{0}**{1}**{2}**", excDt.App, excDt.AppVersion, excDt.AppDate) & Environment.NewLine
            pazinojums += String.Format("ex type: {0}", excDt.ExType) & Environment.NewLine
            pazinojums += String.Format("name of app or object causing ex: {0}", excDt.ExSource) & Environment.NewLine
            pazinojums += String.Format("ex method: {0}", excDt.ExMethod) & Environment.NewLine
            pazinojums += String.Format("ex stack: {0}", excDt.ExStackTrace) & Environment.NewLine
            pazinojums += String.Format("ex inner: {0}", excDt.ExInnerExcep) & Environment.NewLine
            pazinojums += String.Format("ex msg: {0}", excDt.ExMessage) & Environment.NewLine
            pazinojums += String.Format("user msg: {0}", excDt.UserMessage) & Environment.NewLine & "----" & Environment.NewLine
            ' The first two license values appear here as "LicInfo1-LicInfo2"; licInfo3 is left
            ' out of the text but is still sent in the JSON.
            pazinojums += String.Format("Name: {0}; User: {1}; L: {2}-{3}", excDt.MachineName, excDt.UserName, excDt.LicInfo1, excDt.LicInfo2) & Environment.NewLine
            pazinojums += String.Format("OS: {0}; ReleaseID: {1}; Mon:{2}", excDt.OsName, excDt.ReleaseID, excDt.MonSize) & Environment.NewLine
            pazinojums += String.Format("AppP: {0}", excDt.AppPath) & Environment.NewLine
            pazinojums += String.Format("DBPType: {0}; DBP: {1}", excDt.PathDBType, excDt.PathDB) & Environment.NewLine
            pazinojums += String.Format("MIP: {0};MID: {1}", excDt.IP, excDt.MachineID) & Environment.NewLine
            pazinojums += String.Format("numb: {0}", excDt.NumericFormat) & Environment.NewLine
            pazinojums += "*" & Environment.NewLine & Environment.NewLine

            ' FileDbPaz shows the report in the frmzinojums form, FileDbSyspaz in a plain message
            ' box, and FileDb shows nothing.
            If Kanals = Channels.FileDbPaz Then
                Dim frm As New frmzinojums
                frm.Text1.Text = pazinojums
                ' ShowDialog blocks until the user closes the form. A form shown modally is not
                ' disposed on close, hence the explicit Dispose.
                frm.ShowDialog()
                frm.Dispose()
            End If

            If Kanals = Channels.FileDbSyspaz Then
                MessageBox.Show(pazinojums, Zalktis.Zalktis_Citi.Dažādi.ZalktisVersija())
            End If

            ' The file is written before the post starts. A failure in Logieraksts shows its own
            ' message box and does not stop the post.
            Logieraksts(pazinojums)

            WritetoLogdb(excDt)

            pazinojums = Nothing

        Catch
        End Try

    End Sub

    Private Shared Sub WriteToLogFile(ByVal ErrMsg As String)
        FailuSistēma.TaisitDatubazeMapi()

        Dim LogPath As String = FailuSistēma.DatubazeMape()
        Dim pilnsfailaceļš = LogPath & "\Zalktis.log"

        Try
            If File.Exists(pilnsfailaceļš) Then
                Using w = File.AppendText(pilnsfailaceļš)
                    w.WriteLine(ErrMsg)
                    w.Flush()
                    w.Close()
                End Using
            Else
                Using sw As TextWriter = New StreamWriter(pilnsfailaceļš)
                    sw.WriteLine(ErrMsg)
                    sw.Flush()
                    sw.Close()
                End Using
            End If

        Catch ex As Exception
            ' Catch absolutly all exceptions, since writing to the log is not
            ' paramount, as we are just the exception handler and already dealing
            ' with an issue.
        End Try
    End Sub

    ''' <summary>
    ''' Appends the report to Zalktis.log in UTF-16. The True argument opens the file for appending
    ''' and creates it if it is missing.
    ''' </summary>
    Private Shared Sub Logieraksts(ByVal Teksts As String)
        Dim er As Integer
        Try
            ' The folder is not created here. If it does not exist, the write throws and the catch
            ' shows a message box.
            Using mywriter As New StreamWriter(FailuSistēma.DatubazeMape & "\Zalktis.log", True, System.Text.Encoding.Unicode)
                ' Each entry begins with a dot and a blank line, which separates it from the
                ' previous entry in the file.
                mywriter.Write("." & Environment.NewLine & Environment.NewLine & Teksts)
                mywriter.Flush()
                mywriter.Close()
            End Using
        Catch ex As Exception
            er = 9030
            MessageBox.Show("Kļūda:  Sub Logieraksts ; Nevar veikt ierakstu uz failu. Excepton message: " & ex.Message)
        End Try
    End Sub

    Private Shared Async Sub WritetoLogdb(ByVal er As ExceptionData)
        Dim url As String = If(System.Configuration.ConfigurationManager.AppSettings("ErrorLogUrl"), "https://errors.example/api/v1/Zalktis/")
        url += "ErrMsg"

        Try
            ' Create a JSON string of the data you are trying to send.
            Dim oJsonString As String = JsonConvert.SerializeObject(er)
            Dim oHttpContent = New StringContent(oJsonString, System.Text.Encoding.UTF8, "application/json")

            ' Make HTTP call using an HTTPClient.
            Using client As New HttpClient
            ' At this Await, control returns to WriterExceptionLogRecord, so the post completes
            ' after that method has returned. Any network or server error ends in the empty catch.
            Using response As Net.Http.HttpResponseMessage = Await client.PostAsync(url, oHttpContent)

            Dim result As String = ""
            If response.IsSuccessStatusCode Then
            Else
            End If
            End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills a LicRegData record and posts it to the LicRegMsg endpoint. The caller gets control
    ''' back at the Await, and the reply arrives later in Sistēmdati.Starpdats.
    ''' </summary>
    Public Shared Async Sub WriteLicenseRegistrationTodb(App As String, AppVersion As String, LicInfo1 As Integer, Licinfo2 As Integer)
        Dim LicReg As New LicRegData

            LicReg.DateStamp = Now
            LicReg.App = App
            LicReg.AppVersion = AppVersion
            LicReg.LicInfo1 = LicInfo1
            LicReg.LicInfo2 = Licinfo2
            LicReg.MachineName = Zalktis_C.Citi.Dažādi.IegutDatorVardu
            LicReg.UserName = Zalktis_C.Citi.Dažādi.IegutLietotajVardu()
            LicReg.MachineID = Zalktis_C.Citi.Dažādi.GetMachineGuid
            LicReg.IPAdrese = "ip"

            Dim url As String = If(System.Configuration.ConfigurationManager.AppSettings("ErrorLogUrl"), "https://errors.example/api/v1/Zalktis/")
            ' The base URL is resolved the same way as in WritetoLogdb, with the LicRegMsg
            ' endpoint in place of ErrMsg.
            url += "LicRegMsg"

        Try
            ' Create a JSON string of the data you are trying to send.
            Dim oJsonString As String = JsonConvert.SerializeObject(LicReg)
            Dim oHttpContent = New StringContent(oJsonString, System.Text.Encoding.UTF8, "application/json")

            ' Make HTTP call using an HTTPClient.
            Using client As New HttpClient
            Using response As Net.Http.HttpResponseMessage = Await client.PostAsync(url, oHttpContent)

            ' Deconstruct response and use if needed
            Dim result As String
            If response.IsSuccessStatusCode Then
                ' The response body is read by blocking on the task rather than by a second Await.
                result = response.Content.ReadAsStringAsync.Result

                ' A successful reply is expected to be numeric text, which is stored as an Int32.
                Sistēmdati.Starpdats = Convert.ToInt32(Zalktis_C.Citi.Dažādi.Val(result))

            Else
                ' -1 marks a reply with a non-success status. An exception instead leaves
                ' Starpdats unchanged and shows only the exception message.
                Sistēmdati.Starpdats = -1
                Msg.DMsg.ShowMessage("WritetoLogDB", "Kļūdas kods: Cloud-85." & Environment.NewLine & "Nav iespējams nodot EMsg!", , Msg.DMsg.MsgIcons.Warning)
            End If
            End Using
            End Using
        Catch ex As Exception
            Msg.DMsg.ShowMessage("WriteLicenseRegistrationTodb", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Selects only the display step of WriterExceptionLogRecord, and each value matches one of its
    ''' If checks. The log file and the HTTP post do not depend on the channel.
    ''' </summary>
    Public Enum Channels As Integer
        FileDbPaz = 0
        FileDbSyspaz = 1
        FileDb = 2
    End Enum

End Class
End Namespace
