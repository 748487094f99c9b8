' Edits an account-creation automation task in a dialog form, working on private clones of the
' task's account configuration and custom directory attributes rather than on the task itself.
' RenderSettings must be called first: it keeps a reference to the task, makes the clones, and
' fills every control from them. The list view, the logon-name list and the property dialog all
' read and write the clones. CommitSettings validates the form, then writes the checkbox and combo
' values onto the task and replaces the task's configuration objects with fresh clones. OK and
' Apply both commit through it, and Cancel closes the form without committing.
Imports CALSANEX.XIA.Automation
Public Class frmAccountCreateTask

#Region "Private variables"
    ''' <summary>
    ''' Task passed to RenderSettings; CommitSettings writes every accepted setting back onto this
    ''' object.
    ''' </summary>
    Private oAccountCreateTask As CALSANEX.XIA.Automation.AccountCreateTask
    ''' <summary>
    ''' Working copy of the task's account configuration; list-view edits and logon-name changes go
    ''' here until CommitSettings copies it back.
    ''' </summary>
    Private oAccountConfigurationClone As CALSANEX.XIA.Automation.AccountConfiguration
    ''' <summary>
    ''' Working copy of the custom directory attributes, handed to the CustomADAttributes control
    ''' for editing.
    ''' </summary>
    Private oCustomDirectoryAttributesCollectionClone As CALSANEX.XIA.Automation.CustomDirectoryAttributesCollection
#End Region

