' Overwrites one existing automation variable with the value a task supplies. ExecuteAction
' records the task for tracing, rejects a variable name that is not in the dictionary, writes the
' value into the dictionary the caller passed and traces completion. Any error, including the
' missing-variable one, is handed to ReportFailure together with the task.
Option Explicit On 
Option Strict On 

Imports CALSANEX.XIA.Automation

Imports System.Web.Mail
Imports System.Web
Imports System.Net.Mime

Imports System.Math
Imports System.DateTime

Imports CALSANEX.XIA.Web.Controls

Imports System.Security.Principal

Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Web.Mail.MailMessage

Imports System.Xml.Serialization

Public Class VariableSetAgent
    Inherits AutomationAgent

    ''' <summary>
    ''' Holds the task from the latest ExecuteAction call.
    ''' </summary>
    Private oVariableSetTask As CALSANEX.XIA.Automation.VariableSetTask

    Public Sub New()
        MyBase.New()
        Me.AutomationAgentName = "Variable Set Agent"
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Executes the Variable Set Agent
    ''' </summary>
    ''' <param name="oVariableSetTask"></param>
    ''' <param name="oVariableDictionary"></param>
    ''' -----------------------------------------------------------------------------
    Public Sub ExecuteAction(ByVal oVariableSetTask As VariableSetTask, ByRef oVariableDictionary As VariableDictionary)

        Try

            Me.AutomationTaskName = oVariableSetTask.TaskName
            Me.oVariableSetTask = oVariableSetTask

            TraceEvent("Starting Variable Set Agent...")

            ' First fish out the name of the Variable to update
            Dim VariableName As String = oVariableSetTask.VariableUpdate.VariableName

            ' Only existing variables can be set; this agent never adds a new one.
            If Not oVariableDictionary.ContainsVariable(VariableName) Then
                Throw New ApplicationException("Cannot perform Set on this Value as the Variable """ & VariableName & """ was not found in the Automation Variables Collection")

            End If

            Me.TraceEvent("Setting Variable: " & VariableName & " to value " & oVariableSetTask.SetValue)
            ' Set the value, and we're done.
            oVariableDictionary(VariableName) = oVariableSetTask.SetValue

            TraceEvent("Variable Set Agent Completed OK")

        Catch Ex As Exception
            ReportFailure(Ex, oVariableSetTask)
        End Try

    End Sub

End Class
