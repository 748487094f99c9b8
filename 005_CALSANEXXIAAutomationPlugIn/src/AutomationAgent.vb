Imports System.DirectoryServices
Imports CALSANEX.XIA.Automation

''' <summary>
''' Base class for automation agents. Each subclass sets AutomationAgentName in its constructor and
''' AutomationTaskName before doing any work, because both are used in the ReportStatus source as
''' "Agent [Task]".
''' </summary>
Public MustInherit Class AutomationAgent

    ' The Agent Name - used to prefix events
    Protected AutomationAgentName As String = "Unknown Automation Agent"

    ' The Task Name (if any)
    Protected AutomationTaskName As String = "Unknown Automation Task"

#Region "Tracing Facilities"

    ' Trace Event - write to a trace file/console and log a Trace Event
    Protected Sub TraceEvent(ByVal Message As String)
        TraceEvent(Message, AuditType.Information)
    End Sub

    ' Trace Event - write to a trace file/console and log a Trace Event
    Protected Sub TraceEvent(ByVal Message As String, ByVal AuditType As AuditType)

        ' Write to the XIA Trace File
        XIAShared.Trace(AuditType.ToString & ": " & Message)

    End Sub

    ' AuditEvent - write to a trace file/console and log an XIA audit event
    Protected Sub AuditEvent(ByVal Message As String, ByVal AuditType As AuditType)

        ' Write to a trace file...
        TraceEvent(Message, AuditType)

        ' Report the Audit Event
        RaiseEvent ReportStatus(AutomationAgentName & " [" & AutomationTaskName & "]", Message, AuditType)

    End Sub

#End Region

#Region "Common Functionality"

    ''' <summary>
    ''' "&lt;NOT SET&gt;" leaves an attribute untouched. "&lt;CLEAR&gt;" and an empty value both
    ''' clear it. When CommitImmediately is False, changes stay pending on oEntry until the caller
    ''' commits them.
    ''' </summary>
    Protected Sub SetCustomDirectoryAttributes(ByVal oEntry As DirectoryEntry, ByVal oCustomDirectoryAttributes As CustomDirectoryAttributesCollection, ByVal CommitImmediately As Boolean)

        Try

            Dim sAttributeName As String = ""
            Dim sAttributeValue As String = ""

            ' loop through all the custom attributes
            For Each oCustomDirectoryAttribute As CustomDirectoryAttribute In oCustomDirectoryAttributes

                Try

                    sAttributeName = oCustomDirectoryAttribute.AttributeName
                    sAttributeValue = oCustomDirectoryAttribute.Value

                    ' Check for special set states
                    If sAttributeValue = "<NOT SET>" Then ' this should never happen 
                        Continue For
                    End If

                    ' Check for special set states
                    If sAttributeValue = "<CLEAR>" Then
                        ' Set value to nothing
                        sAttributeValue = ""
                    End If

                    If sAttributeValue = "" Then
                        oEntry.Properties(sAttributeName).Clear()
                    Else
                        ' Set value
                        oEntry.Properties(sAttributeName).Value = sAttributeValue
                    End If

                    ' Each attribute is committed on its own, so attributes set before a failing
                    ' one stay saved.
                    If CommitImmediately Then
                        If sAttributeValue = "" Then
                            TraceEvent("Clearing Custom AD Property """ & sAttributeName & """")
                        Else
                            TraceEvent("Setting Custom AD Property """ & sAttributeName & """")
                        End If
                        oEntry.CommitChanges()
                    End If

                Catch ex As Exception
                    Throw New ApplicationException("Exception setting the Custom Active Directory Property: " & sAttributeName & " to " & sAttributeValue & " - " & ex.Message)
                End Try

            Next

        Catch ex As Exception
            ' A failure is wrapped twice: the inner message names the attribute and value, and
            ' this one adds the object-level prefix.
            Throw New ApplicationException("Could not configure the Custom Directory Attributes for this Directory Object: " & ex.Message)
        End Try

    End Sub

#End Region

#Region "Automation Event Support"

    ' Public event so consumers can detect we have exectuted something
    Public Event ReportStatus(ByVal Source As String, ByVal Message As String, ByVal AuditType As AuditType)

    ''' <summary>
    ''' Always traces the failure but raises no ReportStatus event. The exception is thrown only for
    ''' StopExecutionAndReportError; otherwise this returns and the agent ends quietly.
    ''' </summary>
    Protected Sub ReportFailure(ByVal ex As Exception, ByVal oAutomationTask As AutomationTask)

        ' Trace event - cause failure 
        TraceEvent(ex.Message, AuditType.Failure)

        ' Create a failure message to be returned to the calling agent.
        Dim ExceptionDetail As String = ""
        If ex.InnerException IsNot Nothing Then
            ExceptionDetail = " [" & ex.InnerException.Message & "]"
        End If

        ' Throw a new exception with detail, and a reference to the exception
        If oAutomationTask.TaskFailureAction = FailureAction.Abort Then
            ' The original exception is kept as InnerException.
            Throw New ApplicationException("The " & AutomationAgentName & " encountered an error performing task '" & oAutomationTask.TaskName & "' - error: " & ex.Message & ExceptionDetail, ex)
        End If

    End Sub

#End Region

End Class