#Region "Public Subs/Functions"
    ''' <summary>
    ''' Fills the form from the task and leaves Apply disabled, because setting the controls raises
    ''' change events that would otherwise enable it.
    ''' </summary>
    Public Sub RenderSettings(ByRef oAccountCreateTask As CALSANEX.XIA.Automation.AccountCreateTask)
        Dim intIndex As Integer
        Dim blnOutputAccountNameFound As Boolean = False
        Dim blnOutputUserNameFound As Boolean = False

        'Set the account create task to the supplied object
        Me.oAccountCreateTask = oAccountCreateTask

        ' Cloning lets the user discard changes with Cancel, since nothing touches the task's own
        ' configuration until CommitSettings runs.
        Me.oAccountConfigurationClone = _
         CALSANEX.XIA.Automation.AutomationConfiguration.CloneObject(oAccountCreateTask.AccountConfiguration)
        Me.oCustomDirectoryAttributesCollectionClone = _
         CALSANEX.XIA.Automation.AutomationConfiguration.CloneObject(oAccountCreateTask.CustomDirectoryAttributes)

        'Render the settings for the task options
        Me.AutomationTaskCommon.RenderSettings(oAccountCreateTask)

        'Display the Account Names
        DisplayAccountNames()

        'Render the Account Settings
        RenderAccountSettings()

        'Render the account settings
        txtAccountCN.Text = oAccountCreateTask.AccountConfiguration.Account.AccountCN

        ' The order matters: if the task has both UpdateExistingAccount and
        ' ThrowExceptionIfAccountExists True, checking the throw box on the next line fires
        ' ToggleExistingAccountException, which clears and disables this box.
        chkUpdateExistingAccount.Checked = oAccountCreateTask.UpdateExistingAccount
        chkThrowExceptionIfAccountExists.Checked = oAccountCreateTask.ThrowExceptionIfAccountExists
        chkReplicateActiveDirectory.Checked = oAccountCreateTask.ReplicateActiveDirectory
        chkSetPasswordOnUpdateExisting.Checked = oAccountCreateTask.AccountConfiguration.Account.SetPasswordOnUpdateExisting
        chkMoveExistingAccount.Checked = oAccountCreateTask.MoveExistingAccount

        'Render the variable configuration
        cboOutputAccountName.Items.Clear()
        ' A blank first entry means "no output variable"; an empty saved value leaves the combo
        ' unselected and raises no warning.
        cboOutputAccountName.Items.Add("")
        cboOutputUserName.Items.Clear()
        cboOutputUserName.Items.Add("")
        ' intIndex tracks the combo position of the last added variable, starting at 0 for the
        ' blank entry. For example, with hidden variables A and C and a visible B, the items are
        ' "", "[A]", "[C]", and a saved "[c]" selects index 2.
        intIndex = 0

        ' Add the hidden variables to the combos
        For Each ocheckVariable As CALSANEX.XIA.Automation.AutomationVariable In modMaster.CurrentProfile.AutomationVariables
            ' Only hidden profile variables can receive the output; the bracketed form is what
            ' CommitSettings stores back.
            If ocheckVariable.HiddenVariable = True Then
                cboOutputAccountName.Items.Add("[" & ocheckVariable.VariableName & "]")
                cboOutputUserName.Items.Add("[" & ocheckVariable.VariableName & "]")
                intIndex += 1

                ' The comparison ignores case. A later duplicate name would move the selection to
                ' its own position.
                If oAccountCreateTask.VariableOutput.AccountNameVariable.ToLower = "[" & ocheckVariable.VariableName.ToLower & "]" Then
                    cboOutputAccountName.SelectedIndex = intIndex
                    blnOutputAccountNameFound = True
                End If
                If oAccountCreateTask.VariableOutput.UserNameVariable.ToLower = "[" & ocheckVariable.VariableName.ToLower & "]" Then
                    cboOutputUserName.SelectedIndex = intIndex
                    blnOutputUserNameFound = True
                End If

            End If
        Next

        ' A non-empty saved name that matches no hidden variable leaves the combo on no selection.
        ' If the user then commits, the combo text, likely empty, replaces the saved name.
        If Not blnOutputAccountNameFound And Not oAccountCreateTask.VariableOutput.AccountNameVariable = "" Then
            System.Windows.Forms.MessageBox.Show("Warning the specified Account Creation Output Variable was not found", "Variable Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If Not blnOutputUserNameFound And Not oAccountCreateTask.VariableOutput.UserNameVariable = "" Then
            System.Windows.Forms.MessageBox.Show("Warning the specified User Name Output Variable was not found", "Variable Error", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Set explicitly because ChkExistingGroup_CheckChanged only runs when the checked state
        ' actually changes, which it does not when the task value is False.
        grpbUpdateOptions.Enabled = chkUpdateExistingAccount.Checked

        chkCommitImmediately.Checked = oAccountCreateTask.CommitImmediately

        ' The attributes control edits the clone, not the task's collection.
        CustomADAttributes.RenderCustomADAttributes(oCustomDirectoryAttributesCollectionClone)
        btnApply.Enabled = False
    End Sub
#End Region

#Region "Private Subs/Functions"
    ''' <summary>
    ''' Copies each clone value into the list-view row whose Tag matches the property name. Every
    ''' tag used here must exist in lstvAccountSettings, or SetAccountValue throws and rendering
    ''' stops partway.
    ''' </summary>
    Private Sub RenderAccountSettings()
        SetAccountValue("LDAPPath", Me.oAccountConfigurationClone.Account.LDAPPath)
        SetAccountValue("FirstName", Me.oAccountConfigurationClone.General.FirstName)
        SetAccountValue("Initials", Me.oAccountConfigurationClone.General.Initials)
        SetAccountValue("Surname", Me.oAccountConfigurationClone.General.Surname)
        SetAccountValue("DisplayName", Me.oAccountConfigurationClone.General.DisplayName)
        SetAccountValue("Description", Me.oAccountConfigurationClone.General.Description)
        SetAccountValue("Office", Me.oAccountConfigurationClone.General.Office)
        SetAccountValue("TelephoneNumber", Me.oAccountConfigurationClone.General.TelephoneNumber)
        SetAccountValue("EMail", Me.oAccountConfigurationClone.General.EMail)
        SetAccountValue("WebPage", Me.oAccountConfigurationClone.General.WebPage)
        SetAccountValue("FirstName", Me.oAccountConfigurationClone.General.FirstName)
        SetAccountValue("Initials", Me.oAccountConfigurationClone.General.Initials)
        SetAccountValue("Surname", Me.oAccountConfigurationClone.General.Surname)
        SetAccountValue("DisplayName", Me.oAccountConfigurationClone.General.DisplayName)
        SetAccountValue("Description", Me.oAccountConfigurationClone.General.Description)
        SetAccountValue("Office", Me.oAccountConfigurationClone.General.Office)
        SetAccountValue("TelephoneNumber", Me.oAccountConfigurationClone.General.TelephoneNumber)
        SetAccountValue("EMail", Me.oAccountConfigurationClone.General.EMail)
        SetAccountValue("WebPage", Me.oAccountConfigurationClone.General.WebPage)
        SetAccountValue("Street", Me.oAccountConfigurationClone.Address.Street)
        SetAccountValue("POBox", Me.oAccountConfigurationClone.Address.POBox)
        SetAccountValue("City", Me.oAccountConfigurationClone.Address.City)
        SetAccountValue("StateProvince", Me.oAccountConfigurationClone.Address.StateProvince)
        SetAccountValue("ZIPPostCode", Me.oAccountConfigurationClone.Address.ZIPPostCode)
        SetAccountValue("CountryRegion", Me.oAccountConfigurationClone.Address.CountryRegion)
        SetAccountValue("Password", Me.oAccountConfigurationClone.Account.Password)
        SetAccountValue("MustChangePassword", Me.oAccountConfigurationClone.Account.MustChangePassword)
        SetAccountValue("CannotChangePassword", Me.oAccountConfigurationClone.Account.CannotChangePassword)
        SetAccountValue("PasswordNeverExpires", Me.oAccountConfigurationClone.Account.PasswordNeverExpires)
        SetAccountValue("AccountDisabled", Me.oAccountConfigurationClone.Account.AccountDisabled)
        SetAccountValue("AccountExpiryDate", Me.oAccountConfigurationClone.Account.AccountExpiryDate)
        SetAccountValue("ConnectDriveLetter", Me.oAccountConfigurationClone.Profile.ConnectDriveLetter)
        SetAccountValue("ConnectDriveTo", Me.oAccountConfigurationClone.Profile.ConnectDriveTo)
        SetAccountValue("HomeFolderPath", Me.oAccountConfigurationClone.Profile.HomeFolderPath)
        SetAccountValue("LoginScript", Me.oAccountConfigurationClone.Profile.LoginScript)
        SetAccountValue("ProfilePath", Me.oAccountConfigurationClone.Profile.ProfilePath)
        SetAccountValue("Fax", Me.oAccountConfigurationClone.Telephone.Fax)
        SetAccountValue("Home", Me.oAccountConfigurationClone.Telephone.Home)
        SetAccountValue("IPPhone", Me.oAccountConfigurationClone.Telephone.IPPhone)
        SetAccountValue("Mobile", Me.oAccountConfigurationClone.Telephone.Mobile)
        SetAccountValue("Notes", Me.oAccountConfigurationClone.Telephone.Notes)
        SetAccountValue("Pager", Me.oAccountConfigurationClone.Telephone.Pager)
        SetAccountValue("Company", Me.oAccountConfigurationClone.Organisation.Company)
        SetAccountValue("Department", Me.oAccountConfigurationClone.Organisation.Department)
        SetAccountValue("Manager", Me.oAccountConfigurationClone.Organisation.Manager)
        SetAccountValue("Title", Me.oAccountConfigurationClone.Organisation.Title)
        SetAccountValue("AllowInteract", Me.oAccountConfigurationClone.RemoteControl.AllowInteract)
        SetAccountValue("EnableRemoteControl", Me.oAccountConfigurationClone.RemoteControl.EnableRemoteControl)
        SetAccountValue("RequirePermission", Me.oAccountConfigurationClone.RemoteControl.RequirePermission)
        SetAccountValue("TSConnectDrive", Me.oAccountConfigurationClone.TerminalServicesProfile.TSConnectDrive)
        SetAccountValue("TSConnectDriveTo", Me.oAccountConfigurationClone.TerminalServicesProfile.TSConnectDriveTo)
        SetAccountValue("TSDenyPermission", Me.oAccountConfigurationClone.TerminalServicesProfile.TSDenyPermission)
        SetAccountValue("TSLocalPath", Me.oAccountConfigurationClone.TerminalServicesProfile.TSLocalPath)
        SetAccountValue("TSProfilePath", Me.oAccountConfigurationClone.TerminalServicesProfile.TSProfilePath)
    End Sub
    ''' <summary>
    ''' Scans the rows in order and writes the value into the second column of the first row whose
    ''' Tag text equals PropertyTag. The match is case-sensitive. A row with no Tag makes
    ''' Tag.ToString throw before the scan finishes.
    ''' </summary>
    Public Sub SetAccountValue(ByVal PropertyTag As String, ByVal PropertyValue As String)
        Dim oListViewItem As ListViewItem

        For Each oListViewItem In Me.lstvAccountSettings.Items
            If oListViewItem.Tag.ToString = PropertyTag Then
                oListViewItem.SubItems(1).Text = PropertyValue
                Exit Sub
            End If
        Next

        ' Reached only when no row matches, so a tag spelled differently from the designer's tags
        ' fails loudly instead of being ignored.
        Throw New ApplicationException("XIA could not locate the Property: " & PropertyTag)
    End Sub
    ''' <summary>
    ''' Reads the displayed value, not the clone. ValidateForm therefore checks whatever
    ''' RenderAccountSettings last wrote into the list.
    ''' </summary>
    Public Function GetAccountValue(ByVal PropertyTag As String) As String
        For Each oListViewItem As ListViewItem In Me.lstvAccountSettings.Items
            If oListViewItem.Tag.ToString = PropertyTag Then
                Return oListViewItem.SubItems(1).Text
            End If
        Next

        Throw New ApplicationException("XIA could not locate the Property: " & PropertyTag)
    End Function
    ''' <summary>
    ''' Opens the property dialog for the first selected row and then redraws the whole list from
    ''' the clone, so any change the dialog makes to the clone becomes visible. With no selection
    ''' nothing opens, but Apply is still enabled afterwards.
    ''' </summary>
    Private Sub EditAccountProperty()
        Dim strPropertyTag As String
        Dim strPropertyName As String
        Dim strPropertyValue As String
        Dim frmAccountProperty As New frmAccountProperty

        Try
            If Me.lstvAccountSettings.SelectedItems.Count <> 0 Then
                ' Each row needs exactly its name column and one value sub-item, because the value
                ' is read from SubItems(1).
                If Me.lstvAccountSettings.SelectedItems(0).SubItems.Count <> 2 Then
                    Throw New Exception("The selected item: " & Me.lstvAccountSettings.SelectedItems(0).Text & " does not have the required number of subitems")
                End If

                strPropertyTag = Me.lstvAccountSettings.SelectedItems(0).Tag.ToString
                strPropertyName = Me.lstvAccountSettings.SelectedItems(0).Text
                strPropertyValue = Me.lstvAccountSettings.SelectedItems(0).SubItems(1).Text
                ' The clone is passed in, so the dialog works on the same object that
                ' CommitSettings later copies into the task.
                frmAccountProperty.ShowDialog(strPropertyTag, strPropertyName, strPropertyValue, Me.oAccountConfigurationClone)
                RenderAccountSettings()
            End If
        Catch ex As Exception
            ' The dialog form is only disposed on the error path.
            frmAccountProperty.Dispose()
            ShowError("Error Editing Account Property", "Error Editing Account Property: " & ex.Message, Nothing, Nothing)
        End Try
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Commits and closes. If validation or any commit step throws, the message is shown and the
    ''' form stays open for correction.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            Me.Dispose()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Committing Data", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same as OK but keeps the form open. CommitSettings disables Apply again only when it
    ''' completes.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Committing Data", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CommitSettings()
        ' // Ensure everything is up to scratch before we persist the changes.
        Call ValidateForm()

        ' // Commit settings in child controls
        Me.AutomationTaskCommon.CommitSettings()

        ' // Commit 'create account' specific settings
        Me.oAccountCreateTask.ThrowExceptionIfAccountExists = chkThrowExceptionIfAccountExists.Checked
        ' Every CheckedChanged handler has already run, so these read the final, mutually
        ' consistent checkbox states.
        Me.oAccountCreateTask.ReplicateActiveDirectory = chkReplicateActiveDirectory.Checked
        Me.oAccountCreateTask.UpdateExistingAccount = chkUpdateExistingAccount.Checked
        Me.oAccountCreateTask.MoveExistingAccount = chkMoveExistingAccount.Checked
        ' Stores the combo text, either a bracketed hidden-variable name or the blank entry.
        Me.oAccountCreateTask.VariableOutput.AccountNameVariable = cboOutputAccountName.Text
        Me.oAccountCreateTask.VariableOutput.UserNameVariable = cboOutputUserName.Text

        ' // Since the Account Configuration object is within the main 'create account' task object
        ' // we need to place a copy back into this object instance.
        Me.oAccountCreateTask.AccountConfiguration = _
         CALSANEX.XIA.Automation.AutomationConfiguration.CloneObject(Me.oAccountConfigurationClone)

        ' // Tweak some values.
        Me.oAccountCreateTask.AccountConfiguration.Account.AccountCN = txtAccountCN.Text
        ' These two values are set after the configuration is replaced above; setting them earlier
        ' would be overwritten by the clone copy.
        Me.oAccountCreateTask.AccountConfiguration.Account.SetPasswordOnUpdateExisting = chkSetPasswordOnUpdateExisting.Checked
        Me.oAccountCreateTask.CommitImmediately = chkCommitImmediately.Checked

        ' // Now only the 'custom directory attributes' object remains.
        Me.oAccountCreateTask.CustomDirectoryAttributes = _
         CALSANEX.XIA.Automation.AutomationConfiguration.CloneObject(Me.oCustomDirectoryAttributesCollectionClone)

        ' Apply stays disabled until the next edit event.
        btnApply.Enabled = False
    End Sub
    ''' <summary>
    ''' Checks run in order and the first failure throws. Before throwing, each check switches to
    ''' the tab holding the offending field, so the user sees it when the error message appears.
    ''' </summary>
    Private Sub ValidateForm()
        If Me.lvAccountLogonNames.Items.Count = 0 Then
            Me.tabcAccountCreateTask.SelectedTab = Me.tabAccountSettings
            Throw New ApplicationException("At least one Account Logon name must be specified")
        End If

        ' Compares the rendered list text with an empty string; a value made of spaces passes.
        If GetAccountValue("LDAPPath") = "" Then
            Me.tabcAccountCreateTask.SelectedTab = Me.tabAccountGeneral
            Throw New ApplicationException("The LDAP path is a mandatory field")
        End If
    End Sub
    ''' <summary>
    ''' Shared handler: any edit in the child controls, the CN box, the combos or any checkbox marks
    ''' the form as changed.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, CustomADAttributes.ControlEdited, txtAccountCN.ControlEdited, cboOutputAccountName.SelectedIndexChanged, cboOutputUserName.SelectedIndexChanged, chkCommitImmediately.CheckedChanged, chkMoveExistingAccount.CheckedChanged, chkSetPasswordOnUpdateExisting.CheckedChanged, chkThrowExceptionIfAccountExists.CheckedChanged, chkReplicateActiveDirectory.CheckedChanged, chkUpdateExistingAccount.CheckedChanged
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs alongside the shared handler for the same checkbox. Throwing on an existing account and
    ''' updating it are exclusive, so checking throw unchecks and locks the update box; unchecking
    ''' throw re-enables the update box but leaves it unchecked.
    ''' </summary>
    Private Sub ToggleExistingAccountException() Handles chkThrowExceptionIfAccountExists.CheckedChanged
        Me.chkUpdateExistingAccount.Enabled = Not Me.chkThrowExceptionIfAccountExists.Checked

        If Me.chkThrowExceptionIfAccountExists.Checked = True Then
            ' Unchecking here fires ChkExistingGroup_CheckChanged, which disables the update
            ' options group.
            Me.chkUpdateExistingAccount.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Closes without committing. Changes already saved by Apply stay on the task, and later edits
    ''' to the clones are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The context-menu entry and the double-click go through the same edit path.
    ''' </summary>
    Private Sub ctxmAccountSettings_Properties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxmAccountSettings_Properties.Click
        EditAccountProperty()
    End Sub
    Private Sub lstvAccountSettings_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvAccountSettings.DoubleClick
        EditAccountProperty()
    End Sub

    ''' <summary>
    ''' The update options only apply when existing accounts are updated, so the group follows this
    ''' checkbox.
    ''' </summary>
    Private Sub ChkExistingGroup_CheckChanged() Handles chkUpdateExistingAccount.CheckedChanged
        grpbUpdateOptions.Enabled = chkUpdateExistingAccount.Checked
    End Sub

    ''' <summary>
    ''' Remove is offered only when a logon name is selected, because the remove handler reads
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub ctxmAccountLogonNames_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxmAccountLogonNames.Opening
        Me.ctxmAccountLogonNames_Remove.Enabled = Me.lvAccountLogonNames.SelectedItems.Count <> 0
    End Sub

    ''' <summary>
    ''' The new name is added to the clone only when the dialog returns OK. The list is redrawn and
    ''' Apply enabled in either case.
    ''' </summary>
    Private Sub ctxmAccountLogonNames_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxmAccountLogonNames_Add.Click
        Dim frmLogonNames As New frmAccountName

        If frmLogonNames.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.oAccountConfigurationClone.Account.AccountLogonNames.Add(frmLogonNames.LogonName, frmLogonNames.UPNLogonName)
        End If

        DisplayAccountNames()
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds the logon-name list from the clone in collection order, with the UPN as the second
    ''' column. That order is what lets the remove handler use a list row's Index as the collection
    ''' index.
    ''' </summary>
    Private Sub DisplayAccountNames()
        Dim oListViewItem As ListViewItem

        Me.lvAccountLogonNames.Items.Clear()

        For Each oAccountLogonName As AccountLogonName In Me.oAccountConfigurationClone.Account.AccountLogonNames
            oListViewItem = Me.lvAccountLogonNames.Items.Add(oAccountLogonName.LogonName, 18)
            oListViewItem.SubItems.Add(oAccountLogonName.UPNLogonName)
        Next
    End Sub

    Private Sub ctxmAccountLogonNames_Remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxmAccountLogonNames_Remove.Click
        Try
            ' The row index is used directly as the collection position, relying on
            ' DisplayAccountNames having been the last thing to fill the list. Any failure, such
            ' as no selection, is reported and the list is not redrawn.
            Me.oAccountConfigurationClone.Account.AccountLogonNames.RemoveAt(Me.lvAccountLogonNames.SelectedItems(0).Index)
            DisplayAccountNames()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Could not remove the selected Account Logon Name: " & ex.Message, "Error Removing Account", Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        btnApply.Enabled = True
    End Sub

    Private Sub AutomationTaskCommon_ControlEdited(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region
End Class
