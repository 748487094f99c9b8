Imports CALSANEX.XIA.Automation
Imports System.Threading

Public Class PauseAgent
    Inherits AutomationAgent

    Private oPauseTask As PauseTask

    Public Sub New()
        AutomationAgentName = "Pause Agent"
    End Sub


    Public Sub ExecuteAction(ByVal oPauseTask As PauseTask)

        Try
            AutomationTaskName = oPauseTask.TaskName
            Me.oPauseTask = oPauseTask

            TraceEvent("Starting Pause Agent for " & oPauseTask.PauseDuration.ToString & " milliseconds...")

            ' The calling thread is blocked for the whole PauseDuration in milliseconds.
            Thread.Sleep(oPauseTask.PauseDuration)


            TraceEvent("Pause Agent Complete")

        Catch Ex As Exception
            ReportFailure(Ex, oPauseTask)
        End Try

    End Sub
End Class
