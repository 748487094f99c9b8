Imports CALSANEX.XIA.Automation

Public Class frmGroupCreateTask


    Private oGroupCreateTask As GroupCreateTask

#Region "Methods"
    Public Sub RenderSettings(ByRef oGroupCreateTask As GroupCreateTask)

        Me.oGroupCreateTask = oGroupCreateTask


        AutomationTaskCommon.RenderSettings(CType(oGroupCreateTask, AutomationTask))

        txtLDAPPath.Text = oGroupCreateTask.LDAPPath
        txtGroupName.Text = oGroupCreateTask.GroupName
        txtDescription.Text = oGroupCreateTask.Description
        cboGroupScope.DataSource = System.Enum.GetNames(GetType(GroupScope))
        cboGroupScope.SelectedIndex = oGroupCreateTask.GroupScope
        chkUpdateExistingGroup.Checked = oGroupCreateTask.UpdateExistingGroup
        chkUpdateExistingGroupScope.Checked = oGroupCreateTask.UpdateExistingGroupScope
        chkMoveExistingGroup.Checked = oGroupCreateTask.MoveExistingGroup
        chkClearGroupMembership.Checked = oGroupCreateTask.ClearGroupMembership

        ' The lists hold copies of the account names; the task's collections change only on OK
        ' or Apply.
        RenderAccounts(lstAddAccounts, oGroupCreateTask.AddAccountsToGroup)
        RenderAccounts(lstRemoveAccounts, oGroupCreateTask.RemoveAccountsFromGroup)

        btnApply.Enabled = False

    End Sub

    Private Sub RenderAccounts(ByVal lstAccounts As ListBox, ByVal oAccounts As StringObjectCollection)
        lstAccounts.Items.Clear()
        For Each oAccount As StringObject In oAccounts
            lstAccounts.Items.Add(oAccount.Value)
        Next
    End Sub

    Private Function CommitAccounts(ByVal lstAccounts As ListBox) As StringObjectCollection
        CommitAccounts = New StringObjectCollection
        For Each sAccount As String In lstAccounts.Items
            CommitAccounts.Add(sAccount)
        Next
    End Function

    Private Sub AddAccounts(ByVal lstAccounts As ListBox)
        frmAccountSelector.SingleAccount = False
        frmAccountSelector.ShowVariableButton = True
        Dim oString As Specialized.StringCollection = frmAccountSelector.ShowDialog()

        For Each strAccountName As String In oString
            ' Names already listed (ignoring case) are not added again.
            Dim bFound As Boolean = False
            For Each sAccount As String In lstAccounts.Items
                If sAccount.ToLower = strAccountName.ToLower Then bFound = True
            Next
            If Not bFound Then
                lstAccounts.Items.Add(strAccountName)
                btnApply.Enabled = True
            End If
        Next
    End Sub

    Private Sub RemoveAccount(ByVal lstAccounts As ListBox)
        If lstAccounts.SelectedIndex < 0 Then Exit Sub
        lstAccounts.Items.RemoveAt(lstAccounts.SelectedIndex)
        btnApply.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            CommitSettings()
            ' Closes only after a successful commit; on error the dialog stays open for
            ' correction.
            Me.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch exp As Exception
            MessageBox.Show(exp.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CommitSettings()

        ' Validation throws before any field is written, so a failed check leaves the task's own
        ' fields untouched.
        Me.ValidateForm()

        AutomationTaskCommon.CommitSettings()

        oGroupCreateTask.LDAPPath = txtLDAPPath.Text
        oGroupCreateTask.GroupName = txtGroupName.Text
        oGroupCreateTask.Description = txtDescription.Text
        oGroupCreateTask.GroupScope = CType(cboGroupScope.SelectedIndex, GroupScope)
        oGroupCreateTask.UpdateExistingGroup = chkUpdateExistingGroup.Checked
        oGroupCreateTask.UpdateExistingGroupScope = chkUpdateExistingGroupScope.Checked
        oGroupCreateTask.MoveExistingGroup = chkMoveExistingGroup.Checked
        oGroupCreateTask.ClearGroupMembership = chkClearGroupMembership.Checked
        oGroupCreateTask.AddAccountsToGroup = CommitAccounts(lstAddAccounts)
        oGroupCreateTask.RemoveAccountsFromGroup = CommitAccounts(lstRemoveAccounts)

        btnApply.Enabled = False
    End Sub


    Private Sub ValidateForm()

        FormSupport.CheckControl(txtLDAPPath)

        ' The length test must come first; OrElse skips Substring(0, 7), which would throw on text
        ' shorter than seven characters.
        If txtLDAPPath.Text.Length < 7 OrElse txtLDAPPath.Text.ToLower.Substring(0, 7) <> "ldap://" Then
            Throw New ApplicationException("The LDAP Path must start with ""LDAP://""")
        End If

        ' A bare prefix passes the check above, so it is rejected here.
        If txtLDAPPath.Text.ToLower = "ldap://" Then
            Throw New ApplicationException("The LDAP Path must be a valid LDAP Path")
        End If

        txtLDAPPath.Text = "LDAP://" & txtLDAPPath.Text.Substring(7, txtLDAPPath.Text.Length - 7)

        FormSupport.CheckControl(txtGroupName)

    End Sub

#End Region

    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtLDAPPath.ControlEdited, txtGroupName.ControlEdited, txtDescription.ControlEdited, cboGroupScope.SelectedIndexChanged, chkUpdateExistingGroup.CheckedChanged, chkUpdateExistingGroupScope.CheckedChanged, chkMoveExistingGroup.CheckedChanged, chkClearGroupMembership.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub btnAddAccountsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAccountsAdd.Click
        AddAccounts(lstAddAccounts)
    End Sub

    Private Sub btnAddAccountsRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAccountsRemove.Click
        RemoveAccount(lstAddAccounts)
    End Sub

    Private Sub btnRemoveAccountsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAccountsAdd.Click
        AddAccounts(lstRemoveAccounts)
    End Sub

    Private Sub btnRemoveAccountsRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAccountsRemove.Click
        RemoveAccount(lstRemoveAccounts)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
