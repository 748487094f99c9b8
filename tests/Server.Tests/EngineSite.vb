Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Web
Imports System.Web.Hosting
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Automation.PlugIn

''' <summary>
''' The site laid out as scripts/start-server.sh lays it (bin/, web.config, app_data/) in a folder of
''' its own and hosted in-process as an ASP.NET application, with its SMTP server and Exchange
''' stand-in on this machine.
''' </summary>
Public Class EngineSite
    Implements IDisposable

    Public ReadOnly SitePath As String = Path.Combine(Path.GetTempPath(), "xia-engine-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly MailBox As String = Path.Combine(SitePath, "maildir")
    Public ReadOnly ExchangeRecord As String = Path.Combine(SitePath, "exchange-mailboxes.txt")
    Public ReadOnly Runner As EngineRunner
    Private ReadOnly Servers As New List(Of Process)

    Public Sub New()
        Dim Bin As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(SitePath, "bin"))
        Directory.CreateDirectory(Path.Combine(SitePath, "app_data", "plugins"))
        For Each Dll As String In Directory.GetFiles(Bin, "*.dll")
            File.Copy(Dll, Path.Combine(SitePath, "bin", Path.GetFileName(Dll)))
        Next
        ' The plug-in is built by its own project, against XIAServer.dll
        File.Copy(Path.Combine(RunningServer.RepoRoot, "tests", "SamplePlugIn", "bin", New DirectoryInfo(Bin).Parent.Name, "net48", "SamplePlugIn.dll"), Path.Combine(SitePath, "app_data", "plugins", "SamplePlugIn.dll"))

        Dim SmtpPort As Integer = RunningServer.FreePort(), ExchangePort As Integer = RunningServer.FreePort()
        Dim Config As String = File.ReadAllText(Path.Combine(RunningServer.RepoRoot, "005_CALSANEXXIAAutomationPlugIn", "src", "web.config"))
        Config = Config.Replace("key=""MailServerPort"" value=""2525""", "key=""MailServerPort"" value=""" & SmtpPort & """")
        Config = Config.Replace("http://127.0.0.1:8091/", "http://127.0.0.1:" & ExchangePort & "/")
        File.WriteAllText(Path.Combine(SitePath, "web.config"), Config)

        Servers.Add(Process.Start("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & SmtpPort & " -c aiosmtpd.handlers.Mailbox " & MailBox))
        Servers.Add(Process.Start("mono", """" & Path.Combine(Bin, "ExchangeStandIn.exe") & """ http://127.0.0.1:" & ExchangePort & "/ """ & ExchangeRecord & """"))
        WaitForPort(SmtpPort)
        WaitForPort(ExchangePort)

        Runner = CType(ApplicationHost.CreateApplicationHost(GetType(EngineRunner), "/", SitePath), EngineRunner)
    End Sub

    Public Shared Sub WaitForPort(ByVal Port As Integer)
        For i As Integer = 1 To 100
            Try
                Using Client As New TcpClient("127.0.0.1", Port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("Nothing answers on port " & Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Server As Process In Servers
            Try
                Server.Kill()
            Catch
            End Try
        Next
        Try
            Directory.Delete(SitePath, True)
        Catch
        End Try
    End Sub

End Class

''' <summary>
''' What one run of the engine left: the status, the variable sets as the tasks left them, the
''' audit file and the message of each set that failed
''' </summary>
<Serializable()> Public Class EngineRun
    Public Status As AutomationStatus
    Public VariableSets As VariableDictionary()
    Public AuditFile As String
    Public Failures As New List(Of String)
End Class

''' <summary>
''' Runs in the site's application domain
''' </summary>
Public Class EngineRunner
    Inherits MarshalByRefObject

    ''' <summary>
    ''' What XIAAutomation.Automation does behind the licence gate: one engine for the site folder,
    ''' ExecuteAutomation for each variable set, then the overall result. AbortAfter (ms, 0 for
    ''' never) sets the status' Abort flag as a user's abort does.
    ''' </summary>
    Public Function Run(ByVal ConfigurationXML As String, ByVal ProfileName As String, ByVal VariableSets As VariableDictionary(), ByVal AbortAfter As Integer) As EngineRun
        Dim Result As New EngineRun With {.Status = New AutomationStatus, .VariableSets = VariableSets}
        Dim Engine As New AutomationEngine(AutomationConfiguration.LoadFromXML(ConfigurationXML), HttpRuntime.AppDomainAppPath.TrimEnd("/"c), "XIA\jsmith")
        Result.AuditFile = Engine.AuditLogFile
        If AbortAfter > 0 Then
            Dim Aborter As New Threading.Thread(Sub()
                                                    Threading.Thread.Sleep(AbortAfter)
                                                    Result.Status.Abort = True
                                                End Sub)
            Aborter.Start()
        End If
        For Each VariableSet As VariableDictionary In VariableSets
            Try
                Engine.ExecuteAutomation(ProfileName, Result.Status, VariableSet)
                Result.Status.TasksSuccess += 1
            Catch ex As Exception
                Result.Status.TasksFail += 1
                Result.Failures.Add(ex.Message)
            End Try
            Result.Status.TasksComplete += 1
        Next
        Engine.SetOverallResult("Completed with " & Result.Status.TasksFail & " failure(s)")
        Return Result
    End Function

    ''' <summary>
    ''' The Exchange calls as XIAAutomation.DO_Automation (prepare) and MailboxEnableAgent (enable) make them
    ''' </summary>
    Public Sub EnableMailboxes()
        Dim Automation As New CALSANEX.XIA.Exchange.ExchangeAutomation
        Automation.PrepareExchange2010()
        Call New CALSANEX.XIA.Exchange.ExchangeAutomation().MailBoxEnable2010("XIA\jsmith", "EXCH10", "Mailbox Database 01")
        Call New CALSANEX.XIA.Exchange.ExchangeAutomation().MailBoxEnable2007("XIA\akhan", "EXCH07", "First Storage Group", "Mailbox Store")
    End Sub

    ''' <summary>
    ''' Creates the web service as a request to webservice/xiaautomation.asmx does, and returns why it refused
    ''' </summary>
    Public Function NewXIAAutomationRefusal() As String
        HttpContext.Current = New HttpContext(New SimpleWorkerRequest("webservice/xiaautomation.asmx", "", New StringWriter))
        Try
            Dim Service As New XIAAutomation
            Return ""
        Catch ex As Exception
            Return ex.Message
        Finally
            HttpContext.Current = Nothing
        End Try
    End Function

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class
