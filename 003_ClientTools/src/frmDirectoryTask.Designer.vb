<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirectoryTask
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDirectoryTask))
        Me.tabcDirectoryTask = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.tabDirectoryLocation = New System.Windows.Forms.TabPage
        Me.chkUpdateExisting = New System.Windows.Forms.CheckBox
        Me.tabShareConfiguration = New System.Windows.Forms.TabPage
        Me.radShare_CreateShare = New System.Windows.Forms.RadioButton
        Me.radShare_DeleteShare = New System.Windows.Forms.RadioButton
        Me.radShare_DoNotShare = New System.Windows.Forms.RadioButton
        Me.grpbShare = New System.Windows.Forms.GroupBox
        Me.txtLimit = New System.Windows.Forms.TextBox
        Me.radLimit_On = New System.Windows.Forms.RadioButton
        Me.radLimit_Off = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnShowSharePermissions = New System.Windows.Forms.Button
        Me.tabNTFSPermissions = New System.Windows.Forms.TabPage
        Me.chkInheritXIAOwnership = New System.Windows.Forms.CheckBox
        Me.chkXIATakeOwnership = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lstvNTFSPermissions = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.imglMaster = New System.Windows.Forms.ImageList(Me.components)
        Me.chkInheritNTFSPermissions = New System.Windows.Forms.CheckBox
        Me.panelNTFSCheckBoxes = New System.Windows.Forms.Panel
        Me.chkReplaceNTFSPermissionsOnChild = New System.Windows.Forms.CheckBox
        Me.btnNTFSAdd = New System.Windows.Forms.Button
        Me.btnNTFSRemove = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.txtDirectoryPath = New ClientTools.FieldWithPicker
        Me.txtFileServer = New ClientTools.FieldWithPicker
        Me.txtShareDescription = New ClientTools.FieldWithPicker
        Me.txtShareName = New ClientTools.FieldWithPicker
        Me.NTFSWrite = New ClientTools.PermissionCheckBoxes
        Me.NTFSRead = New ClientTools.PermissionCheckBoxes
        Me.NTFSReadAndExecute = New ClientTools.PermissionCheckBoxes
        Me.NTFSModify = New ClientTools.PermissionCheckBoxes
        Me.NTFSFullControl = New ClientTools.PermissionCheckBoxes
        Me.Header = New ClientTools.TabHeader
        Me.tabcDirectoryTask.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabDirectoryLocation.SuspendLayout()
        Me.tabShareConfiguration.SuspendLayout()
        Me.grpbShare.SuspendLayout()
        Me.tabNTFSPermissions.SuspendLayout()
        Me.panelNTFSCheckBoxes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcDirectoryTask
        '
        Me.tabcDirectoryTask.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabcDirectoryTask.Controls.Add(Me.tabTaskOptions)
        Me.tabcDirectoryTask.Controls.Add(Me.tabDirectoryLocation)
        Me.tabcDirectoryTask.Controls.Add(Me.tabShareConfiguration)
        Me.tabcDirectoryTask.Controls.Add(Me.tabNTFSPermissions)
        Me.tabcDirectoryTask.Location = New System.Drawing.Point(8, 35)
        Me.tabcDirectoryTask.Name = "tabcDirectoryTask"
        Me.tabcDirectoryTask.SelectedIndex = 0
        Me.tabcDirectoryTask.Size = New System.Drawing.Size(417, 430)
        Me.tabcDirectoryTask.TabIndex = 0
        Me.tabcDirectoryTask.TabStop = False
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
        'tabDirectoryLocation
        '
        Me.tabDirectoryLocation.Controls.Add(Me.txtDirectoryPath)
        Me.tabDirectoryLocation.Controls.Add(Me.chkUpdateExisting)
        Me.tabDirectoryLocation.Controls.Add(Me.txtFileServer)
        Me.tabDirectoryLocation.Location = New System.Drawing.Point(4, 22)
        Me.tabDirectoryLocation.Name = "tabDirectoryLocation"
        Me.tabDirectoryLocation.Size = New System.Drawing.Size(409, 404)
        Me.tabDirectoryLocation.TabIndex = 2
        Me.tabDirectoryLocation.Text = "Directory Location"
        Me.tabDirectoryLocation.UseVisualStyleBackColor = True
        '
        'chkUpdateExisting
        '
        Me.chkUpdateExisting.AutoSize = True
        Me.chkUpdateExisting.Location = New System.Drawing.Point(27, 155)
        Me.chkUpdateExisting.Name = "chkUpdateExisting"
        Me.chkUpdateExisting.Size = New System.Drawing.Size(144, 17)
        Me.chkUpdateExisting.TabIndex = 5
        Me.chkUpdateExisting.Text = "Update existing Directory"
        Me.chkUpdateExisting.UseVisualStyleBackColor = True
        '
        'tabShareConfiguration
        '
        Me.tabShareConfiguration.Controls.Add(Me.radShare_CreateShare)
        Me.tabShareConfiguration.Controls.Add(Me.radShare_DeleteShare)
        Me.tabShareConfiguration.Controls.Add(Me.radShare_DoNotShare)
        Me.tabShareConfiguration.Controls.Add(Me.grpbShare)
        Me.tabShareConfiguration.Location = New System.Drawing.Point(4, 22)
        Me.tabShareConfiguration.Name = "tabShareConfiguration"
        Me.tabShareConfiguration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabShareConfiguration.Size = New System.Drawing.Size(409, 404)
        Me.tabShareConfiguration.TabIndex = 1
        Me.tabShareConfiguration.Text = "Share Configuration"
        Me.tabShareConfiguration.UseVisualStyleBackColor = True
        '
        'radShare_CreateShare
        '
        Me.radShare_CreateShare.AutoSize = True
        Me.radShare_CreateShare.Location = New System.Drawing.Point(31, 37)
        Me.radShare_CreateShare.Name = "radShare_CreateShare"
        Me.radShare_CreateShare.Size = New System.Drawing.Size(117, 17)
        Me.radShare_CreateShare.TabIndex = 9
        Me.radShare_CreateShare.TabStop = True
        Me.radShare_CreateShare.Text = "Share this Directory"
        Me.radShare_CreateShare.UseVisualStyleBackColor = True
        '
        'radShare_DeleteShare
        '
        Me.radShare_DeleteShare.AutoSize = True
        Me.radShare_DeleteShare.Location = New System.Drawing.Point(146, 13)
        Me.radShare_DeleteShare.Name = "radShare_DeleteShare"
        Me.radShare_DeleteShare.Size = New System.Drawing.Size(87, 17)
        Me.radShare_DeleteShare.TabIndex = 8
        Me.radShare_DeleteShare.Text = "Delete Share"
        Me.radShare_DeleteShare.UseVisualStyleBackColor = True
        '
        'radShare_DoNotShare
        '
        Me.radShare_DoNotShare.AutoSize = True
        Me.radShare_DoNotShare.Checked = True
        Me.radShare_DoNotShare.Location = New System.Drawing.Point(32, 13)
        Me.radShare_DoNotShare.Name = "radShare_DoNotShare"
        Me.radShare_DoNotShare.Size = New System.Drawing.Size(86, 17)
        Me.radShare_DoNotShare.TabIndex = 7
        Me.radShare_DoNotShare.TabStop = True
        Me.radShare_DoNotShare.Text = "Do not share"
        Me.radShare_DoNotShare.UseVisualStyleBackColor = True
        '
        'grpbShare
        '
        Me.grpbShare.Controls.Add(Me.txtLimit)
        Me.grpbShare.Controls.Add(Me.radLimit_On)
        Me.grpbShare.Controls.Add(Me.radLimit_Off)
        Me.grpbShare.Controls.Add(Me.Label1)
        Me.grpbShare.Controls.Add(Me.Label4)
        Me.grpbShare.Controls.Add(Me.btnShowSharePermissions)
        Me.grpbShare.Controls.Add(Me.txtShareDescription)
        Me.grpbShare.Controls.Add(Me.txtShareName)
        Me.grpbShare.Enabled = False
        Me.grpbShare.Location = New System.Drawing.Point(16, 40)
        Me.grpbShare.Name = "grpbShare"
        Me.grpbShare.Size = New System.Drawing.Size(374, 352)
        Me.grpbShare.TabIndex = 6
        Me.grpbShare.TabStop = False
        '
        'txtLimit
        '
        Me.txtLimit.Location = New System.Drawing.Point(239, 207)
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.Size = New System.Drawing.Size(67, 20)
        Me.txtLimit.TabIndex = 11
        '
        'radLimit_On
        '
        Me.radLimit_On.AutoSize = True
        Me.radLimit_On.Location = New System.Drawing.Point(85, 209)
        Me.radLimit_On.Name = "radLimit_On"
        Me.radLimit_On.Size = New System.Drawing.Size(147, 17)
        Me.radLimit_On.TabIndex = 10
        Me.radLimit_On.TabStop = True
        Me.radLimit_On.Text = "Allow this number of users"
        Me.radLimit_On.UseVisualStyleBackColor = True
        '
        'radLimit_Off
        '
        Me.radLimit_Off.AutoSize = True
        Me.radLimit_Off.Checked = True
        Me.radLimit_Off.Location = New System.Drawing.Point(85, 186)
        Me.radLimit_Off.Name = "radLimit_Off"
        Me.radLimit_Off.Size = New System.Drawing.Size(109, 17)
        Me.radLimit_Off.TabIndex = 9
        Me.radLimit_Off.TabStop = True
        Me.radLimit_Off.Text = "Maximum Allowed"
        Me.radLimit_Off.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "User Limit:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 265)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(251, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "To set the Share level permissions click Permissions"
        '
        'btnShowSharePermissions
        '
        Me.btnShowSharePermissions.Location = New System.Drawing.Point(16, 281)
        Me.btnShowSharePermissions.Name = "btnShowSharePermissions"
        Me.btnShowSharePermissions.Size = New System.Drawing.Size(75, 23)
        Me.btnShowSharePermissions.TabIndex = 4
        Me.btnShowSharePermissions.Text = "Permissions"
        Me.btnShowSharePermissions.UseVisualStyleBackColor = True
        '
        'tabNTFSPermissions
        '
        Me.tabNTFSPermissions.Controls.Add(Me.chkInheritXIAOwnership)
        Me.tabNTFSPermissions.Controls.Add(Me.chkXIATakeOwnership)
        Me.tabNTFSPermissions.Controls.Add(Me.Label15)
        Me.tabNTFSPermissions.Controls.Add(Me.lstvNTFSPermissions)
        Me.tabNTFSPermissions.Controls.Add(Me.chkInheritNTFSPermissions)
        Me.tabNTFSPermissions.Controls.Add(Me.panelNTFSCheckBoxes)
        Me.tabNTFSPermissions.Controls.Add(Me.chkReplaceNTFSPermissionsOnChild)
        Me.tabNTFSPermissions.Controls.Add(Me.btnNTFSAdd)
        Me.tabNTFSPermissions.Controls.Add(Me.btnNTFSRemove)
        Me.tabNTFSPermissions.Controls.Add(Me.Label7)
        Me.tabNTFSPermissions.Controls.Add(Me.Label6)
        Me.tabNTFSPermissions.Controls.Add(Me.Label8)
        Me.tabNTFSPermissions.Location = New System.Drawing.Point(4, 22)
        Me.tabNTFSPermissions.Name = "tabNTFSPermissions"
        Me.tabNTFSPermissions.Size = New System.Drawing.Size(409, 404)
        Me.tabNTFSPermissions.TabIndex = 3
        Me.tabNTFSPermissions.Text = "NTFS Permissions"
        Me.tabNTFSPermissions.UseVisualStyleBackColor = True
        '
        'chkInheritXIAOwnership
        '
        Me.chkInheritXIAOwnership.AutoSize = True
        Me.chkInheritXIAOwnership.Enabled = False
        Me.chkInheritXIAOwnership.Location = New System.Drawing.Point(42, 372)
        Me.chkInheritXIAOwnership.Name = "chkInheritXIAOwnership"
        Me.chkInheritXIAOwnership.Size = New System.Drawing.Size(181, 17)
        Me.chkInheritXIAOwnership.TabIndex = 42
        Me.chkInheritXIAOwnership.Text = "Take Ownership of Child Objects"
        Me.chkInheritXIAOwnership.UseVisualStyleBackColor = True
        '
        'chkXIATakeOwnership
        '
        Me.chkXIATakeOwnership.AutoSize = True
        Me.chkXIATakeOwnership.Location = New System.Drawing.Point(18, 349)
        Me.chkXIATakeOwnership.Name = "chkXIATakeOwnership"
        Me.chkXIATakeOwnership.Size = New System.Drawing.Size(206, 17)
        Me.chkXIATakeOwnership.TabIndex = 41
        Me.chkXIATakeOwnership.Text = "XIA Service Account Take Ownership"
        Me.chkXIATakeOwnership.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Group or User Names:"
        '
        'lstvNTFSPermissions
        '
        Me.lstvNTFSPermissions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstvNTFSPermissions.FullRowSelect = True
        Me.lstvNTFSPermissions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvNTFSPermissions.HideSelection = False
        Me.lstvNTFSPermissions.Location = New System.Drawing.Point(13, 26)
        Me.lstvNTFSPermissions.MultiSelect = False
        Me.lstvNTFSPermissions.Name = "lstvNTFSPermissions"
        Me.lstvNTFSPermissions.ShowGroups = False
        Me.lstvNTFSPermissions.ShowItemToolTips = True
        Me.lstvNTFSPermissions.Size = New System.Drawing.Size(374, 99)
        Me.lstvNTFSPermissions.SmallImageList = Me.imglMaster
        Me.lstvNTFSPermissions.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvNTFSPermissions.TabIndex = 35
        Me.lstvNTFSPermissions.UseCompatibleStateImageBehavior = False
        Me.lstvNTFSPermissions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 351
        '
        'imglMaster
        '
        Me.imglMaster.ImageStream = CType(resources.GetObject("imglMaster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMaster.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMaster.Images.SetKeyName(0, "unknown.gif")
        '
        'chkInheritNTFSPermissions
        '
        Me.chkInheritNTFSPermissions.AutoSize = True
        Me.chkInheritNTFSPermissions.Location = New System.Drawing.Point(18, 303)
        Me.chkInheritNTFSPermissions.Name = "chkInheritNTFSPermissions"
        Me.chkInheritNTFSPermissions.Size = New System.Drawing.Size(113, 17)
        Me.chkInheritNTFSPermissions.TabIndex = 38
        Me.chkInheritNTFSPermissions.Text = "Inherit Permissions"
        Me.chkInheritNTFSPermissions.UseVisualStyleBackColor = True
        '
        'panelNTFSCheckBoxes
        '
        Me.panelNTFSCheckBoxes.AutoScroll = True
        Me.panelNTFSCheckBoxes.BackColor = System.Drawing.Color.White
        Me.panelNTFSCheckBoxes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelNTFSCheckBoxes.Controls.Add(Me.NTFSWrite)
        Me.panelNTFSCheckBoxes.Controls.Add(Me.NTFSRead)
        Me.panelNTFSCheckBoxes.Controls.Add(Me.NTFSReadAndExecute)
        Me.panelNTFSCheckBoxes.Controls.Add(Me.NTFSModify)
        Me.panelNTFSCheckBoxes.Controls.Add(Me.NTFSFullControl)
        Me.panelNTFSCheckBoxes.Enabled = False
        Me.panelNTFSCheckBoxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelNTFSCheckBoxes.Location = New System.Drawing.Point(13, 176)
        Me.panelNTFSCheckBoxes.Name = "panelNTFSCheckBoxes"
        Me.panelNTFSCheckBoxes.Size = New System.Drawing.Size(374, 119)
        Me.panelNTFSCheckBoxes.TabIndex = 33
        '
        'chkReplaceNTFSPermissionsOnChild
        '
        Me.chkReplaceNTFSPermissionsOnChild.AutoSize = True
        Me.chkReplaceNTFSPermissionsOnChild.Location = New System.Drawing.Point(18, 326)
        Me.chkReplaceNTFSPermissionsOnChild.Name = "chkReplaceNTFSPermissionsOnChild"
        Me.chkReplaceNTFSPermissionsOnChild.Size = New System.Drawing.Size(204, 17)
        Me.chkReplaceNTFSPermissionsOnChild.TabIndex = 39
        Me.chkReplaceNTFSPermissionsOnChild.Text = "Replace Permissions on Child Objects"
        Me.chkReplaceNTFSPermissionsOnChild.UseVisualStyleBackColor = True
        '
        'btnNTFSAdd
        '
        Me.btnNTFSAdd.Location = New System.Drawing.Point(253, 131)
        Me.btnNTFSAdd.Name = "btnNTFSAdd"
        Me.btnNTFSAdd.Size = New System.Drawing.Size(64, 22)
        Me.btnNTFSAdd.TabIndex = 37
        Me.btnNTFSAdd.Text = "Add..."
        Me.btnNTFSAdd.UseVisualStyleBackColor = True
        '
        'btnNTFSRemove
        '
        Me.btnNTFSRemove.Enabled = False
        Me.btnNTFSRemove.Location = New System.Drawing.Point(323, 131)
        Me.btnNTFSRemove.Name = "btnNTFSRemove"
        Me.btnNTFSRemove.Size = New System.Drawing.Size(64, 22)
        Me.btnNTFSRemove.TabIndex = 36
        Me.btnNTFSRemove.Text = "Remove"
        Me.btnNTFSRemove.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Permissions for this Account"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(343, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Deny"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(288, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Allow"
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
        'AutomationTaskCommon
        '
        Me.AutomationTaskCommon.Location = New System.Drawing.Point(6, 6)
        Me.AutomationTaskCommon.Name = "AutomationTaskCommon"
        Me.AutomationTaskCommon.Size = New System.Drawing.Size(397, 332)
        Me.AutomationTaskCommon.TabIndex = 0
        '
        'txtDirectoryPath
        '
        Me.txtDirectoryPath.BackColor = System.Drawing.Color.Transparent
        Me.txtDirectoryPath.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtDirectoryPath.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtDirectoryPath.Location = New System.Drawing.Point(27, 82)
        Me.txtDirectoryPath.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtDirectoryPath.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtDirectoryPath.Name = "txtDirectoryPath"
        Me.txtDirectoryPath.ShowFieldSetAction = False
        Me.txtDirectoryPath.ShowHiddenVariables = True
        Me.txtDirectoryPath.ShowSystemVariables = True
        Me.txtDirectoryPath.ShowUserVariables = True
        Me.txtDirectoryPath.ShowVariableButton = True
        Me.txtDirectoryPath.Size = New System.Drawing.Size(350, 38)
        Me.txtDirectoryPath.TabIndex = 4
        Me.txtDirectoryPath.Title = "Directory Path"
        Me.txtDirectoryPath.ValidationString = ""
        '
        'txtFileServer
        '
        Me.txtFileServer.BackColor = System.Drawing.Color.Transparent
        Me.txtFileServer.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtFileServer.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtFileServer.Location = New System.Drawing.Point(27, 20)
        Me.txtFileServer.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtFileServer.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtFileServer.Name = "txtFileServer"
        Me.txtFileServer.ShowFieldSetAction = False
        Me.txtFileServer.ShowHiddenVariables = True
        Me.txtFileServer.ShowSystemVariables = True
        Me.txtFileServer.ShowUserVariables = True
        Me.txtFileServer.ShowVariableButton = True
        Me.txtFileServer.Size = New System.Drawing.Size(350, 38)
        Me.txtFileServer.TabIndex = 3
        Me.txtFileServer.Title = "File Server"
        Me.txtFileServer.ValidationString = ""
        '
        'txtShareDescription
        '
        Me.txtShareDescription.BackColor = System.Drawing.Color.Transparent
        Me.txtShareDescription.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtShareDescription.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLine
        Me.txtShareDescription.Location = New System.Drawing.Point(10, 85)
        Me.txtShareDescription.MaximumSize = New System.Drawing.Size(350, 82)
        Me.txtShareDescription.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtShareDescription.Name = "txtShareDescription"
        Me.txtShareDescription.ShowFieldSetAction = False
        Me.txtShareDescription.ShowHiddenVariables = True
        Me.txtShareDescription.ShowSystemVariables = True
        Me.txtShareDescription.ShowUserVariables = True
        Me.txtShareDescription.ShowVariableButton = True
        Me.txtShareDescription.Size = New System.Drawing.Size(350, 82)
        Me.txtShareDescription.TabIndex = 3
        Me.txtShareDescription.Title = "Share Description"
        Me.txtShareDescription.ValidationString = ""
        '
        'txtShareName
        '
        Me.txtShareName.BackColor = System.Drawing.Color.Transparent
        Me.txtShareName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtShareName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtShareName.Location = New System.Drawing.Point(10, 31)
        Me.txtShareName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtShareName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtShareName.Name = "txtShareName"
        Me.txtShareName.ShowFieldSetAction = False
        Me.txtShareName.ShowHiddenVariables = True
        Me.txtShareName.ShowSystemVariables = True
        Me.txtShareName.ShowUserVariables = True
        Me.txtShareName.ShowVariableButton = True
        Me.txtShareName.Size = New System.Drawing.Size(350, 38)
        Me.txtShareName.TabIndex = 2
        Me.txtShareName.Title = "Share Name"
        Me.txtShareName.ValidationString = ""
        '
        'NTFSWrite
        '
        Me.NTFSWrite.BackColor = System.Drawing.Color.Transparent
        Me.NTFSWrite.CheckAllow = False
        Me.NTFSWrite.CheckDeny = False
        Me.NTFSWrite.Location = New System.Drawing.Point(3, 81)
        Me.NTFSWrite.Name = "NTFSWrite"
        Me.NTFSWrite.Size = New System.Drawing.Size(355, 22)
        Me.NTFSWrite.TabIndex = 26
        Me.NTFSWrite.Title = "Write"
        '
        'NTFSRead
        '
        Me.NTFSRead.BackColor = System.Drawing.Color.Transparent
        Me.NTFSRead.CheckAllow = False
        Me.NTFSRead.CheckDeny = False
        Me.NTFSRead.Location = New System.Drawing.Point(3, 61)
        Me.NTFSRead.Name = "NTFSRead"
        Me.NTFSRead.Size = New System.Drawing.Size(355, 22)
        Me.NTFSRead.TabIndex = 25
        Me.NTFSRead.Title = "Read"
        '
        'NTFSReadAndExecute
        '
        Me.NTFSReadAndExecute.BackColor = System.Drawing.Color.Transparent
        Me.NTFSReadAndExecute.CheckAllow = False
        Me.NTFSReadAndExecute.CheckDeny = False
        Me.NTFSReadAndExecute.Location = New System.Drawing.Point(3, 42)
        Me.NTFSReadAndExecute.Name = "NTFSReadAndExecute"
        Me.NTFSReadAndExecute.Size = New System.Drawing.Size(364, 22)
        Me.NTFSReadAndExecute.TabIndex = 24
        Me.NTFSReadAndExecute.Title = "Read && Execute"
        '
        'NTFSModify
        '
        Me.NTFSModify.BackColor = System.Drawing.Color.Transparent
        Me.NTFSModify.CheckAllow = False
        Me.NTFSModify.CheckDeny = False
        Me.NTFSModify.Location = New System.Drawing.Point(3, 23)
        Me.NTFSModify.Name = "NTFSModify"
        Me.NTFSModify.Size = New System.Drawing.Size(364, 22)
        Me.NTFSModify.TabIndex = 23
        Me.NTFSModify.Title = "Modify"
        '
        'NTFSFullControl
        '
        Me.NTFSFullControl.BackColor = System.Drawing.Color.Transparent
        Me.NTFSFullControl.CheckAllow = False
        Me.NTFSFullControl.CheckDeny = False
        Me.NTFSFullControl.Location = New System.Drawing.Point(3, 4)
        Me.NTFSFullControl.Name = "NTFSFullControl"
        Me.NTFSFullControl.Size = New System.Drawing.Size(355, 22)
        Me.NTFSFullControl.TabIndex = 22
        Me.NTFSFullControl.Title = "Full Control"
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Create or Update a Directory"
        Me.Header.Icon = 12
        Me.Header.LineOffset = 150
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(443, 39)
        Me.Header.TabIndex = 100
        '
        'frmDirectoryTask
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 499)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.tabcDirectoryTask)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDirectoryTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Directory Task"
        Me.tabcDirectoryTask.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabDirectoryLocation.ResumeLayout(False)
        Me.tabDirectoryLocation.PerformLayout()
        Me.tabShareConfiguration.ResumeLayout(False)
        Me.tabShareConfiguration.PerformLayout()
        Me.grpbShare.ResumeLayout(False)
        Me.grpbShare.PerformLayout()
        Me.tabNTFSPermissions.ResumeLayout(False)
        Me.tabNTFSPermissions.PerformLayout()
        Me.panelNTFSCheckBoxes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As ClientTools.TabHeader
    Friend WithEvents tabcDirectoryTask As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As ClientTools.AutomationTaskCommon
    Friend WithEvents tabShareConfiguration As System.Windows.Forms.TabPage
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabDirectoryLocation As System.Windows.Forms.TabPage
    Friend WithEvents txtDirectoryPath As ClientTools.FieldWithPicker
    Friend WithEvents chkUpdateExisting As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileServer As ClientTools.FieldWithPicker
    Friend WithEvents grpbShare As System.Windows.Forms.GroupBox
    Friend WithEvents txtLimit As System.Windows.Forms.TextBox
    Friend WithEvents radLimit_On As System.Windows.Forms.RadioButton
    Friend WithEvents radLimit_Off As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnShowSharePermissions As System.Windows.Forms.Button
    Friend WithEvents txtShareDescription As ClientTools.FieldWithPicker
    Friend WithEvents txtShareName As ClientTools.FieldWithPicker
    Friend WithEvents radShare_DeleteShare As System.Windows.Forms.RadioButton
    Friend WithEvents radShare_DoNotShare As System.Windows.Forms.RadioButton
    Friend WithEvents radShare_CreateShare As System.Windows.Forms.RadioButton
    Friend WithEvents tabNTFSPermissions As System.Windows.Forms.TabPage
    Friend WithEvents lstvNTFSPermissions As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkInheritNTFSPermissions As System.Windows.Forms.CheckBox
    Friend WithEvents panelNTFSCheckBoxes As System.Windows.Forms.Panel
    Friend WithEvents NTFSWrite As ClientTools.PermissionCheckBoxes
    Friend WithEvents NTFSRead As ClientTools.PermissionCheckBoxes
    Friend WithEvents NTFSReadAndExecute As ClientTools.PermissionCheckBoxes
    Friend WithEvents NTFSModify As ClientTools.PermissionCheckBoxes
    Friend WithEvents NTFSFullControl As ClientTools.PermissionCheckBoxes
    Friend WithEvents chkReplaceNTFSPermissionsOnChild As System.Windows.Forms.CheckBox
    Friend WithEvents btnNTFSAdd As System.Windows.Forms.Button
    Friend WithEvents btnNTFSRemove As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents imglMaster As System.Windows.Forms.ImageList
    Friend WithEvents chkXIATakeOwnership As System.Windows.Forms.CheckBox
    Friend WithEvents chkInheritXIAOwnership As System.Windows.Forms.CheckBox

End Class
