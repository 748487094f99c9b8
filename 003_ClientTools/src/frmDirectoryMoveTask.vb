' Edits a directory copy or move task in a dialog. RenderSettings must run first: it stores the
' task object and fills the controls from it, with the shared task fields handled by the common
' settings control. Any edit enables Apply, and OK and Apply both write the controls back into
' that same stored object through CommitSettings. OK closes the form only when the commit
' succeeds, while Cancel closes it without saving.
Imports CALSANEX.XIA.Automation

Public Class frmDirectoryMoveTask

    ''' <summary>
    ''' Set only by RenderSettings, and CommitSettings writes into this same object, so
    ''' RenderSettings has to run before OK or Apply is used.
    ''' </summary>
    Private oDirectoryMoveTask As DirectoryMoveTask

    Public Sub RenderSettings(ByRef oDirectoryMoveTask As DirectoryMoveTask)

        ' Store the settings object for later use
        Me.oDirectoryMoveTask = oDirectoryMoveTask

        ' Render the common settings for all automation tasks
        Me.AutomationTaskCommon.RenderSettings(CType(oDirectoryMoveTask, AutomationTask))

        'Update the GUI to display the settings
        Me.txtDestinationDirectoryPath.Text = oDirectoryMoveTask.DestinationDirectoryPath
        Me.txtDestinationFileServer.Text = oDirectoryMoveTask.DestinationFileServer
        Me.txtSourceDirectoryPath.Text = oDirectoryMoveTask.SourceDirectoryPath
        Me.txtSourceFileServer.Text = oDirectoryMoveTask.SourceFileServer
        Me.chkOverwriteExisting.Checked = oDirectoryMoveTask.OverwriteExistingDestination

        ' If Action matches neither value, neither radio button is set here and the designer's
        ' default selection stays.
        If oDirectoryMoveTask.Action = DirectoryMoveTaskAction.CopyDirectory Then
            Me.radCopyDirectory.Checked = True
        End If
        If oDirectoryMoveTask.Action = DirectoryMoveTaskAction.MoveDirectory Then
            Me.radMoveDirectory.Checked = True
        End If


        ' Ensure that the apply button is diabled.
        Me.btnApply.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' Dispose is reached only when CommitSettings did not throw, so a failed commit leaves
            ' the form open with the user's edits intact.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Validation runs before anything is written, so an exception from it leaves both the common
    ''' settings and this task's fields unchanged.
    ''' </summary>
    Private Sub CommitSettings()

        ' If the form is valid, save the settings to the object.
        ValidateForm()

        ' Commit the common settings for all automation tasks.
        Me.AutomationTaskCommon.CommitSettings()

        oDirectoryMoveTask.DestinationDirectoryPath = Me.txtDestinationDirectoryPath.Text
        oDirectoryMoveTask.DestinationFileServer = Me.txtDestinationFileServer.Text
        oDirectoryMoveTask.SourceDirectoryPath = Me.txtSourceDirectoryPath.Text
        oDirectoryMoveTask.SourceFileServer = Me.txtSourceFileServer.Text
        oDirectoryMoveTask.OverwriteExistingDestination = Me.chkOverwriteExisting.Checked
        ' Action changes only when one of the radio buttons is checked; with neither checked, the
        ' previous Action is kept.
        If Me.radCopyDirectory.Checked = True Then
            oDirectoryMoveTask.Action = DirectoryMoveTaskAction.CopyDirectory
        End If
        If Me.radMoveDirectory.Checked = True Then
            oDirectoryMoveTask.Action = DirectoryMoveTaskAction.MoveDirectory
        End If


        ' Ensure that the apply button is diabled.
        Me.btnApply.Enabled = False

    End Sub

    Private Sub ValidateForm()
        ' The four server and path boxes are checked only when the task is enabled, so a disabled
        ' task skips these checks.
        If Me.AutomationTaskCommon.chkTaskEnabled.Checked Then
            ' ensure that everything is configured correctly
            FormSupport.CheckControl(txtSourceFileServer)
            FormSupport.CheckControl(txtSourceDirectoryPath)
            FormSupport.CheckControl(txtDestinationFileServer)
            FormSupport.CheckControl(txtDestinationDirectoryPath)
        End If
    End Sub

    ''' <summary>
    ''' Setting Checked in RenderSettings can raise the CheckedChanged events handled here, which is
    ''' why RenderSettings disables Apply as its last step.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtDestinationDirectoryPath.ControlEdited, txtDestinationFileServer.ControlEdited, txtSourceDirectoryPath.ControlEdited, txtSourceFileServer.ControlEdited, chkOverwriteExisting.CheckedChanged, radCopyDirectory.CheckedChanged, radMoveDirectory.CheckedChanged
        Me.btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No commit happens here, so the task object keeps whatever values were last committed by
        ' OK or Apply.
        Me.Dispose()
    End Sub


End Class
