' Edits a variable-substring automation task through a dialog. RenderSettings must run first: it
' stores the task, copies its start, length and target variable into the controls, and lists the
' profile's variables in brackets. Any edit enables Apply and refreshes a live preview of the
' substring on sample text. OK and Apply validate the inputs and then write them back to the same
' task object; OK and Cancel then dispose the form.
Imports CALSANEX.XIA.Automation


Public Class frmVariableSubstringTask

    ''' <summary>
    ''' Task being edited; set only by RenderSettings and written to by CommitSettings.
    ''' </summary>
    Dim oVariableSubstringTask As CALSANEX.XIA.Automation.VariableSubStringTask

    Public Sub RenderSettings(ByRef oVariableSubstringTask As CALSANEX.XIA.Automation.VariableSubStringTask)
        'Set local object
        Me.oVariableSubstringTask = oVariableSubstringTask

        'Set Common
        AutomationTaskCommon.RenderSettings(oVariableSubstringTask)

        'Now render the string task oVariableSubstringTask into the GUI
        txtStartInteger.Text = oVariableSubstringTask.Start.ToString
        txtLength.Text = oVariableSubstringTask.Length.ToString
        ' A length of 0 means "to end of string", so only a non-zero length selects the
        ' specific-length option.
        If oVariableSubstringTask.Length <> 0 Then radStringSpecific.Checked = True

        'Populate the variable list
        Dim i As Integer = 0
        Dim oAutomationVariable As AutomationVariable
        Dim bFound As Boolean = False
        cboVariableName.Items.Clear()
        For Each oAutomationVariable In CurrentProfile.AutomationVariables
            cboVariableName.Items.Add("[" & oAutomationVariable.VariableName & "]")
            ' Names are compared case-insensitively with brackets added, so a stored "[total]"
            ' selects the variable Total.
            If oVariableSubstringTask.VariableUpdate.VariableName.ToLower = "[" & oAutomationVariable.VariableName.ToLower & "]" Then
                cboVariableName.SelectedIndex = i
                bFound = True
            End If
            i = i + 1
        Next
        'Warning if not found
        If bFound = False And oVariableSubstringTask.VariableUpdate.VariableName <> "" Then
            MessageBox.Show("Warning the specified Variable to update was not found", "Variable Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        'Set the button state
        btnApply.Enabled = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' If validation or committing throws, the form stays open and shows the message.
            CommitSettings()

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

    Private Sub CommitSettings()
        ' Throws before any task field is assigned when an input is invalid.
        ValidateForm()

        'Commit Common
        AutomationTaskCommon.CommitSettings()

        'Commit string task information
        oVariableSubstringTask.VariableUpdate.VariableName = cboVariableName.Text   'This is the variable we will be updating
        oVariableSubstringTask.Start = CInt(txtStartInteger.Text)
        oVariableSubstringTask.Length = CInt(txtLength.Text)

        'Disable apply button
        btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        FormSupport.CheckControlNumeric(txtStartInteger, "Substring Start Character")
        FormSupport.CheckControlNumeric(txtLength, "Substring Length")
        If cboVariableName.Text = "" Then Throw New ApplicationException("The Variable Name to modify must be set")
    End Sub

    ''' <summary>
    ''' Shared by the common controls and this form's inputs, so every edit refreshes the preview.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, cboVariableName.SelectedIndexChanged, txtStartInteger.TextChanged, txtLength.TextChanged
        btnApply.Enabled = True
        UpdateSample()
    End Sub

    Private Sub txtSampleInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSampleInput.TextChanged
        UpdateSample()
    End Sub

    Private Sub UpdateSample()
        Try
            txtSampleOutput.ForeColor = Color.Black
            'Perform a sample
            If CType(txtLength.Text, Integer) = 0 Then
                txtSampleOutput.Text = txtSampleInput.Text.Substring(CType(txtStartInteger.Text, Integer))
            Else
                txtSampleOutput.Text = txtSampleInput.Text.Substring(CType(txtStartInteger.Text, Integer), CType(txtLength.Text, Integer))
            End If
        Catch ex As Exception
            ' Non-numeric or out-of-range values show the exception text in red instead of a
            ' result.
            txtSampleOutput.ForeColor = Color.Red
            txtSampleOutput.Text = ex.Message
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without committing, though earlier Apply commits stay on the task.
        Me.Dispose()
    End Sub

    Private Sub radStringSpecific_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radStringSpecific.CheckedChanged
        'Enable/Disable Length Control
        txtLength.Enabled = radStringSpecific.Checked
        'If remainder then clear length
        If radStringRemainder.Checked Then
            ' Setting "0" raises TextChanged, which re-enables Apply and updates the preview.
            txtLength.Text = "0"
        End If
    End Sub

End Class
