' Builds the navigation bar user control's child controls in code: an inline script, then a
' ComponentArt NavBar with two expanded top-level groups, "My XIA" and "My Tasks", whose action
' items all render through one shared server template. FrameworkInitialize calls BuildControlTree,
' which calls BuildXIANavMaster; that method fills in the bar's item looks, client event, server
' templates and root items, in that order. Each builder stores the control it creates in the
' member of the same name, which the NavBar code uses to handle and set selection. Action items
' carry ActionImage, ActionTitle and ActionText attributes, which DataBindActionLiteral reads at
' data-binding time and splices into the template's HTML fragments.
Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class controls_navbar_navbar_ascx
        Inherits NavBar

        ''' <summary>
        ''' Shared by all instances, so it becomes True on the first construction in the application
        ''' domain and stays True.
        ''' </summary>
        Private Shared initialized As Boolean

        Public Sub New()
            ' Records the markup path this control corresponds to; ASP.NET derives the control's
            ' template source directory from this app-relative path.
            Me.AppRelativeVirtualPath = "~/controls/navbar/navbar.ascx"
            If Not initialized Then
                initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' False means handlers are not wired up automatically by method name; events are
                ' hooked explicitly, as with the Handles clause on XIANavMaster_ItemSelected.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Look for the two group headers, matched by the "TopItemLook" string that BuildMyXIA and
        ''' BuildMyTasks set as LookId and SelectedLookId. The bar switches between the collapsed
        ''' and expanded icons as a group opens and closes.
        ''' </summary>
        Private Function BuildTopItemLook() As ComponentArt.Web.UI.ItemLook
            Dim look As New ComponentArt.Web.UI.ItemLook()
            look.LookId = "TopItemLook"
            look.CssClass = "TopItem"
            look.LeftIconUrl = "topItem_exp.gif"
            look.ExpandedLeftIconUrl = "topItem_col.gif"
            look.LeftIconWidth = New Unit(18.0, UnitType.Pixel)
            look.LeftIconHeight = New Unit(23.0, UnitType.Pixel)
            Return look
        End Function

        ''' <summary>
        ''' Applied to every item without its own LookId, because BuildXIANavMaster names
        ''' "ActionLook" as the bar's DefaultItemLookId.
        ''' </summary>
        Private Function BuildActionLook() As ComponentArt.Web.UI.ItemLook
            Dim look As New ComponentArt.Web.UI.ItemLook()
            look.LookId = "ActionLook"
            look.CssClass = "Action"
            Return look
        End Function

        ''' <summary>
        ''' Used for the selected action item through the bar's DefaultSelectedItemLookId.
        ''' </summary>
        Private Function BuildSelectedActionLook() As ComponentArt.Web.UI.ItemLook
            Dim look As New ComponentArt.Web.UI.ItemLook()
            look.LookId = "SelectedActionLook"
            look.CssClass = "ActionSelected"
            Return look
        End Function

        ''' <summary>
        ''' Items refer to looks only by LookId string, so a renamed LookId here is not caught at
        ''' compile time and leaves items without that look.
        ''' </summary>
        Private Sub BuildItemLooks(ByVal looks As ComponentArt.Web.UI.ItemLookCollection)
            looks.Add(BuildTopItemLook())
            looks.Add(BuildActionLook())
            looks.Add(BuildSelectedActionLook())
        End Sub

        ''' <summary>
        ''' The handler name must match the JavaScript function XIANavSelect that BuildControlTree
        ''' writes into the page ahead of the bar.
        ''' </summary>
        Private Function BuildSelectEvent() As ComponentArt.Web.UI.ClientEvent
            Dim clientEvent As New ComponentArt.Web.UI.ClientEvent()
            clientEvent.EventHandler = "XIANavSelect"
            Return clientEvent
        End Function

        Private Sub BuildClientEvents(ByVal clientEvents As ComponentArt.Web.UI.NavBarClientEvents)
            clientEvents.ItemSelect = BuildSelectEvent()
        End Sub

        ''' <summary>
        ''' Four static fragments are interleaved with three data-bound slots: static 0, image file
        ''' name, static 1, title, static 2, detail text, static 3. For the home item, slot 0
        ''' receives "home.gif", so the image renders as src="images/navbar/home.gif".
        ''' </summary>
        Private Function BuildActionLiteral() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(4, 3)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "            <table cellspacing=""0"" cellpadding=""2"" border=""0"" width=""100%"" style=""cursor: pointer; cursor: hand;"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td width=""20"" style=""width: 20px;""><img src=""images/navbar/")
            literal.SetStaticString(1, """ border=""0""></td>" & vbCrLf & "                    <td class=""ActionTitle"">")
            literal.SetStaticString(2, vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td width=""20"" class=""ActionDetails"">&nbsp;</td>" & vbCrLf & "                    <td class=""ActionDetails"">")
            literal.SetStaticString(3, "</td>" & vbCrLf & "                </tr>" & vbCrLf & "              </table>" & vbCrLf & "          ")
            ' The bound slots stay empty until this handler runs during data binding of each
            ' template instance.
            AddHandler literal.DataBinding, AddressOf DataBindActionLiteral
            Return literal
        End Function

        ''' <summary>
        ''' The literal's BindingContainer is the NavigationTemplateContainer for the item being
        ''' rendered, so each instance reads its own item's attributes. All three attributes are
        ''' read unconditionally, so every item that uses the XIAAction template sets ActionImage,
        ''' ActionTitle and ActionText.
        ''' </summary>
        Public Sub DataBindActionLiteral(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As ComponentArt.Web.UI.NavigationTemplateContainer = CType(literal.BindingContainer, ComponentArt.Web.UI.NavigationTemplateContainer)
            literal.SetDataBoundString(0, Convert.ToString(container.Attributes("ActionImage").ToString(), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(container.Attributes("ActionTitle").ToString(), System.Globalization.CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(container.Attributes("ActionText").ToString(), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Called once for each template instance, so every action item gets its own literal and
        ''' its own DataBinding handler.
        ''' </summary>
        Private Sub BuildActionTemplate(ByVal container As Control)
            Dim literal As DataBoundLiteralControl = BuildActionLiteral()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(literal)
        End Sub

        ''' <summary>
        ''' The ID "XIAAction" is the key that each action item's ServerTemplateId refers to; the
        ''' two strings must stay identical.
        ''' </summary>
        Private Function BuildXIAAction() As ComponentArt.Web.UI.NavigationCustomTemplate
            Dim template As New ComponentArt.Web.UI.NavigationCustomTemplate()
            XIAAction = template
            template.ApplyStyleSheetSkin(Me.Page)
            template.Template = New CompiledTemplateBuilder(AddressOf BuildActionTemplate)
            template.ID = "XIAAction"
            Return template
        End Function

        Private Sub BuildServerTemplates(ByVal templates As ComponentArt.Web.UI.NavigationCustomTemplateCollection)
            templates.Add(BuildXIAAction())
        End Sub

        ''' <summary>
        ''' The Text value is not what the template shows; the visible content comes from the three
        ''' attributes. AutoPostBackOnSelect makes a selection post back, so the server-side
        ''' ItemSelected handler in NavBar runs and maps the "XIAHomeNav" ID to
        ''' NavigationItem.XIAHome.
        ''' </summary>
        Private Function BuildXIAHomeNav() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            XIAHomeNav = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "XIAHomeNav"
            item.Text = "Welcome to XIA"
            item.ServerTemplateId = "XIAAction"
            Dim accessor As IAttributeAccessor = item
            accessor.SetAttribute("ActionImage", "home.gif")
            accessor.SetAttribute("ActionTitle", "XIA Home")
            accessor.SetAttribute("ActionText", "Welcome to XIA Server")
            item.AutoPostBackOnSelect = True
            Return item
        End Function

        Private Sub BuildMyXIAItems(ByVal items As ComponentArt.Web.UI.NavBarItemCollection)
            items.Add(BuildXIAHomeNav())
        End Sub

        ''' <summary>
        ''' The same look is used for the normal and selected states, so the header does not change
        ''' appearance when selected. Expanded shows the home item without a click.
        ''' </summary>
        Private Function BuildMyXIA() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            MyXIA = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "MyXIA"
            item.Text = "My XIA"
            item.LookId = "TopItemLook"
            item.SelectedLookId = "TopItemLook"
            item.Expanded = True
            BuildMyXIAItems(item.Items)
            Return item
        End Function

        ''' <summary>
        ''' Text is left empty because the template renders the title and detail text from the
        ''' attributes below.
        ''' </summary>
        Private Function BuildAutomationFormNav() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            AutomationFormNav = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "AutomationFormNav"
            item.Text = ""
            item.ServerTemplateId = "XIAAction"
            Dim accessor As IAttributeAccessor = item
            accessor.SetAttribute("ActionImage", "form.gif")
            accessor.SetAttribute("ActionTitle", "Automation Forms")
            accessor.SetAttribute("ActionText", "Perform Automation Tasks using a Form")
            item.AutoPostBackOnSelect = True
            Return item
        End Function

        Private Function BuildAutomationFormCSVNav() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            AutomationFormCSVNav = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "AutomationFormCSVNav"
            item.Text = ""
            item.ServerTemplateId = "XIAAction"
            Dim accessor As IAttributeAccessor = item
            accessor.SetAttribute("ActionImage", "csv.gif")
            accessor.SetAttribute("ActionTitle", "CSV Input")
            accessor.SetAttribute("ActionText", "Perform many Automation Tasks using a CSV File")
            item.AutoPostBackOnSelect = True
            Return item
        End Function

        Private Function BuildAutomationMonitorNav() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            AutomationMonitorNav = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "AutomationMonitorNav"
            item.Text = ""
            item.ServerTemplateId = "XIAAction"
            Dim accessor As IAttributeAccessor = item
            accessor.SetAttribute("ActionImage", "monitor.gif")
            accessor.SetAttribute("ActionTitle", "Automation Monitor")
            accessor.SetAttribute("ActionText", "View and control automation tasks currently running")
            item.AutoPostBackOnSelect = True
            Return item
        End Function

        Private Function BuildAuditLogsNav() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            AuditLogsNav = item
            item.ApplyStyleSheetSkin(Me.Page)
            item.ID = "AuditLogsNav"
            item.Text = ""
            item.ServerTemplateId = "XIAAction"
            Dim accessor As IAttributeAccessor = item
            accessor.SetAttribute("ActionImage", "report.gif")
            accessor.SetAttribute("ActionTitle", "Audit Logs")
            accessor.SetAttribute("ActionText", "View the Automation Audit Logs")
            item.AutoPostBackOnSelect = True
            Return item
        End Function

        ''' <summary>
        ''' Sets the display order. NavBar maps a selection by item ID, not by position, so this
        ''' order can differ from the NavigationItem enum's order, where AuditLogs precedes
        ''' AutomationMonitor.
        ''' </summary>
        Private Sub BuildMyTasksItems(ByVal items As ComponentArt.Web.UI.NavBarItemCollection)
            items.Add(BuildAutomationFormNav())
            items.Add(BuildAutomationFormCSVNav())
            items.Add(BuildAutomationMonitorNav())
            items.Add(BuildAuditLogsNav())
        End Sub

        ''' <summary>
        ''' Unlike MyXIA, this group gets no ID and is not stored in a member.
        ''' </summary>
        Private Function BuildMyTasks() As ComponentArt.Web.UI.NavBarItem
            Dim item As New ComponentArt.Web.UI.NavBarItem()
            item.ApplyStyleSheetSkin(Me.Page)
            item.Text = "My Tasks"
            item.LookId = "TopItemLook"
            item.SelectedLookId = "TopItemLook"
            item.Expanded = True
            BuildMyTasksItems(item.Items)
            Return item
        End Function

        Private Sub BuildRootItems(ByVal items As ComponentArt.Web.UI.NavBarItemCollection)
            items.Add(BuildMyXIA())
            items.Add(BuildMyTasks())
        End Sub

        ''' <summary>
        ''' The bar is fixed at 333 pixels high with one pixel between items. Looks, the client
        ''' event and server templates are registered before the items that refer to them by ID.
        ''' </summary>
        Private Function BuildXIANavMaster() As ComponentArt.Web.UI.NavBar
            Dim bar As New ComponentArt.Web.UI.NavBar()
            XIANavMaster = bar
            bar.ApplyStyleSheetSkin(Me.Page)
            bar.ID = "XIANavMaster"
            bar.Height = New Unit(333.0, UnitType.Pixel)
            bar.DefaultItemSpacing = 1
            bar.DefaultItemLookId = "ActionLook"
            bar.DefaultSelectedItemLookId = "SelectedActionLook"
            bar.KeyboardEnabled = True
            bar.ImagesBaseUrl = "images/navbar"
            BuildItemLooks(bar.ItemLooks)
            BuildClientEvents(bar.ClientEvents)
            BuildServerTemplates(bar.ServerTemplates)
            BuildRootItems(bar.Items)
            Return bar
        End Function

        ''' <summary>
        ''' The script literal is added before the bar, so XIANavSelect is already defined in the
        ''' page by the time the bar's markup appears.
        ''' </summary>
        Private Sub BuildControlTree(ByVal ctrl As controls_navbar_navbar_ascx)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<script language=""javascript"" type=""text/javascript"">" & vbCrLf & "    function XIANavSelect(sender, eventArgs) " & vbCrLf & "    {" & vbCrLf & "        //ShowBusy('Loading Section',false);    " & vbCrLf & "    }" & vbCrLf & "</script>" & vbCrLf & vbCrLf))
            Dim bar As ComponentArt.Web.UI.NavBar = BuildXIANavMaster()
            parser.AddParsedSubObject(bar)
        End Sub

        ''' <summary>
        ''' The base initialization runs first, then the tree is built, so the bar and item members
        ''' exist before Init and before the NavBar handlers use them.
        ''' </summary>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            BuildControlTree(Me)
        End Sub

    End Class

End Namespace
