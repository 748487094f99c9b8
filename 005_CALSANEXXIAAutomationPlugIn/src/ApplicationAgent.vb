' Runs an external program described by an ApplicationTask and records the outcome through the
' tracing, auditing and failure-reporting members inherited from AutomationAgent. ExecuteAction
' checks that the executable and working directory exist and starts the process with the task's
' arguments. Only when WaitForCompletion is set does it wait up to the timeout, kill a process
' that overruns and treat a non-zero exit code as failure. Every exception raised along the way,
' including its own checks, is handed to ReportFailure and not passed to the caller. The success
' audit is written only when no exception occurred.
Imports System
Imports CALSANEX.XIA.Automation
Imports CALSANEX.XIA.Automation.AutomationSupport
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography


Public Class ApplicationAgent

    Inherits AutomationAgent

    Public Sub New()
        MyBase.New()
        Me.AutomationAgentName = "Application Execute Agent"
    End Sub

    Public Sub ExecuteAction(ByVal oApplicationTask As ApplicationTask)
        Try
            Me.AutomationTaskName = oApplicationTask.TaskName
            TraceEvent("Starting Application Agent...")

            If Not System.IO.File.Exists(oApplicationTask.ApplicationEXEPath) Then
                Throw New ApplicationException("The specified Application to execute """ & oApplicationTask.ApplicationEXEPath & """ was not found")
            End If

            If Not System.IO.Directory.Exists(oApplicationTask.ApplicationWorkingDirectory) Then
                Throw New ApplicationException("The specified Application working path """ & oApplicationTask.ApplicationWorkingDirectory & """ was not found")
            End If

            ' Disposing the Process object at the end of the Using block releases the handle; it
            ' does not stop a process that was started without waiting.
            Using ApplicationProcess As New System.Diagnostics.Process

                ApplicationProcess.StartInfo.FileName = oApplicationTask.ApplicationEXEPath
                ApplicationProcess.StartInfo.Arguments = oApplicationTask.CommandLineArguments
                ApplicationProcess.StartInfo.WorkingDirectory = oApplicationTask.ApplicationWorkingDirectory
                TraceEvent("Preparing to Execute Application """ & oApplicationTask.ApplicationEXEPath & """ with arguments """ & oApplicationTask.CommandLineArguments & """ Wait for Exit: " & oApplicationTask.WaitForCompletion.ToString, AuditType.Information)

                ApplicationProcess.Start()
                If oApplicationTask.WaitForCompletion Then
                    TraceEvent("Waiting " & (oApplicationTask.TimeOutSeconds * 1000) & " for Application to Exit...")
                    ' The timeout is converted to milliseconds: a TimeOutSeconds of 30 gives
                    ' WaitForExit(30000).
                    ApplicationProcess.WaitForExit(oApplicationTask.TimeOutSeconds * 1000)

                    ' WaitForExit returns once the timeout passes even if the process is still
                    ' running, so HasExited decides whether it must be killed.
                    If Not ApplicationProcess.HasExited Then
                        ApplicationProcess.Kill()
                        Throw New ApplicationException("The application failed to complete within the required timeout period of " & oApplicationTask.TimeOutSeconds.ToString & " seconds - so XIA forcefully Terminated this Process [PID: " & ApplicationProcess.Id.ToString & "]")
                    End If

                    ' ExitCode is read only here, where HasExited is known to be true; without
                    ' WaitForCompletion no exit code is checked and success is audited straight
                    ' after Start.
                    If Not ApplicationProcess.ExitCode = 0 Then
                        Throw New ApplicationException("Application failed to execute with Error Code: " & ApplicationProcess.ExitCode)
                    End If

                End If
            End Using

            'Success
            Me.AuditEvent("Executed Application """ & oApplicationTask.ApplicationEXEPath & """ with arguments """ & oApplicationTask.CommandLineArguments & """", AuditType.Success)

        Catch ex As Exception
            ReportFailure(ex, oApplicationTask)
        End Try
    End Sub

End Class
