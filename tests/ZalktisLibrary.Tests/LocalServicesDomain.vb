Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts stubs/LocalServices in an AppDomain of its own whose configuration file points the
''' ErrorLogUrl setting at it, as a run's Zalktis.exe.config does; the test runner's own
''' configuration cannot be changed. The code under test runs in that domain through Run.
''' </summary>
Public NotInheritable Class LocalServicesDomain
    Implements IDisposable

    Private ReadOnly domain As AppDomain
    Private failure As Exception

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "zalktis-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()

        Dim bin As String = Path.GetDirectoryName(GetType(LocalServicesDomain).Assembly.Location)
        Dim ownConfig As String = GetType(LocalServicesDomain).Assembly.Location & ".config"
        Dim config As XDocument = If(File.Exists(ownConfig), XDocument.Load(ownConfig), New XDocument(New XElement("configuration")))
        config.Root.AddFirst(New XElement("appSettings",
            New XElement("add", New XAttribute("key", "ErrorLogUrl"), New XAttribute("value", "http://127.0.0.1:" & Port & "/api/v1/Zalktis/"))))
        Dim configFile As String = Path.Combine(Folder, "services.config")
        config.Save(configFile)

        domain = AppDomain.CreateDomain("LocalServices", Nothing, New AppDomainSetup With {.ApplicationBase = bin, .ConfigurationFile = configFile})
        Dim args As String() = {"--port", Port.ToString(), "--folder", DataFolder}
        Dim host As New Thread(Sub()
                                   Try
                                       domain.ExecuteAssembly(Path.Combine(bin, "LocalServices.exe"), args)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                               End Sub) With {.IsBackground = True}
        host.Start()

        For i As Integer = 1 To 200
            Try
                Using client As New TcpClient("127.0.0.1", Port)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(50)
            End Try
        Next
        Throw New InvalidOperationException("LocalServices did not start on port " & Port, failure)
    End Sub

    Public ReadOnly Property Port As Integer
    Public ReadOnly Property Folder As String

    ''' <summary>The replacement's data folder (its files and what it keeps).</summary>
    Public ReadOnly Property DataFolder As String
        Get
            Return Path.Combine(Folder, "Services")
        End Get
    End Property

    ''' <summary>Runs the job in the services' domain; it leaves its results with
    ''' AppDomain.CurrentDomain.SetData.</summary>
    Public Sub Run(job As CrossAppDomainDelegate)
        domain.DoCallBack(job)
    End Sub

    Public Function [Get](key As String) As Object
        Return domain.GetData(key)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        AppDomain.Unload(domain)
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
