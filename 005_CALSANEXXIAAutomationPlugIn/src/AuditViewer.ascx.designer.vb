Partial Public Class controls_AuditViewer_AuditViewer

    '''<summary>
    '''imgFolder control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgFolder As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''panelImageWrapper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents panelImageWrapper As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''cboUserAccount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboUserAccount As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''cboAuditFile control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents cboAuditFile As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''imgbRefresh control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents imgbRefresh As Global.System.Web.UI.WebControls.ImageButton

    '''<summary>
    '''lblUserAccount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblUserAccount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAutomationCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAutomationCount As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAutomationSummary control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAutomationSummary As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''lblAuditLogError control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAuditLogError As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''panelAuditData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents panelAuditData As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelAuditOutput control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents panelAuditOutput As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panelWrapper control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents panelWrapper As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''XIAError control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents XIAError As Global.ASP.controls_error_error_ascx
End Class
