Option Explicit On
Option Strict On
Option Infer On
Imports System.Threading

Module Main
    Private Sub MYExHandler(sender As Object, e As UnhandledExceptionEventArgs)
        'klase tiek pievienots thread introduction
        'parāda izņēmuma tekstu. ievērojot nepieciešamību, būs jārisina arī parādāmā teksta izveidošana
        Dim ex As Exception
        ex = CType(e.ExceptionObject, Exception)
        MessageBox.Show(ex.StackTrace, Zalktis_Citi.Dažādi.ZalktisVersija() & " MYExHandler")
        Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "MYExHandler", Zalktis_Ex.Logs.Channels.FileDbSyspaz)
    End Sub
    'globālais izņēmuma notikumu apstrādātājs
    'klase tiek pievienots thread introduction
    'parāda izņēmuma tekstu. ievērojot nepieciešamību, būs jārisina arī parādāmā teksta izveidošana 
    Private Sub MYThreadhandler(sender As Object, e As ThreadExceptionEventArgs)
        Dim ex As Exception
        ex = e.Exception
        MessageBox.Show(ex.StackTrace, Zalktis_Citi.Dažādi.ZalktisVersija() & " MYThreadhandler")
        Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "MYThreadhandler", Zalktis_Ex.Logs.Channels.FileDbSyspaz)
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for dialogs, the clipboard and drag and
    ''' drop.
    ''' </summary>
    <STAThread>
    Public Sub Main()

        ' Both calls must come before the first window is created.
        ' SetCompatibleTextRenderingDefault throws once a control exists.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim currentDomain As AppDomain = AppDomain.CurrentDomain
        ' The handlers are attached before Application.Run, so errors thrown while frmMain loads
        ' are also shown and logged.
        AddHandler currentDomain.UnhandledException, AddressOf MYExHandler
        AddHandler Application.ThreadException, AddressOf MYThreadhandler
        'Ja vēlas, lai visi izņēmumi tiek apstrādāti lietotnes programmas kodā,
        'nepieciešams iekļaut tālāk esošo rindu kodu un nodrosināt šā notikuma apstrādātāja kodējumu
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        ' This is set before Application.Run so frmMain already sees it. Sistēmdati is a module
        ' field, so this changes the shared value and not a copy.
        Sistēmdati.DemoID = 1
        ' Under UnhandledExceptionMode.CatchException, exceptions from UI event handlers go to
        ' MYThreadhandler; this Catch handles errors that still leave Application.Run.
        Try
            'frmmain tiks krauts ar splash ekrānu (tagad splash ekrānu uzstāda projekta paraguzstādījumos)
            Application.Run(frmMain)
        Catch ex As Exception
            'System.IO.FileNotFoundException: 'Tiek mēģināts lasīt vai rakstīt protektētu atmiņu. Tas bieži vien ir norāde, ka cita atmiņa ir bojāta.'
            MessageBox.Show($"An error occurred: {ex.Message}" & Environment.NewLine & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Application.Exit()
    End Sub
End Module
