Option Strict On
Option Explicit On

Imports CALSANEX.XIA.Automation.PlugIn
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class controls_xiahome_xiahome_ascx
        Inherits XIAHome

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/controls/xiahome/xiahome.ascx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControlimgInfo() As Image
            Dim ctrl As New Image()
            Me.imgInfo = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "imgInfo"
            ctrl.ImageUrl = "~/images/common/info.png"
            ctrl.ToolTip = "Information Icon"
            CType(ctrl, IAttributeAccessor).SetAttribute("align", "absMiddle")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding-right: 5px; vertical-align: middle;")
            Return ctrl
        End Function

        Private Function __BuildControlpanelImageWrapper() As Panel
            Dim ctrl As New Panel()
            Me.panelImageWrapper = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "panelImageWrapper"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim infoImage As Image = Me.__BuildControlimgInfo()
            parser.AddParsedSubObject(infoImage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return ctrl
        End Function

        Private Function __BuildControlpanelGettingStarted() As Panel
            Dim ctrl As New Panel()
            Me.panelGettingStarted = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "panelGettingStarted"
            ctrl.GroupingText = "<strong>Getting Started</strong>"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 20px; width: 500px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8545, 265, True))
            Return ctrl
        End Function

        Private Function __BuildControllblXIAAutomationActions() As Label
            Dim ctrl As New Label()
            Me.lblXIAAutomationActions = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lblXIAAutomationActions"
            ctrl.Text = "There are currently no Automation Tasks in Progress for your user Account"
            Return ctrl
        End Function

        Private Function __BuildControlImageButton1() As ImageButton
            Dim ctrl As New ImageButton()
            Me.ImageButton1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "ImageButton1"
            ctrl.ImageUrl = "~/images/common/action.gif"
            CType(ctrl, IAttributeAccessor).SetAttribute("align", "absMiddle")
            Return ctrl
        End Function

        Private Function __BuildControllnkRefreshStatus() As LinkButton
            Dim ctrl As New LinkButton()
            Me.lnkRefreshStatus = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "lnkRefreshStatus"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Refresh Status"))
            Return ctrl
        End Function

        Private Function __BuildControlpanelAutomationTasks() As Panel
            Dim ctrl As New Panel()
            Me.panelAutomationTasks = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "panelAutomationTasks"
            ctrl.GroupingText = "<strong>Automation Tasks in Progress</strong>"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 20px; width: 500px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""padding: 10px; padding-left: 12px;"">" & vbCrLf & "                "))
            Dim actionsLabel As Label = Me.__BuildControllblXIAAutomationActions()
            parser.AddParsedSubObject(actionsLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br /><br />" & vbCrLf & "                "))
            Dim actionButton As ImageButton = Me.__BuildControlImageButton1()
            parser.AddParsedSubObject(actionButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim refreshLink As LinkButton = Me.__BuildControllnkRefreshStatus()
            parser.AddParsedSubObject(refreshLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "            </div>" & vbCrLf & "        "))
            Return ctrl
        End Function

        Private Function __BuildControlimgActionPoint() As Image
            Dim ctrl As New Image()
            Me.imgActionPoint = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "imgActionPoint"
            ctrl.ImageUrl = "~/images/common/action.gif"
            CType(ctrl, IAttributeAccessor).SetAttribute("align", "absMiddle")
            Return ctrl
        End Function

        Private Function __BuildControlpanelWrapper() As Panel
            Dim ctrl As New Panel()
            Me.panelWrapper = ctrl
            ctrl.ApplyStyleSheetSkin(Me.Page)
            ctrl.ID = "panelWrapper"
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <div style=""border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;"">" & vbCrLf & "        <table>" & vbCrLf & "        <tr>" & vbCrLf & "            <td>" & vbCrLf & "                "))
            Dim imageWrapper As Panel = Me.__BuildControlpanelImageWrapper()
            parser.AddParsedSubObject(imageWrapper)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8810, 323, True))
            Dim gettingStarted As Panel = Me.__BuildControlpanelGettingStarted()
            parser.AddParsedSubObject(gettingStarted)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "           " & vbCrLf & "        "))
            Dim automationTasks As Panel = Me.__BuildControlpanelAutomationTasks()
            parser.AddParsedSubObject(automationTasks)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "     " & vbCrLf & "        <div style=""padding-left: 10px;"">" & vbCrLf & "            <a href=""#"" style=""text-decoration: none;"" onclick=""window.open('installers/xiaclienttools.msi','InstallClientTools','width=5,height=5');"">" & vbCrLf & "                "))
            Dim actionPoint As Image = Me.__BuildControlimgActionPoint()
            parser.AddParsedSubObject(actionPoint)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <span style=""color: Blue;"">Install XIA Client Tools</span>" & vbCrLf & "            </a>" & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "    </div>" & vbCrLf))
            Return ctrl
        End Function

        Private Function __BuildControlXIAError() As controls_error_error_ascx
            Dim ctrl As New controls_error_error_ascx()
            Me.XIAError = ctrl
            ctrl.InitializeAsUserControl(Me.Page)
            ctrl.ID = "XIAError"
            ctrl.Visible = False
            Return ctrl
        End Function

        Private Sub __BuildControlTree(ByVal __ctrl As controls_xiahome_xiahome_ascx)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!-- Main Content Wrapper -->" & vbCrLf))
            Dim wrapper As Panel = Me.__BuildControlpanelWrapper()
            parser.AddParsedSubObject(wrapper)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & vbCrLf & "<!-- Error Display Control -->" & vbCrLf))
            Dim errorControl As controls_error_error_ascx = Me.__BuildControlXIAError()
            parser.AddParsedSubObject(errorControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
        End Sub

    End Class

End Namespace
