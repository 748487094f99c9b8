Imports System.IO
Imports System.Net
Imports System.Web.Services.Protocols
Imports System.Xml
Imports CALSANEX.XIA.Automation
Imports Xunit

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
