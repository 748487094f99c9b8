Imports System.Collections.Specialized

''' <summary>
''' The contract every XIA plug-in implements. The PlugIn Agent loads the plug-in DLL from
''' app_data\plugins, creates the public class that implements this interface, listens to its
''' events and calls ExecutePlugIn with the profile's variables.
''' </summary>
Public Interface IAutomationPlugin

    ''' <summary>
    ''' Raised by the plug-in to write a message into the agent trace
    ''' </summary>
    Event PlugInAction(ByVal Message As String)

    ''' <summary>
    ''' Raised by the plug-in to record an Information entry in the audit
    ''' </summary>
    Event PlugInAudit(ByVal Message As String)

    ''' <summary>
    ''' Runs the plug-in. The variables of the returned parameters are written back to the profile's variables
    ''' </summary>
    Function ExecutePlugIn(ByVal Parameters As AutomationPluginParameters) As AutomationPluginParameters

End Interface

''' <summary>
''' What the PlugIn Agent hands to a plug-in and takes back from it
''' </summary>
<Serializable()> _
Public Class AutomationPluginParameters

    ''' <summary>
    ''' The automation variables by name (StringDictionary keeps its keys in lower case)
    ''' </summary>
    Public AutomationVariables As New StringDictionary

    ''' <summary>
    ''' The name of the profile being run, so the plug-in can audit correctly
    ''' </summary>
    Public ProfileName As String = ""

End Class
