Imports CALSANEX.XIA.Automation.PlugIn
Namespace Global.ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_automationformcsv_automationformcsv_ascx
    Inherits AutomationFormCSV

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/controls/AutomationFormCSV/AutomationFormCSV.ascx"
    End Sub

    'disable control auto-event wiring
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlLabel(ByVal ID As String, ByVal Text As String) As Global.System.Web.UI.WebControls.Label
        Dim ctrl As New Global.System.Web.UI.WebControls.Label
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = ID
        ctrl.Text = Text
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlPanel(ByVal ID As String) As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As New Global.System.Web.UI.WebControls.Panel
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = ID
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgInfo() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As New Global.System.Web.UI.WebControls.Image
        Me.imgInfo = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgInfo"
        ctrl.ImageUrl = "~/images/common/CSVIcon.gif"
        ctrl.ToolTip = "CSV Icon"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("align", "absMiddle")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlcboAutomationProfiles() As Global.System.Web.UI.WebControls.DropDownList
        Dim ctrl As New Global.System.Web.UI.WebControls.DropDownList
        Me.cboAutomationProfiles = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "cboAutomationProfiles"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding-right: 5px;")
        ctrl.AutoPostBack = True
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("OnChange", "__doPostBack('cboAutomationProfiles','');")
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlimgbRefresh() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As New Global.System.Web.UI.WebControls.ImageButton
        Me.imgbRefresh = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "imgbRefresh"
        ctrl.ImageUrl = "~/images/common/refresh.gif"
        ctrl.AlternateText = "Click to clear the form and restart"
        ctrl.CausesValidation = False
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelAutomationNotes() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelAutomationNotes")
        Me.panelAutomationNotes = ctrl
        ctrl.GroupingText = "<strong>Notes on this Task</strong>"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-bottom: 10px; width: 80%; padding-left:10px;")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div style=""padding: 10px; padding-left: 12px;"">" & vbCrLf & "            "))
        Me.lblAutomationNotes = Me.__BuildControlLabel("lblAutomationNotes", "")
        Me.lblAutomationNotes.CssClass = ""
        parser.AddParsedSubObject(Me.lblAutomationNotes)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelProvisionNotes() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelProvisionNotes")
        Me.panelProvisionNotes = ctrl
        ctrl.CssClass = "provisionNotes"
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Me.lblProvisionNotes = Me.__BuildControlLabel("lblProvisionNotes", "")
        parser.AddParsedSubObject(Me.lblProvisionNotes)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlUploadCSV() As Global.System.Web.UI.WebControls.FileUpload
        Dim ctrl As New Global.System.Web.UI.WebControls.FileUpload
        Me.UploadCSV = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "UploadCSV"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "font-size: 12px;")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("size", "70")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlbtnUploadCSV() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button
        Me.btnUploadCSV = ctrl
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = "btnUploadCSV"
        ctrl.Text = "Upload"
        ctrl.OnClientClick = "ShowBusy('Uploading and reading CSV File...', false);"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 20px; font-size: 11px;")
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelConfigurationInformation() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelConfigurationInformation")
        Me.panelConfigurationInformation = ctrl
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "            <!-- Output Status -->" & vbCrLf & "            CSV File Status:<br />" & vbCrLf & "            <table class=""xiatable"" width=""400px"" style=""width: 50%;"">" & vbCrLf & "                <tr><th width=""140px"" style=""text-align: left;"">CSV File</th><td>"))
        Me.lblCSVFile = Me.__BuildControlLabel("lblCSVFile", "No file loaded")
        Me.lblCSVFile.EnableViewState = False
        parser.AddParsedSubObject(Me.lblCSVFile)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "                <tr><th width=""200px"" style=""text-align: left;"">Lines / Errors</th><td>"))
        Me.lblCSVLinesErrors = Me.__BuildControlLabel("lblCSVLinesErrors", "No file loaded")
        Me.lblCSVLinesErrors.EnableViewState = False
        parser.AddParsedSubObject(Me.lblCSVLinesErrors)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("</td></tr>" & vbCrLf & "            </table>" & vbCrLf & "            <p />" & vbCrLf & "        " & vbCrLf & "            CSV Contents Preview<br />" & vbCrLf & "            "))
        Me.panelCSVFormat = Me.__BuildControlPanel("panelCSVFormat")
        CType(Me.panelCSVFormat, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "overflow: auto; display: block;")
        CType(Me.panelCSVFormat, Global.System.Web.UI.IParserAccessor).AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(Me.panelCSVFormat)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            " & vbCrLf & "        "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelControls() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelControls")
        Me.panelControls = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 10px; padding-top: 0px;")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "        <!-- Displays provision notes (if configured) to the user -->" & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlpanelProvisionNotes())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "        <!-- File Upload Controls -->        " & vbCrLf & "        " & vbCrLf & "        Please select the CSV File to Upload "))
        Me.lblUploadCSVError = Me.__BuildControlLabel("lblUploadCSVError", "")
        Me.lblUploadCSVError.CssClass = "errortext"
        parser.AddParsedSubObject(Me.lblUploadCSVError)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlUploadCSV())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlbtnUploadCSV())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <br /><br />" & vbCrLf & "        " & vbCrLf & "        <!-- Information about the CSV File -->" & vbCrLf & "        "))
        parser.AddParsedSubObject(Me.__BuildControlpanelConfigurationInformation())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlButton(ByVal ID As String, ByVal Text As String) As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button
        ctrl.ApplyStyleSheetSkin(Page)
        ctrl.ID = ID
        ctrl.Text = Text
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelCommandButtons() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelCommandButtons")
        Me.panelCommandButtons = ctrl
        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(95.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 10px; text-align: right;")
        ctrl.Enabled = False
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        Me.btnBack = Me.__BuildControlButton("btnBack", "  Back  ")
        Me.btnBack.Enabled = False
        parser.AddParsedSubObject(Me.btnBack)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
        Me.btnNext = Me.__BuildControlButton("btnNext", "  Next  ")
        Me.btnNext.OnClientClick = "return confirm('Are you sure you wish to proceed with this Mass Automation?');"
        parser.AddParsedSubObject(Me.btnNext)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        Return ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlpanelWrapper() As Global.System.Web.UI.WebControls.Panel
        Dim ctrl As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlPanel("panelWrapper")
        Me.panelWrapper = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 60%")
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "     <!-- Section Header -->" & vbCrLf & "    <div style=""border-bottom: 999999; padding: 10px; background-color: #EEEFFF; border-bottom: solid 1px #667788; margin-bottom: 10px;"">" & vbCrLf & "        <table>" & vbCrLf & "        <tr>" & vbCrLf & "            <td>" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlimgInfo())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "            <td>" & vbCrLf & "                Please select the Automation Profile<br />" & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlcboAutomationProfiles())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "                "))
        parser.AddParsedSubObject(Me.__BuildControlimgbRefresh())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & "    <!-- Displays Automation notes (if configured) to the user -->" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlpanelAutomationNotes())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf & "    <!-- The CSV Selection Controls -->" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlpanelControls())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        Me.lblProfileError = Me.__BuildControlLabel("lblProfileError", "")
        CType(Me.lblProfileError, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "padding: 10px;")
        parser.AddParsedSubObject(Me.lblProfileError)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    " & vbCrLf & "    <!-- Next / Cancel Buttons -->" & vbCrLf & "    "))
        parser.AddParsedSubObject(Me.__BuildControlpanelCommandButtons())
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & vbCrLf))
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
    Private Sub __BuildControlTree(ByVal __ctrl As controls_automationformcsv_automationformcsv_ascx)
        Dim parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!-- Master Content Wrapper -->" & vbCrLf))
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
