Imports System.IO
Imports CALSANEX.XIA.Automation

Public Class PlugInAgent
    Inherits AutomationAgent

#Region "Classwide Declarations"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever plugin instance is
    ''' assigned here. Assigning a new instance moves the handlers to it.
    ''' </summary>
    Private WithEvents oPlugIn As IAutomationPlugin = Nothing

    Private oPlugInTask As PlugInTask
    Private PlugInPath As String = ""
    Private PlugInDisplayName As String = ""

#End Region

    Public Sub New()
        Me.AutomationAgentName = "PlugIn Agent"
    End Sub

    ''' <summary>
    ''' Process the given Plugin's Action
    ''' </summary>
    ''' <param name="oPlugInTask">The PlugIn Parameters</param>
    Public Sub ExecuteAction(ByVal oPlugInTask As PlugInTask, ByVal XIABaseDirectory As String, ByVal ProfileName As String, ByVal oVariableDictionary As VariableDictionary)

        ' Every failure, including load and validation errors, goes to ReportFailure and is not
        ' rethrown, so callers see no exception.
        Try

            ' Prepare the Audit task name
            Me.AutomationTaskName = oPlugInTask.TaskName

            ' Store the PlugIn Properties 
            Me.oPlugInTask = oPlugInTask
            oPlugIn = Nothing

            Me.TraceEvent("Starting PlugIn Agent...")

            ' Assign the Plugin Path
            PlugInPath = XIABaseDirectory & "\app_data\plugins\" & oPlugInTask.PlugInName

            ' Validate the Settings before proceeding 
            ValidateSettings()

            ' Load the PlugIn DLL from the PlugIn Folder
            Dim PlugInAssembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(PlugInPath)

            ' Set the full return name of the Assembly/DLL so Extension can record in Database
            PlugInDisplayName = PlugInAssembly.GetName.FullName

            ' Loop through all of the Types in the DLL
            For Each objType As Type In PlugInAssembly.GetTypes()
                ' Find the Class within the DLL
                If objType.IsPublic = True Then
                    ' If the Types implements this Interface then we know what to do with it
                    For Each iType As Type In objType.GetInterfaces()
                        ' The interface is matched by its full name as text, so any type whose
                        ' interface carries this name qualifies.
                        If iType.FullName = "CALSANEX.XIA.Automation.PlugIn.IAutomationPlugin" Then
                            ' Instantiate a Instance of the Plugin Class
                            oPlugIn = PlugInAssembly.CreateInstance(objType.FullName)
                            ' This leaves only the interface loop. The outer loop goes on, so the
                            ' last matching public type in the assembly is the one kept.
                            Exit For
                        End If
                    Next
                End If

            Next

            If oPlugIn Is Nothing Then
                Throw New ApplicationException("The PlugIn """ & PlugInPath & """ could not load, please ensure that this PlugIn implements the ""CALSANEX.XIA.Automation.PlugIn.IAutomationPlugin"" Interface")
            End If

            ' Prepare the PlugInParameters
            Dim oParameters As New PlugIn.AutomationPluginParameters

            ' Create a Copy of the Variable Dictionary as a String Dictionary for the reaquired NEW PlugIn Structure
            Dim oStringDictionary As New Specialized.StringDictionary
            Dim oVariableDictionaryEntry As VariableDictionaryEntry
            For Each oVariableDictionaryEntry In oVariableDictionary.Variables
                ' StringDictionary stores keys in lower case and Add throws on a duplicate, so
                ' names that differ only in case fail the task here.
                oStringDictionary.Add(oVariableDictionaryEntry.VariableName, oVariableDictionaryEntry.VariableValue)
            Next

            ' Assign the Variable Dictionary to the PlugIn Arguments
            oParameters.AutomationVariables = oStringDictionary

            'Set the Profile Name to be passed to the executing PlugIn, so it can audit correctly
            oParameters.ProfileName = ProfileName

            ' The returned object replaces ours. A Nothing return fails in the loop below and is
            ' reported like any other error.
            oParameters = oPlugIn.ExecutePlugIn(oParameters)

            ' Get the values from the PlugIn and set these back onto the local hash table
            For Each oEntry As Collections.DictionaryEntry In oParameters.AutomationVariables

                ' Keys read back are the lower-cased ones from the StringDictionary, so values are
                ' written back under lower-case names.
                Me.TraceEvent("PlugIn is Setting Value " & oEntry.Key & " to " & oEntry.Value)

                ' Set the Value of the Parameter
                oVariableDictionary(oEntry.Key) = oEntry.Value
            Next

            Me.AuditEvent("XIA PlugIn """ & PlugInDisplayName & """ Executed", AuditType.Success)


        Catch ex As Exception

            ' Report this Exception which will Trace and Audit
            Me.ReportFailure(ex, oPlugInTask)

        End Try

    End Sub

    Private Sub ValidateSettings()

        ' If the PlugIn file doesn't exist then raise this issue
        If File.Exists(PlugInPath) = False Then
            Throw New ApplicationException("The requested PlugIn cannot be found in """ & PlugInPath & """")
        End If

        If oPlugInTask.PlugInName.Contains("..") Then
            Throw New ApplicationException("The PlugIn name contains the previous directory character .. which is not permitted")
        End If

    End Sub

    ''' <summary>
    ''' Plugin trace messages go into the agent trace. Plugin audits, handled below, are recorded as
    ''' Information.
    ''' </summary>
    Private Sub oPlugIn_PlugInAction(ByVal Message As String) Handles oPlugIn.PlugInAction
        ' Allows Trace Outputs into the Agent Trace
        Me.TraceEvent(Message)

    End Sub

    Private Sub oPlugIn_PlugInAudit(ByVal Message As String) Handles oPlugIn.PlugInAudit

        ' Allows Audit Events to be reported into the Agent Audit
        Me.AuditEvent(Message, AuditType.Information)

    End Sub

End Class
