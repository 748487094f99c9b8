' Drives the navigation menu user control. On each load it loads the server configuration and
' shows the configuration menu item only when XIACore reports the user as an XIA admin. When an
' item is selected, its ID picks the page to redirect to.
Imports System.Web.UI
Imports ComponentArt.Web.UI
Imports CALSANEX.XIA.Exchange
Imports System.DirectoryServices.AccountManagement

Public Class MenuControl
    Inherits System.Web.UI.UserControl

#Region "    'Declarations / Initialization'"

    Protected WithEvents XIAHome As Global.ComponentArt.Web.UI.MenuItem
    Protected WithEvents Development As Global.ComponentArt.Web.UI.MenuItem
    Protected WithEvents ToolsConfiguration As Global.ComponentArt.Web.UI.MenuItem
    Protected WithEvents Tools As Global.ComponentArt.Web.UI.MenuItem
    Protected WithEvents XIADropDown As Global.ComponentArt.Web.UI.Menu

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    'Core Object
    Private XIACore As New XIACore


#End Region

#Region "    'Page Event Handlers'"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ''Look through the core XIA Settings for any recent Configuration Options


        Dim objXIAServerConfiguration As New XIAServerConfiguration
        objXIAServerConfiguration.LoadConfiguration()
        ' Runs on every request, postbacks included, so the item's visibility follows the current
        ' admin check each time.
        ToolsConfiguration.Visible = XIACore.GET_ISXIAAdmin()
    End Sub


#End Region

#Region "    'General Form'"

    Protected Sub XIADropDown_ItemSelected(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.MenuItemEventArgs) Handles XIADropDown.ItemSelected
        ' Only the home and configuration items redirect. Any other selected ID falls through, and
        ' the page renders normally.
        Select Case e.Item.ID
            Case "XIAHome"
                Response.Redirect("default.aspx")
            Case "ToolsConfiguration"
                Response.Redirect("configuration.aspx")
        End Select
    End Sub

#End Region

End Class
