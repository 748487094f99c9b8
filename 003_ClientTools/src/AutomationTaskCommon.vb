''' <summary>
''' Moves an automation task's common settings (enabled flag, name, admin notes, failure action)
''' between the task object and the form's controls. RenderSettings stores the task reference and
''' fills the controls from it. CommitSettings writes the control values back to that same
''' reference, so RenderSettings must be called first. The failure-action list is filled with the
''' enum names in declaration order, and the selected index is stored as the enum value. An empty
''' name focuses the name box and throws before any field is written. An edit to any of the four
''' controls raises ControlEdited.
''' </summary>
Public Class AutomationTaskCommon
    Private oAutomationTask As CALSANEX.XIA.Automation.AutomationTask

    Public Sub RenderSettings(ByRef oAutomationTask As CALSANEX.XIA.Automation.AutomationTask)
        Me.oAutomationTask = oAutomationTask
        chkTaskEnabled.Checked = oAutomationTask.TaskEnabled
        txtTaskName.Text = oAutomationTask.TaskName
        txtTaskAdminNotes.Text = oAutomationTask.TaskAdminNotes
        cboTaskFailureAction.DataSource = System.Enum.GetNames(GetType(CALSANEX.XIA.Automation.FailureAction))
        cboTaskFailureAction.SelectedIndex = oAutomationTask.TaskFailureAction
    End Sub

    Public Sub CommitSettings()
        If txtTaskName.Text = "" Then
            txtTaskName.Focus()
            Throw New ApplicationException("The Task Name must be completed")
        End If

        oAutomationTask.TaskEnabled = chkTaskEnabled.Checked
        oAutomationTask.TaskName = txtTaskName.Text
        oAutomationTask.TaskAdminNotes = txtTaskAdminNotes.Text
        oAutomationTask.TaskFailureAction = cboTaskFailureAction.SelectedIndex
    End Sub

    Public Event ControlEdited()
    Private Sub ControlEditedHandler() Handles _
        txtTaskName.ControlEdited, _
        txtTaskAdminNotes.ControlEdited, _
        chkTaskEnabled.CheckedChanged, _
        cboTaskFailureAction.SelectedIndexChanged

        RaiseEvent ControlEdited()

    End Sub
End Class
