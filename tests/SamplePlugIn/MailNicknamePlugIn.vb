Imports CALSANEX.XIA.Automation.PlugIn

''' <summary>
''' Sets the variable MailNickname from UserName and the profile name, and audits what it did
''' </summary>
Public Class MailNicknamePlugIn
    Implements IAutomationPlugin

    Public Event PlugInAction(ByVal Message As String) Implements IAutomationPlugin.PlugInAction
    Public Event PlugInAudit(ByVal Message As String) Implements IAutomationPlugin.PlugInAudit

    Public Function ExecutePlugIn(ByVal Parameters As AutomationPluginParameters) As AutomationPluginParameters Implements IAutomationPlugin.ExecutePlugIn
        RaiseEvent PlugInAction("Sample plug-in running for " & Parameters.ProfileName)
        Parameters.AutomationVariables("MailNickname") = Parameters.AutomationVariables("UserName") & "." & Parameters.ProfileName.Replace(" ", "")
        RaiseEvent PlugInAudit("Mail nickname set to " & Parameters.AutomationVariables("MailNickname"))
        Return Parameters
    End Function

End Class
