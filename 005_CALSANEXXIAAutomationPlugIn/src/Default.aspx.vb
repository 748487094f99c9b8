Imports System.Web.SessionState
Imports System.Web.UI.HtmlControls
Imports ComponentArt.Web.UI

''' <summary>
''' The main screen: the navigation bar on the left picks which control shows in the content area
''' (home, automation form, CSV form, monitor or audit viewer).
''' </summary>
Partial Public Class _Default
    Inherits System.Web.UI.Page
    Implements IRequiresSessionState

#Region "    'Declarations'"
    Protected WithEvents frmMaster As HtmlForm
    Protected WithEvents XIAHeader As Global.ASP.controls_header_header_ascx
    Protected WithEvents SplitterMaster As Splitter
    Protected WithEvents NavigationContentPane As SplitterPane
    Protected WithEvents NavigationContent As SplitterPaneContent
    Protected WithEvents DetailsContent As SplitterPaneContent
    Protected WithEvents XIANavigation As Global.ASP.controls_navbar_navbar_ascx
    Protected WithEvents content As ClientTemplate
    Protected WithEvents helpcontent As ClientTemplate
    Protected WithEvents BusyDialog As Dialog
    Protected WithEvents HelpDialog As Dialog
    Protected WithEvents XIAHome As Global.ASP.controls_xiahome_xiahome_ascx
    Protected WithEvents AutomationForm As Global.ASP.controls_automationform_automationform_ascx
    Protected WithEvents AutomationFormCSV As Global.ASP.controls_automationformcsv_automationformcsv_ascx
    Protected WithEvents AutomationMonitor As Global.ASP.controls_automationmonitor_automationmonitor_ascx
    Protected WithEvents XIAError As Global.ASP.controls_error_error_ascx
    Protected WithEvents XIAAuditViewer As Global.ASP.controls_auditviewer_auditviewer_ascx
#End Region

#Region "    'Control Notifications'"
    Protected Sub XIANavigation_ItemSelected(ByVal ItemSelected As NavigationItem) Handles XIANavigation.ItemSelected
        ShowSection(ItemSelected)
    End Sub

    ' Once an automation has been started from either form, the user is taken to the monitor
    Protected Sub AutomationForm_AutomationFormComplete() Handles AutomationForm.AutomationFormComplete, AutomationFormCSV.AutomationFormComplete
        ShowSection(NavigationItem.AutomationMonitor)
    End Sub
#End Region

#Region "    'Methods'"
    ''' <summary>Shows the control of the navigation item given, hides the others and prepares the one shown</summary>
    Private Sub ShowSection(ByVal Item As NavigationItem)
        XIAHome.Visible = (Item = NavigationItem.XIAHome)
        AutomationForm.Visible = (Item = NavigationItem.AutomationForm)
        AutomationFormCSV.Visible = (Item = NavigationItem.AutomationFormCSV)
        AutomationMonitor.Visible = (Item = NavigationItem.AutomationMonitor)
        XIAAuditViewer.Visible = (Item = NavigationItem.AuditLogs)
        XIANavigation.SelectItem(Item)

        Select Case Item
            Case NavigationItem.AuditLogs
                XIAAuditViewer.GenerateForm()
            Case NavigationItem.AutomationMonitor
                AutomationMonitor.IntialFormSetup()
        End Select
    End Sub
#End Region

End Class
