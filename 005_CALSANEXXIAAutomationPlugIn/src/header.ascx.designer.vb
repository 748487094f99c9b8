Option Strict On
Option Explicit On


Partial Public Class HeaderControl
    
    '''<summary>
    '''hypXIAHome control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hypXIAHome As Global.System.Web.UI.WebControls.HyperLink
    
    '''<summary>
    '''lblAccountInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblAccountInfo As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''mnuMaster control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents mnuMaster As Global.ASP.controls_menu_menu_ascx
End Class
