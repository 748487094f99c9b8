Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_error_error_ascx
    Inherits ErrorControl

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/controls/error/error.ascx"
    End Sub

    'disable control auto-event wiring
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgError() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As New Global.System.Web.UI.WebControls.Image
        Me.imgError = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgError"
        ctrl.ImageUrl = "~/images/common/errorlarge.png"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("align", "absMiddle")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelImageWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        Me.panelImageWrapper = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "panelImageWrapper"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim child1 As Global.System.Web.UI.WebControls.Image = Me.__BuildControlimgError()
        parser.AddParsedSubObject(child1)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLabel(ByVal ID As String, ByVal EnableViewState As Boolean) As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = ID
        ctrl.Text = ""
        ctrl.EnableViewState = EnableViewState
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_error_error_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & " <!-- Section Header -->" & vbCrLf & "<div style=""border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;"">" & vbCrLf & "    <table>" & vbCrLf & "    <tr>" & vbCrLf & "        <td>" & vbCrLf & "            "))
        parser.AddParsedSubObject(Me.__BuildControlpanelImageWrapper())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        </td>" & vbCrLf & "        <td style=""vertical-align: middle;"">" & vbCrLf & "            <h3>"))
        Me.lblErrorTitle = Me.__BuildControlLabel("lblErrorTitle", False)
        parser.AddParsedSubObject(Me.lblErrorTitle)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</h3>" & vbCrLf & "            XIA Master Error Control" & vbCrLf & "        </td>" & vbCrLf & "    </tr>" & vbCrLf & "    </table>" & vbCrLf & "</div>" & vbCrLf & vbCrLf & "<div style=""padding: 20px;"">" & vbCrLf & "    <strong>Error Message:</strong><br />" & vbCrLf & "    "))
        Me.lblErrorMessage = Me.__BuildControlLabel("lblErrorMessage", True)
        parser.AddParsedSubObject(Me.lblErrorMessage)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<p />" & vbCrLf & "    <table class=""xiatable"" style=""width: 400px;"">" & vbCrLf & "        <tr><th>Date / Time:</th><td>"))
        Me.lblNow = Me.__BuildControlLabel("lblNow", False)
        parser.AddParsedSubObject(Me.lblNow)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "        <tr><th>User Account:</th><td>"))
        Me.lblUserAccount = Me.__BuildControlLabel("lblUserAccount", False)
        parser.AddParsedSubObject(Me.lblUserAccount)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "    </table>" & vbCrLf & "</div>" & vbCrLf))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub

End Class
End Namespace
