Imports System.IO
Imports System.Net
Imports System.Web.Services.Protocols
Imports System.Xml
Imports CALSANEX.XIA.Automation
Imports Xunit

''' <summary>
''' The site served as the README serves it (scripts/start-server.sh), in a run folder of its own
''' </summary>
Public Class RunningServer
    Implements IDisposable

    Public ReadOnly RunPath As String = Path.Combine(Path.GetTempPath(), "xia-run-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Address As String = "http://127.0.0.1:" & EngineSite.FreePort()

    Public Sub New()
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
        Dim Start As New ProcessStartInfo("bash", Path.Combine(EngineSite.RepoRoot, "scripts", Name)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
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

Public Class ServerTests
    Implements IClassFixture(Of RunningServer)

    Private ReadOnly Server As RunningServer

    Public Sub New(ByVal Server As RunningServer)
        Me.Server = Server
    End Sub

    Private Function Soap(ByVal Service As String, ByVal Method As String) As String
        Dim Namespace_ As String = "http://www.calsanex-solutions.co.uk/xia/namespace/" & Service
        Using Client As New WebClient
            Client.Headers.Add("Content-Type", "text/xml; charset=utf-8")
            Client.Headers.Add("SOAPAction", """" & Namespace_ & "/" & Method & """")
            Return Client.UploadString(Server.Address & "/webservice/" & Service & ".asmx", "<?xml version=""1.0""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><" & Method & " xmlns=""" & Namespace_ & """/></soap:Body></soap:Envelope>")
        End Using
    End Function

    <Theory>
    <InlineData("xiacore.asmx", "xiacore")>
    <InlineData("xiaautomation.asmx", "xiaautomation")>
    <InlineData("XIAAutomation.asmx", "xiaautomation")>
    Public Sub ServicesDescribeThemselvesInTheClientsNamespace(ByVal File As String, ByVal Service As String)
        Using Client As New WebClient
            Assert.Contains("targetNamespace=""http://www.calsanex-solutions.co.uk/xia/namespace/" & Service & """", Client.DownloadString(Server.Address & "/webservice/" & File & "?wsdl"))
        End Using
    End Sub

    <Fact>
    Public Sub ServerInformationNamesTheSignedInUser()
        Dim Information As ClientTools.xiacorews.XIAServerInformation = Server.XIACore.GET_XIAServerInformation
        Assert.Equal("XIA\administrator", Information.ConnectedUser)
        Assert.Equal("1.2.1.0", Information.MinimumClientVersion)
        Assert.Equal(Environment.MachineName, Information.ServerName)
        Assert.Equal(2, Information.InstalledDLLs.Length)
    End Sub

    <Fact>
    Public Sub ServerConfigurationIsKeptInTheSiteWebConfig()
        Dim Configuration As ClientTools.xiacorews.XIAServerConfiguration = Server.XIACore.GET_XIAServerConfiguration
        Assert.Equal("XIA Automation Server", Configuration.XIAGeneralSettings.XIADescription)
        Assert.Equal(2525, Configuration.XIAGeneralSettings.MailServerPort)
        Configuration.XIAGeneralSettings.XIADescription = "Head Office"
        Configuration.XIAGeneralSettings.MailServerPort = 2526
        Server.XIACore.SET_XIAServerConfiguration(Configuration)

        Assert.Contains("key=""XIADescription"" value=""Head Office""", File.ReadAllText(Path.Combine(Server.SitePath, "web.config")))
        ' The site starts again with the web.config it wrote
        Server.Restart()
        Configuration = Server.XIACore.GET_XIAServerConfiguration
        Assert.Equal("Head Office", Configuration.XIAGeneralSettings.XIADescription)
        Assert.Equal(2526, Configuration.XIAGeneralSettings.MailServerPort)
    End Sub

    <Fact>
    Public Sub AutomationConfigurationIsLoadedAndSavedWithAnArchive()
        ' As the profile editor: load (the server writes a default one first), change, save
        Dim Configuration As AutomationConfiguration = AutomationConfiguration.LoadFromXML(Server.XIACore.GET_XIAAutomationConfiguration)
        Assert.True(File.Exists(Path.Combine(Server.SitePath, "app_data", "automation.config")))
        Configuration.AutomationProfiles.Add("Leaver")
        Server.XIACore.SET_XIAAutomationConfiguration(Configuration.ReturnConfigurationXML)

        Assert.Equal("Leaver", AutomationConfiguration.LoadFromXML(Server.XIACore.GET_XIAAutomationConfiguration).AutomationProfiles(0).ProfileName)
        Dim Archive As String() = Directory.GetFiles(Path.Combine(Server.SitePath, "app_data", "configuration-archive"), "automation-config*.xml")
        Assert.Single(Archive)
        Assert.Equal(0, AutomationConfiguration.LoadFromDisk(Archive(0)).AutomationProfiles.Count)
    End Sub

    <Fact>
    Public Sub ServerIsNotLicencedAndAutomationRefuses()
        Assert.Contains("<GET_IsLicencedResult>false</GET_IsLicencedResult>", Soap("xiacore", "GET_IsLicenced"))
        Dim Automation As New ClientTools.XIAAutomationWS.XIAAutomation With {.Url = Server.Address & "/webservice/xiaautomation.asmx"}
        Dim Refusal As SoapException = Assert.Throws(Of SoapException)(Function() Automation.WhoAmI())
        Assert.Contains("Warning this XIA Server is not currently Licenced", Refusal.Message)
    End Sub

    <Fact>
    Public Sub PlainUserIsNoAdminAndIsRefused()
        Server.SignInAs("XIA\jsmith", False)
        Try
            Dim Core As ClientTools.xiacorews.XIACORE = Server.XIACore
            Assert.Equal("XIA\jsmith", Core.GET_XIAServerInformation.ConnectedUser)
            Assert.False(Core.GET_ISXIAAdmin)
            Assert.Contains("You must be a XIA Admin", Assert.Throws(Of SoapException)(Function() Core.GET_XIAServerConfiguration).Message)
            Assert.Contains("You must be a XIA Admin", Assert.Throws(Of SoapException)(Function() Core.GET_XIAAutomationConfiguration).Message)
            Assert.Contains("You must be a XIA Admin", Assert.Throws(Of SoapException)(Sub() Core.SET_XIAAutomationConfiguration(New AutomationConfiguration().ReturnConfigurationXML)).Message)
        Finally
            Server.SignInAs("XIA\administrator", True)
        End Try
        Assert.True(Server.XIACore.GET_ISXIAAdmin)
    End Sub

End Class
