Imports CALSANEX.XIA.Automation
Imports System.Collections.Specialized
Imports System.Environment
Imports System.IO


''' <summary>
''' Runs one automation profile's tasks in order, hands each task to its agent, and writes the run
''' to the audit log.
''' </summary>
Public Class AutomationEngine


    Private oAuditLog As AuditLog
    Private oConfiguration As AutomationConfiguration
    Private XIABaseDirectory As String

    Public ReadOnly AuditLogFile As String = ""

    ''' <summary>
    ''' The audit log is created once per engine, so every run made by this instance goes to the
    ''' same file.
    ''' </summary>
    Public Sub New(ByVal oConfiguration As AutomationConfiguration, ByVal BaseDirectory As String, ByVal XIAUserName As String)


        'set the base directory for the automation engine config
        XIABaseDirectory = BaseDirectory

        Me.oConfiguration = oConfiguration
        Me.XIAUserName = XIAUserName

        'Create an instance of the audit log file for this 
        oAuditLog = New AuditLog(BaseDirectory, XIAUserName)

        'Set the audit log file. 
        AuditLogFile = oAuditLog.FilePath

    End Sub


    ''' <summary>
    ''' Enabled tasks are first expanded on a throwaway copy to check them before anything runs. The
    ''' tasks are then run from a separate copy and expanded again one by one, so values written by
    ''' earlier tasks reach later ones. Any failure is audited and rethrown.
    ''' </summary>
    Public Sub ExecuteAutomation(ByVal ProfileName As String, ByVal oAutomationStatus As AutomationStatus, ByVal oVariableDictionary As VariableDictionary)

        Try

            'Creates a new audit section for this automation
            oAuditLog.CreateAuditSection()

            'Set automation status's identity details
            Me.oAutomationStatus = oAutomationStatus
            ' Records the Windows identity of the process that runs the tasks, not the XIA user
            ' who asked for the run.
            oAutomationStatus.ServiceAccount = Security.Principal.WindowsIdentity.GetCurrent.Name

            'Finds the Profile Name from the Profile Name
            Dim oAutomationProfile As AutomationProfile
            ' Works on a clone so that expanding variables never changes the shared configuration.
            oAutomationProfile = CType(AutomationConfiguration.CloneObject(oConfiguration.AutomationProfiles.FindByName(ProfileName)), CALSANEX.XIA.Automation.AutomationProfile)

            'Sets the Hidden variables to "" theses are not recorded within the
            For Each CurrentVariable As AutomationVariable In oAutomationProfile.AutomationVariables

                ' Hidden variables are blanked in the dictionary, overwriting any value the caller
                ' supplied.
                If CurrentVariable.HiddenVariable Then

                    'Sets the variables to "" seeing as they are not background variables
                    oVariableDictionary.Item(CurrentVariable.VariableName) = ""

                End If

            Next

            'Then Clones the Automation Object so you have a background object to modify during expansion. 
            Dim oExpandedProfile As AutomationProfile
            ' This second clone is used only for the check below. The tasks that actually run come
            ' from oAutomationProfile.
            oExpandedProfile = CType(AutomationConfiguration.CloneObject(oAutomationProfile), CALSANEX.XIA.Automation.AutomationProfile)

            'Expand variables for each task
            For Each oTask As AutomationTask In oExpandedProfile.AutomationTasks

                'Checks which are enabled
                If oTask.TaskEnabled Then

                    'Then replace any Variables within the Automation Task
                    VariableSupport.ExpandVariables(oTask, oVariableDictionary, XIAUserName, ProfileName, New StringCollection)

                    ' A leftover variable in any enabled task stops the whole run before any task
                    ' has run.
                    If oTask.IsContainingAnyVarible() Then
                        Throw New ApplicationException("The Automation Task """ & oTask.TaskName & """ still contains Automation Variables after expansion. Please contact your system administrator to resolve this issue.")
                    End If

                End If

            Next

            'Logs the output to the 
            oAuditLog.AuditEvent("Automation Engine", "Automation Started", AuditType.Information)

            'Iterates through each of the profile actions
            For Each CurrentTask As AutomationTask In oAutomationProfile.AutomationTasks

                'Checks if the Abort flag has been set true if so throw an exception
                If oAutomationStatus.Abort Then

                    ' Abort is only checked between tasks, so the task already running is not
                    ' interrupted. The run is recorded as a failure.
                    Throw New ApplicationException("Operation Aborted by User")

                End If

                'Log to the Status that we are reading the task at present 
                XIAShared.Trace("Reading Task " & CurrentTask.TaskName & " [" & CurrentTask.GetType.Name & "]")

                'Gets the Current Task Name 
                Dim CurrentTaskName As String = CurrentTask.GetType.Name

                'Checks First that the Task is enabled.
                If CurrentTask.TaskEnabled Then

                    'Variable collection is used to block entry types from being expanded
                    Dim DoNotExpandVariables As New StringCollection

                    'Datasource clearing task first resets the datasource variable before variables can be expanded
                    If CurrentTaskName = "AccountCreateTask" Then
                        ' The output variable names are kept literal so the task gets the names to
                        ' fill in rather than their current values.
                        Dim AccountCreateTask As AccountCreateTask = DirectCast(CurrentTask, AccountCreateTask)
                        ' Do not expand thses variables
                        AddDoNotExpandVariable(DoNotExpandVariables, AccountCreateTask.VariableOutput.AccountNameVariable)
                        AddDoNotExpandVariable(DoNotExpandVariables, AccountCreateTask.VariableOutput.UserNameVariable)
                    End If

                    'Then replace any Variables within the Automation Task if applicable
                    VariableSupport.ExpandVariables(CurrentTask, oVariableDictionary, XIAUserName, ProfileName, DoNotExpandVariables)

                    'Select Case Task Name to see what class we will need to execute 

                    Select Case CurrentTaskName

                        ' Case labels must match the task class name exactly. A renamed class
                        ' falls through to Case Else.
                        Case "DirectoryMoveTask"

                            oDirectoryMoveAgent.ExecuteAction(CType(CurrentTask, DirectoryMoveTask))

                        Case "ApplicationTask"

                            oApplicationAgent.ExecuteAction(CType(CurrentTask, ApplicationTask))

                        Case "EmailTask"

                            oEmailAgent.ExecuteAction(CType(CurrentTask, EmailTask))

                        Case "DirectoryTask"

                            oDirectoryAgent.ExecuteAction(CType(CurrentTask, DirectoryTask))

                        Case "GroupCreateTask"

                            oGroupCreateAgent.ExecuteAction(CType(CurrentTask, GroupCreateTask))

                        Case "OUCreateTask"

                            oOUCreateAgent.ExecuteAction(CType(CurrentTask, OUCreateTask))

                        Case "AccountCreateTask"

                            ' Agents that receive the dictionary can change variables that later
                            ' tasks are expanded with.
                            oAccountCreateAgent.ExecuteAction(CType(CurrentTask, AccountCreateTask), oVariableDictionary)

                        Case "MailboxEnableTask"

                            oMailboxEnableAgent.ExecuteAction(CType(CurrentTask, MailboxEnableTask))

                        Case "VariableSetTask"

                            oVariableSetAgent.ExecuteAction(CType(CurrentTask, VariableSetTask), oVariableDictionary)

                        Case "VariableSubStringTask"

                            oVariableSubStringAgent.ExecuteAction(CType(CurrentTask, VariableSubStringTask), oVariableDictionary)

                        Case "PlugInTask"

                            oPlugInAgent.ExecuteAction(CType(CurrentTask, PlugInTask), XIABaseDirectory, ProfileName, oVariableDictionary)

                        Case "PauseTask"

                            oPauseAgent.ExecuteAction(CType(CurrentTask, PauseTask))

                        Case "PasswordResetTask"

                            oPasswordResetAgent.ExecuteAction(CType(CurrentTask, PasswordResetTask))


                        Case Else
                            ' An unknown task type fails the whole run, even after earlier tasks
                            ' have already run.
                            Throw New ApplicationException("XIA encountered an Unknown Automation Task Type: " & CurrentTaskName & " when attempting to Execute Task: """ & CurrentTask.TaskName & """")
                    End Select

                Else

                    ' Disabled tasks are neither expanded nor run.
                    XIAShared.Trace("Bypassing Task " & CurrentTask.TaskName & " as this task is not enabled")

                End If

            Next


            'Once the Automation Profile has been successful then
            oAuditLog.AuditEvent("Automation Engine", "Automation Completed", AuditType.Success)

            'Sets the result for this section of the audit log 
            oAuditLog.SetSectionResult(AuditType.Success)


        Catch ex As Exception

            XIAShared.Trace("Automation Failed " & ex.ToString & Environment.NewLine & ex.ToString)

            'Log that the Automation Run has failed
            oAuditLog.AuditEvent("Automation Engine", "Automation Failed: " + ex.Message, AuditType.Failure)

            'Sets the result for this section of the audit log 
            oAuditLog.SetSectionResult(AuditType.Failure)

            'Rethrows
            Throw

        Finally
            'Saves the Audit Log File if errors creating or appending audit file shouold not bubble upwards.
            Try

                ' Save errors are swallowed so they cannot replace the exception being rethrown
                ' from Catch.
                oAuditLog.Save()

            Catch ex As Exception

                'Dont rethrow as it is allready in the process of being abnormally terminated

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Blank or whitespace-only names are ignored. A null name would throw on Trim.
    ''' </summary>
    Private Sub AddDoNotExpandVariable(ByRef Variables As StringCollection, ByVal VariableName As String)

        If VariableName.Trim() <> "" Then
            XIAShared.Trace(" - Adding variable '" & VariableName & "' to be bypassed from expansion")
            Variables.Add(VariableName)
        End If

    End Sub


    Public Sub SetOverallResult(ByVal FinalResult As String)

        'Sets the overall results with a default parameter 
        oAuditLog.SetOverallResult(FinalResult)

    End Sub


