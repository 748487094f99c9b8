' Edits a collection of share permissions, one entry per account, through a list of accounts and
' six allow/deny checkboxes for full control, change and read. The caller assigns
' oSharePermissions before the form loads, and Load fills the list through GenerateAccountList,
' which selects the first entry. Selecting an entry copies its flags into the checkboxes. Each
' checkbox handler then writes its own box back to the selected entry through oSharePermission,
' checking or clearing related boxes as it goes. Add and Remove change the collection and then
' rebuild the list.
Imports CALSANEX.XIA.Automation

Public Class frmSharePermissions
    ''' <summary>
    ''' Must be assigned before the form is shown, because Load enumerates it straight away.
    ''' </summary>
    Public oSharePermissions As SharePermissionsCollection

    ''' <summary>
    ''' Resolves the selected list item to its entry by the displayed account name, and returns
    ''' Nothing when no item is selected.
    ''' </summary>
    Public ReadOnly Property oSharePermission() As SharePermission
        Get
            If lstvSharePermissions.SelectedItems.Count = 0 Then
                Return Nothing
            Else
                Return oSharePermissions.FindByName(lstvSharePermissions.SelectedItems(0).Text)
            End If
        End Get
    End Property

    Private Sub frmGroup_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Any failure while building the list, such as an unassigned collection, is shown as a
            ' warning instead of stopping the form from opening.
            GenerateAccountList()
        Catch ex As Exception
            MessageBox.Show("There was an error loading the setting for the Share Permissions" + Environment.NewLine + ex.Message, "Error Loading Share Permissions", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    'This cancels editing the permissions for the share
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
    'This okays editing the permisssions for the share
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    'This populates the list of users / groups
    Public Sub GenerateAccountList()
        Dim lstviTemp As ListViewItem

        'Clear the current list
        lstvSharePermissions.Items.Clear()

        'Add each applicable group/user to the list
        For Each oTempSharePermission As SharePermission In oSharePermissions
            lstviTemp = lstvSharePermissions.Items.Add(oTempSharePermission.AccountName, 0)
            lstviTemp.ToolTipText = oTempSharePermission.AccountName
        Next

        ' Selecting the first item raises ItemSelectionChanged, which loads that account's flags
        ' into the checkboxes.
        If lstvSharePermissions.Items.Count <> 0 Then
            lstvSharePermissions.Items(0).Selected = True
        End If

        ' Runs after the selection so the Remove button and checkbox panel reflect whether an item
        ' ended up selected; an empty collection leaves both disabled.
        CheckView()

    End Sub

    ''' <summary>
    ''' Allowing full control implies allowing change and read, and it rules out denying full
    ''' control. Setting those boxes raises their own handlers in turn, so one click can update
    ''' several flags on the selected entry.
    ''' </summary>
    Private Sub chkFullAllow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFullAllow.CheckedChanged
        If Me.chkFullAllow.Checked Then
            Me.chkFullDeny.Checked = False
            Me.chkChangeAllow.Checked = True
            Me.chkReadAllow.Checked = True
        End If
        Me.oSharePermission.FullControl.Allow = Me.chkFullAllow.Checked
    End Sub

    Private Sub chkFullDeny_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFullDeny.CheckedChanged
        If Me.chkFullDeny.Checked Then
            Me.chkFullAllow.Checked = False
            Me.chkChangeDeny.Checked = True
            Me.chkReadDeny.Checked = True
        End If
        Me.oSharePermission.FullControl.Deny = Me.chkFullDeny.Checked
    End Sub

    ''' <summary>
    ''' Allowing change requires allowing read and rules out denying change or full control.
    ''' Clearing it also clears full allow, since full control includes change.
    ''' </summary>
    Private Sub chkChangeAllow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkChangeAllow.CheckedChanged
        If Me.chkChangeAllow.Checked Then
            Me.chkChangeDeny.Checked = False
            Me.chkFullDeny.Checked = False
            Me.chkReadAllow.Checked = True
        Else
            Me.chkFullAllow.Checked = False
        End If
        Me.oSharePermission.Change.Allow = Me.chkChangeAllow.Checked
    End Sub

    Private Sub chkChangeDeny_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkChangeDeny.CheckedChanged
        If Me.chkChangeDeny.Checked Then
            Me.chkChangeAllow.Checked = False
            Me.chkFullAllow.Checked = False
            Me.chkReadDeny.Checked = True
        Else
            Me.chkFullDeny.Checked = False
        End If
        Me.oSharePermission.Change.Deny = Me.chkChangeDeny.Checked
    End Sub

    ''' <summary>
    ''' Read is the base level. Allowing it clears every deny box, and clearing it clears the allow
    ''' boxes above it.
    ''' </summary>
    Private Sub chkReadAllow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReadAllow.CheckedChanged
        If Me.chkReadAllow.Checked Then
            Me.chkReadDeny.Checked = False
            Me.chkFullDeny.Checked = False
            Me.chkChangeDeny.Checked = False
        Else
            Me.chkFullAllow.Checked = False
            Me.chkChangeAllow.Checked = False
        End If
        Me.oSharePermission.Read.Allow = Me.chkReadAllow.Checked
    End Sub

    ''' <summary>
    ''' Mirrors read allow: denying read clears every allow box, and un-denying it clears the higher
    ''' deny boxes.
    ''' </summary>
    Private Sub chkReadDeny_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReadDeny.CheckedChanged
        If Me.chkReadDeny.Checked Then
            Me.chkReadAllow.Checked = False
            Me.chkFullAllow.Checked = False
            Me.chkChangeAllow.Checked = False
        Else
            Me.chkFullDeny.Checked = False
            Me.chkChangeDeny.Checked = False
        End If
        Me.oSharePermission.Read.Deny = Me.chkReadDeny.Checked
    End Sub


    Private Sub lstvSharePermissions_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstvSharePermissions.ItemSelectionChanged
        Dim oSharePermission As SharePermission
        ' Updates the enabled state first, so the panel is disabled when the event reports a
        ' deselection that leaves nothing selected.
        CheckView()

        If Me.lstvSharePermissions.SelectedItems.Count <> 0 Then

            ' Each assignment below raises that box's handler when its value changes. The handler
            ' writes the value back to this entry and may adjust other boxes, so the cascade can
            ' change the entry's stored flags while they are being loaded.
            oSharePermission = Me.oSharePermissions.FindByName(Me.lstvSharePermissions.SelectedItems(0).Text)

            'set the permissions
            chkFullAllow.Checked = oSharePermission.FullControl.Allow
            chkFullDeny.Checked = oSharePermission.FullControl.Deny
            chkChangeAllow.Checked = oSharePermission.Change.Allow
            chkChangeDeny.Checked = oSharePermission.Change.Deny
            chkReadAllow.Checked = oSharePermission.Read.Allow
            chkReadDeny.Checked = oSharePermission.Read.Deny
        End If
    End Sub

    Private Sub CheckView()
        ' Both depend only on whether an item is selected; disabling the panel keeps the user from
        ' clicking the boxes without a selected entry.
        btnRemove.Enabled = Not (Me.lstvSharePermissions.SelectedItems.Count = 0)
        panelShareCheckBoxes.Enabled = Not (Me.lstvSharePermissions.SelectedItems.Count = 0)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Me.lstvSharePermissions.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Removes the entry by the selected item's text, then rebuilds the list, which reselects
        ' the first remaining account.
        Me.oSharePermissions.RemoveByName(Me.lstvSharePermissions.SelectedItems.Item(0).Text)
        Me.GenerateAccountList()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Lets several accounts be picked in one dialog.
        frmAccountSelector.SingleAccount = False
        Dim sTemp As Specialized.StringCollection
        sTemp = frmAccountSelector.ShowDialog()
        Dim sLoginName As String
        Dim oSharePermission As SharePermission
        For Each sLoginName In sTemp
            ' Accounts already present are skipped, so choosing an existing name keeps its current
            ' flags.
            If Me.oSharePermissions.FindByName(sLoginName) Is Nothing Then
                oSharePermission = New SharePermission(sLoginName)
                Me.oSharePermissions.Add(oSharePermission)
            End If
        Next

        ' Rebuilding resets the selection to the first item.
        Me.GenerateAccountList()
    End Sub
End Class
