Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports MimeRia.Infrastructure.Interface
Imports NUnit.Framework

''' <summary>
''' Before every fixture: starts the SQL Server stand-in on a fresh database, points the dsn (and the
''' fixtures' CutServiceSetup, through dbServerName) at it, signs in user 1 as the login does and
''' loads that user's settings and the presenters as the shell does.
''' </summary>
<SetUpFixture()> Public Class CutServicesSetUp
    Private _server As Process
    Private ReadOnly _db As String = Path.Combine(Path.GetTempPath(), "mimeria-cut-" & Guid.NewGuid().ToString("N") & ".db")

    <OneTimeSetUp()> Public Sub StartDatabase()
        ' The fixtures load their data files (NUnitTestWorkOrder.xml) by name.
        Environment.CurrentDirectory = TestContext.CurrentContext.TestDirectory
        Dim root As String = Environment.CurrentDirectory
        Do Until File.Exists(Path.Combine(root, "MimeRia.sln")) : root = Path.GetDirectoryName(root) : Loop
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        _server = Process.Start(New ProcessStartInfo("dotnet", $"""{root}/stubs/SqlServer/bin/SqlServerStandIn.dll"" --port {port} --db ""{_db}"" --schema ""{root}/Database""") With {.UseShellExecute = False})
        Dim until As DateTime = DateTime.Now.AddSeconds(60)
        Do
            Try
                Call New TcpClient("127.0.0.1", port).Close()
                Exit Do
            Catch ex As SocketException When Not _server.HasExited AndAlso DateTime.Now < until
                Thread.Sleep(100)
            End Try
        Loop
        ' Mono keeps the configuration it loaded and reloads none, so the settings go into it.
        Dim sys As Object = GetType(ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim cfg As Configuration = CType(sys.GetType().GetProperty("Configuration", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(sys), Configuration)
        For Each kv As String() In {New String() {"dsn", $"Data Source=127.0.0.1,{port};Initial Catalog=MimeRia;User ID=sa;Password=sa"}, New String() {"dbServerName", $"127.0.0.1,{port}"}}
            cfg.AppSettings.Settings.Remove(kv(0))
            cfg.AppSettings.Settings.Add(kv(0), kv(1))
        Next
        Thread.CurrentPrincipal = New bribeLioPrincipal(New bribeLioIdentity("1|1") With {.UserID = 1})
        ' The user's settings and the cut services' presenters, as the shell loads them after the login.
        Library.ConfigValueFacade.GetInstance().LoadConfig()
        PresenterDelegates.GetInstance().Register()
    End Sub

    <OneTimeTearDown()> Public Sub StopDatabase()
        If Not _server.HasExited Then _server.Kill()
        _server.WaitForExit(5000)
        For Each f As String In {_db, _db & "-wal", _db & "-shm"}
            File.Delete(f)
        Next
    End Sub
End Class
