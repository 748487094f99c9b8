Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml

''' <summary>
''' The site served as the README serves it (scripts/start-server.sh), in a run folder of its own
''' </summary>
Public Class RunningServer
    Implements IDisposable

    Public ReadOnly RunPath As String = Path.Combine(Path.GetTempPath(), "xia-run-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Address As String = "http://127.0.0.1:" & FreePort()

    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim Folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until File.Exists(Path.Combine(Folder.FullName, "XIA.sln"))
                Folder = Folder.Parent
            Loop
            Return Folder.FullName
        End Get
    End Property

    Public Shared Function FreePort() As Integer
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
    End Function

    Public Sub New()
        Me.New(Nothing)
    End Sub

    ''' <summary>Serves the site starting from the web.config given (Nothing: the script's copy of 005's)</summary>
    Protected Sub New(ByVal WebConfig As String)
        If WebConfig IsNot Nothing Then
            Directory.CreateDirectory(SitePath)
            File.WriteAllText(Path.Combine(SitePath, "web.config"), WebConfig)
        End If
        Dim Output As String = Script("start-server.sh")
        If Not Output.Contains("XIA Server: ") Then Throw New ApplicationException("The server did not start: " & Output)
    End Sub

    Public Sub Restart()
        Script("stop-server.sh")
        Dim Output As String = Script("start-server.sh")
        If Not Output.Contains("XIA Server: ") Then Throw New ApplicationException("The server did not start again: " & Output)
    End Sub

    Public ReadOnly Property SitePath As String
        Get
            Return Path.Combine(RunPath, "site")
        End Get
    End Property

    Private Function Script(ByVal Name As String) As String
        Dim Start As New ProcessStartInfo("bash", Path.Combine(RepoRoot, "scripts", Name)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Start.EnvironmentVariables("XIA_RUN") = RunPath
        Start.EnvironmentVariables("XIA_PORT") = Address.Substring(Address.LastIndexOf(":") + 1)
        Using Running As Process = Process.Start(Start)
            Dim Errors As Threading.Tasks.Task(Of String) = Running.StandardError.ReadToEndAsync()
            Script = Running.StandardOutput.ReadToEnd() & Errors.Result
            Running.WaitForExit()
        End Using
    End Function

    ''' <summary>
    ''' The core service through 003's own proxy, set up as frmLogin sets it up
    ''' </summary>
    Public Function XIACore() As ClientTools.xiacorews.XIACORE
        XIACore = New ClientTools.xiacorews.XIACORE
        XIACore.Url = Address & "/webservice/xiacore.asmx"
        XIACore.Timeout = 60000
    End Function

    ''' <summary>
    ''' Signs the site in as the given user (the sign-in stand-in's settings in the site's web.config)
    ''' </summary>
    Public Sub SignInAs(ByVal UserName As String, ByVal Administrator As Boolean)
        Dim Config As New XmlDocument
        Config.Load(Path.Combine(SitePath, "web.config"))
        CType(Config.SelectSingleNode("/configuration/appSettings/add[@key='SignInUserName']"), XmlElement).SetAttribute("value", UserName)
        CType(Config.SelectSingleNode("/configuration/appSettings/add[@key='SignInIsAdministrator']"), XmlElement).SetAttribute("value", Administrator.ToString.ToLower)
        Config.Save(Path.Combine(SitePath, "web.config"))
        ' Under fastcgi-mono-server4 a request that comes while Mono reloads the site for the change
        ' can hang it for good: start the site anew instead
        Restart()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Script("stop-server.sh")
        Try
            Directory.Delete(RunPath, True)
        Catch
        End Try
    End Sub

End Class
