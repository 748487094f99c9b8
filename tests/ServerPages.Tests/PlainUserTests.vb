Imports System.IO
Imports CALSANEX.XIA.Automation.PlugIn
Imports Xunit

''' <summary>The site with a plain user (no XIA admin) signed in</summary>
Public Class PlainUserSite
    Inherits PagesSite

    Public Sub New()
        SignInAs("XIA\plainuser", False)
    End Sub
End Class

''' <summary>
''' The pages as a plain user sees them: no configuration, and only the user's own audit files
''' </summary>
Public Class PlainUserTests
    Implements IClassFixture(Of PlainUserSite)

    Private ReadOnly Site As PlainUserSite
    Private ReadOnly Browser As Browser

    Public Sub New(ByVal Site As PlainUserSite)
        Me.Site = Site
        Browser = New Browser(Site.Address)
    End Sub

    <Fact>
    Public Sub PlainUserHasNoConfigurationAndIsRefusedIt()
        Assert.DoesNotContain("&#39;ToolsConfiguration&#39;", Browser.Get("Default.aspx"))
        Assert.Contains("XIA\plainuser@", Browser.Text("XIAHeader_lblAccountInfo"))

        Browser.Get("configuration.aspx")
        Assert.Null(Browser.Text("panelWrapper"))
        Assert.Contains("Admin", Browser.Text("XIAError_lblErrorMessage"))
    End Sub

    <Fact>
    Public Sub PlainUserSeesOnlyTheirOwnAuditFiles()
        For Each User As String In {"XIA\plainuser", "XIA\otheruser"}
            Dim Audit As New AuditLog(Site.SitePath, User)
            Audit.CreateAuditSection()
            Audit.AuditEvent("Automation Engine", "Automation Started for " & User, AuditType.Information)
            Audit.SetOverallResult("Success")
        Next

        Browser.Get("Default.aspx")
        Browser.PostBack("Default.aspx", "XIANavigation$XIANavMaster", "AuditLogsNav")
        Assert.Equal("XIA\plainuser", Browser.Text("XIAAuditViewer_cboUserAccount"))
        Assert.Matches("<select name=""XIAAuditViewer\$cboUserAccount""[^>]* class=""aspNetDisabled""", Browser.Page)
        Assert.Contains("Automation Started for XIA\plainuser", Browser.Text("XIAAuditViewer_panelAuditData"))
        Assert.DoesNotContain("otheruser", Browser.Page)
    End Sub

End Class
