Option Strict On
Option Explicit On

Partial Public Class NavBar

    '''<summary>
    '''XIAAction control.
    '''</summary>
    Protected WithEvents XIAAction As Global.ComponentArt.Web.UI.NavigationCustomTemplate

    '''<summary>
    '''XIAHomeNav control.
    '''</summary>
    Protected WithEvents XIAHomeNav As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''MyXIA control.
    '''</summary>
    Protected WithEvents MyXIA As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''AutomationFormNav control.
    '''</summary>
    Protected WithEvents AutomationFormNav As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''AutomationFormCSVNav control.
    '''</summary>
    Protected WithEvents AutomationFormCSVNav As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''AutomationMonitorNav control.
    '''</summary>
    Protected WithEvents AutomationMonitorNav As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''AuditLogsNav control.
    '''</summary>
    Protected WithEvents AuditLogsNav As Global.ComponentArt.Web.UI.NavBarItem

    '''<summary>
    '''XIANavMaster control.
    '''</summary>
    Protected WithEvents XIANavMaster As Global.ComponentArt.Web.UI.NavBar
End Class
