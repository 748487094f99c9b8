''' <summary>
''' Edits a password reset task in a dialog; RenderSettings must be called first to hold the task
''' and load its account name, password and unlock flag, passing the shared settings to
''' AutomationTaskCommon. Any edit enables Apply. Apply and OK validate, commit the common settings,
''' then write the fields back to the held task. OK closes the form only when that commit succeeds,
''' while Cancel closes it without writing anything.
''' </summary>
Public Class frmPasswordResetTask

    Private oPasswordResetTask As CALSANEX.XIA.Automation.PasswordResetTask

    Public Sub RenderSettings(ByRef oPasswordResetTask As CALSANEX.XIA.Automation.PasswordResetTask)

        Me.oPasswordResetTask = oPasswordResetTask
        Me.AutomationTaskCommon.RenderSettings(CType(oPasswordResetTask, CALSANEX.XIA.Automation.AutomationTask))
        txtAccountName.Text = oPasswordResetTask.AccountName
        txtPassword.Text = oPasswordResetTask.Password
        ' UnlockAccount is held as a string, and Boolean.Parse throws unless it reads "True" or
        ' "False" in any letter case.
        chkUnlockAccount.Checked = Boolean.Parse(oPasswordResetTask.UnlockAccount)
        ' Setting the checkbox can raise CheckedChanged, which enables Apply, so Apply is disabled
        ' only after all controls are loaded.
        btnApply.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            Me.CommitSettings()
            ' Dispose is skipped when the commit throws, so the form stays open for correction.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        Try
            Me.CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub CommitSettings()
        ' Validation runs before any write, so a failed check leaves the task untouched.
        Me.ValidateForm()
        Me.AutomationTaskCommon.CommitSettings()
        Me.oPasswordResetTask.AccountName = Me.txtAccountName.Text
        Me.oPasswordResetTask.Password = Me.txtPassword.Text
        ' Boolean.ToString yields "True" or "False", which RenderSettings parses back.
        Me.oPasswordResetTask.UnlockAccount = chkUnlockAccount.Checked.ToString
        Me.btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        FormSupport.CheckControl(txtAccountName)
        FormSupport.CheckControl(txtPassword)
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, _
        txtAccountName.ControlEdited, txtPassword.ControlEdited, chkUnlockAccount.CheckedChanged
        Me.btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
