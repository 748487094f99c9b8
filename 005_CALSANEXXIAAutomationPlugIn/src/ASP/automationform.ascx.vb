' Builds the fixed control tree of the automation form user control in code. Each private builder
' creates one Web control, stores it in the matching inherited field of AutomationForm so that
' class can drive it, and returns it to its parent builder, which inserts it between literal
' markup fragments. FrameworkInitialize starts the chain after pointing the control at a string
' resource that the constructor reads once per type. The layout is a header with the profile
' drop-down and refresh button, a notes panel, an empty controls panel, a hidden confirmation
' panel and the Back/Next/Finish row, followed by a hidden monitor panel and a hidden error
' control.
Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports CALSANEX.XIA.Automation


Namespace Global.ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class controls_automationform_automationform_ascx
    Inherits AutomationForm

    ''' <summary>
    ''' Shared across every instance, so only the first instance constructed reads the string
    ''' resource and later instances reuse it.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the resource read in the constructor. FrameworkInitialize passes it to
    ''' SetStringResourcePointer, and the monitor panel takes its literal text from it.
    ''' </summary>
    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' Sets the app-relative path of the .ascx markup this class stands for, which ASP.NET uses
        ' as the control's template location.
        Me.AppRelativeVirtualPath = "~/controls/AutomationForm/AutomationForm.ascx"
        ' The flag is set only after the read returns, so if the read throws, the next instance
        ' tries again.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            __initialized = True
        End If
    End Sub

    '' define whether or not the autoevents are triggered true/false
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False tells ASP.NET not to wire handlers by naming convention, such as
            ' Page_Load, so events must be attached with Handles or AddHandler.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Creates the empty literal that is placed first in the tree; it renders nothing unless text
    ''' is assigned later through the inherited litSetFocus field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllitSetFocus() As Literal
        Dim ctrl As New Literal()
        litSetFocus = ctrl
        ctrl.ID = "litSetFocus"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgInfo() As Image
        Dim ctrl As New Image()
        imgInfo = ctrl
        ' Applies the page's stylesheet theme skin before the properties below are set, so the
        ' explicit values here override the skin; every builder that styles a control does this
        ' first.
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "imgInfo"
        ctrl.ImageUrl = "~/images/common/info.png"
        ctrl.ToolTip = "Information Icon"
        ' Written as raw attributes through IAttributeAccessor, so they are rendered as-is on the
        ' img tag without any checks.
        CType(ctrl, IAttributeAccessor).SetAttribute("align", "absMiddle")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Wraps the info image in a panel, with whitespace literals on either side that keep the
    ''' rendered HTML indented.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelImageWrapper() As Panel
        Dim ctrl As New Panel()
        panelImageWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelImageWrapper"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim infoImage As Image = __BuildControlimgInfo()
        parser.AddParsedSubObject(infoImage)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcboAutomationProfiles() As DropDownList
        Dim ctrl As New DropDownList()
        cboAutomationProfiles = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "cboAutomationProfiles"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        ' Changing the selected profile posts back at once and skips validators. The OnChange
        ' script names the control by the string 'cboAutomationProfiles', so that string must stay
        ' in step with the ID above.
        ctrl.CausesValidation = False
        ctrl.AutoPostBack = True
        CType(ctrl, IAttributeAccessor).SetAttribute("OnChange", "__doPostBack('cboAutomationProfiles','');")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimgbRefresh() As ImageButton
        Dim ctrl As New ImageButton()
        imgbRefresh = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "imgbRefresh"
        ctrl.ImageUrl = "~/images/common/refresh.gif"
        ctrl.AlternateText = "Click to clear the form and restart"
        ' With CausesValidation set to False, the refresh button can post back even while fields
        ' on the form are invalid.
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblAutomationNotes() As Label
        Dim ctrl As New Label()
        lblAutomationNotes = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "lblAutomationNotes"
        ' Starts with empty text and no CSS class, so the notes panel shows nothing until Text is
        ' set through the inherited field.
        ctrl.Text = ""
        ctrl.CssClass = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelAutomationNotes() As Panel
        Dim ctrl As New Panel()
        panelAutomationNotes = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelAutomationNotes"
        ' GroupingText makes the panel render as a fieldset whose legend is this string, including
        ' the HTML bold tags.
        ctrl.GroupingText = "<strong>Notes on this Task</strong>"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 10px; width: 80%; padding-left:10px;")
        Dim parser As IParserAccessor = ctrl
        ' The opening and closing div are emitted as two separate literals around the label, so if
        ' either one is edited they must stay balanced.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding: 10px; padding-left: 12px;"">" & vbCrLf & "            "))
        Dim notesLabel As Label = __BuildControllblAutomationNotes()
        parser.AddParsedSubObject(notesLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelControls() As Panel
        Dim ctrl As New Panel()
        panelControls = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelControls"
        ' Width is set as a property (90 percent), while padding goes through the style attribute;
        ' both end up in the rendered style.
        ctrl.Width = New Unit(90.0R, UnitType.Percentage)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 10px;")
        Dim parser As IParserAccessor = ctrl
        ' At build time the panel holds only whitespace and an HTML comment; it is the container
        ' for the controls added at run time.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <!-- Controls are loaded to here -->" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelConfirmation() As Panel
        Dim ctrl As New Panel()
        panelConfirmation = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelConfirmation"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 10px;")
        ' Starts hidden, and a hidden panel renders nothing, including its prompt text.
        ctrl.Visible = False
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Please review the following following and click Finish to proceed with the Provision <p />" & vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnBack() As Button
        Dim ctrl As New Button()
        btnBack = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "btnBack"
        ctrl.Text = "  Back  "
        ' Back is rendered but disabled at first, unlike Finish, which is not rendered at all.
        ctrl.Enabled = False
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnNext() As Button
        Dim ctrl As New Button()
        btnNext = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "btnNext"
        ctrl.Text = "  Next  "
        ' The client script runs ASP.NET client validation first and returns false to cancel the
        ' submit if it fails. Only on success does it call ShowBusy before the postback. Next
        ' keeps CausesValidation at its default of True, so server-side validation also runs.
        ctrl.OnClientClick = "if (Page_ClientValidate()==false) {return false;}; ShowBusy('Validating Information', true);"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnFinish() As Button
        Dim ctrl As New Button()
        btnFinish = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "btnFinish"
        ctrl.Text = "  Finish  "
        ' Finish is not rendered at first and skips validation when clicked.
        ctrl.Visible = False
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelCommandButtons() As Panel
        Dim ctrl As New Panel()
        panelCommandButtons = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelCommandButtons"
        ctrl.Width = New Unit(80.0R, UnitType.Percentage)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left:10px; margin-top: 20px; padding: 10px; text-align: right; border-top: solid 1px #CCCCDD;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        ' Buttons are added in the order Back, Next, Finish, which is their left-to-right order in
        ' the right-aligned row.
        Dim backButton As Button = __BuildControlbtnBack()
        parser.AddParsedSubObject(backButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim nextButton As Button = __BuildControlbtnNext()
        parser.AddParsedSubObject(nextButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Dim finishButton As Button = __BuildControlbtnFinish()
        parser.AddParsedSubObject(finishButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelWrapper() As Panel
        Dim ctrl As New Panel()
        panelWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelWrapper"
        ' Pressing Enter inside the wrapper clicks btnNext, which runs its validation script. This
        ' string must match the ID given in __BuildControlbtnNext.
        ctrl.DefaultButton = "btnNext"
        Dim parser As IParserAccessor = ctrl
        ' This header literal opens a table and a row that later literals close, so the child
        ' controls added between these literals land inside the table cells.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- Section Header -->" & vbCrLf & "    <div style=""border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;"">" & vbCrLf & "        <table>" & vbCrLf & "        <tr>" & vbCrLf & "            <td>" & vbCrLf & "                "))
        Dim imageWrapper As Panel = __BuildControlpanelImageWrapper()
        parser.AddParsedSubObject(imageWrapper)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "                Please select the Automation Profile<br />" & vbCrLf & "                "))
        Dim profileList As DropDownList = __BuildControlcboAutomationProfiles()
        parser.AddParsedSubObject(profileList)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                "))
        Dim refreshButton As ImageButton = __BuildControlimgbRefresh()
        parser.AddParsedSubObject(refreshButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & vbCrLf & "    <!-- Displays Automation notes (if configured) to the user -->" & vbCrLf & "    "))
        Dim notesPanel As Panel = __BuildControlpanelAutomationNotes()
        parser.AddParsedSubObject(notesPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    <!-- This is the panel to which dynamically generated controls will be added -->" & vbCrLf & "    "))
        Dim controlsPanel As Panel = __BuildControlpanelControls()
        parser.AddParsedSubObject(controlsPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    <!-- Confirmation Table -->" & vbCrLf & "    "))
        Dim confirmationPanel As Panel = __BuildControlpanelConfirmation()
        parser.AddParsedSubObject(confirmationPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <!-- Next / Cancel Buttons -->" & vbCrLf & "    "))
        Dim commandPanel As Panel = __BuildControlpanelCommandButtons()
        parser.AddParsedSubObject(commandPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlpanelMonitor() As Panel
        Dim ctrl As New Panel()
        panelMonitor = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "panelMonitor"
        ctrl.Visible = False
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 20px;")
        Dim parser As IParserAccessor = ctrl
        ' The panel's content is a literal read from the shared string resource rather than an
        ' inline string. This is why the resource pointer must be set before the tree is built.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9133, 290, True))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlXIAError() As controls_error_error_ascx
        Dim ctrl As New controls_error_error_ascx()
        XIAError = ctrl
        ' A user control created with New is not attached to the page on its own;
        ' InitializeAsUserControl ties it to the page before use.
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "XIAError"
        ctrl.Visible = False
        Return ctrl
    End Function

    ''' <summary>
    ''' Adds the top-level children to this control in render order: the focus literal, the wrapper
    ''' holding the whole form, the monitor panel and the error control, with spacing and
    ''' markup-comment literals in between.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controls_automationform_automationform_ascx)
        Dim focusLiteral As Literal = __BuildControllitSetFocus()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(focusLiteral)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "<!-- Master Content Wrapper -->" & vbCrLf))
        Dim wrapperPanel As Panel = __BuildControlpanelWrapper()
        parser.AddParsedSubObject(wrapperPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!-- Launches the Monitor -->" & vbCrLf))
        Dim monitorPanel As Panel = __BuildControlpanelMonitor()
        parser.AddParsedSubObject(monitorPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "<!-- Error Display Control -->" & vbCrLf))
        Dim errorControl As controls_error_error_ascx = __BuildControlXIAError()
        parser.AddParsedSubObject(errorControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' Base initialization runs first, then the string resource pointer is set, and only then
        ' is the tree built, because the monitor panel reads from that resource.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub

End Class
End Namespace
