Imports System.io
Partial Public Class frmAutomationProfiles
    Inherits System.Windows.Forms.Form

    'Force the user to save there changes when closing
    Private Sub frmAutomationProfiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' After a failed load there is nothing of the user's to save. The form is disposed once
        ' closed, so the next opening loads afresh.
        If bLoadFailed Then
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
            Exit Sub
        End If
        'Message Box Check
        Select Case MessageBox.Show("Would you like to Save before you exit?", "Save Before Exit?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Cancel
                ' Cancelling the close keeps the form open with its unsaved changes; nothing is
                ' saved or disposed.
                e.Cancel = True
            Case Windows.Forms.DialogResult.Yes
                'The user wants to save the setting
                SaveSettings()
                ' Disposal only happens after SaveSettings returns. If saving throws, the
                ' exception leaves this handler before the form is disposed.
                Me.Dispose()
            Case Windows.Forms.DialogResult.No
                ' Closes without saving. Any changes made since the last save are dropped.
                Me.Dispose(True)
        End Select
    End Sub

    ''' <summary>
    ''' Docking is set here rather than at design time, so each list and panel fills its container
    ''' before the settings are loaded.
    ''' </summary>
    Private Sub frmAutomationProfiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            XIAHelp.HelpNamespace = XIAHelpFile

            lvAutomationTasks.Dock = DockStyle.Fill

            lstvAccessControls.Dock = DockStyle.Fill
            lvVariables.Dock = DockStyle.Fill
            panelAutomationProfiles.Dock = DockStyle.Fill
            panelAutomationProfile.Dock = DockStyle.Fill
            ' The splitter is placed by hand from the form's current size: 60 from the top and
            ' shrunk by 120 in height and 20 in width. For an 800 x 600 form it becomes 780 wide
            ' and 480 high. It is not docked, so it keeps these sizes if the form is resized
            ' later.
            SplitterMaster.Top = 60
            SplitterMaster.Left = 0
            SplitterMaster.Height = Me.Height - 120
            SplitterMaster.Width = Me.Width - 20


            LoadSettings()
        Catch ex As Exception
            ' A load error is only reported. The form still opens, with whatever was filled in
            ' before the failure.
            MessageBox.Show("There was an error loading the Automation Profiles: " & ex.Message, "Error Loading Automation Profiles", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs whether or not loading failed, so the cursor never stays in a busy state after
            ' the form opens.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the three views of the current profile in this order: access controls, variables,
    ''' then tasks.
    ''' </summary>
    Public Sub GenerateProfileView()
        'Generate the Access Control's
        GenerateAccessControls()

        'Generate the Variables
        GenerateAutomationVariables()

        'Generate the Tasks
        GenerateAutomationTasks()
    End Sub

    ''' <summary>
    ''' The prompt is the only guard before the last saved configuration is loaded again over what
    ''' is shown.
    ''' </summary>
    Private Sub tsReloadConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsReloadConfiguration.Click
        Dim result As Integer = _
            MessageBox.Show("Would you like to load the Configuration settings from the last save?", "Reload Settings?", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' With YesNo buttons, the only other answer is Yes, so any answer but No goes on to
        ' reload.
        If result = DialogResult.No Then
            Exit Sub
        End If
        'Reload the value's
        Call LoadSettings()
    End Sub

End Class
