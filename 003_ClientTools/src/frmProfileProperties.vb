Imports CALSANEX.XIA.Automation

Public Class frmProfileProperties
    Private oAutomationProfile As AutomationProfile

    ''' <summary>
    ''' Call this before the dialog is shown, since CommitSettings writes to the profile stored here
    ''' and fails if none was given.
    ''' </summary>
    Public Sub RenderSettings(ByRef oAutomationProfile As AutomationProfile)
        XIAHelp.HelpNamespace = modMaster.XIAHelpFile
        Me.oAutomationProfile = oAutomationProfile
        With oAutomationProfile
            ' The name is shown only; it is never written back, and its field is disabled and not
            ' wired to ControlEdited.
            txtProfileName.Text = .ProfileName
            txtProfileDescription.Text = .ProfileDescription
            'set text for single automation user notes
            txtSingleAutomationNotes.Text = .SingleAutomationNotes
            'set text for ProfileUserNotes
            txtMassAutomationNotes.Text = .MassAutomationNotes
            'set text for single automation complete success notes property
            txtSingleTaskCompleteSuccessNotes.Text = .SingleTaskCompleteSuccessNotes
            'set text for single automation complete failure notes property
            txtSingleTaskCompleteFailureNotes.Text = .SingleTaskCompleteFailureNotes
        End With
        ' Apply is disabled after the fields are filled, so it starts off even if filling them
        ' raises ControlEdited.
        btnApply.Enabled = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' The form is disposed only after the commit succeeds; on an error it stays open with
            ' the edits intact.
            Me.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Committing Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Properties are written one by one, so a failing setter leaves earlier ones changed and Apply
    ''' still enabled.
    ''' </summary>
    Private Sub CommitSettings()
        ValidateForm()
        With oAutomationProfile
            'Stash the current state (presumed valid) of all the properties
            .ProfileDescription = txtProfileDescription.Text
            'Stash the current single automation user notes state
            .SingleAutomationNotes = txtSingleAutomationNotes.Text
            'Stash the current Profile User Notes state
            .MassAutomationNotes = txtMassAutomationNotes.Text
            'Stash the current single automation complete success notes state
            .SingleTaskCompleteSuccessNotes = txtSingleTaskCompleteSuccessNotes.Text
            'Stash the current single automation complete failure notes state
            .SingleTaskCompleteFailureNotes = txtSingleTaskCompleteFailureNotes.Text
        End With
        'Disable the apply button
        btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited() Handles txtProfileDescription.ControlEdited, txtSingleAutomationNotes.ControlEdited, txtMassAutomationNotes.ControlEdited, txtSingleTaskCompleteSuccessNotes.ControlEdited, txtSingleTaskCompleteFailureNotes.ControlEdited
        'Enable the apply button only when the control is edited
        btnApply.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel writes nothing, but changes already saved with Apply stay on the profile.
        Me.Dispose()
    End Sub


End Class
