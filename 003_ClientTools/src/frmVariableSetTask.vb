''
' frmVariableSetTask
' ==================
' Display the attributes of a Set a Variable Task
'

Option Explicit
Imports CALSANEX.XIA.Automation

Public Class frmVariableSetTask

    ''' <summary>
    ''' RenderSettings must set this before any commit, because CommitSettings writes straight into
    ''' this task object.
    ''' </summary>
    Private oVariableSetTask As VariableSetTask

    '********************************************************************************
    '* RenderSettings
    '********************************************************************************
    ''' <summary>
    ''' Render all the Task Settings to allow editing
    ''' </summary>
    Public Sub RenderSettings(ByRef oVariableSetTask As VariableSetTask)

        'Keep a local version for later saving; kinda dirty but it's because we're passing
        'a reference into CommitSettings after the object is edited so we don't loose
        'ties to the original object we clone
        Me.oVariableSetTask = oVariableSetTask

        'Call the base object 1st which will set its settings
        AutomationTaskCommon.RenderSettings(oVariableSetTask)

        'Add the new Value
        txtNewValue.Text = oVariableSetTask.SetValue


        'Render out the list of Variables
        Dim iCount As Integer
        Dim bVarFound As Boolean
        Dim oVariable As AutomationVariable
        iCount = 0

        bVarFound = False
        cboVariableName.Items.Clear()
        ' The list is emptied first, so iCount is the index of the item just added.
        For Each oVariable In CurrentProfile.AutomationVariables
            cboVariableName.Items.Add("[" & oVariable.VariableName & "]")
            ' Names are matched case-insensitively and with the square brackets that the stored
            ' name carries, so a saved "[Name]" selects the item built from Name. If several
            ' variables match, the last one stays selected.
            If (oVariableSetTask.VariableUpdate.VariableName.ToLower = "[" & oVariable.VariableName.ToLower & "]") Then
                cboVariableName.SelectedIndex = iCount
                bVarFound = True
            End If
            iCount = iCount + 1
        Next oVariable

        ' An empty stored name means no variable was chosen yet, so no warning is shown. When the
        ' name is not found the list has no selection, its Text is empty, and committing fails
        ' validation until a variable is picked.
        If (Not bVarFound And oVariableSetTask.VariableUpdate.VariableName <> "") Then
            MessageBox.Show("Warning the specified Variable to update was not found", "Variable Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


        ' This has to stay after the loop, because setting SelectedIndex raises
        ' SelectedIndexChanged, which enables Apply before the user has changed anything.
        btnApply.Enabled = False

    End Sub

    '********************************************************************************
    '* btnOK_Click
    '********************************************************************************
    ''' <summary>
    ''' Save all the Settings back to the Task Object from the user interface and close 
    ''' the screen
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        Try
            CommitSettings()
            ' The form is disposed only if committing succeeds, so after a validation error it
            ' stays open for correction.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    '********************************************************************************
    '* btnApply_Click
    '********************************************************************************
    ''' <summary>
    ''' Save all the Settings back to the Task Object
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click


        Try
            CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    '********************************************************************************
    '* CommitSettings
    '********************************************************************************
    ''' <summary>
    ''' Persist the settings from the user interface back to the underlying task objects
    ''' </summary>
    Private Sub CommitSettings()

        'Validate the form before saving
        ValidateForm()

        'Save the Common Options
        AutomationTaskCommon.CommitSettings()

        'Set the Variable Name
        oVariableSetTask.VariableUpdate.VariableName = cboVariableName.Text

        'Save the new Value
        oVariableSetTask.SetValue = txtNewValue.Text

        'Flag that no save is required
        btnApply.Enabled = False

    End Sub

    '********************************************************************************
    '* ValidateForm
    '********************************************************************************
    ''' <summary>
    ''' Check the form is in a complete state before Committing management back to the 
    ''' underlying file
    ''' </summary>
    Private Sub ValidateForm()

        'Validate each item
        If (cboVariableName.Text = "") Then Throw New ApplicationException("The Variable Name to modify must be set")

    End Sub

    '********************************************************************************
    '* AutomationTaskCommon_ControlEdited
    '********************************************************************************
    ''' <summary>
    ''' Control was edited so enable the save button
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, cboVariableName.SelectedIndexChanged, txtNewValue.ControlEdited
        btnApply.Enabled = True
    End Sub

    '********************************************************************************
    '* btnCancel_Click
    '********************************************************************************
    ''' <summary>
    ''' Throw the form away 
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The task object is left untouched by anything not yet committed with Apply.
        Me.Dispose()
    End Sub
End Class