#Region " Automation Agents "

    ''' <summary>
    ''' WithEvents is needed for the Handles clause of AgentReportStatus to receive each agent's
    ''' ReportStatus.
    ''' </summary>
    Private WithEvents oDirectoryMoveAgent As New DirectoryMoveAgent
    Private WithEvents oApplicationAgent As New ApplicationAgent
    Private WithEvents oEmailAgent As New EmailAgent
    Private WithEvents oDirectoryAgent As New DirectoryAgent
    Private WithEvents oGroupCreateAgent As New GroupCreateAgent
    Private WithEvents oOUCreateAgent As New OUCreateAgent
    Private WithEvents oAccountCreateAgent As New AccountCreateAgent
    Private WithEvents oMailboxEnableAgent As New MailboxEnableAgent
    Private WithEvents oVariableSetAgent As New VariableSetAgent
    Private WithEvents oVariableSubStringAgent As New VariableSubStringAgent
    Private WithEvents oPlugInAgent As New PlugInAgent
    Private WithEvents oPauseAgent As New PauseAgent
    Private WithEvents oPasswordResetAgent As New PasswordResetAgent

    Private oAutomationStatus As AutomationStatus
    Private XIAUserName As String

    ''' <summary>
    ''' Relies on ExecuteAutomation having set oAutomationStatus first. CurrentStatus keeps only the
    ''' latest message, while the audit log keeps all of them.
    ''' </summary>
    Private Sub AgentReportStatus(ByVal Source As String, ByVal Message As String, ByVal AuditType As AuditType) _
        Handles oDirectoryMoveAgent.ReportStatus, oApplicationAgent.ReportStatus, oEmailAgent.ReportStatus, _
                oDirectoryAgent.ReportStatus, oGroupCreateAgent.ReportStatus, oOUCreateAgent.ReportStatus, _
                oAccountCreateAgent.ReportStatus, oMailboxEnableAgent.ReportStatus, oVariableSetAgent.ReportStatus, _
                oVariableSubStringAgent.ReportStatus, oPlugInAgent.ReportStatus, oPauseAgent.ReportStatus, _
                oPasswordResetAgent.ReportStatus

        'Report the Status
        oAutomationStatus.CurrentStatus = Source + ":" + Message
        ' Agent messages use the agent's own source name and audit type.
        oAuditLog.AuditEvent(Source, Message, AuditType)

    End Sub

#End Region

End Class
