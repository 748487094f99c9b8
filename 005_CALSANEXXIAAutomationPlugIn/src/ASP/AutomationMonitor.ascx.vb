' Builds the fixed control tree of an automation monitor user control. The tree holds a wrapper
' panel with a header image, a notes panel with a monitoring checkbox and two abort controls, and
' a table of status labels, followed by a hidden error control and a ComponentArt CallBack. Each
' builder stores its control in the matching field inherited from AutomationMonitor, so the base
' class can read and change imgMonitor, chkMonitoring, lblLastUpdate and the rest.
' FrameworkInitialize sets the shared string resource first and then calls __BuildControlTree,
' which calls each builder in turn. The order of AddParsedSubObject calls is the order in which
' the markup renders.
Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_automationmonitor_automationmonitor_ascx
    Inherits AutomationMonitor

    ''' <summary>
    ''' Shared across every instance of the control in the application, so the string resource is
    ''' read only by the first instance constructed.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the resource returned by ReadStringResource; FrameworkInitialize hands it to
    ''' SetStringResourcePointer so CreateResourceBasedLiteralControl can slice literal markup out
    ''' of it.
    ''' </summary>
    Private Shared __stringResource As Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' Sets the virtual path the control reports as its own, which is used to resolve
        ' app-relative URLs such as the "~/images/..." paths below.
        Me.AppRelativeVirtualPath = "~/controls/AutomationMonitor/AutomationMonitor.ascx"
        ' Only the first construction reads the resource; later instances reuse the cached object
        ' and skip the read.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            __initialized = True
        End If
    End Sub

    'disable control auto-event wiring
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' With automatic event wiring off, handlers named like Page_Load are not hooked up by
            ' name, so any handlers in the base class must be wired explicitly.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Creates the monitor icon shown inside panelImageWrapper.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgMonitor() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As New Global.System.Web.UI.WebControls.Image
        Me.imgMonitor = ctrl
        ' The theme skin is applied before any property is set, so the explicit ID, ImageUrl and
        ' attributes below override whatever the skin sets.
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgMonitor"
        ctrl.ImageUrl = "~/images/common/monitor.png"
        ctrl.ToolTip = "Monitor Icon"
        ' "align" and "style" are not Image properties here, so they go through IAttributeAccessor
        ' and are written out as raw HTML attributes.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("align", "absMiddle")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the monitor icon in a panel, with whitespace literals on either side of it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelImageWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelImageWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelImageWrapper"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Dim child1 As Global.System.Web.UI.WebControls.Image = Me.__BuildControlimgMonitor()
        parser.AddParsedSubObject(child1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the monitoring checkbox, which starts checked on every request.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlchkMonitoring() As Global.System.Web.UI.WebControls.CheckBox
        Dim ctrl As New Global.System.Web.UI.WebControls.CheckBox
        Me.chkMonitoring = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "chkMonitoring"
        ctrl.Text = "Monitor Status"
        ctrl.Checked = True
        ' The OnClick attribute renders as a client-side onclick handler calling
        ' ToggleMonitoring(), so toggling runs in the browser.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("OnClick", "ToggleMonitoring()")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the image form of the abort control; lnkbAbort below offers the same action as text
    ''' with the same prompt.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgbAbort() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As New Global.System.Web.UI.WebControls.ImageButton
        Me.imgbAbort = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgbAbort"
        ctrl.ImageUrl = "~/images/common/action.gif"
        ctrl.ImageAlign = Global.System.Web.UI.WebControls.ImageAlign.AbsMiddle
        ' If the user cancels the confirm box, the handler returns false and the click does not
        ' post back; only a confirmed click reaches the server.
        ctrl.OnClientClick = "return confirm('Are you sure you wish to abort any automation tasks in Progress?');"
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllnkbAbort() As Global.System.Web.UI.WebControls.LinkButton
        Dim ctrl As New Global.System.Web.UI.WebControls.LinkButton
        Me.lnkbAbort = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lnkbAbort"
        ctrl.Text = "Abort Automation Task(s)"
        ctrl.OnClientClick = "return confirm('Are you sure you wish to abort any automation tasks in Progress?');"
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts empty so nothing shows until code sets an abort error message.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblAbortError() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblAbortError = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblAbortError"
        ctrl.Text = ""
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "color: #444444; size: 10px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the explanatory fieldset: a resource-based text block, then the checkbox, the image
    ''' and link abort buttons, and the abort error label, separated by line breaks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelAutomationNotes() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelAutomationNotes = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelAutomationNotes"
        ' GroupingText makes the panel render as a fieldset with this text as its legend.
        ctrl.GroupingText = "<strong>About Automation Monitor</strong>"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-bottom: 10px; width: 80%; padding-left:10px;")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        ' Takes 291 characters of the shared resource starting at offset 529; the next resource
        ' slice, in panelWrapper, begins at 529 + 291 = 820.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(529, 291, True))
        Dim child1 As Global.System.Web.UI.WebControls.CheckBox = Me.__BuildControlchkMonitoring()
        parser.AddParsedSubObject(child1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br /><br />" & vbCrLf & "            "))
        Dim child2 As Global.System.Web.UI.WebControls.ImageButton = Me.__BuildControlimgbAbort()
        parser.AddParsedSubObject(child2)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim child3 As Global.System.Web.UI.WebControls.LinkButton = Me.__BuildControllnkbAbort()
        parser.AddParsedSubObject(child3)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "            "))
        Dim child4 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblAbortError()
        parser.AddParsedSubObject(child4)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    ''' <summary>
    ''' Starts with placeholder text until the status is filled in.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblLastUpdate() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblLastUpdate = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblLastUpdate"
        ctrl.Text = "Please Wait..."
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblAccount() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblAccount"
        ctrl.Text = "-"
        ' View state is off for this label, so its text is not carried across postbacks; each
        ' request it starts again at "-" unless code sets it.
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblServiceAccount() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblServiceAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblServiceAccount"
        ctrl.Text = "-"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblInProgress() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblInProgress = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblInProgress"
        ctrl.Text = "-"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Like the other status labels, this one starts with placeholder text and keeps no view state
    ''' between requests.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblProgressPercent() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblProgressPercent = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblProgressPercent"
        ctrl.Text = "Please Wait..."
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblCurrentAction() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblCurrentAction = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblCurrentAction"
        ctrl.Text = "Please Wait..."
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblTaskTotal() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblTaskTotal = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblTaskTotal"
        ctrl.Text = "-"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblTaskSuccess() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblTaskSuccess = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblTaskSuccess"
        ctrl.Text = "-"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllblTaskFailure() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        Me.lblTaskFailure = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "lblTaskFailure"
        ctrl.Text = "-"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the main content panel; the literal pieces between the labels form the table rows, so
    ''' each label lands in the cell after its row header.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelWrapper"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 60%")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        ' The resource slices are contiguous: 820 + 3101 = 3921, 3921 + 285 = 4206, 4206 + 410 =
        ' 4616 and 4616 + 356 = 4972, each call starting where the one before ended.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(820, 3101, True))
        ' The image wrapper sits inside the header table markup that the preceding resource slice
        ' opens.
        Dim child1 As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelImageWrapper()
        parser.AddParsedSubObject(child1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "                <strong>XIA Server Automation Monitor</strong><br />" & vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    <!-- About Automation Monitor -->" & vbCrLf & "    "))
        Dim child2 As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelAutomationNotes()
        parser.AddParsedSubObject(child2)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3921, 285, True))
        Dim child3 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblLastUpdate()
        parser.AddParsedSubObject(child3)
        ' Each literal closes the previous label's cell and opens the next row, so a label and its
        ' row header stay together in this order.
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            <tr><th style=""text-align: left;"">User Account</th><td>"))
        Dim child4 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblAccount()
        parser.AddParsedSubObject(child4)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            <tr><th style=""text-align: left;"">Service Account</th><td>"))
        Dim child5 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblServiceAccount()
        parser.AddParsedSubObject(child5)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            <tr><th style=""text-align: left;"">In Progress</th><td>"))
        Dim child6 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblInProgress()
        parser.AddParsedSubObject(child6)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4206, 410, True))
        Dim child7 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblProgressPercent()
        parser.AddParsedSubObject(child7)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr><th style=""text-align: left; height: 75px; vertical-align: top;"">Last Action</th><td style=""vertical-align: top; height: 75px;"">"))
        Dim child8 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblCurrentAction()
        parser.AddParsedSubObject(child8)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4616, 356, True))
        Dim child9 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblTaskTotal()
        parser.AddParsedSubObject(child9)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td>"))
        Dim child10 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblTaskSuccess()
        parser.AddParsedSubObject(child10)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td>" & vbCrLf & "                <td>"))
        Dim child11 As Global.System.Web.UI.WebControls.Label = Me.__BuildControllblTaskFailure()
        parser.AddParsedSubObject(child11)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        " & vbCrLf & "        " & vbCrLf & "    </div>" & vbCrLf & "   " & vbCrLf & vbCrLf))
        Return ctrl
    End Function

    ''' <summary>
    ''' The error control is itself a user control, so it is set up with InitializeAsUserControl
    ''' rather than by applying a skin.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlXIAError() As controls_error_error_ascx
        Dim ctrl As New controls_error_error_ascx
        Me.XIAError = ctrl
        ctrl.InitializeAsUserControl(Page)
        ctrl.ID = "XIAError"
        ' Hidden by default; it is not rendered until code makes it visible.
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Names the client-side script function that runs when a callback request fails.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control3() As Global.ComponentArt.Web.UI.ClientEvent
        Dim ctrl As New Global.ComponentArt.Web.UI.ClientEvent
        ctrl.EventHandler = "XIAStatusCallBack_onCallbackError"
        Return ctrl
    End Function

    ''' <summary>
    ''' Attaches that error handler to the CallBack's client events collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.ComponentArt.Web.UI.CallBackClientEvents)
        Dim ctrl As Global.ComponentArt.Web.UI.ClientEvent = Me.__BuildControl__control3()
        __ctrl.CallbackError = ctrl
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlXIAStatusCallBack() As Global.ComponentArt.Web.UI.CallBack
        Dim ctrl As New Global.ComponentArt.Web.UI.CallBack
        Me.XIAStatusCallBack = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ' PostState makes each callback request carry the page's form state, so server code
        ' handling the callback can read current control values.
        ctrl.PostState = True
        ctrl.ID = "XIAStatusCallBack"
        ' Callback results are not cached, so each callback fetches fresh status rather than
        ' reusing an earlier response.
        ctrl.CacheContent = False
        Me.__BuildControl__control2(ctrl.ClientEvents)
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the three top-level children to this control in render order: the content panel, the
    ''' hidden error control, then the CallBack, with markup literals between them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_automationmonitor_automationmonitor_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "<!-- Master Content Wrapper -->" & vbCrLf))
        Dim child1 As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlpanelWrapper()
        parser.AddParsedSubObject(child1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & vbCrLf & "<!-- Automation Monitor Error Control -->" & vbCrLf))
        Dim child2 As controls_error_error_ascx = Me.__BuildControlXIAError()
        parser.AddParsedSubObject(child2)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & " " & vbCrLf & vbCrLf))
        Dim child3 As Global.ComponentArt.Web.UI.CallBack = Me.__BuildControlXIAStatusCallBack()
        parser.AddParsedSubObject(child3)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" "))
    End Sub

    ''' <summary>
    ''' The order here matters: the string resource pointer must be set before the tree is built,
    ''' because the builders call CreateResourceBasedLiteralControl, which reads from that resource.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Offset 0 means the resource offsets used by the builders (529, 820 and so on) count from
        ' the start of the resource.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub

End Class
End Namespace
