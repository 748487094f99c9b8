' Edits an EmailTask in a dialog. RenderSettings must run first: it stores the task and fills the
' text boxes, joining each recipient list as "a; b; ". Any ControlEdited event enables Apply. OK
' or Apply calls CommitSettings, which validates, rebuilds the task's lists and text from the
' boxes, and disables Apply again. OK and Cancel close the form by disposing it, but a failed
' commit shows the error and leaves the form open.
Imports CALSANEX.XIA.Automation

Public Class frmEmailTask

    ''' <summary>
    ''' Set only by RenderSettings. CommitSettings writes into this same task.
    ''' </summary>
    Private oEmailTask As EmailTask

    Public Sub RenderSettings(ByRef oEmailTask As EmailTask)

        Me.oEmailTask = oEmailTask

        Me.AutomationTaskCommon.RenderSettings(CType(oEmailTask, AutomationTask))

        'render fields
        Me.txtMailTo.Text = ""
        For Each sTo As String In oEmailTask.EmailTo
            Me.txtMailTo.Text = Me.txtMailTo.Text & sTo & "; "
        Next

        Me.txtMailCC.Text = ""
        For Each sCC As String In oEmailTask.EmailCC
            Me.txtMailCC.Text = Me.txtMailCC.Text & sCC & "; "
        Next

        Me.txtMailBCC.Text = ""
        For Each sBCC As String In oEmailTask.EmailBCC
            Me.txtMailBCC.Text = Me.txtMailBCC.Text & sBCC & "; "
        Next

        Me.txtSubject.Text = oEmailTask.Subject
        Me.txtMessageBody.Text = oEmailTask.MessageBody

        ' Apply starts disabled and stays so until a ControlEdited event reports a change.
        Me.btnApply.Enabled = False

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Me.CommitSettings()
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            Me.CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CommitSettings()
        ' If validation throws, nothing below runs and the task keeps its previous values.
        Me.ValidateForm()

        Me.AutomationTaskCommon.CommitSettings()

        'commit fields
        Me.oEmailTask.EmailTo.Clear()
        Me.oEmailTask.EmailCC.Clear()
        Me.oEmailTask.EmailBCC.Clear()

        ' Splitting on ";" and dropping trimmed blanks absorbs the trailing "; " that
        ' RenderSettings writes. For example, "a@x; b@x; " yields just "a@x" and "b@x".
        For Each sTo As String In Me.txtMailTo.Text.Split(Char.Parse(";"))
            sTo = sTo.Trim()
            If sTo <> "" Then
                Me.oEmailTask.EmailTo.Add(sTo)
            End If
        Next

        For Each sCC As String In Me.txtMailCC.Text.Split(Char.Parse(";"))
            sCC = sCC.Trim()
            If sCC <> "" Then
                Me.oEmailTask.EmailCC.Add(sCC)
            End If
        Next

        For Each sBCC As String In Me.txtMailBCC.Text.Split(Char.Parse(";"))
            sBCC = sBCC.Trim()
            If sBCC <> "" Then
                Me.oEmailTask.EmailBCC.Add(sBCC)
            End If
        Next

        Me.oEmailTask.Subject = Me.txtSubject.Text
        Me.oEmailTask.MessageBody = Me.txtMessageBody.Text

        Me.btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        ' Only To and Subject are checked, so CC and BCC may be left empty.
        FormSupport.CheckControl(Me.txtMailTo)
        FormSupport.CheckControl(Me.txtSubject)
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited() Handles txtMessageBody.ControlEdited, _
        AutomationTaskCommon.ControlEdited, _
        txtMailTo.ControlEdited, txtMailCC.ControlEdited, txtMailBCC.ControlEdited, _
        txtSubject.ControlEdited

        Me.btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Dispose()
    End Sub

End Class
