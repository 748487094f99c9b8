''' <summary>
''' Maps in both directions between the navigation bar's action items and a NavigationItem value.
''' XIANavMaster_ItemSelected turns a posted-back selection into the ItemSelected event by comparing
''' item IDs. SelectItem does the reverse and highlights the matching bar item.
''' </summary>
Public Enum NavigationItem
    XIAHome
    AutomationForm
    AutomationFormCSV
    AuditLogs
    AutomationMonitor
End Enum


Partial Public Class NavBar
    Inherits System.Web.UI.UserControl

#Region "Profile"
    ''' <summary>
    ''' These are plain casts of the current Context's members; a Context holding any other type
    ''' throws InvalidCastException.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property
#End Region

#Region "PublicEvents"
    ''' <summary>
    ''' Raised once for each recognised selection that posts back.
    ''' </summary>
    Public Event ItemSelected(ByVal ItemSelected As NavigationItem)
#End Region

#Region "Control Notifications"
    ''' <summary>
    ''' Compares the selected item's ID with the IDs of the stored item members, which the builders
    ''' set to their member names. Any other ID, such as a group header's, throws
    ''' ApplicationException instead of raising the event.
    ''' </summary>
    Protected Sub XIANavMaster_ItemSelected(ByVal sender As Object, ByVal e As ComponentArt.Web.UI.NavBarItemEventArgs) Handles XIANavMaster.ItemSelected
        Select Case e.Item.ID
            Case XIAHomeNav.ID
                RaiseEvent ItemSelected(NavigationItem.XIAHome)
            Case AutomationFormNav.ID
                RaiseEvent ItemSelected(NavigationItem.AutomationForm)
            Case AutomationFormCSVNav.ID
                RaiseEvent ItemSelected(NavigationItem.AutomationFormCSV)
            Case AuditLogsNav.ID
                RaiseEvent ItemSelected(NavigationItem.AuditLogs)
            Case AutomationMonitorNav.ID
                RaiseEvent ItemSelected(NavigationItem.AutomationMonitor)
            Case Else
                Throw New ApplicationException("Unknown Navigation Item selected")
        End Select
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Sets the selection on the server without raising ItemSelected. A value outside the five
    ''' named members, for example CType(99, NavigationItem), throws ApplicationException.
    ''' </summary>
    Public Sub SelectItem(ByVal NavigationItem As NavigationItem)
        Select Case NavigationItem
            Case NavigationItem.XIAHome
                XIANavMaster.SelectedItem = XIAHomeNav
            Case NavigationItem.AutomationForm
                XIANavMaster.SelectedItem = AutomationFormNav
            Case NavigationItem.AutomationFormCSV
                XIANavMaster.SelectedItem = AutomationFormCSVNav
            Case NavigationItem.AutomationMonitor
                XIANavMaster.SelectedItem = AutomationMonitorNav
            Case NavigationItem.AuditLogs
                XIANavMaster.SelectedItem = AuditLogsNav
            Case Else
                Throw New ApplicationException("Unknown Navigation Item was requested to be selected")
        End Select

    End Sub


#End Region


End Class
