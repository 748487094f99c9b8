Imports CALSANEX.XIA.Automation

Public Class VariableSubStringAgent
    Inherits AutomationAgent

    Private oVariableSubStringTask As VariableSubStringTask

    Public Sub New()

        MyBase.New()
        AutomationAgentName = "Variable SubString Agent"

    End Sub


    ''' <summary>
    ''' Replaces the named variable with a substring of its value. The variable must already exist,
    ''' and the dictionary is changed in place.
    ''' </summary>
    Public Sub ExecuteAction(ByVal oVariableSubStringTask As VariableSubStringTask, ByRef oVariableDictionary As VariableDictionary)

        Try

            AutomationTaskName = oVariableSubStringTask.TaskName
            Me.oVariableSubStringTask = oVariableSubStringTask
            TraceEvent("Starting Variable SubString Agent...")

            Dim sVariableName As String = oVariableSubStringTask.VariableUpdate.VariableName

            If Not oVariableDictionary.ContainsVariable(sVariableName) Then
                Throw New ApplicationException("Cannot perform substring on this Value as the Variable """ & sVariableName & """ was not found in the Automation Variables Collection")
            End If

            Dim sSubStringValue As String = ""

            If oVariableSubStringTask.Length = 0 Then  'a length of 0 takes the remainder of the value
                ' For "ABCDEFG" with Start 2, Length 0 gives "CDEFG" and Length 3 gives "CDE". A
                ' range outside the value throws, so the variable stays unchanged.
                sSubStringValue = oVariableDictionary.Item(sVariableName).Substring(oVariableSubStringTask.Start)
            Else
                sSubStringValue = oVariableDictionary.Item(sVariableName).Substring(oVariableSubStringTask.Start, oVariableSubStringTask.Length)

            End If

            TraceEvent("Setting Variable: " & sVariableName & " to value " & sSubStringValue)
            oVariableDictionary.Item(sVariableName) = sSubStringValue

            TraceEvent("Variable SubString Agent Completed OK")

        Catch Ex As Exception
            ReportFailure(Ex, oVariableSubStringTask)

        End Try
    End Sub

End Class
