<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupCreateTask
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupCreateTask))
        Me.Header = New TabHeader
        Me.tabcGroup = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New AutomationTaskCommon
        Me.tabGroupGeneral = New System.Windows.Forms.TabPage
        Me.txtLDAPPath = New FieldWithPicker
        Me.txtGroupName = New FieldWithPicker
        Me.txtDescription = New FieldWithPicker
        Me.lblGroupScope = New System.Windows.Forms.Label
        Me.cboGroupScope = New System.Windows.Forms.ComboBox
        Me.chkUpdateExistingGroup = New System.Windows.Forms.CheckBox
        Me.chkUpdateExistingGroupScope = New System.Windows.Forms.CheckBox
        Me.chkMoveExistingGroup = New System.Windows.Forms.CheckBox
        Me.tabGroupMembership = New System.Windows.Forms.TabPage
        Me.chkClearGroupMembership = New System.Windows.Forms.CheckBox
        Me.lblAddAccounts = New System.Windows.Forms.Label
        Me.lstAddAccounts = New System.Windows.Forms.ListBox
        Me.btnAddAccountsAdd = New System.Windows.Forms.Button
        Me.btnAddAccountsRemove = New System.Windows.Forms.Button
        Me.lblRemoveAccounts = New System.Windows.Forms.Label
        Me.lstRemoveAccounts = New System.Windows.Forms.ListBox
        Me.btnRemoveAccountsAdd = New System.Windows.Forms.Button
        Me.btnRemoveAccountsRemove = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tabcGroup.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabGroupGeneral.SuspendLayout()
        Me.tabGroupMembership.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcGroup
        '
        Me.tabcGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcGroup.Controls.Add(Me.tabTaskOptions)
        Me.tabcGroup.Controls.Add(Me.tabGroupGeneral)
        Me.tabcGroup.Controls.Add(Me.tabGroupMembership)
        Me.tabcGroup.Location = New System.Drawing.Point(8, 35)
        Me.tabcGroup.Name = "tabcGroup"
        Me.tabcGroup.SelectedIndex = 0
        Me.tabcGroup.Size = New System.Drawing.Size(417, 430)
        Me.tabcGroup.TabIndex = 0
        Me.tabcGroup.TabStop = False
        '
        'tabTaskOptions
        '
        Me.tabTaskOptions.Controls.Add(Me.AutomationTaskCommon)
        Me.tabTaskOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabTaskOptions.Name = "tabTaskOptions"
        Me.tabTaskOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTaskOptions.Size = New System.Drawing.Size(409, 404)
        Me.tabTaskOptions.TabIndex = 0
        Me.tabTaskOptions.Text = "Task Options"
        Me.tabTaskOptions.UseVisualStyleBackColor = True
        '
        'AutomationTaskCommon
        '
        Me.AutomationTaskCommon.Location = New System.Drawing.Point(6, 6)
        Me.AutomationTaskCommon.Name = "AutomationTaskCommon"
        Me.AutomationTaskCommon.Size = New System.Drawing.Size(397, 332)
        Me.AutomationTaskCommon.TabIndex = 0
        '
        'tabGroupGeneral
        '
        Me.tabGroupGeneral.Controls.Add(Me.txtLDAPPath)
        Me.tabGroupGeneral.Controls.Add(Me.txtGroupName)
        Me.tabGroupGeneral.Controls.Add(Me.txtDescription)
        Me.tabGroupGeneral.Controls.Add(Me.lblGroupScope)
        Me.tabGroupGeneral.Controls.Add(Me.cboGroupScope)
        Me.tabGroupGeneral.Controls.Add(Me.chkUpdateExistingGroup)
        Me.tabGroupGeneral.Controls.Add(Me.chkUpdateExistingGroupScope)
        Me.tabGroupGeneral.Controls.Add(Me.chkMoveExistingGroup)
        Me.tabGroupGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGroupGeneral.Name = "tabGroupGeneral"
        Me.tabGroupGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGroupGeneral.Size = New System.Drawing.Size(409, 404)
        Me.tabGroupGeneral.TabIndex = 1
        Me.tabGroupGeneral.Text = "General Settings"
        Me.tabGroupGeneral.UseVisualStyleBackColor = True
        '
        'txtLDAPPath
        '
        Me.txtLDAPPath.BackColor = System.Drawing.Color.Transparent
        Me.txtLDAPPath.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtLDAPPath.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtLDAPPath.Location = New System.Drawing.Point(26, 20)
        Me.txtLDAPPath.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtLDAPPath.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtLDAPPath.Name = "txtLDAPPath"
        Me.txtLDAPPath.ShowFieldSetAction = False
        Me.txtLDAPPath.ShowHiddenVariables = True
        Me.txtLDAPPath.ShowSystemVariables = True
        Me.txtLDAPPath.ShowUserVariables = True
        Me.txtLDAPPath.ShowVariableButton = True
        Me.txtLDAPPath.Size = New System.Drawing.Size(350, 38)
        Me.txtLDAPPath.TabIndex = 0
        Me.txtLDAPPath.Title = "LDAP Path"
        Me.txtLDAPPath.ValidationString = ""
        '
        'txtGroupName
        '
        Me.txtGroupName.BackColor = System.Drawing.Color.Transparent
        Me.txtGroupName.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtGroupName.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtGroupName.Location = New System.Drawing.Point(26, 64)
        Me.txtGroupName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtGroupName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.ShowFieldSetAction = False
        Me.txtGroupName.ShowHiddenVariables = True
        Me.txtGroupName.ShowSystemVariables = True
        Me.txtGroupName.ShowUserVariables = True
        Me.txtGroupName.ShowVariableButton = True
        Me.txtGroupName.Size = New System.Drawing.Size(350, 38)
        Me.txtGroupName.TabIndex = 1
        Me.txtGroupName.Title = "Group Name"
        Me.txtGroupName.ValidationString = ""
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.Transparent
        Me.txtDescription.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtDescription.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtDescription.Location = New System.Drawing.Point(26, 117)
        Me.txtDescription.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtDescription.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ShowFieldSetAction = True
        Me.txtDescription.ShowHiddenVariables = True
        Me.txtDescription.ShowSystemVariables = True
        Me.txtDescription.ShowUserVariables = True
        Me.txtDescription.ShowVariableButton = True
        Me.txtDescription.Size = New System.Drawing.Size(350, 38)
        Me.txtDescription.TabIndex = 2
        Me.txtDescription.Title = "Description"
        Me.txtDescription.ValidationString = ""
        '
        'lblGroupScope
        '
        Me.lblGroupScope.AutoSize = True
        Me.lblGroupScope.Location = New System.Drawing.Point(23, 170)
        Me.lblGroupScope.Name = "lblGroupScope"
        Me.lblGroupScope.Size = New System.Drawing.Size(200, 13)
        Me.lblGroupScope.TabIndex = 3
        Me.lblGroupScope.Text = "Group Scope"
        '
        'cboGroupScope
        '
        Me.cboGroupScope.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGroupScope.FormattingEnabled = True
        Me.cboGroupScope.Location = New System.Drawing.Point(26, 186)
        Me.cboGroupScope.Name = "cboGroupScope"
        Me.cboGroupScope.Size = New System.Drawing.Size(200, 21)
        Me.cboGroupScope.TabIndex = 4
        '
        'chkUpdateExistingGroup
        '
        Me.chkUpdateExistingGroup.AutoSize = True
        Me.chkUpdateExistingGroup.Location = New System.Drawing.Point(26, 236)
        Me.chkUpdateExistingGroup.Name = "chkUpdateExistingGroup"
        Me.chkUpdateExistingGroup.Size = New System.Drawing.Size(200, 17)
        Me.chkUpdateExistingGroup.TabIndex = 5
        Me.chkUpdateExistingGroup.Text = "Update existing Group"
        Me.chkUpdateExistingGroup.UseVisualStyleBackColor = True
        '
        'chkUpdateExistingGroupScope
        '
        Me.chkUpdateExistingGroupScope.AutoSize = True
        Me.chkUpdateExistingGroupScope.Location = New System.Drawing.Point(26, 259)
        Me.chkUpdateExistingGroupScope.Name = "chkUpdateExistingGroupScope"
        Me.chkUpdateExistingGroupScope.Size = New System.Drawing.Size(200, 17)
        Me.chkUpdateExistingGroupScope.TabIndex = 6
        Me.chkUpdateExistingGroupScope.Text = "Update the scope of an existing Group"
        Me.chkUpdateExistingGroupScope.UseVisualStyleBackColor = True
        '
        'chkMoveExistingGroup
        '
        Me.chkMoveExistingGroup.AutoSize = True
        Me.chkMoveExistingGroup.Location = New System.Drawing.Point(26, 282)
        Me.chkMoveExistingGroup.Name = "chkMoveExistingGroup"
        Me.chkMoveExistingGroup.Size = New System.Drawing.Size(200, 17)
        Me.chkMoveExistingGroup.TabIndex = 7
        Me.chkMoveExistingGroup.Text = "Move an existing Group to the LDAP Path"
        Me.chkMoveExistingGroup.UseVisualStyleBackColor = True
        '
        'tabGroupMembership
        '
        Me.tabGroupMembership.Controls.Add(Me.chkClearGroupMembership)
        Me.tabGroupMembership.Controls.Add(Me.lblAddAccounts)
        Me.tabGroupMembership.Controls.Add(Me.lstAddAccounts)
        Me.tabGroupMembership.Controls.Add(Me.btnAddAccountsAdd)
        Me.tabGroupMembership.Controls.Add(Me.btnAddAccountsRemove)
        Me.tabGroupMembership.Controls.Add(Me.lblRemoveAccounts)
        Me.tabGroupMembership.Controls.Add(Me.lstRemoveAccounts)
        Me.tabGroupMembership.Controls.Add(Me.btnRemoveAccountsAdd)
        Me.tabGroupMembership.Controls.Add(Me.btnRemoveAccountsRemove)
        Me.tabGroupMembership.Location = New System.Drawing.Point(4, 22)
        Me.tabGroupMembership.Name = "tabGroupMembership"
        Me.tabGroupMembership.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGroupMembership.Size = New System.Drawing.Size(409, 404)
        Me.tabGroupMembership.TabIndex = 2
        Me.tabGroupMembership.Text = "Group Membership"
        Me.tabGroupMembership.UseVisualStyleBackColor = True
        '
        'chkClearGroupMembership
        '
        Me.chkClearGroupMembership.AutoSize = True
        Me.chkClearGroupMembership.Location = New System.Drawing.Point(26, 14)
        Me.chkClearGroupMembership.Name = "chkClearGroupMembership"
        Me.chkClearGroupMembership.Size = New System.Drawing.Size(200, 17)
        Me.chkClearGroupMembership.TabIndex = 0
        Me.chkClearGroupMembership.Text = "Remove all current members first"
        Me.chkClearGroupMembership.UseVisualStyleBackColor = True
        '
        'lblAddAccounts
        '
        Me.lblAddAccounts.AutoSize = True
        Me.lblAddAccounts.Location = New System.Drawing.Point(23, 42)
        Me.lblAddAccounts.Name = "lblAddAccounts"
        Me.lblAddAccounts.Size = New System.Drawing.Size(200, 13)
        Me.lblAddAccounts.TabIndex = 1
        Me.lblAddAccounts.Text = "Add these accounts to the Group"
        '
        'lstAddAccounts
        '
        Me.lstAddAccounts.FormattingEnabled = True
        Me.lstAddAccounts.Location = New System.Drawing.Point(26, 58)
        Me.lstAddAccounts.Name = "lstAddAccounts"
        Me.lstAddAccounts.Size = New System.Drawing.Size(350, 108)
        Me.lstAddAccounts.Sorted = True
        Me.lstAddAccounts.TabIndex = 2
        '
        'btnAddAccountsAdd
        '
        Me.btnAddAccountsAdd.Location = New System.Drawing.Point(220, 168)
        Me.btnAddAccountsAdd.Name = "btnAddAccountsAdd"
        Me.btnAddAccountsAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAddAccountsAdd.TabIndex = 3
        Me.btnAddAccountsAdd.Text = "Add..."
        Me.btnAddAccountsAdd.UseVisualStyleBackColor = True
        '
        'btnAddAccountsRemove
        '
        Me.btnAddAccountsRemove.Location = New System.Drawing.Point(301, 168)
        Me.btnAddAccountsRemove.Name = "btnAddAccountsRemove"
        Me.btnAddAccountsRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnAddAccountsRemove.TabIndex = 4
        Me.btnAddAccountsRemove.Text = "Remove"
        Me.btnAddAccountsRemove.UseVisualStyleBackColor = True
        '
        'lblRemoveAccounts
        '
        Me.lblRemoveAccounts.AutoSize = True
        Me.lblRemoveAccounts.Location = New System.Drawing.Point(23, 206)
        Me.lblRemoveAccounts.Name = "lblRemoveAccounts"
        Me.lblRemoveAccounts.Size = New System.Drawing.Size(200, 13)
        Me.lblRemoveAccounts.TabIndex = 5
        Me.lblRemoveAccounts.Text = "Remove these accounts from the Group"
        '
        'lstRemoveAccounts
        '
        Me.lstRemoveAccounts.FormattingEnabled = True
        Me.lstRemoveAccounts.Location = New System.Drawing.Point(26, 222)
        Me.lstRemoveAccounts.Name = "lstRemoveAccounts"
        Me.lstRemoveAccounts.Size = New System.Drawing.Size(350, 108)
        Me.lstRemoveAccounts.Sorted = True
        Me.lstRemoveAccounts.TabIndex = 6
        '
        'btnRemoveAccountsAdd
        '
        Me.btnRemoveAccountsAdd.Location = New System.Drawing.Point(220, 332)
        Me.btnRemoveAccountsAdd.Name = "btnRemoveAccountsAdd"
        Me.btnRemoveAccountsAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveAccountsAdd.TabIndex = 7
        Me.btnRemoveAccountsAdd.Text = "Add..."
        Me.btnRemoveAccountsAdd.UseVisualStyleBackColor = True
        '
        'btnRemoveAccountsRemove
        '
        Me.btnRemoveAccountsRemove.Location = New System.Drawing.Point(301, 332)
        Me.btnRemoveAccountsRemove.Name = "btnRemoveAccountsRemove"
        Me.btnRemoveAccountsRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveAccountsRemove.TabIndex = 8
        Me.btnRemoveAccountsRemove.Text = "Remove"
        Me.btnRemoveAccountsRemove.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(347, 469)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 1
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(266, 469)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(185, 469)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Create or Update a Group"
        Me.Header.Icon = 5
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 210
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmGroupCreateTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 499)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.tabcGroup)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmGroupCreateTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Group Task"
        Me.tabcGroup.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabGroupGeneral.ResumeLayout(False)
        Me.tabGroupGeneral.PerformLayout()
        Me.tabGroupMembership.ResumeLayout(False)
        Me.tabGroupMembership.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As TabHeader
    Friend WithEvents tabcGroup As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As AutomationTaskCommon
    Friend WithEvents tabGroupGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtLDAPPath As FieldWithPicker
    Friend WithEvents txtGroupName As FieldWithPicker
    Friend WithEvents txtDescription As FieldWithPicker
    Friend WithEvents lblGroupScope As System.Windows.Forms.Label
    Friend WithEvents cboGroupScope As System.Windows.Forms.ComboBox
    Friend WithEvents chkUpdateExistingGroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkUpdateExistingGroupScope As System.Windows.Forms.CheckBox
    Friend WithEvents chkMoveExistingGroup As System.Windows.Forms.CheckBox
    Friend WithEvents tabGroupMembership As System.Windows.Forms.TabPage
    Friend WithEvents chkClearGroupMembership As System.Windows.Forms.CheckBox
    Friend WithEvents lblAddAccounts As System.Windows.Forms.Label
    Friend WithEvents lstAddAccounts As System.Windows.Forms.ListBox
    Friend WithEvents btnAddAccountsAdd As System.Windows.Forms.Button
    Friend WithEvents btnAddAccountsRemove As System.Windows.Forms.Button
    Friend WithEvents lblRemoveAccounts As System.Windows.Forms.Label
    Friend WithEvents lstRemoveAccounts As System.Windows.Forms.ListBox
    Friend WithEvents btnRemoveAccountsAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAccountsRemove As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
