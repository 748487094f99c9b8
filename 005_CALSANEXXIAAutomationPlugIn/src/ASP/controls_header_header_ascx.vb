' Builds the header user control's children in code. A shared string resource is loaded once, by
' the first instance. FrameworkInitialize then points the control at that resource and assembles
' the tree. The tree interleaves literal markup with three server controls: the logo home link,
' the account label and the nested menu. Each of these comes from its own builder, which also
' stores it in the matching field so HeaderControl's properties and Page_Load can reach it.
Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class controls_header_header_ascx
        Inherits HeaderControl

        ''' <summary>
        ''' Shared across all instances, so only the first constructed header reads the string
        ''' resource and later instances reuse it.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/controls/header/header.ascx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based event wiring; Page_Load in HeaderControl still runs
        ''' because it is attached with Handles Me.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhypXIAHome() As System.Web.UI.WebControls.HyperLink
            Dim ctrl As System.Web.UI.WebControls.HyperLink = New System.Web.UI.WebControls.HyperLink()
            ' Storing the control in the field lets EnableXIAHyperlink change its Enabled state
            ' later in the page lifecycle.
            Me.hypXIAHome = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "hypXIAHome"
            ctrl.NavigateUrl = "~/Default.aspx"
            Dim parser As System.Web.UI.IParserAccessor = ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <img style=""border: none;"" src=""images/common/xialogo.jpg"" alt=""XIA Server Logo"" />" & vbCrLf & "            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControllblAccountInfo() As System.Web.UI.WebControls.Label
            Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
            ' The placeholder text is replaced by Page_Load or the CustomInfo setter before
            ' rendering.
            Me.lblAccountInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lblAccountInfo"
            ctrl.Text = "[DYNAMIC]"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlmnuMaster() As controls_menu_menu_ascx
            Dim ctrl As controls_menu_menu_ascx = New controls_menu_menu_ascx()
            Me.mnuMaster = ctrl
            ' InitializeAsUserControl ties the nested menu to the hosting page so it initializes
            ' like a declared user control; ShowMenu later toggles it through the mnuMaster field.
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "mnuMaster"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As controls_header_header_ascx)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The opening markup before the logo link comes from the shared string resource, which
            ' is why FrameworkInitialize sets the resource pointer before this runs.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(270, 259, True))
            Dim homeLink As System.Web.UI.WebControls.HyperLink = Me.__BuildControlhypXIAHome()
            parser.AddParsedSubObject(homeLink)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </td>" & vbCrLf & "        <td style=""text-align: right; vertical-align: bottom;"">" & vbCrLf & "            <div style=""padding: 10px; color: #EEEEEE;"">" & vbCrLf & "                "))
            Dim accountLabel As System.Web.UI.WebControls.Label = Me.__BuildControllblAccountInfo()
            parser.AddParsedSubObject(accountLabel)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        </td>" & vbCrLf & "        " & vbCrLf & "    </tr>" & vbCrLf & "    <!-- The Drop Down Menu -->" & vbCrLf & "    <tr style=""background-image: url(images/menu/menubackground.gif);"">" & vbCrLf & "        <td style=""height:5px;"" colspan=""2"">" & vbCrLf & "            "))
            Dim menuControl As controls_menu_menu_ascx = Me.__BuildControlmnuMaster()
            parser.AddParsedSubObject(menuControl)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("       " & vbCrLf & "        </td>" & vbCrLf & "    </tr>" & vbCrLf & "</table>" & vbCrLf & "    " & vbCrLf & vbCrLf & "    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must precede building the tree, otherwise the resource-based literal has no
            ' resource to read from.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub

    End Class

End Namespace
