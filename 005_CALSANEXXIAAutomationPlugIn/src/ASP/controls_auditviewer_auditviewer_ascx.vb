Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_auditviewer_auditviewer_ascx
    Inherits controls_AuditViewer_AuditViewer

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/controls/AuditViewer/AuditViewer.ascx"
    End Sub

    'disable control auto-event wiring
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgFolder() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As New Global.System.Web.UI.WebControls.Image
        Me.imgFolder = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgFolder"
        ctrl.ImageUrl = "~/images/common/folder.png"
        ctrl.ToolTip = "Folder Icon"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("align", "absMiddle")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelImageWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelImageWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelImageWrapper"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlimgFolder())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcboUserAccount() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
        Me.cboUserAccount = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "cboUserAccount"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcboAuditFile() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
        Me.cboAuditFile = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "cboAuditFile"
        ctrl.AutoPostBack = True
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgbRefresh() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As New Global.System.Web.UI.WebControls.ImageButton
        Me.imgbRefresh = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgbRefresh"
        ctrl.ImageUrl = "~/images/common/refresh.gif"
        ctrl.AlternateText = "Reload the View"
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLabel(ByVal ID As String) As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = ID
        ctrl.Text = ""
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelAuditData() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelAuditData = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelAuditData"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelAuditOutput() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelAuditOutput = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelAuditOutput"
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(95.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 10px;")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "        <h3>XIA Server Audit File</h3>" & vbCrLf & "        <table class=""xiatable"" style=""width: 80% !Important;"">" & vbCrLf & "            <tr><th style=""text-align: left; width: 200px;"">User Account</th><td>"))
        Me.lblUserAccount = Me.__BuildControlLabel("lblUserAccount")
        parser.AddParsedSubObject(Me.lblUserAccount)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            <tr><th style=""text-align: left; width: 200px;"">Automation Count</th><td>"))
        Me.lblAutomationCount = Me.__BuildControlLabel("lblAutomationCount")
        parser.AddParsedSubObject(Me.lblAutomationCount)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            <tr><th style=""text-align: left; width: 200px;"">Summary</th><td>"))
        Me.lblAutomationSummary = Me.__BuildControlLabel("lblAutomationSummary")
        parser.AddParsedSubObject(Me.lblAutomationSummary)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "        </table>" & vbCrLf & "        <br />" & vbCrLf & "        " & vbCrLf & "        "))
        Me.lblAuditLogError = Me.__BuildControlLabel("lblAuditLogError")
        Me.lblAuditLogError.CssClass = "errortext"
        parser.AddParsedSubObject(Me.lblAuditLogError)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlpanelAuditData())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelWrapper"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 60%")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div style=""padding:10px;"">" & vbCrLf & "        <strong>Audit Filename </strong> &nbsp;" & vbCrLf & "        <table>" & vbCrLf & "        <tr>" & vbCrLf & "            <td style=""height: 38px; width: 38px; vertical-align: middle;"" >" & vbCrLf & "                    "))
        parser.AddParsedSubObject(Me.__BuildControlpanelImageWrapper())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "                User Account<br />" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlcboUserAccount())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" &nbsp; " & vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "                Audit File<br />" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlcboAuditFile())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" &nbsp;    " & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlimgbRefresh())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlpanelAuditOutput())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    " & vbCrLf))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlXIAError() As controls_error_error_ascx
        Dim ctrl As New controls_error_error_ascx
        Me.XIAError = ctrl
        ctrl.InitializeAsUserControl(Page)
        ctrl.ID = "XIAError"
        ctrl.Visible = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_auditviewer_auditviewer_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "<!-- Master Content Wrapper -->" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlpanelWrapper())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf & "<!-- Error Display Control -->" & vbCrLf))
        parser.AddParsedSubObject(Me.__BuildControlXIAError())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub

End Class
End Namespace
