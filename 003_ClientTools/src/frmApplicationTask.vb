' Edits an ApplicationTask in a dialog: RenderSettings stores the task and fills the controls, and
' OK or Apply later write the control values back through that stored reference. CommitSettings
' validates first, then commits the shared task options and the application fields. Any edit
' enables Apply, and a successful commit disables it again.
Imports CALSANEX.XIA.Automation

Public Class frmApplicationTask

    Private oApplicationTask As ApplicationTask

    ''' <summary>
    ''' Must be called before OK or Apply, because CommitSettings writes through the field set here.
    ''' </summary>
    Public Sub RenderSettings(ByRef oApplicationTask As CALSANEX.XIA.Automation.ApplicationTask)
        Me.oApplicationTask = oApplicationTask
        'Build general AutomationTask options
        AutomationTaskCommon.RenderSettings(CType(oApplicationTask, CALSANEX.XIA.Automation.AutomationTask))
        txtApplicationEXEPath.Text = oApplicationTask.ApplicationEXEPath
        txtApplicationWorkingDirectory.Text = oApplicationTask.ApplicationWorkingDirectory
        txtCommandLineArguments.Text = oApplicationTask.CommandLineArguments
        chkWaitForApplication.Checked = oApplicationTask.WaitForCompletion
        txtTimeOut.Enabled = oApplicationTask.WaitForCompletion
        ' Assigning Text and Checked above raises the change events that enable Apply, so Apply
        ' must be disabled after them.
        txtTimeOut.Text = oApplicationTask.TimeOutSeconds.ToString()
        'initially there are no changes to apply
        btnApply.Enabled = False
    End Sub

#Region " Commit Data "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' Reached only when CommitSettings throws nothing, so on an error the form stays open.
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
        ' Runs before any value is written, so an invalid timeout leaves the task unchanged.
        ValidateForm()
        AutomationTaskCommon.CommitSettings()
        oApplicationTask.ApplicationEXEPath = txtApplicationEXEPath.Text
        oApplicationTask.ApplicationWorkingDirectory = txtApplicationWorkingDirectory.Text
        oApplicationTask.CommandLineArguments = txtCommandLineArguments.Text
        oApplicationTask.WaitForCompletion = chkWaitForApplication.Checked
        If oApplicationTask.WaitForCompletion Then
            ' ValidateForm has already checked that this text parses when the box is ticked, so
            ' "30" gives 30.
            oApplicationTask.TimeOutSeconds = CInt(txtTimeOut.Text)
        Else
            ' When not waiting, the timeout becomes 60 whatever the box holds.
            oApplicationTask.TimeOutSeconds = 60
        End If
        btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        FormSupport.CheckControl(txtApplicationEXEPath)
        FormSupport.CheckControl(txtApplicationWorkingDirectory)
        If Me.chkWaitForApplication.Checked Then
            Dim strTimeOut As String = txtTimeOut.Text
            Dim nTimeOut As Integer = 0
            If Not Integer.TryParse(strTimeOut, nTimeOut) Then
                Throw (New System.ApplicationException("The TimeOut value must be a numerical value"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every edit event, including those from the shared task controls.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtCommandLineArguments.ControlEdited, txtApplicationEXEPath.ControlEdited, txtApplicationWorkingDirectory.ControlEdited, txtTimeOut.TextChanged, chkWaitForApplication.CheckedChanged
        'enable apply button - visual indication of changes
        Me.btnApply.Enabled = True
    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'just close the form
        Me.Dispose()
    End Sub

    Private Sub chkWaitForApplication_CheckedChanged() Handles chkWaitForApplication.CheckedChanged
        ' CheckedChanged also runs the Apply handler above.
        Me.txtTimeOut.Enabled = chkWaitForApplication.Checked
    End Sub

End Class
