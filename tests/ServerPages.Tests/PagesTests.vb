Imports System.IO
Imports System.Net
Imports System.Xml
Imports CALSANEX.XIA.Automation.PlugIn
Imports Xunit

''' <summary>
''' The pages of the served site (Default, about, configuration), requested over HTTP as the signed-in
''' administrator; the server is not licensed, so the automation views show the licence gate's refusal
''' </summary>
Public Class PagesTests
    Implements IClassFixture(Of PagesSite)

    Private Const NavBar As String = "XIANavigation$XIANavMaster"
    Private Const NotLicensed As String = "XIA Server is not currently Licenced"
    Private ReadOnly Site As PagesSite
    Private ReadOnly Browser As Browser

    Public Sub New(ByVal Site As PagesSite)
        Me.Site = Site
        Browser = New Browser(Site.Address)
    End Sub

    ''' <summary>Opens the home page and picks a section on the navigation bar</summary>
    Private Function Section(ByVal NavigationItem As String) As String
        Browser.Get("Default.aspx")
        Return Browser.PostBack("Default.aspx", NavBar, NavigationItem)
    End Function

    <Fact>
    Public Sub HomePageShowsTheNavigationMenuAndTheScriptsThePagesCall()
        Dim Home As String = Browser.Get("Default.aspx")
        Assert.Equal(HttpStatusCode.OK, Browser.Response.StatusCode)
        Assert.Contains("XIA\administrator@", Browser.Text("XIAHeader_lblAccountInfo"))
        For Each Item As String In {"XIAHomeNav", "AutomationFormNav", "AutomationFormCSVNav", "AutomationMonitorNav", "AuditLogsNav"}
            Assert.Contains("__doPostBack(&#39;XIANavigation$XIANavMaster&#39;,&#39;" & Item & "&#39;)", Home)
        Next
        Assert.Contains("&#39;ToolsConfiguration&#39;", Home)
        For Each ScriptFunction As String In {"function ShowBusy(", "function ShowHelp(", "function FocusControl(", "var BusyDialog = ", "var HelpDialog = "}
            Assert.Contains(ScriptFunction, Home)
        Next
        ' The home view asks the engine for the automation status, behind the licence gate
        Assert.Contains(NotLicensed, Browser.Text("XIAHome_XIAError_lblErrorMessage"))
    End Sub

    <Fact>
    Public Sub NavigationShowsTheChosenSectionAlone()
        Section("AuditLogsNav")
        Assert.NotNull(Browser.Text("XIAAuditViewer_panelWrapper"))
        Assert.Null(Browser.Text("XIAHome_panelWrapper"))
        Assert.Null(Browser.Text("XIAHome_XIAError_lblErrorMessage"))
        Assert.Contains("ActionSelected", Browser.Page.Substring(Browser.Page.IndexOf("id=""XIANavigation_XIANavMaster_AuditLogsNav""") - 20, 300))

        ' The choice is kept across postbacks, and Home shows the home view again
        Browser.PostBack("Default.aspx", NavBar, "XIAHomeNav")
        Assert.Null(Browser.Text("XIAAuditViewer_panelWrapper"))
        Assert.Contains(NotLicensed, Browser.Text("XIAHome_XIAError_lblErrorMessage"))
    End Sub

    <Fact>
    Public Sub AutomationFormShowsTheLicenceRefusal()
        Section("AutomationFormNav")
        Assert.Contains(NotLicensed, Browser.Text("AutomationForm_XIAError_lblErrorMessage"))
        Assert.Null(Browser.Text("XIAHome_XIAError_lblErrorMessage"))
    End Sub

    <Fact>
    Public Sub CsvFormShowsTheLicenceRefusal()
        Section("AutomationFormCSVNav")
        Assert.Contains(NotLicensed, Browser.Text("AutomationFormCSV_XIAError_lblErrorMessage"))
        Assert.Null(Browser.Text("AutomationFormCSV_panelWrapper"))
    End Sub

    <Fact>
    Public Sub MonitorShowsTheRefusalAndItsCallBackReachesTheServer()
        Dim Monitor As String = Section("AutomationMonitorNav")
        Assert.Contains(NotLicensed, Browser.Text("AutomationMonitor_XIAError_lblErrorMessage"))
        Assert.Contains("var XIAStatusCallBack = {", Monitor)

        ' The monitor's poll: the page posted with the callback's marker answers with the output of
        ' XIAStatusCallBack_Callback alone; here it has no engine to ask (the licence refused it)
        Dim Answer As String = Browser.PostBack("Default.aspx", "", "", "ComponentArtCallBack", "AutomationMonitor$XIAStatusCallBack")
        Assert.Contains("XIAStatusCallBack_Callback", Answer)
        Assert.DoesNotContain("XIANavigation_XIANavMaster", Answer)
    End Sub

    <Fact>
    Public Sub AuditViewerListsAndShowsAnAuditFileOfTheEngine()
        Dim Audit As New AuditLog(Site.SitePath, "XIA\administrator")
        Audit.CreateAuditSection()
        Audit.AuditEvent("Automation Engine", "Automation Started for the pages test", AuditType.Information)
        Audit.SetSectionResult(AuditType.Success)
        Audit.SetOverallResult("Success")

        Section("AuditLogsNav")
        Assert.Equal("XIA\administrator", Browser.Text("XIAAuditViewer_cboUserAccount"))
        Assert.Contains(Path.GetFileNameWithoutExtension(Audit.FilePath), Browser.Text("XIAAuditViewer_cboAuditFile"))
        Assert.Contains("Automation Started for the pages test", Browser.Text("XIAAuditViewer_panelAuditData"))
    End Sub

    <Fact>
    Public Sub ConfigurationShowsTheLicenceStatusAndRefusesAnUnsignedLicence()
        Browser.Get("configuration.aspx?tab=licensing")
        Assert.Equal("False", Browser.Text("lblLicenceStatus"))
        Assert.Contains("<div id=""pgLicences"" style=""display: block;"">", Browser.Page)

        Dim Unsigned As String = Path.Combine(Site.RunPath, "unsigned.lic")
        File.WriteAllText(Unsigned, "<?xml version=""1.0""?><LicenseFile><CustomerName>Pages test</CustomerName></LicenseFile>")
        Browser.PostBack("configuration.aspx", "", "", "UploadLicence", "@" & Unsigned, "btnUploadLicence", "Upload")
        Assert.NotEqual("", Browser.Text("lblUploadLicenceError"))
        Assert.Equal("False", Browser.Text("lblLicenceStatus"))
        Assert.False(File.Exists(Path.Combine(Site.SitePath, "app_data", "licences", "xia.lic")))
        Assert.False(File.Exists(Path.Combine(Site.SitePath, "app_data", "licences", "upload.lic")))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersions()
        Dim About As String = Browser.Get("about.aspx")
        Assert.Equal(HttpStatusCode.OK, Browser.Response.StatusCode)
        Assert.Matches("Server Version</td><td>\d+\.\d+\.\d+\.\d+", About)
        Assert.Matches("Calsanex.XIA.Automation</td><td>\d+\.\d+\.\d+\.\d+", About)
        Assert.Contains("XIA\administrator", About)
    End Sub

End Class

''' <summary>
''' The configuration page's save, on a site of its own: Mono reloads the site when it writes its
''' web.config, and a request to the other tests' site during that reload would be lost
''' </summary>
Public Class ConfigurationSaveTests
    Implements IClassFixture(Of PagesSite)

    Private ReadOnly Site As PagesSite
    Private ReadOnly Browser As Browser

    Public Sub New(ByVal Site As PagesSite)
        Me.Site = Site
        Browser = New Browser(Site.Address)
    End Sub

    <Fact>
    Public Sub ConfigurationShowsAndSavesTheServerSettings()
        Browser.Get("configuration.aspx")
        Assert.Equal("XIA Automation Server", Browser.Text("txtXIADescription"))
        Assert.Contains("<input type=""text"" value=""2525"" maxlength=""5"" name=""txtMailServerPort""", Browser.Page)

        Browser.PostBack("configuration.aspx", "", "", "txtXIADescription", "Pages test server", "txtMailServer", "127.0.0.1",
                         "txtMailServerPort", "2600", "txtMailFrom", "pages@example.test", "btnSave", " Save ")
        Assert.Equal(HttpStatusCode.Found, Browser.Response.StatusCode)
        Assert.Null(Browser.Text("XIAError_lblErrorMessage"))
        Dim Config As New XmlDocument
        Config.Load(Path.Combine(Site.SitePath, "web.config"))
        Assert.Equal("Pages test server", Config.SelectSingleNode("/configuration/appSettings/add[@key='XIADescription']/@value").Value)
        Assert.Equal("2600", Config.SelectSingleNode("/configuration/appSettings/add[@key='MailServerPort']/@value").Value)
        Assert.Equal("pages@example.test", Config.SelectSingleNode("/configuration/appSettings/add[@key='MailServerFrom']/@value").Value)
    End Sub

End Class
