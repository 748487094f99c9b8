Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The XIA server (005) served as the README serves it (scripts/start-server.sh), once for all the
''' tests, in a run folder of its own; each use puts the given automation configuration on it.
''' </summary>
Friend Class XiaServerSite
    Implements IDisposable

    Private Shared ReadOnly RunPath As String = Path.Combine(Path.GetTempPath(), "xia-client-run-" & Guid.NewGuid.ToString("N"))
    Private Shared sUrl As String
    Private ReadOnly dSeeded As DateTime

    Public Sub New(ByVal sConfigurationXML As String)
        If sUrl Is Nothing Then Start()
        ' The editor reads before it saves; the first read writes the server's default file
        Core.GET_XIAAutomationConfiguration()
        Core.SET_XIAAutomationConfiguration(sConfigurationXML)
        dSeeded = File.GetLastWriteTimeUtc(ConfigurationFile)
        Threading.Thread.Sleep(20)
    End Sub

    ''' <summary>Stops the server, if a test started it</summary>
    Public Shared Sub [Stop]()
        If sUrl IsNot Nothing Then Script("stop-server.sh", New Uri(sUrl).Port)
        sUrl = Nothing
    End Sub

    Private Shared Sub Start()
        Dim oProbe As New TcpListener(IPAddress.Loopback, 0)
        oProbe.Start() : Dim iPort As Integer = CType(oProbe.LocalEndpoint, IPEndPoint).Port : oProbe.Stop()
        Dim sOutput As String = Script("start-server.sh", iPort)
        If Not sOutput.Contains("XIA Server: ") Then Throw New ApplicationException("The server did not start: " & sOutput)
        sUrl = "http://127.0.0.1:" & iPort & "/"
    End Sub

    Private Shared Function Script(ByVal sName As String, ByVal iPort As Integer) As String
        Dim oFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(oFolder.FullName, "XIA.sln"))
            oFolder = oFolder.Parent
        Loop
        Dim oStart As New ProcessStartInfo("bash", Path.Combine(oFolder.FullName, "scripts", sName)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        oStart.EnvironmentVariables("XIA_RUN") = RunPath
        oStart.EnvironmentVariables("XIA_PORT") = iPort.ToString
        Using oRunning As Process = Process.Start(oStart)
            Script = oRunning.StandardOutput.ReadToEnd()
            oRunning.WaitForExit()
        End Using
    End Function

    Private Shared ReadOnly Property ConfigurationFile As String
        Get
            Return Path.Combine(RunPath, "site", "app_data", "automation.config")
        End Get
    End Property

    Private Shared Function Core() As xiacorews.XIACORE
        Return New xiacorews.XIACORE With {.Url = sUrl & "webservice/xiacore.asmx"}
    End Function

    ''' <summary>The automation configuration the server holds now</summary>
    Public ReadOnly Property ConfigurationXML As String
        Get
            Return Core.GET_XIAAutomationConfiguration()
        End Get
    End Property

    ''' <summary>Whether the client saved a configuration to the server since this use began</summary>
    Public ReadOnly Property Saved As Boolean
        Get
            Return File.GetLastWriteTimeUtc(ConfigurationFile) <> dSeeded
        End Get
    End Property

    ''' <summary>Points the client's xiacore proxy at this server, as frmLogin does</summary>
    Public Sub Connect()
        modMaster.XIACore = Core()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        modMaster.XIACore = Nothing
    End Sub
End Class

''' <summary>Stops the served site once the tests of the class are done</summary>
Public Class XiaServerStop
    Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        XiaServerSite.Stop()
    End Sub
End Class
