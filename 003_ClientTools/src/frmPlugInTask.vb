' Edits a plug-in automation task: RenderSettings loads it into the shared settings control and
' the name box, any later edit enables Apply, and OK or Apply write the values back through
' CommitSettings. RenderSettings must run first, because commits use the task it stores.
Imports CALSANEX.XIA.Automation

Public Class frmPlugInTask
    Private oPlugInTask As PlugInTask

    Public Sub RenderSettings(ByRef oPlugInTask As PlugInTask)
        Me.oPlugInTask = oPlugInTask
        AutomationTaskCommon.RenderSettings(oPlugInTask)
        txtPlugInName.Text = oPlugInTask.PlugInName
        ' Apply starts disabled, so it turns on only after an edit made after loading.
        btnApply.Enabled = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' Dispose is skipped when committing throws, so the form stays open for correction.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CommitSettings()
        ' Validation runs before any write, so a rejected name leaves the task unchanged.
        ValidateForm()

        AutomationTaskCommon.CommitSettings()
        oPlugInTask.PlugInName = txtPlugInName.Text

        btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        Call FormSupport.CheckControl(txtPlugInName)

        ' Only the final extension is compared, ignoring case: "Tool.DLL" passes, while
        ' "Tool.dll.bak" fails.
        If Not String.Equals(System.IO.Path.GetExtension(txtPlugInName.Text), ".dll", StringComparison.OrdinalIgnoreCase) Then Throw New ApplicationException("The PlugIn Name must be in the format filename.dll")
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, _
            txtPlugInName.ControlEdited

        btnApply.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
