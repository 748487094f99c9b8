' Defines node kinds and a holder pairing a kind with a profile name, and routes the configure
' link, its picture box and the help picture box to parameterless handlers in the partial form, so
' paired controls run identical code.
Imports CALSANEX.XIA.Automation

Partial Public Class frmAutomationProfiles
    Inherits System.Windows.Forms.Form

#Region "Private Class"
#Region "Node Type"
    Private Enum NodeType
        RootNode = 0
        ProfileNode = 1
        AccessControlNode = 2
        VariablesNode = 3
        AutomationTasksNode = 4
    End Enum
#End Region

#Region "NodeAttributes"
    ''' <summary>
    ''' Both fields are public and unset until assigned, so ProfileName stays Nothing when a node
    ''' has no profile.
    ''' </summary>
    Private Class NodeAttributes
        Public NodeType As NodeType
        Public ProfileName As String
    End Class
#End Region


#End Region

#Region "Configure Automation Profile"

    ' Open Automation Profile window
    Private Sub lnkConfigureAutomationProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConfigureAutomationProfile.LinkClicked
        ' Calls the parameterless overload of the same name and drops sender and e.
        Me.lnkConfigureAutomationProfile_LinkClicked()
    End Sub

    ' Open Automation Profile window
    Private Sub pbConfigureAutomationProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbConfigureAutomationProfile.Click
        ' Same target as the link handler, so image and link behave alike.
        Me.lnkConfigureAutomationProfile_LinkClicked()
    End Sub

#End Region

#Region "Audit Automation Task pictures"
    ' Open the help contents
    Private Sub pbHelpAutomationProfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbHelpAutomationProfile.Click
        ' Reuses the Help Contents menu handler.
        Me.mnuHelp_Contents_Click()
    End Sub

#End Region

End Class
