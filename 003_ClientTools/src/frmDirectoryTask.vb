' Lets the user edit one DirectoryTask in a dialog. RenderSettings copies the task's values into
' the controls and clones its share and NTFS permission collections into working copies. Every
' later edit changes only those copies and the controls. CommitSettings validates the form, then
' writes the controls and fresh clones of the copies back to the task. OK and Apply commit, Cancel
' only closes, and a shared handler enables Apply on each edit. RenderSettings must run first,
' because the fields stay Nothing until it sets them.
Imports CALSANEX.XIA.Automation

Public Class frmDirectoryTask

#Region " Declarations "
    ''' <summary>
    ''' The task being edited. It is set in RenderSettings and written to only by CommitSettings.
    ''' </summary>
    Private oDirectoryTask As DirectoryTask
    ''' <summary>
    ''' Working copy that the share permission dialog edits. It is cloned back into the task on
    ''' commit.
    ''' </summary>
    Private oTempSharePermissions As SharePermissionsCollection
    ''' <summary>
    ''' Working copy behind the NTFS list view and checkbox rows. The task's own collection is left
    ''' alone until commit.
    ''' </summary>
    Private oTempNTFSPermissions As NTFSPermissionsCollection


#End Region

#Region "Public Subs"
    ''' <summary>
    ''' The reference is stored for later commits even though it is passed ByRef. Filling the
    ''' controls fires the change handlers, which enable Apply, so Apply is disabled again at the
    ''' end.
    ''' </summary>
    Public Sub RenderSettings(ByRef oDirectoryTask As DirectoryTask)
        Me.oDirectoryTask = oDirectoryTask


        AutomationTaskCommon.RenderSettings(oDirectoryTask)

        txtDirectoryPath.Text = oDirectoryTask.DirectoryPath
        txtFileServer.Text = oDirectoryTask.FileServer
        chkUpdateExisting.Checked = oDirectoryTask.UpdateExistingDirectory
        ' The radio button and the flag are inverted: the limit is on when AllowMaximum is False.
        ' MaximumAllowed is shown in the text box even when the limit is off.
        radLimit_On.Checked = Not (oDirectoryTask.AllowMaximum)
        txtLimit.Text = oDirectoryTask.MaximumAllowed.ToString
        txtShareDescription.Text = oDirectoryTask.ShareDescription
        txtShareName.Text = oDirectoryTask.ShareName
        ' There is no Case Else, so an action outside these three leaves every radio button as it
        ' was.
        Select Case oDirectoryTask.ShareDirectoryAction
            Case ShareDirectoryAction.DoNotShare
                radShare_DoNotShare.Checked = True
            Case ShareDirectoryAction.DeleteShare
                radShare_DeleteShare.Checked = True
            Case ShareDirectoryAction.CreateShare
                radShare_CreateShare.Checked = True
        End Select
        ' Cloning means that share permission edits made in the dialog do not reach the task until
        ' CommitSettings.
        oTempSharePermissions = oDirectoryTask.SharePermissions.Clone

        chkXIATakeOwnership.Checked = oDirectoryTask.XIATakeOwnership
        chkInheritXIAOwnership.Checked = oDirectoryTask.InheritXIAOwnership
        chkInheritNTFSPermissions.Checked = oDirectoryTask.InheritNTFSPermissions
        chkReplaceNTFSPermissionsOnChild.Checked = oDirectoryTask.ReplaceNTFSPermissionsOnChild
        oTempNTFSPermissions = oDirectoryTask.NTFSPermissions.Clone
        ' Rebuilds the account list from the working copy and sets which NTFS controls are
        ' enabled.
        GenerateNTFSList()

        btnApply.Enabled = False
    End Sub


#End Region

