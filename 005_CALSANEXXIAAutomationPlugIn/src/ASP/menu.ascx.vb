' Builds the control's horizontal drop-down menu entirely in code when the framework initializes
' it. FrameworkInitialize calls BuildControlTree, which builds the Menu. Building the Menu
' registers three item looks and then the File, Tools, Install and Help branches, each made by a
' builder that fills a child collection. Items refer to looks only by LookId strings, so those
' strings must match the ids registered in BuildItemLooks. The menu and the Home, Tools,
' Development and Configuration items are also stored in XIADropDown, XIAHome, Tools, Development
' and ToolsConfiguration, which this class does not declare.
Option Strict On
Option Explicit On

Imports CALSANEX.XIA.Automation.PlugIn
Imports ComponentArt.Web.UI
Imports System.Web.HttpContext
Imports System.Web.UI
Imports Unit = System.Web.UI.WebControls.Unit
Imports UnitType = System.Web.UI.WebControls.UnitType

Namespace Global.ASP
Public Class controls_menu_menu_ascx
    Inherits MenuControl

    ''' <summary>
    ''' Shared by every instance of the control; the constructor sets it on the first construction
    ''' only.
    ''' </summary>
    Private Shared initialized As Boolean

    Public Sub New()
        ' Anchors the control to the menu.ascx location, which ASP.NET uses for the control's
        ' template source directory.
        Me.AppRelativeVirtualPath = "~/controls/menu/menu.ascx"
        If Not initialized Then
            initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off ASP.NET's automatic wiring of handlers by name, such as Page_Load,
    ''' for this control.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Look for the four top-level headings; the 2-pixel icon width leaves almost no icon column,
    ''' unlike the 16-pixel column of the default look.
    ''' </summary>
    Private Function BuildTopItemLook() As ItemLook
        Dim look As New ItemLook()
        look.LookId = "TopItemLook"
        look.CssClass = "TopMenuItem"
        look.HoverCssClass = "TopMenuItemHover"
        look.ExpandedCssClass = "TopMenuItemHover"
        look.LeftIconWidth = New Unit(2.0R, UnitType.Pixel)
        look.LabelPaddingLeft = New Unit(10.0R, UnitType.Pixel)
        look.LabelPaddingRight = New Unit(10.0R, UnitType.Pixel)
        look.LabelPaddingTop = New Unit(3.0R, UnitType.Pixel)
        look.LabelPaddingBottom = New Unit(4.0R, UnitType.Pixel)
        Return look
    End Function

    ''' <summary>
    ''' Look used by every item that sets no LookId, through the menu's DefaultItemLookId.
    ''' </summary>
    Private Function BuildDefaultItemLook() As ItemLook
        Dim look As New ItemLook()
        look.LookId = "DefaultItemLook"
        look.CssClass = "MenuItem"
        look.HoverCssClass = "MenuItemHover"
        look.ExpandedCssClass = "MenuItemHover"
        look.LeftIconWidth = New Unit(16.0R, UnitType.Pixel)
        look.LeftIconHeight = New Unit(16.0R, UnitType.Pixel)
        look.LabelPaddingLeft = New Unit(10.0R, UnitType.Pixel)
        look.LabelPaddingRight = New Unit(10.0R, UnitType.Pixel)
        look.LabelPaddingTop = New Unit(3.0R, UnitType.Pixel)
        look.LabelPaddingBottom = New Unit(4.0R, UnitType.Pixel)
        Return look
    End Function

    ''' <summary>
    ''' Only a CSS class is set, so items with this look render as separators with no text or icon.
    ''' </summary>
    Private Function BuildBreakItemLook() As ItemLook
        Dim look As New ItemLook()
        look.LookId = "BreakItem"
        look.CssClass = "MenuBreak"
        Return look
    End Function

    ''' <summary>
    ''' Registers the looks under the ids "TopItemLook", "DefaultItemLook" and "BreakItem"; changing
    ''' an id here requires changing every LookId and the DefaultItemLookId that use it.
    ''' </summary>
    Private Sub BuildItemLooks(ByVal looks As ItemLookCollection)
        Dim topLook As ItemLook = BuildTopItemLook()
        looks.Add(topLook)
        Dim defaultLook As ItemLook = BuildDefaultItemLook()
        looks.Add(defaultLook)
        Dim breakLook As ItemLook = BuildBreakItemLook()
        looks.Add(breakLook)
    End Sub

    Private Function BuildXIAHome() As MenuItem
        Dim item As New MenuItem()
        Me.XIAHome = item
        ' The skin is applied before any property is set, so the values assigned below override
        ' whatever the page's stylesheet theme supplies.
        item.ApplyStyleSheetSkin(Me.Page)
        item.ID = "XIAHome"
        item.Text = "Home"
        ' A bare file name, read against the menu's ImagesBaseUrl of "images/menu".
        item.Look.LeftIconUrl = "home.gif"
        ' Selecting Home posts the page back to the server, unlike the ClientSideCommand items,
        ' which only run script in the browser.
        item.AutoPostBackOnSelect = True
        Return item
    End Function

    Private Sub BuildFileItems(ByVal items As MenuItemCollection)
        Dim homeItem As MenuItem = BuildXIAHome()
        items.Add(homeItem)
    End Sub

    Private Function BuildFileMenu() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "File"
        item.LookId = "TopItemLook"
        BuildFileItems(item.Items)
        Return item
    End Function

    ''' <summary>
    ''' Opens the core web service page in a new browser window without a postback.
    ''' </summary>
    Private Function BuildCoreWebServiceItem() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "XIA Core Web Service"
        item.Look.LeftIconUrl = "webservice.gif"
        item.ClientSideCommand = "window.open('webservice/xiacore.asmx');"
        Return item
    End Function

    Private Function BuildAutomationWebServiceItem() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "XIA Automation Web Service"
        item.Look.LeftIconUrl = "webservice.gif"
        item.ClientSideCommand = "window.open('webservice/XIAAutomation.asmx');"
        Return item
    End Function

    Private Sub BuildDevelopmentItems(ByVal items As MenuItemCollection)
        Dim coreItem As MenuItem = BuildCoreWebServiceItem()
        items.Add(coreItem)
        Dim automationItem As MenuItem = BuildAutomationWebServiceItem()
        items.Add(automationItem)
    End Sub

    ''' <summary>
    ''' Submenu nested inside Tools, so it opens as a third level below the top bar.
    ''' </summary>
    Private Function BuildDevelopment() As MenuItem
        Dim item As New MenuItem()
        Development = item
        item.ApplyStyleSheetSkin(Me.Page)
        item.ID = "Development"
        item.Text = "Development"
        BuildDevelopmentItems(item.Items)
        Return item
    End Function

    ''' <summary>
    ''' Separator between Development and Configuration, styled by the "BreakItem" look.
    ''' </summary>
    Private Function BuildToolsBreak() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.LookId = "BreakItem"
        Return item
    End Function

    Private Function BuildToolsConfiguration() As MenuItem
        Dim item As New MenuItem()
        ' Stored before its properties are set; the reference points to the same object either
        ' way.
        ToolsConfiguration = item
        item.ApplyStyleSheetSkin(Me.Page)
        item.ID = "ToolsConfiguration"
        item.AutoPostBackOnSelect = True
        item.Text = "Configuration"
        item.Look.LeftIconUrl = "options.gif"
        Return item
    End Function

    ''' <summary>
    ''' The order of Add calls is the display order: Development, then the separator, then
    ''' Configuration.
    ''' </summary>
    Private Sub BuildToolsItems(ByVal items As MenuItemCollection)
        Dim developmentItem As MenuItem = BuildDevelopment()
        items.Add(developmentItem)
        Dim breakItem As MenuItem = BuildToolsBreak()
        items.Add(breakItem)
        Dim configurationItem As MenuItem = BuildToolsConfiguration()
        items.Add(configurationItem)
    End Sub

    Private Function BuildTools() As MenuItem
        Dim item As New MenuItem()
        Tools = item
        item.ApplyStyleSheetSkin(Me.Page)
        item.ID = "Tools"
        item.Text = "Tools"
        item.LookId = "TopItemLook"
        BuildToolsItems(item.Items)
        Return item
    End Function

    Private Function BuildInstallClientToolsItem() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "Install XIA Client Tools"
        item.Look.LeftIconUrl = "install.gif"
        ' Opens the installer URL in a separate 5-by-5-pixel named window instead of navigating
        ' the current page.
        item.ClientSideCommand = "window.open('installers/XIAClientTools.msi','InstallClientTools','width=5,height=5');"
        Return item
    End Function

    Private Sub BuildInstallItems(ByVal items As MenuItemCollection)
        Dim clientToolsItem As MenuItem = BuildInstallClientToolsItem()
        items.Add(clientToolsItem)
    End Sub

    Private Function BuildInstallMenu() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "Install"
        item.LookId = "TopItemLook"
        BuildInstallItems(item.Items)
        Return item
    End Function

    ''' <summary>
    ''' Placed first in Help, so a separator appears above About.
    ''' </summary>
    Private Function BuildHelpBreak() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.LookId = "BreakItem"
        Return item
    End Function

    Private Function BuildAboutItem() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "About"
        ' Reusing the window name "AboutXIAServer" means repeated clicks target the same popup
        ' window.
        item.ClientSideCommand = "window.open('about.aspx','AboutXIAServer','menubar=0, resizable=0, scrollbars=0, width=500, height=350');"
        Return item
    End Function

    Private Sub BuildHelpItems(ByVal items As MenuItemCollection)
        Dim breakItem As MenuItem = BuildHelpBreak()
        items.Add(breakItem)
        Dim aboutItem As MenuItem = BuildAboutItem()
        items.Add(aboutItem)
    End Sub

    Private Function BuildHelpMenu() As MenuItem
        Dim item As New MenuItem()
        item.ApplyStyleSheetSkin(Me.Page)
        item.Text = "Help"
        item.LookId = "TopItemLook"
        BuildHelpItems(item.Items)
        Return item
    End Function

    ''' <summary>
    ''' Adds the four top-level branches in their left-to-right order on the horizontal bar.
    ''' </summary>
    Private Sub BuildTopItems(ByVal items As MenuItemCollection)
        Dim fileItem As MenuItem = BuildFileMenu()
        items.Add(fileItem)
        Dim toolsItem As MenuItem = BuildTools()
        items.Add(toolsItem)
        Dim installItem As MenuItem = BuildInstallMenu()
        items.Add(installItem)
        Dim helpItem As MenuItem = BuildHelpMenu()
        items.Add(helpItem)
    End Sub

    ''' <summary>
    ''' Sets the whole menu's behaviour before filling it. Items without a LookId fall back to
    ''' "DefaultItemLook". Groups are spaced 1 pixel apart.
    ''' </summary>
    Private Function BuildXIADropDown() As Menu
        Dim dropDown As New Menu()
        XIADropDown = dropDown
        dropDown.ApplyStyleSheetSkin(Me.Page)
        dropDown.ID = "XIADropDown"
        dropDown.Orientation = GroupOrientation.Horizontal
        dropDown.CssClass = "TopGroup"
        dropDown.DefaultGroupCssClass = "MenuGroup"
        dropDown.DefaultItemLookId = "DefaultItemLook"
        dropDown.DefaultGroupItemSpacing = New Unit(1.0R, UnitType.Pixel)
        dropDown.ImagesBaseUrl = "images/menu"
        ' View state stays on, so the control needs the fixed ID "XIADropDown" set above.
        dropDown.EnableViewState = True
        dropDown.ExpandDelay = 50
        dropDown.CollapseDelay = 200
        ' Top-level groups open on click rather than on hover; the expand delay of 50 is shorter
        ' than the collapse delay of 200, so menus open promptly but close more slowly.
        dropDown.ExpandOnClick = True
        BuildItemLooks(dropDown.ItemLooks)
        BuildTopItems(dropDown.Items)
        Return dropDown
    End Function

    ''' <summary>
    ''' Adds the menu through IParserAccessor, as if it had been parsed from markup, and follows it
    ''' with a line break literal; the menu is the first child.
    ''' </summary>
    Private Sub BuildControlTree(ByVal ctrl As controls_menu_menu_ascx)
        Dim dropDown As Menu = BuildXIADropDown()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(dropDown)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    ''' <summary>
    ''' The base initialization runs first, and the tree is built here so the menu exists before the
    ''' control's Init and before view state is loaded.
    ''' </summary>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
    End Sub

End Class
End Namespace
