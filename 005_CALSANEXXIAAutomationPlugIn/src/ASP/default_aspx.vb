' Builds the control tree for the Default.aspx page at run time: an XHTML document whose head
' holds metadata and style sheets, and whose body holds one form with a header control and a
' ComponentArt splitter. The constructor fills shared state only once: the string resource, the
' file-dependency list and the output-cache settings. FrameworkInitialize then uses that state to
' build a fresh tree for each page instance. Each __BuildControl method creates one control,
' configures it and appends its children through IParserAccessor.AddParsedSubObject in render
' order, so the nesting of the calls mirrors the nesting of the markup. Builders for named
' controls also store the new instance in the member of the same name, so other page code can
' reach it.
Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace Global.ASP

  <System.Runtime.CompilerServices.CompilerGlobalScope()> _
  Public Class default_aspx
    Inherits _Default

    ''' <summary>
    ''' Shared flag that guards the one-time setup in the constructor. Because it is Shared, only
    ''' the first instance of this page type reads the resource and builds the dependency list.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Handle to the page's string resource. FrameworkInitialize hands it to
    ''' SetStringResourcePointer, and CreateResourceBasedLiteralControl later reads its literal text
    ''' from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the source files this page is built from. It is created once and registered
    ''' on every instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object
    ''' <summary>
    ''' Output-cache settings shared by all instances. The value stays Nothing until the first
    ''' constructor call creates it.
    ''' </summary>
    Private Shared __outputCacheSettings As OutputCacheParameters = Nothing

    <DebuggerNonUserCode()> _
    Public Sub New()
      ' The path is set on every instance before the shared setup runs, so each page knows its own
      ' virtual path.
      Me.AppRelativeVirtualPath = "~/Default.aspx"
      ' Only the first constructed instance enters this block. Later instances reuse the shared
      ' values it leaves behind.
      If Not __initialized Then
        __stringResource = Me.ReadStringResource()
        ' In VB the bound given is the upper index, so New String(19) holds 20 entries, indices 0
        ' to 19. Adding a dependency means raising this bound, or the next index assignment throws
        ' IndexOutOfRangeException.
        Dim dependencies As String() = New String(19) {}
        dependencies(0) = "~/controls/menu/menu.ascx"
        dependencies(1) = "~/controls/AutomationFormCSV/AutomationFormCSV.ascx.vb"
        dependencies(2) = "~/Default.aspx"
        dependencies(3) = "~/controls/menu/menu.ascx.vb"
        dependencies(4) = "~/controls/xiahome/xiahome.ascx"
        dependencies(5) = "~/controls/AuditViewer/AuditViewer.ascx.vb"
        dependencies(6) = "~/controls/xiahome/xiahome.ascx.vb"
        dependencies(7) = "~/controls/header/header.ascx.vb"
        dependencies(8) = "~/controls/navbar/navbar.ascx.vb"
        dependencies(9) = "~/controls/header/header.ascx"
        dependencies(10) = "~/controls/error/error.ascx.vb"
        dependencies(11) = "~/controls/error/error.ascx"
        dependencies(12) = "~/controls/AuditViewer/AuditViewer.ascx"
        dependencies(13) = "~/controls/AutomationMonitor/AutomationMonitor.ascx"
        dependencies(14) = "~/controls/AutomationMonitor/AutomationMonitor.ascx.vb"
        dependencies(15) = "~/controls/AutomationFormCSV/AutomationFormCSV.ascx"
        dependencies(16) = "~/controls/AutomationForm/AutomationForm.ascx"
        dependencies(17) = "~/controls/navbar/navbar.ascx"
        dependencies(18) = "~/controls/AutomationForm/AutomationForm.ascx.vb"
        dependencies(19) = "~/Default.aspx.vb"
        ' The flag is set only after every shared value is assigned. An exception before this
        ' point leaves it False, so the next instance retries the setup.
        __fileDependencies = GetWrappedFileDependencies(dependencies)
        __initialized = True
      End If
      ' ScriptTimeout is measured in seconds, so 30000000 lets a request run for about 347 days
      ' (30000000 / 86400). This line runs for every instance, not only inside the one-time block.
      Server.ScriptTimeout = 30000000
      ' The settings are created lazily. Location None means InitOutputCache stores no copy of the
      ' response anywhere, so each request runs the page again.
      If __outputCacheSettings Is Nothing Then
        Dim settings As OutputCacheParameters = New OutputCacheParameters()
        settings.Location = OutputCacheLocation.None
        __outputCacheSettings = settings
      End If
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of handlers by name, such as Page_Load. Page
    ''' events are raised only to handlers attached explicitly, for example with a Handles clause.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
      Get
        Return False
      End Get
    End Property

    ''' <summary>
    ''' Builds the X-UA-Compatible meta element. __BuildControlHead adds it first because Internet
    ''' Explorer honours this header only when it comes early in the head. IE=EmulateIE7 asks it to
    ''' render as IE7 would, including the use of the doctype to choose the mode.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlCompatibilityMeta() As HtmlMeta
      Dim meta As HtmlMeta = New HtmlMeta()
      CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
      ' The http-equiv name is set through IAttributeAccessor, because HtmlMeta exposes only
      ' Content as a typed property here.
      meta.Content = "IE=EmulateIE7"
      Return meta
    End Function

    ''' <summary>
    ''' The title text is added as a parsed literal child, not through a property, so it renders
    ''' verbatim inside the title element.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlTitle() As HtmlTitle
      Dim titleControl As HtmlTitle = New HtmlTitle()
      Dim parser As IParserAccessor = titleControl
      parser.AddParsedSubObject(New LiteralControl("XIA Server - CALSANEX Solutions"))
      Return titleControl
    End Function

    ''' <summary>
    ''' The four style-sheet builders differ only in Href. Their order in __BuildControlHead sets
    ''' the cascade order, so a later sheet overrides equal-weight rules from an earlier one.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlMainCss() As HtmlLink
      Dim link As HtmlLink = New HtmlLink()
      link.Href = "css/calsanex.css"
      CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
      CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
      Return link
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlNavbarCss() As HtmlLink
      Dim link As HtmlLink = New HtmlLink()
      link.Href = "css/navbar.css"
      CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
      CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
      Return link
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlSplitterCss() As HtmlLink
      Dim link As HtmlLink = New HtmlLink()
      link.Href = "css/splitter.css"
      CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
      CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
      Return link
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlMenuCss() As HtmlLink
      Dim link As HtmlLink = New HtmlLink()
      link.Href = "css/menu.css"
      CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
      CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
      Return link
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlPragmaMeta() As HtmlMeta
      Dim meta As HtmlMeta = New HtmlMeta()
      CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "pragma")
      meta.Content = "no-cache"
      Return meta
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlHead() As HtmlHead
      Dim headControl As HtmlHead = New HtmlHead("head")
      Dim compatibilityMeta As HtmlMeta = __BuildControlCompatibilityMeta()
      Dim parser As IParserAccessor = headControl
      parser.AddParsedSubObject(compatibilityMeta)
      Dim titleControl As HtmlTitle = __BuildControlTitle()
      parser.AddParsedSubObject(titleControl)
      Dim mainCss As HtmlLink = __BuildControlMainCss()
      parser.AddParsedSubObject(mainCss)
      Dim navbarCss As HtmlLink = __BuildControlNavbarCss()
      parser.AddParsedSubObject(navbarCss)
      Dim splitterCss As HtmlLink = __BuildControlSplitterCss()
      parser.AddParsedSubObject(splitterCss)
      Dim menuCss As HtmlLink = __BuildControlMenuCss()
      parser.AddParsedSubObject(menuCss)
      Dim pragmaMeta As HtmlMeta = __BuildControlPragmaMeta()
      parser.AddParsedSubObject(pragmaMeta)
      ' The literal text is read from the string resource at the given offset and length. That
      ' only works because FrameworkInitialize sets the resource pointer before building the tree.
      ' The True flag marks the slice as ASCII-only.
      parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6232, 843, True))
      Return headControl
    End Function

    ''' <summary>
    ''' Creates the header user control. It is assigned to XIAHeader before initialisation, so the
    ''' member is set even if later setup fails.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlXIAHeader() As controls_header_header_ascx
      Dim userControl As controls_header_header_ascx = New controls_header_header_ascx()
      XIAHeader = userControl
      ' InitializeAsUserControl ties the control to the hosting page before its ID is set, so the
      ' control joins the page lifecycle like one declared in markup.
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "XIAHeader"
      Return userControl
    End Function

    ''' <summary>
    ''' Builds the left pane of the root group, 220 pixels wide and at least 100. MaxWidth is passed
    ''' as the string attribute "350" rather than a typed value.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlNavigationContentPane() As ComponentArt.Web.UI.SplitterPane
      Dim pane As ComponentArt.Web.UI.SplitterPane = New ComponentArt.Web.UI.SplitterPane()
      NavigationContentPane = pane
      ' The theme's style-sheet skin is applied before any property is set, so the explicit values
      ' below override whatever the skin supplies.
      DirectCast(pane, Control).ApplyStyleSheetSkin(Me)
      pane.ID = "NavigationContentPane"
      ' PaneContentId names the SplitterPaneContent whose ID __BuildControlNavigationContent sets
      ' to the same string. Renaming one without the other breaks that pairing.
      pane.PaneContentId = "NavigationContent"
      pane.Width = New System.Web.UI.WebControls.Unit(220.0R, System.Web.UI.WebControls.UnitType.Pixel)
      pane.MinWidth = 100
      CType(pane, IAttributeAccessor).SetAttribute("MaxWidth", "350")
      pane.CssClass = "SplitterPane"
      Return pane
    End Function

    ''' <summary>
    ''' Builds the single pane of the vertical details group. It is at least 150 high, scrolls when
    ''' its content overflows, and shows the content whose ID is DetailsContent.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlDetailsPane() As ComponentArt.Web.UI.SplitterPane
      Dim pane As ComponentArt.Web.UI.SplitterPane = New ComponentArt.Web.UI.SplitterPane()
      DirectCast(pane, Control).ApplyStyleSheetSkin(Me)
      pane.PaneContentId = "DetailsContent"
      pane.MinHeight = 150
      pane.CssClass = "DetailsPane"
      pane.AllowScrolling = True
      Return pane
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlDetailsPanes(ByVal collection As ComponentArt.Web.UI.SplitterPaneCollection)
      Dim detailsPane As ComponentArt.Web.UI.SplitterPane = __BuildControlDetailsPane()
      collection.Add(detailsPane)
    End Sub

    ''' <summary>
    ''' Builds the vertical group nested in the right-hand pane. Its bar images are 116 wide by 5
    ''' high, the transpose of the root group's 5 by 116, because the bar runs horizontally between
    ''' stacked panes.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlDetailsGroup() As ComponentArt.Web.UI.SplitterPaneGroup
      Dim group As ComponentArt.Web.UI.SplitterPaneGroup = New ComponentArt.Web.UI.SplitterPaneGroup()
      DirectCast(group, Control).ApplyStyleSheetSkin(Me)
      group.Orientation = ComponentArt.Web.UI.SplitterOrientation.Vertical
      group.SplitterBarCollapseImageUrl = "splitter_verCol.gif"
      group.SplitterBarCollapseHoverImageUrl = "splitter_verColHover.gif"
      group.SplitterBarExpandImageUrl = "splitter_verExp.gif"
      group.SplitterBarExpandHoverImageUrl = "splitter_verExpHover.gif"
      group.SplitterBarCollapseImageWidth = 116
      group.SplitterBarCollapseImageHeight = 5
      group.SplitterBarCssClass = "VerticalSplitterBar"
      group.SplitterBarCollapsedCssClass = "CollapsedVerticalSplitterBar"
      group.SplitterBarActiveCssClass = "ActiveSplitterBar"
      group.SplitterBarWidth = 5
      __BuildControlDetailsPanes(group.Panes)
      Return group
    End Function

    ''' <summary>
    ''' Wraps the vertical details group in a pane, so the root group's second slot holds a nested
    ''' group instead of a plain pane.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlDetailsPaneHolder() As ComponentArt.Web.UI.SplitterPane
      Dim pane As ComponentArt.Web.UI.SplitterPane = New ComponentArt.Web.UI.SplitterPane()
      DirectCast(pane, Control).ApplyStyleSheetSkin(Me)
      Dim detailsGroup As ComponentArt.Web.UI.SplitterPaneGroup = __BuildControlDetailsGroup()
      pane.Panes = detailsGroup
      Return pane
    End Function

    ''' <summary>
    ''' Order sets position: the navigation pane is added first and the details holder second. In
    ''' the horizontal root group that puts navigation on the left.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlRootPanes(ByVal collection As ComponentArt.Web.UI.SplitterPaneCollection)
      Dim navigationPane As ComponentArt.Web.UI.SplitterPane = __BuildControlNavigationContentPane()
      collection.Add(navigationPane)
      Dim detailsHolder As ComponentArt.Web.UI.SplitterPane = __BuildControlDetailsPaneHolder()
      collection.Add(detailsHolder)
    End Sub

    ''' <summary>
    ''' Builds the top-level group with Horizontal orientation, laying its two panes side by side
    ''' with a 5-pixel bar between them. The bar collapses through the horizontal image set.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlRootGroup() As ComponentArt.Web.UI.SplitterPaneGroup
      Dim group As ComponentArt.Web.UI.SplitterPaneGroup = New ComponentArt.Web.UI.SplitterPaneGroup()
      DirectCast(group, Control).ApplyStyleSheetSkin(Me)
      group.Orientation = ComponentArt.Web.UI.SplitterOrientation.Horizontal
      group.SplitterBarCollapseImageUrl = "splitter_horCol.gif"
      group.SplitterBarCollapseHoverImageUrl = "splitter_horColHover.gif"
      group.SplitterBarExpandImageUrl = "splitter_horExp.gif"
      group.SplitterBarExpandHoverImageUrl = "splitter_horExpHover.gif"
      group.SplitterBarCollapseImageWidth = 5
      group.SplitterBarCollapseImageHeight = 116
      group.SplitterBarCssClass = "HorizontalSplitterBar"
      group.SplitterBarCollapsedCssClass = "CollapsedHorizontalSplitterBar"
      group.SplitterBarActiveCssClass = "ActiveSplitterBar"
      group.SplitterBarWidth = 5
      __BuildControlRootPanes(group.Panes)
      Return group
    End Function

    ''' <summary>
    ''' Builds the only layout the splitter receives. It holds the root group, which in turn nests
    ''' the details group.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlLayout() As ComponentArt.Web.UI.SplitterLayout
      Dim layout As ComponentArt.Web.UI.SplitterLayout = New ComponentArt.Web.UI.SplitterLayout()
      DirectCast(layout, Control).ApplyStyleSheetSkin(Me)
      Dim rootGroup As ComponentArt.Web.UI.SplitterPaneGroup = __BuildControlRootGroup()
      layout.Panes = rootGroup
      Return layout
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlLayouts(ByVal collection As ComponentArt.Web.UI.SplitterLayoutCollection)
      Dim layout As ComponentArt.Web.UI.SplitterLayout = __BuildControlLayout()
      collection.Add(layout)
    End Sub

    ''' <summary>
    ''' Creates the navigation user control and stores it in XIANavigation.
    ''' __BuildControlNavigationContent then places it inside the left pane content.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlXIANavigation() As controls_navbar_navbar_ascx
      Dim userControl As controls_navbar_navbar_ascx = New controls_navbar_navbar_ascx()
      XIANavigation = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "XIANavigation"
      Return userControl
    End Function

    ''' <summary>
    ''' Its ID, NavigationContent, matches the PaneContentId of the left pane. The literal children
    ''' keep the markup's whitespace and HTML comment around the navigation control.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlNavigationContent() As ComponentArt.Web.UI.SplitterPaneContent
      Dim paneContent As ComponentArt.Web.UI.SplitterPaneContent = New ComponentArt.Web.UI.SplitterPaneContent()
      NavigationContent = paneContent
      DirectCast(paneContent, Control).ApplyStyleSheetSkin(Me)
      DirectCast(paneContent, Control).ID = "NavigationContent"
      Dim parser As IParserAccessor = paneContent
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <!-- The left hand navigation pane -->" & vbCrLf & "                "))
      Dim navigation As controls_navbar_navbar_ascx = __BuildControlXIANavigation()
      parser.AddParsedSubObject(navigation)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
      Return paneContent
    End Function

    ''' <summary>
    ''' Registers no client-side handlers, so the busy dialog keeps the default ClientEvents it was
    ''' created with.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlBusyDialogClientEvents(ByVal clientEvents As ComponentArt.Web.UI.DialogClientEvents)
    End Sub

    ''' <summary>
    ''' Creates the client template with ID content, which the busy dialog names in
    ''' ContentClientTemplateId. The template text is stored as written.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlcontent() As ComponentArt.Web.UI.ClientTemplate
      Dim template As ComponentArt.Web.UI.ClientTemplate = New ComponentArt.Web.UI.ClientTemplate()
      content = template
      DirectCast(template, Control).ID = "content"
      Dim parser As IParserAccessor = template
      ' The part between the ## markers is not evaluated on the server. It is passed through for
      ' the ComponentArt client template to fill in the browser, in this case with the parent
      ' dialog's value.
      parser.AddParsedSubObject(New LiteralControl(vbTab & vbCrLf & _
                                                   "                                <div class=""busyContent"">" & vbCrLf & _
                                                   "                                  <strong>Please Wait:</strong><br />" & vbCrLf & _
                                                   "                                  ## Parent.Value ##" & vbCrLf & _
                                                   "                                </div>" & vbCrLf & _
                                                   "                            "))
      Return template
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlBusyDialogTemplates(ByVal collection As ComponentArt.Web.UI.ClientTemplateCollection)
      Dim template As ComponentArt.Web.UI.ClientTemplate = __BuildControlcontent()
      collection.Add(template)
    End Sub

    ''' <summary>
    ''' Builds a modal dialog centred in the window, masked with the alpha image and drawn over
    ''' windowed objects. Its body comes from the client template named by ContentClientTemplateId,
    ''' added to ClientTemplates just below.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlBusyDialog() As ComponentArt.Web.UI.Dialog
      Dim dialog As ComponentArt.Web.UI.Dialog = New ComponentArt.Web.UI.Dialog()
      BusyDialog = dialog
      DirectCast(dialog, Control).ApplyStyleSheetSkin(Me)
      DirectCast(dialog, Control).ID = "BusyDialog"
      dialog.ModalMaskImage = "images/common/alpha.png"
      dialog.ContentClientTemplateId = "content"
      dialog.Modal = True
      dialog.HeaderCssClass = "BusyHeader"
      dialog.Alignment = ComponentArt.Web.UI.DialogAlignType.MiddleCentre
      dialog.RenderOverWindowedObjects = True
      __BuildControlBusyDialogClientEvents(dialog.ClientEvents)
      __BuildControlBusyDialogTemplates(dialog.ClientTemplates)
      Return dialog
    End Function

    ''' <summary>
    ''' Registers no client-side handlers for the help dialog, matching the busy dialog's empty
    ''' hook.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlHelpDialogClientEvents(ByVal clientEvents As ComponentArt.Web.UI.DialogClientEvents)
    End Sub

    ''' <summary>
    ''' Creates the template with ID helpcontent. Its whole body is a literal read from the string
    ''' resource at the given offset and length, so its text lives in the resource, not in this
    ''' code.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlhelpcontent() As ComponentArt.Web.UI.ClientTemplate
      Dim template As ComponentArt.Web.UI.ClientTemplate = New ComponentArt.Web.UI.ClientTemplate()
      helpcontent = template
      DirectCast(template, Control).ID = "helpcontent"
      Dim parser As IParserAccessor = template
      parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7075, 1187, True))
      Return template
    End Function

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlHelpDialogTemplates(ByVal collection As ComponentArt.Web.UI.ClientTemplateCollection)
      Dim template As ComponentArt.Web.UI.ClientTemplate = __BuildControlhelpcontent()
      collection.Add(template)
    End Sub

    ''' <summary>
    ''' Builds the help dialog with the same settings as the busy dialog, including the BusyHeader
    ''' header class. It differs only in the ID and in the client template it shows.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlHelpDialog() As ComponentArt.Web.UI.Dialog
      Dim dialog As ComponentArt.Web.UI.Dialog = New ComponentArt.Web.UI.Dialog()
      HelpDialog = dialog
      DirectCast(dialog, Control).ApplyStyleSheetSkin(Me)
      DirectCast(dialog, Control).ID = "HelpDialog"
      dialog.ModalMaskImage = "images/common/alpha.png"
      dialog.ContentClientTemplateId = "helpcontent"
      dialog.Modal = True
      dialog.HeaderCssClass = "BusyHeader"
      dialog.Alignment = ComponentArt.Web.UI.DialogAlignType.MiddleCentre
      dialog.RenderOverWindowedObjects = True
      __BuildControlHelpDialogClientEvents(dialog.ClientEvents)
      __BuildControlHelpDialogTemplates(dialog.ClientTemplates)
      Return dialog
    End Function

    ''' <summary>
    ''' Builds the home user control. It is the only content control set visible here, so it is what
    ''' the details area shows first.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlXIAHome() As controls_xiahome_xiahome_ascx
      Dim userControl As controls_xiahome_xiahome_ascx = New controls_xiahome_xiahome_ascx()
      Me.XIAHome = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "XIAHome"
      userControl.Visible = True
      Return userControl
    End Function

    ''' <summary>
    ''' The form, form-CSV, monitor, error and audit-viewer controls are all created with Visible
    ''' False. They are still in the tree and receive lifecycle events, but they render nothing
    ''' until something sets them visible.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlAutomationForm() As controls_automationform_automationform_ascx
      Dim userControl As controls_automationform_automationform_ascx = New controls_automationform_automationform_ascx()
      Me.AutomationForm = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "AutomationForm"
      userControl.Visible = False
      Return userControl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlAutomationFormCSV() As controls_automationformcsv_automationformcsv_ascx
      Dim userControl As controls_automationformcsv_automationformcsv_ascx = New controls_automationformcsv_automationformcsv_ascx()
      Me.AutomationFormCSV = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "AutomationFormCSV"
      userControl.Visible = False
      Return userControl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlAutomationMonitor() As controls_automationmonitor_automationmonitor_ascx
      Dim userControl As controls_automationmonitor_automationmonitor_ascx = New controls_automationmonitor_automationmonitor_ascx()
      Me.AutomationMonitor = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "AutomationMonitor"
      userControl.Visible = False
      Return userControl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlXIAError() As controls_error_error_ascx
      Dim userControl As controls_error_error_ascx = New controls_error_error_ascx()
      XIAError = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "XIAError"
      userControl.Visible = False
      Return userControl
    End Function

    <DebuggerNonUserCode()> _
    Private Function __BuildControlXIAAuditViewer() As controls_auditviewer_auditviewer_ascx
      Dim userControl As controls_auditviewer_auditviewer_ascx = New controls_auditviewer_auditviewer_ascx()
      XIAAuditViewer = userControl
      userControl.InitializeAsUserControl(Me.Page)
      userControl.ID = "XIAAuditViewer"
      userControl.Visible = False
      Return userControl
    End Function

    ''' <summary>
    ''' Builds the right-hand content, matched to the details pane by the ID DetailsContent.
    ''' Children render in the order added: the busy dialog, the help dialog, the home control, then
    ''' the five hidden controls, all inside one div opened and closed by the surrounding literals.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlDetailsContent() As ComponentArt.Web.UI.SplitterPaneContent
      Dim paneContent As ComponentArt.Web.UI.SplitterPaneContent = New ComponentArt.Web.UI.SplitterPaneContent()
      DetailsContent = paneContent
      DirectCast(paneContent, Control).ApplyStyleSheetSkin(Me)
      DirectCast(paneContent, Control).ID = "DetailsContent"
      ' The inline style is written as a raw attribute, so it renders on the content element
      ' exactly as given.
      CType(paneContent, IAttributeAccessor).SetAttribute("style", "border: solid 1px red;")
      Dim parser As IParserAccessor = paneContent
      parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                <div>" & vbCrLf & "                    <!-- Busy Dialog -->" & vbCrLf & "                    "))
      Dim busy As ComponentArt.Web.UI.Dialog = __BuildControlBusyDialog()
      parser.AddParsedSubObject(busy)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    <!-- Help Dialog -->" & vbCrLf & "                    "))
      Dim help As ComponentArt.Web.UI.Dialog = __BuildControlHelpDialog()
      parser.AddParsedSubObject(help)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    <!-- The main content area defaulting to the Home Page -->" & vbCrLf & "                    "))
      Dim home As controls_xiahome_xiahome_ascx = __BuildControlXIAHome()
      parser.AddParsedSubObject(home)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
      Dim automationFormControl As controls_automationform_automationform_ascx = __BuildControlAutomationForm()
      parser.AddParsedSubObject(automationFormControl)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
      Dim automationFormCsvControl As controls_automationformcsv_automationformcsv_ascx = __BuildControlAutomationFormCSV()
      parser.AddParsedSubObject(automationFormCsvControl)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
      Dim monitor As controls_automationmonitor_automationmonitor_ascx = __BuildControlAutomationMonitor()
      parser.AddParsedSubObject(monitor)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
      Dim errorControl As controls_error_error_ascx = __BuildControlXIAError()
      parser.AddParsedSubObject(errorControl)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
      Dim auditViewer As controls_auditviewer_auditviewer_ascx = __BuildControlXIAAuditViewer()
      parser.AddParsedSubObject(auditViewer)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
      Return paneContent
    End Function

    ''' <summary>
    ''' Content order follows pane order: navigation content first, details content second. Each
    ''' entry is tied to its pane by the matching ID.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlSplitterContent(ByVal collection As ComponentArt.Web.UI.SplitterPaneContentCollection)
      Dim navigationPaneContent As ComponentArt.Web.UI.SplitterPaneContent = __BuildControlNavigationContent()
      collection.Add(navigationPaneContent)
      Dim detailsPaneContent As ComponentArt.Web.UI.SplitterPaneContent = __BuildControlDetailsContent()
      collection.Add(detailsPaneContent)
    End Sub

    ''' <summary>
    ''' Builds the splitter that fills the form's height and width, and stores it in SplitterMaster.
    ''' Layouts are filled before Content, so both collections are complete before the splitter
    ''' joins the form.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlSplitterMaster() As ComponentArt.Web.UI.Splitter
      Dim splitter As ComponentArt.Web.UI.Splitter = New ComponentArt.Web.UI.Splitter()
      SplitterMaster = splitter
      DirectCast(splitter, Control).ApplyStyleSheetSkin(Me)
      DirectCast(splitter, Control).ID = "SplitterMaster"
      splitter.FillHeight = True
      splitter.FillWidth = True
      ' Splitter images such as splitter_horCol.gif are given as bare file names and resolve
      ' against this base folder.
      splitter.ImagesBaseUrl = "images/splitter"
      __BuildControlLayouts(splitter.Layouts)
      __BuildControlSplitterContent(splitter.Content)
      Return splitter
    End Function

    ''' <summary>
    ''' Builds the single server form and stores it in frmMaster. It holds the header first and the
    ''' splitter after it, with literals keeping the markup's comments and whitespace between them.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Function __BuildControlfrmMaster() As HtmlForm
      Dim formControl As HtmlForm = New HtmlForm()
      frmMaster = formControl
      formControl.ID = "frmMaster"
      Dim parser As IParserAccessor = formControl
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        <!-- Header -->" & vbCrLf & "        "))
      Dim header As controls_header_header_ascx = __BuildControlXIAHeader()
      parser.AddParsedSubObject(header)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          " & vbCrLf & "        <!-- The main layout Splitter -->          " & vbCrLf & "        "))
      Dim splitter As ComponentArt.Web.UI.Splitter = __BuildControlSplitterMaster()
      parser.AddParsedSubObject(splitter)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "    "))
      Return formControl
    End Function

    ''' <summary>
    ''' Builds the whole page in order: doctype and opening html literal, head, body literal, form,
    ''' then the closing tags. The surrounding markup is literal text, so only the head and form are
    ''' server controls.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As default_aspx)
      ' Culture is set before any child control is created, so controls built below see the
      ' request's culture.
      InitializeCulture()
      Dim parser As IParserAccessor = __ctrl
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & _
                                                   "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & _
                                                   "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & vbCrLf))
      Dim headControl As HtmlHead = __BuildControlHead()
      parser.AddParsedSubObject(headControl)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & vbCrLf & "    "))
      Dim formControl As HtmlForm = __BuildControlfrmMaster()
      parser.AddParsedSubObject(formControl)
      parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' Runs when the page is set up, before the lifecycle events. The order matters: the resource
    ''' pointer has to exist before the tree is built, because head and help-template literals read
    ''' from it.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
      MyBase.FrameworkInitialize()
      ' Points this instance at the shared string resource from offset 0.
      ' CreateResourceBasedLiteralControl offsets are counted from here.
      Me.SetStringResourcePointer(__stringResource, 0)
      __BuildControlTree(Me)
      ' Registers the 20 source files, so a change to any of them makes ASP.NET rebuild the page.
      AddWrappedFileDependencies(__fileDependencies)
      ' Applies the shared settings with Location None, which turns off output caching for this
      ' page.
      InitOutputCache(__outputCacheSettings)
      ' Marks the request for validation, so potentially dangerous input in the form, query string
      ' or cookies raises an exception when the page first reads it.
      Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' Returns a fixed value, so every instance of this page type reports the same hash. ASP.NET
    ''' folds this hash into view-state validation, so changing it rejects view state posted from
    ''' pages rendered before the change.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
      Return 721816817
    End Function

    ''' <summary>
    ''' Passes the request straight to the base page, which drives the full page lifecycle,
    ''' including FrameworkInitialize above.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
      MyBase.ProcessRequest(context)
    End Sub

  End Class

End Namespace
