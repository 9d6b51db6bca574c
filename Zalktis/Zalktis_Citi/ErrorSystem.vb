#Region "Imports"

#End Region

Namespace Zalktis_Citi
''' <summary>
''' Kluda and KludaBezDialoga build the same kind of plain-text report about a failure and the
''' machine it ran on. Kluda shows it in a modal frmzinojums and logs it to channel FileDbPaz, while
''' KludaBezDialoga only logs it to FileDb. KludaEx and KludaEx_WithoutDialog take an exception,
''' read the caller's stack frame and pass the details on to those two. Errors raised while building
''' or logging the report are caught inside and not passed back to the caller.
''' </summary>
Friend Class ErrorSystem
    ''' <summary>
    ''' All six arguments are only joined in as text. The report is built directly in Forma.Text1,
    ''' and if any step throws before the log call near the end, control jumps to L0, so no dialog
    ''' appears and nothing is logged.
    ''' </summary>
    Friend Shared Sub Kluda(ByVal Formname As String, ByVal Komanda As String, ByVal Kludrinda As String, ByVal Kludnr As String, ByVal Kludavots As String, ByVal Kludpaskaidr As String)
10:     On Error GoTo L0
        '----------------------------------------------------------------------------------------------------------------------
20:     Dim DatinessaglabaLic() As String = FailuSistēma.LicInfoInRegister(FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        '----------------------------------------------------------------------------------------------------------------------
22:     FailuSistēma.TaisitDatubazeMapi() '210103.
        '----------------------------------------------------------------------------------------------------------------------
100:    Dim Forma As New frmzinojums
        '----------------------------------------------------------------------------------------------------------------------
110:    Forma.Text1.Text = Environment.NewLine & "Programmas kļūdu sistēmas paziņojumi:"
120:    Forma.Text1.Text &= vbCrLf & vbCrLf & "Formas vārds:" & Formname
130:    Forma.Text1.Text &= vbCrLf & "Komandas vārds:" & Komanda & vbCrLf & "Kļūdas rinda:" & Kludrinda & vbCrLf & _
                "Kļūdas avots:" & Kludavots & vbCrLf & "Kļūdas numurs:" & Kludnr & vbCrLf & "Kļūdas paskaidrojums:" & Kludpaskaidr
131:    Forma.Text1.Text &= vbCrLf & "===================================" & Environment.NewLine & "Dators un lietotājs:" & Zalktis_C.Citi.Dažādi.IegutDatorVardu & "/" & Zalktis_C.Citi.Dažādi.IegutLietotajVardu
132:
150:
151:
160:    Forma.Text1.Text &= vbCrLf & AppDomain.CurrentDomain.SetupInformation.TargetFrameworkName
175:    Forma.Text1.Text &= "; " & DatinessaglabaLic(0) & "-" & DatinessaglabaLic(1)
        '--------------------------------------------------------------------
200:    Forma.Text1.Text &= vbCrLf & "OS:" & Environment.OSVersion.ToString & ";ReleaseID:" & Zalktis_C.Class2.GetMachineReleaseID() & ";Mon.:" & Screen.PrimaryScreen.Bounds.Size.ToString
202:
        '--------------------------------------------------------------------
212:    Forma.Text1.Text &= vbCrLf & "Programmas Name: " & frmMain.Text
220:    Forma.Text1.Text &= vbCrLf & "Programmas ceļš: " & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName.ToString & ".exe " & _
                vbCrLf & "Programmas versija: " & My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "." & _
                vbCrLf & "Programmas datums:" & My.Computer.FileSystem.GetFileInfo(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe").LastWriteTime.ToString  '211112.
230:    If Globals.DBcnn.State = ConnectionState.Open Then
231:        Forma.Text1.Text &= vbCrLf & "Datubāzes faila adrese: " & Globals.DBcnn.DataSource.ToString  '211112.
            ' Reached only while DBcnn is open, and the drive type is looked up from the whole
            ' DataSource string.
            Forma.Text1.Text &= vbCrLf & "Diska info: " & FailuSistēma.GetDriveType(Globals.DBcnn.DataSource.ToString).ToString  '211112.
232:
        End If

        ' No line break is added before MIP, so it is joined to the end of the previous line: the
        ' drive line when DBcnn is open, or the program date line otherwise.
        Forma.Text1.Text &= "MIP:" & FailuSistēma.GetMachineGuid()

240:    Forma.Text1.Text &= vbCrLf & "Ciparu apzīmējums: " & Format(0, "0.00") & "; " & FormatCurrency(0, 2) & ", " & (1).ToString("0.00") & ", " & (1).ToString("C")
        '----------------------------------------------------------------------------------------------------------------------
250:    Forma.Text1.Text &= vbCrLf & "Izdrukas laiks: " & Date.Now

        '----------------------------------------------------------------------------------------------------------------------
        Dim ForNrows1 As String = Forma.Text1.Text
270:    Forma.ShowDialog()
        ' The text was copied into ForNrows1 before ShowDialog, so the form can be disposed here
        ' and the log still gets the report as it was built.
        Forma.Dispose()
        ' A new, empty Exception is passed with the text, so all the details travel in ForNrows1.
        Zalktis_Ex.Logs.WriterExceptionLogRecord(New System.Exception, ForNrows1, Zalktis_Ex.Logs.Channels.FileDbPaz)
        '----------------------------------------------------------------------------------------------------------------------
600:
610:
9000:   Exit Sub
' Any failure above lands here. The cursor is reset and the error cleared, so the calling handler
' carries on as if the report had succeeded.
L0:
9120:   Cursor.Current = Cursors.Default
19080:
9140:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the same report as Kluda with extra lines (database engine, runtime version, IP, and
    ''' the monitor size on its own line) and shows no dialog. The text goes only to channel FileDb.
    ''' </summary>
    Friend Shared Sub KludaBezDialoga(ByVal Formname As String, ByVal Komanda As String, ByVal Kludrinda As String, ByVal Kludnr As String, ByVal Kludavots As String, ByVal Kludpaskaidr As String)
        Dim Kurarinda As Integer = 10                   'Rinda kuŗā atrodas kļūda,
        Dim ForNrows1 As String
        ' Any exception in this block goes to the empty Catch, so a failure at any step drops the
        ' whole report and nothing is logged. Finally still resets the cursor.
        Try
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 20 : Dim DatinessaglabaLic() As String = FailuSistēma.LicInfoInRegister(FailuSistēma.ProgName.Zalktis, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 22 : FailuSistēma.TaisitDatubazeMapi() '210103.
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 110 : ForNrows1 = Environment.NewLine & "Programmas kļūdu sistēmas paziņojumi:"
            Kurarinda = 120 : ForNrows1 &= vbCrLf & vbCrLf & "Formas vārds:" & Formname
            Kurarinda = 130 : ForNrows1 &= vbCrLf & "Komandas vārds:" & Komanda & vbCrLf & "Kļūdas rinda:" & Kludrinda & vbCrLf & _
                    "Kļūdas avots:" & Kludavots & vbCrLf & "Kļūdas numurs:" & Kludnr & vbCrLf & "Kļūdas paskaidrojums:" & Kludpaskaidr
            Kurarinda = 131 : ForNrows1 &= vbCrLf & "==================================================" & Environment.NewLine & "Dators un lietotājs:" & Dažādi.IegutDatorVardu & "/" & Dažādi.IegutLietotajVardu
            Kurarinda = 132 : ForNrows1 &= vbCrLf & "Datubāzes dzinējs: "

            'Protams datubazes dzinēju izmanto tos, kas ir Globals
            Kurarinda = 141
            Kurarinda = 150 : ForNrows1 &= Globals.DBcnn.ToString & "; versija: "
            ' The version is added only when msjetoledb40.dll exists in the system folder.
            ' Otherwise the line ends after "versija: ".
            Kurarinda = 151 : If Dažādi.ExistFile(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\msjetoledb40.dll") Then ForNrows1 &= FileVersionInfo.GetVersionInfo(Environment.GetFolderPath(Environment.SpecialFolder.System) & "\msjetoledb40.dll").FileVersion
            ' Environment.Version is the running CLR version, while Kluda writes the target
            ' framework name instead.
            Kurarinda = 160 : ForNrows1 &= vbCrLf & "Net.Framework versija: " & Environment.Version.ToString
            ' The array from LicInfoInRegister must have at least two elements, or this step
            ' throws and the report is lost, here and in Kluda alike.
            Kurarinda = 175 : ForNrows1 &= "; " & DatinessaglabaLic(0) & "-" & DatinessaglabaLic(1)
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 200 : ForNrows1 &= vbCrLf & "OS: " & Environment.OSVersion.ToString & ";ReleaseID:" & Zalktis_C.Class2.GetMachineReleaseID() & ";" & GetIP()
            Kurarinda = 202
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 210 : ForNrows1 &= vbCrLf & "Mon.rez. : " & Screen.PrimaryScreen.Bounds.Size.ToString
            Kurarinda = 212 : ForNrows1 &= vbCrLf & "Programmas Name: " & frmMain.Text
            Kurarinda = 220 : ForNrows1 &= vbCrLf & "Programmas ceļš: " & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName.ToString & ".exe " & _
                    vbCrLf & "Programmas versija: " & My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                    My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & "." & _
                    vbCrLf & "Programmas datums:" & My.Computer.FileSystem.GetFileInfo(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe").LastWriteTime.ToString  '211112.

            Kurarinda = 230 : If Globals.DBcnn.State = ConnectionState.Open Then
                Kurarinda = 231 : ForNrows1 &= vbCrLf & "Datubāzes faila adrese: " & Globals.DBcnn.DataSource.ToString  '211112.
                Kurarinda = 232 : End If
            Kurarinda = 233 : If Globals.DBcnn.State = ConnectionState.Open Then
                ' The first character of DataSource is used as the drive letter for GetDriveInfo,
                ' so paths starting with / or \, such as network paths, are skipped. With
                ' "D:\Dati\firma.mdb" the line shows the type of drive D, such as Fixed.
                Kurarinda = 234 : If Globals.DBcnn.DataSource.ToString.Substring(0, 1) <> "/" And Globals.DBcnn.DataSource.ToString.Substring(0, 1) <> "\" Then
                    Kurarinda = 235 : ForNrows1 &= vbCrLf & "Diska info: " & My.Computer.FileSystem.GetDriveInfo(Globals.DBcnn.DataSource.ToString.Substring(0, 1)).DriveType.ToString  '211112.
                    Kurarinda = 236 : End If
                Kurarinda = 237 : End If

            ' As in Kluda, MIP follows the previous line's text with no line break.
            ForNrows1 &= "MIP:" & FailuSistēma.GetMachineGuid()

            ' Formats 0 and 1 in the current culture, so the report shows the decimal separator
            ' and currency symbol in use: 1 comes out as 1.00 or as 1,00.
            Kurarinda = 240 : ForNrows1 &= vbCrLf & "Ciparu apzīmējums: " & Format(0, "0.00") & "; " & FormatCurrency(0, 2) & (1).ToString("0.00") & ", " & (1).ToString("C")
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 250 : ForNrows1 &= vbCrLf & "Izdrukas laiks: " & Date.Now
            '----------------------------------------------------------------------------------------------------------------------
            Zalktis_Ex.Logs.WriterExceptionLogRecord(New System.Exception, ForNrows1, Zalktis_Ex.Logs.Channels.FileDb)
            '----------------------------------------------------------------------------------------------------------------------
            Kurarinda = 650
            Kurarinda = 9000
            '----------------------------------------------------------------------------------------------------------------------
Ex:         Exit Sub
        Catch
        Finally
            ' Finally runs both on success and after a swallowed exception, so the cursor is back
            ' to the default when the sub returns.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' StackFrame(1, True) is the frame of the method that called KludaEx. Its file name and line
    ''' come from debug symbols, so without them Fails is Nothing and Rinda is 0, and the location
    ''' reads ":0".
    ''' </summary>
    Friend Shared Sub KludaEx(ByVal Paskaidrojums As String, ByVal Exc As System.Exception)
        Dim Metode As System.Reflection.MethodBase
        Dim Virtene As String
        Dim Fails As String
        Dim Rinda As Integer

        Try
            'Define a StackFrame object for the calling method
            Dim myFrame As New StackFrame(1, True)

            Metode = myFrame.GetMethod
            Virtene = Metode.ToString
            Fails = myFrame.GetFileName
            Rinda = myFrame.GetFileLineNumber()

            Dim PieteikumaAvots As String = "", PieteikumaKludasVirknesAvots As String = "", KluduVirknesAvots As String = ""
            ' When Exc is Nothing, the three exception fields stay empty strings and the report is
            ' still sent.
            If Not IsNothing(Exc) Then
                PieteikumaAvots = Exc.StackTrace
                PieteikumaKludasVirknesAvots = Exc.Source
                KluduVirknesAvots = Exc.Message
            End If

            ErrorSystem.Kluda(Fails & ":" & Rinda, Virtene, PieteikumaAvots, Paskaidrojums, PieteikumaKludasVirknesAvots, KluduVirknesAvots)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Works like KludaEx but forwards to KludaBezDialoga, so nothing is shown to the user. Frame 1
    ''' is again the method that called this one.
    ''' </summary>
    Friend Shared Sub KludaEx_WithoutDialog(ByVal Paskaidrojums As String, ByVal Exc As System.Exception)
        Dim Metode As System.Reflection.MethodBase
        Dim Virtene As String
        Dim Fails As String
        Dim Rinda As Integer

        Try
            'Define a StackFrame object for the calling method
            Dim myFrame As New StackFrame(1, True)

            Metode = myFrame.GetMethod
            Virtene = Metode.ToString
            Fails = myFrame.GetFileName
            Rinda = myFrame.GetFileLineNumber()

            Dim PieteikumaAvots As String = "", PieteikumaKludasVirknesAvots As String = "", KluduVirknesAvots As String = ""
            If Not IsNothing(Exc) Then
                PieteikumaAvots = Exc.StackTrace
                PieteikumaKludasVirknesAvots = Exc.Source
                KluduVirknesAvots = Exc.Message
            End If

            ' Uses the same argument order as KludaEx, so the report labels carry the same shifted
            ' contents.
            KludaBezDialoga(Fails & ":" & Rinda, Virtene, PieteikumaAvots, Paskaidrojums, PieteikumaKludasVirknesAvots, KluduVirknesAvots)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the local host name through DNS and returns the text of the first IPv4 address in
    ''' AddressList order, or Nothing if there is none. A DNS failure is not caught here, so inside
    ''' KludaBezDialoga it ends in that method's Catch and the report is dropped.
    ''' </summary>
    Friend Shared Function GetIP() As String
        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim ipEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        Dim strIPAddress As String

        ' IPv6 entries are passed over, and the loop stops at the first InterNetwork address.
        For Each address As System.Net.IPAddress In ipEntry.AddressList
            ' If the address is an IPv4 address, use it.
            If address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                strIPAddress = address.ToString()
                Exit For
            End If
        Next address

        Return strIPAddress

    End Function

End Class
End Namespace
