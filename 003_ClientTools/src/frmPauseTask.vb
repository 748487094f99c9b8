' Edits the pause duration of a pause task. RenderSettings stores the task and fills the text box,
' and later edits re-enable Apply. OK and Apply validate the input, then write it back to the
' stored task. RenderSettings must run before any commit, because CommitSettings writes through
' that stored reference.
Imports System.Windows.Forms
Imports CALSANEX.XIA.Automation

Public Class frmPauseTask

    Private oPauseTask As PauseTask

    Public Sub RenderSettings(ByRef oPauseTask As PauseTask)
        ' Keep a reference around to the task.
        Me.oPauseTask = oPauseTask

        ' Render settings
        AutomationTaskCommon.RenderSettings(oPauseTask)
        ' Setting Text raises TextChanged, which enables Apply, so Apply is disabled again
        ' afterwards.
        txtPauseDuration.Text = oPauseTask.PauseDuration.ToString

        ' Disable apply button
        btnApply.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' The form is disposed only when the commit succeeds; after a failure it stays open
            ' showing the warning.
            Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, _
             MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, _
             MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CommitSettings()
        ' Commit Settings
        ValidateForm()
        ' Common settings are committed before the duration, so if that step throws, the duration
        ' is left unchanged.
        AutomationTaskCommon.CommitSettings()
        oPauseTask.PauseDuration = CInt(txtPauseDuration.Text)

        ' Disable apply button
        btnApply.Enabled = False

    End Sub

    Private Sub ValidateForm()
        FormSupport.CheckControlNumeric(txtPauseDuration, "Pause Duration")
        ' throw exception if pause duration is zero
        If CInt(txtPauseDuration.Text) = 0 Then
            Throw New ApplicationException("The Pause Duration must be greater than 0 milliseconds")
        End If
    End Sub

    ''' <summary>
    ''' This handles both text-box typing and edits to the shared settings, so any change re-enables
    ''' Apply.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtPauseDuration.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub

End Class