#Region "Control Handlers"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' If committing throws, Dispose is skipped, so the form stays open with the message and
        ' the user can correct the input.
        Try
            CommitSettings()
            Me.Dispose()
        Catch oEx As Exception
            MessageBox.Show(oEx.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the same way as OK but leaves the form open.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Try
            CommitSettings()
        Catch oEx As Exception
            MessageBox.Show(oEx.Message, "Error Committing Data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' ValidateForm runs first, so if it throws, none of the assignments below take place and the
    ''' task keeps its earlier values.
    ''' </summary>
    Private Sub CommitSettings()
        ValidateForm()
        AutomationTaskCommon.CommitSettings()
        oDirectoryTask.DirectoryPath = txtDirectoryPath.Text
        oDirectoryTask.FileServer = txtFileServer.Text
        oDirectoryTask.UpdateExistingDirectory = chkUpdateExisting.Checked
        oDirectoryTask.AllowMaximum = Not (radLimit_On.Checked)
        ' MaximumAllowed is written only when the limit is on; otherwise the task keeps its
        ' previous number.
        If radLimit_On.Checked Then oDirectoryTask.MaximumAllowed = CInt(txtLimit.Text)
        oDirectoryTask.ShareDescription = txtShareDescription.Text
        oDirectoryTask.ShareName = txtShareName.Text


        ' These are three separate Ifs, so if no option is checked the task's action stays as it
        ' was.
        If radShare_DoNotShare.Checked Then oDirectoryTask.ShareDirectoryAction = ShareDirectoryAction.DoNotShare
        If radShare_DeleteShare.Checked Then oDirectoryTask.ShareDirectoryAction = ShareDirectoryAction.DeleteShare
        If radShare_CreateShare.Checked Then oDirectoryTask.ShareDirectoryAction = ShareDirectoryAction.CreateShare
        ' A fresh clone is stored so that the task and the working copy never share an instance,
        ' and edits made after Apply stay out of the task until the next commit.
        oDirectoryTask.SharePermissions = oTempSharePermissions.Clone


        oDirectoryTask.XIATakeOwnership = chkXIATakeOwnership.Checked
        oDirectoryTask.InheritXIAOwnership = chkInheritXIAOwnership.Checked
        oDirectoryTask.InheritNTFSPermissions = chkInheritNTFSPermissions.Checked
        oDirectoryTask.ReplaceNTFSPermissionsOnChild = chkReplaceNTFSPermissionsOnChild.Checked
        oDirectoryTask.NTFSPermissions = oTempNTFSPermissions.Clone

        btnApply.Enabled = False
    End Sub

    Private Sub ValidateForm()
        ' This is only a warning: after the message box the commit carries on.
        If chkInheritNTFSPermissions.Checked = False And oTempNTFSPermissions.Count = 0 Then
            MessageBox.Show("Warning: Removing inherited NTFS permissions when there are no NTFS Permissions set will remove the ability for anyone to use this folder", "Security Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        FormSupport.CheckControl(txtFileServer)
        FormSupport.CheckControl(txtDirectoryPath)
        ' A share name is required only when the share is to be created.
        If radShare_CreateShare.Checked Then FormSupport.CheckControl(txtShareName, tabShareConfiguration)
        If radLimit_On.Checked Then
            ' The numeric check runs before the CInt conversion below. The tab is switched before
            ' throwing so that the user sees the offending field.
            FormSupport.CheckControlNumeric(txtLimit, "Maximum User Limit", tabShareConfiguration)
            Dim iUserInput As Integer = CInt(txtLimit.Text)
            If iUserInput = 0 Then
                tabcDirectoryTask.SelectedTab = tabShareConfiguration
                Throw New ApplicationException("The user Limit must be a numerical value greater than zero.")
            End If
        End If

    End Sub

    ''' <summary>
    ''' A single handler covers every edit event, including the NTFS Add and Remove clicks. Share
    ''' permission edits enable Apply in btnShowSharePermissions_Click instead.
    ''' </summary>
    Private Sub AutomationTaskCommon_ControlEdited() Handles AutomationTaskCommon.ControlEdited, txtDirectoryPath.ControlEdited, txtFileServer.ControlEdited, chkUpdateExisting.CheckedChanged, txtLimit.TextChanged, radLimit_On.CheckedChanged, radShare_DeleteShare.CheckedChanged, radShare_DoNotShare.CheckedChanged, radShare_CreateShare.CheckedChanged, chkInheritNTFSPermissions.CheckedChanged, txtShareDescription.ControlEdited, txtShareName.ControlEdited, NTFSWrite.PermissionChanged, NTFSRead.PermissionChanged, NTFSReadAndExecute.PermissionChanged, NTFSModify.PermissionChanged, NTFSFullControl.PermissionChanged, chkReplaceNTFSPermissionsOnChild.CheckedChanged, btnNTFSAdd.Click, btnNTFSRemove.Click, chkXIATakeOwnership.CheckedChanged, chkInheritXIAOwnership.CheckedChanged
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' Closes without committing; changes already saved by Apply remain in the task.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Reads radLimit_On so that the text box is enabled only while the limit is on.
    ''' </summary>
    Private Sub radLimit_Off_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radLimit_Off.CheckedChanged
        txtLimit.Enabled = radLimit_On.Checked
    End Sub

    ''' <summary>
    ''' The share name and description group can be edited only when Create Share is selected.
    ''' </summary>
    Private Sub radShare_CreateShare_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radShare_CreateShare.CheckedChanged
        grpbShare.Enabled = radShare_CreateShare.Checked
    End Sub

    Private Sub btnShowSharePermissions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowSharePermissions.Click
        'copy permisisons incase user makes change but then cancels out
        Dim oTempSavedPermissions As SharePermissionsCollection = oTempSharePermissions.Clone


        ' The dialog receives the working collection itself, so its edits apply in place. On
        ' Cancel the saved clone replaces the edited collection.
        frmSharePermissions.oSharePermissions = oTempSharePermissions
        If frmSharePermissions.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            oTempSharePermissions = oTempSavedPermissions.Clone
        Else
            btnApply.Enabled = True
        End If
    End Sub

#End Region

#Region "NTFS Permissions"

    ''' <summary>
    ''' Returns the permission for the first selected row, found by its account name, or Nothing
    ''' when no row is selected. The checkbox handlers below use the result without a check, relying
    ''' on the checkbox panel being disabled when nothing is selected.
    ''' </summary>
    Private ReadOnly Property CurrentNTFSPermission() As NTFSPermission
        Get
            If lstvNTFSPermissions.SelectedItems.Count = 0 Then
                Return Nothing
            Else
                Return oTempNTFSPermissions.FindByName(lstvNTFSPermissions.SelectedItems(0).Text)
            End If
        End Get
    End Property

#Region "Code relating to NTFS permissions of Directory"
    ''' <summary>
    ''' Clears and rebuilds the list from the working copy, selecting the row whose name matches
    ''' AccountName regardless of case. It then sorts the list and refreshes which controls are
    ''' enabled.
    ''' </summary>
    Public Sub GenerateNTFSList(Optional ByVal AccountName As String = "")
        Dim oListItem As ListViewItem
        lstvNTFSPermissions.Items.Clear()
        For Each oItem As NTFSPermission In oTempNTFSPermissions
            ' The item text is the account name, and FindByName and RemoveByName later use that
            ' text as the key.
            oListItem = lstvNTFSPermissions.Items.Add(oItem.AccountName, 0)
            oListItem.ToolTipText = oItem.AccountName
            'if adding a new account then select it in the list
            If oItem.AccountName.ToLower = AccountName.ToLower Then
                oListItem.Selected = True
            End If
        Next
        lstvNTFSPermissions.Sort()
        CheckView()
    End Sub
    ''' <summary>
    ''' Enables Remove and the checkbox panel only when a row is selected. ToggleNTFSCommands can
    ''' then disable everything while inheritance is checked.
    ''' </summary>
    Private Sub CheckView()
        btnNTFSRemove.Enabled = lstvNTFSPermissions.SelectedItems.Count <> 0
        panelNTFSCheckBoxes.Enabled = lstvNTFSPermissions.SelectedItems.Count <> 0
        ToggleNTFSCommands()
    End Sub

    ''' <summary>
    ''' The account selector can return several names. Names already in the working copy are
    ''' skipped, and only the last newly added name is selected after the rebuild.
    ''' </summary>
    Private Sub btnNTFSAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNTFSAdd.Click
        Dim oNTFSPermission As NTFSPermission
        Dim oNewAccountName As String = ""
        frmAccountSelector.SingleAccount = False
        frmAccountSelector.ShowVariableButton = True
        Dim oString As Specialized.StringCollection = frmAccountSelector.ShowDialog()

        For Each strAccountName As String In oString
            If oTempNTFSPermissions.FindByName(strAccountName) Is Nothing Then
                oNTFSPermission = New NTFSPermission(strAccountName)
                oTempNTFSPermissions.Add(oNTFSPermission)
                oNewAccountName = strAccountName
            End If
        Next
        GenerateNTFSList(oNewAccountName)
    End Sub

    ''' <summary>
    ''' After removal, the row above the removed one is selected, or the first row if the top row
    ''' was removed. For example, removing index 3 selects index 2, and removing index 0 selects the
    ''' new index 0.
    ''' </summary>
    Private Sub btnNTFSRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNTFSRemove.Click
        ' Count is used as a Boolean here, so any nonzero value counts as true.
        If lstvNTFSPermissions.SelectedItems.Count Then
            Dim intSelectedIndex As Integer = lstvNTFSPermissions.SelectedItems(0).Index
            oTempNTFSPermissions.RemoveByName(lstvNTFSPermissions.SelectedItems(0).Text)
            GenerateNTFSList()
            If lstvNTFSPermissions.Items.Count Then
                If intSelectedIndex > 0 Then intSelectedIndex -= 1
                lstvNTFSPermissions.SelectedIndices.Add(intSelectedIndex)
            End If
            If lstvNTFSPermissions.SelectedItems.Count Then
                lstvNTFSPermissions.SelectedItems(0).EnsureVisible()
            End If
        End If
    End Sub


    ''' <summary>
    ''' This event also fires when a row is deselected, so the checkbox rows are loaded only while a
    ''' row is still selected.
    ''' </summary>
    Private Sub lstvNTFSPermissions_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstvNTFSPermissions.ItemSelectionChanged
        CheckView()
        If lstvNTFSPermissions.SelectedItems.Count Then
            Dim oNTFSPermissions As NTFSPermission = oTempNTFSPermissions.FindByName(lstvNTFSPermissions.SelectedItems(0).Text)
            NTFSFullControl.CheckAllow = oNTFSPermissions.FullControl.Allow
            NTFSFullControl.CheckDeny = oNTFSPermissions.FullControl.Deny
            NTFSModify.CheckAllow = oNTFSPermissions.Modify.Allow
            NTFSModify.CheckDeny = oNTFSPermissions.Modify.Deny
            NTFSReadAndExecute.CheckAllow = oNTFSPermissions.ReadAndExecute.Allow
            NTFSReadAndExecute.CheckDeny = oNTFSPermissions.ReadAndExecute.Deny
            NTFSRead.CheckAllow = oNTFSPermissions.Read.Allow
            NTFSRead.CheckDeny = oNTFSPermissions.Read.Deny
            NTFSWrite.CheckAllow = oNTFSPermissions.Write.Allow
            NTFSWrite.CheckDeny = oNTFSPermissions.Write.Deny
        End If
    End Sub

    ''' <summary>
    ''' Checking Full Control Allow checks every Allow box and clears every Deny box.
    ''' </summary>
    Private Sub NTFSFullControl_AllowChanged() Handles NTFSFullControl.AllowChanged
        CurrentNTFSPermission.FullControl.Allow = NTFSFullControl.CheckAllow
        If NTFSFullControl.CheckAllow Then
            ToggleAllAllow(True)
            ToggleAllDeny(False)
        End If
    End Sub

    ''' <summary>
    ''' Checking Full Control Deny is the mirror case: every Deny box is checked and every Allow box
    ''' is cleared.
    ''' </summary>
    Private Sub NTFSFullControl_DenyChanged() Handles NTFSFullControl.DenyChanged
        CurrentNTFSPermission.FullControl.Deny = NTFSFullControl.CheckDeny
        If NTFSFullControl.CheckDeny Then
            ToggleAllAllow(False)
            ToggleAllDeny(True)
        End If
    End Sub

    ''' <summary>
    ''' Each lower right writes its value to the selected permission. Clearing it also clears the
    ''' matching Full Control box, while checking it leaves Full Control unchanged.
    ''' </summary>
    Private Sub NTFSModify_AllowChanged() Handles NTFSModify.AllowChanged
        CurrentNTFSPermission.Modify.Allow = NTFSModify.CheckAllow
        CheckAllowFull(NTFSModify.CheckAllow)
    End Sub
    Private Sub NTFSModify_DenyChanged() Handles NTFSModify.DenyChanged
        CurrentNTFSPermission.Modify.Deny = NTFSModify.CheckDeny
        CheckDenyFull(NTFSModify.CheckDeny)
    End Sub
    Private Sub NTFSReadAndExecute_AllowChanged() Handles NTFSReadAndExecute.AllowChanged
        CurrentNTFSPermission.ReadAndExecute.Allow = NTFSReadAndExecute.CheckAllow
        CheckAllowFull(NTFSReadAndExecute.CheckAllow)
    End Sub
    Private Sub NTFSReadAndExecute_DenyChanged() Handles NTFSReadAndExecute.DenyChanged
        CurrentNTFSPermission.ReadAndExecute.Deny = NTFSReadAndExecute.CheckDeny
        CheckDenyFull(NTFSReadAndExecute.CheckDeny)

    End Sub
    Private Sub NTFSRead_AllowChanged() Handles NTFSRead.AllowChanged
        CurrentNTFSPermission.Read.Allow = NTFSRead.CheckAllow
        CheckAllowFull(NTFSRead.CheckAllow)
    End Sub
    Private Sub NTFSRead_DenyChanged() Handles NTFSRead.DenyChanged
        CurrentNTFSPermission.Read.Deny = NTFSRead.CheckDeny
        CheckDenyFull(NTFSRead.CheckDeny)
    End Sub
    Private Sub NTFSWrite_AllowChanged() Handles NTFSWrite.AllowChanged
        CurrentNTFSPermission.Write.Allow = NTFSWrite.CheckAllow
        CheckAllowFull(NTFSWrite.CheckAllow)
    End Sub
    Private Sub NTFSWrite_DenyChanged() Handles NTFSWrite.DenyChanged
        CurrentNTFSPermission.Write.Deny = NTFSWrite.CheckDeny
        CheckDenyFull(NTFSWrite.CheckDeny)
    End Sub


    ''' <summary>
    ''' Only ever clears Full Control Allow and never sets it, so Full Control cannot stay checked
    ''' once a lower right is unchecked.
    ''' </summary>
    Private Sub CheckAllowFull(ByVal Status As Boolean)
        If Status = False Then
            NTFSFullControl.CheckAllow = False
        End If
    End Sub
    Private Sub CheckDenyFull(ByVal Status As Boolean)
        If Status = False Then
            NTFSFullControl.CheckDeny = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the Allow box in all five rows to the same state. Together with ToggleAllDeny it
    ''' implements the Full Control behaviour.
    ''' </summary>
    Private Sub ToggleAllAllow(ByVal Selected As Boolean)
        NTFSFullControl.CheckAllow = Selected
        NTFSModify.CheckAllow = Selected
        NTFSReadAndExecute.CheckAllow = Selected
        NTFSRead.CheckAllow = Selected
        NTFSWrite.CheckAllow = Selected
    End Sub

    Private Sub ToggleAllDeny(ByVal Selected As Boolean)
        NTFSFullControl.CheckDeny = Selected
        NTFSModify.CheckDeny = Selected
        NTFSReadAndExecute.CheckDeny = Selected
        NTFSRead.CheckDeny = Selected
        NTFSWrite.CheckDeny = Selected
    End Sub

    Private Sub chkInheritNTFSPermissions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInheritNTFSPermissions.CheckedChanged
        ToggleNTFSCommands()
    End Sub
    ''' <summary>
    ''' When inheritance is checked, the list, the buttons and the checkboxes are all disabled.
    ''' Otherwise Remove and the checkboxes still need a selected row.
    ''' </summary>
    Private Sub ToggleNTFSCommands()
        Dim enableCommands As Boolean = Not chkInheritNTFSPermissions.Checked
        panelNTFSCheckBoxes.Enabled = enableCommands
        btnNTFSAdd.Enabled = enableCommands
        btnNTFSRemove.Enabled = enableCommands
        lstvNTFSPermissions.Enabled = enableCommands
        If lstvNTFSPermissions.SelectedItems.Count = 0 Then
            btnNTFSRemove.Enabled = False
            panelNTFSCheckBoxes.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Inherit ownership can be changed only while take ownership is checked, but its checked value
    ''' is committed either way.
    ''' </summary>
    Private Sub chkXIATakeOwnership_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkXIATakeOwnership.CheckedChanged
        chkInheritXIAOwnership.Enabled = chkXIATakeOwnership.Checked
    End Sub
#End Region

#End Region

End Class
