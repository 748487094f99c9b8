Partial Class frmAutomationProfiles
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutomationProfiles))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Variables", System.Windows.Forms.HorizontalAlignment.Left)
        Me.mnuMaster = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_NewConfiguration = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_ImportConfiguration = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_Save = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_AddProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_CopyProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit_RenameProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEdit_DeleteProfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_Contents = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_ShowLogs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem
        Me.imglAutomationProfiles = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxmAccessControls = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmAccessControl_New = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmAccessControl_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmAccessControl_Properties = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmVariables = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmVariables_New = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmVariables_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmVariablesMoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmVariablesMoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmVariables_FindReferences = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmVariables_Properties = New System.Windows.Forms.ToolStripMenuItem
        Me.lvAutomationTasks = New System.Windows.Forms.ListView
        Me.TaskDesc = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TaskConfigured = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ctxmAutomationTasks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmAutomationTasks_New = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_CreateAccount = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_GroupCreateTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_MailboxEnableTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_CopyMoveDirectoryTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_DirectoryTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_CreateOUTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxm_ApplicationTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_EmailTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_VariableSetTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_VariableSubStringTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_PlugInTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmTask_PauseTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmAutomationTasks_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmAutomationTasks_Duplicate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmAutomationTasks_MoveUp = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmAutomationTasks_MoveDown = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmAutomationTasks_Properties = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.oToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tvAutomationProfiles = New System.Windows.Forms.TreeView
        Me.ctxmProfiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmProfiles_New = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmProfiles_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmProfiles_Rename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmProfiles_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmProfiles_Properties = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsNewConfiguration = New System.Windows.Forms.ToolStripButton
        Me.tsReloadConfiguration = New System.Windows.Forms.ToolStripButton
        Me.tsSave = New System.Windows.Forms.ToolStripButton
        Me.tsSaveAsXML = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.tsCopyProfile = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsHelp = New System.Windows.Forms.ToolStripButton
        Me.lstvAccessControls = New System.Windows.Forms.ListView
        Me.COLUserAccount = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.COLPermission = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SplitterMaster = New System.Windows.Forms.SplitContainer
        Me.panelAutomationProfile = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lnkHelpAutomationProfile = New System.Windows.Forms.LinkLabel
        Me.pbHelpAutomationProfile = New System.Windows.Forms.PictureBox
        Me.lnkConfigureAutomationProfile = New System.Windows.Forms.LinkLabel
        Me.pbConfigureAutomationProfile = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.panelAutomationProfiles = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkHelpAutomationProfiles = New System.Windows.Forms.LinkLabel
        Me.pbHelpAutomationProfiles = New System.Windows.Forms.PictureBox
        Me.lnkCreateAutomationProfile = New System.Windows.Forms.LinkLabel
        Me.pbCreateAutomationProfile = New System.Windows.Forms.PictureBox
        Me.panelMasterTitle = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lvVariables = New System.Windows.Forms.ListView
        Me.VariableName = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.VariableDisplayName = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.HiddenVariable = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        Me.ctxmTask_PasswordResetTask = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMaster.SuspendLayout()
        Me.ctxmAccessControls.SuspendLayout()
        Me.ctxmVariables.SuspendLayout()
        Me.ctxmAutomationTasks.SuspendLayout()
        Me.ctxmProfiles.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SplitterMaster.Panel1.SuspendLayout()
        Me.SplitterMaster.Panel2.SuspendLayout()
        Me.SplitterMaster.SuspendLayout()
        Me.panelAutomationProfile.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pbHelpAutomationProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbConfigureAutomationProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAutomationProfiles.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbHelpAutomationProfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCreateAutomationProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMasterTitle.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMaster
        '
        Me.mnuMaster.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
        Me.mnuMaster.Location = New System.Drawing.Point(0, 0)
        Me.mnuMaster.Name = "mnuMaster"
        Me.mnuMaster.Size = New System.Drawing.Size(937, 24)
        Me.mnuMaster.TabIndex = 1
        Me.mnuMaster.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_NewConfiguration, Me.mnuFile_ImportConfiguration, Me.mnuFile_Open, Me.ToolStripMenuItem4, Me.mnuFile_Save, Me.mnuFileSaveAs, Me.ToolStripMenuItem1, Me.mnuFile_Close})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFile_NewConfiguration
        '
        Me.mnuFile_NewConfiguration.Image = CType(resources.GetObject("mnuFile_NewConfiguration.Image"), System.Drawing.Image)
        Me.mnuFile_NewConfiguration.Name = "mnuFile_NewConfiguration"
        Me.mnuFile_NewConfiguration.Size = New System.Drawing.Size(232, 22)
        Me.mnuFile_NewConfiguration.Text = "Clear Configuration"
        '
        'mnuFile_ImportConfiguration
        '
        Me.mnuFile_ImportConfiguration.Name = "mnuFile_ImportConfiguration"
        Me.mnuFile_ImportConfiguration.Size = New System.Drawing.Size(232, 22)
        Me.mnuFile_ImportConfiguration.Text = "Import Configuration from XML"
        '
        'mnuFile_Open
        '
        Me.mnuFile_Open.Image = CType(resources.GetObject("mnuFile_Open.Image"), System.Drawing.Image)
        Me.mnuFile_Open.Name = "mnuFile_Open"
        Me.mnuFile_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFile_Open.Size = New System.Drawing.Size(232, 22)
        Me.mnuFile_Open.Text = "Reload Configuration"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(229, 6)
        '
        'mnuFile_Save
        '
        Me.mnuFile_Save.Image = CType(resources.GetObject("mnuFile_Save.Image"), System.Drawing.Image)
        Me.mnuFile_Save.Name = "mnuFile_Save"
        Me.mnuFile_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFile_Save.Size = New System.Drawing.Size(232, 22)
        Me.mnuFile_Save.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Image = CType(resources.GetObject("mnuFileSaveAs.Image"), System.Drawing.Image)
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(232, 22)
        Me.mnuFileSaveAs.Text = "Export &As XML"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(229, 6)
        '
        'mnuFile_Close
        '
        Me.mnuFile_Close.Name = "mnuFile_Close"
        Me.mnuFile_Close.Size = New System.Drawing.Size(232, 22)
        Me.mnuFile_Close.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit_AddProfile, Me.mnuEdit_CopyProfile, Me.mnuEdit_RenameProfile, Me.ToolStripMenuItem3, Me.mnuEdit_DeleteProfile})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEdit_AddProfile
        '
        Me.mnuEdit_AddProfile.Image = CType(resources.GetObject("mnuEdit_AddProfile.Image"), System.Drawing.Image)
        Me.mnuEdit_AddProfile.Name = "mnuEdit_AddProfile"
        Me.mnuEdit_AddProfile.Size = New System.Drawing.Size(157, 22)
        Me.mnuEdit_AddProfile.Text = "New Profile"
        '
        'mnuEdit_CopyProfile
        '
        Me.mnuEdit_CopyProfile.Image = CType(resources.GetObject("mnuEdit_CopyProfile.Image"), System.Drawing.Image)
        Me.mnuEdit_CopyProfile.Name = "mnuEdit_CopyProfile"
        Me.mnuEdit_CopyProfile.Size = New System.Drawing.Size(157, 22)
        Me.mnuEdit_CopyProfile.Text = "Copy Profile"
        '
        'mnuEdit_RenameProfile
        '
        Me.mnuEdit_RenameProfile.Image = CType(resources.GetObject("mnuEdit_RenameProfile.Image"), System.Drawing.Image)
        Me.mnuEdit_RenameProfile.Name = "mnuEdit_RenameProfile"
        Me.mnuEdit_RenameProfile.Size = New System.Drawing.Size(157, 22)
        Me.mnuEdit_RenameProfile.Text = "Rename Profile"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(154, 6)
        '
        'mnuEdit_DeleteProfile
        '
        Me.mnuEdit_DeleteProfile.Image = CType(resources.GetObject("mnuEdit_DeleteProfile.Image"), System.Drawing.Image)
        Me.mnuEdit_DeleteProfile.Name = "mnuEdit_DeleteProfile"
        Me.mnuEdit_DeleteProfile.Size = New System.Drawing.Size(157, 22)
        Me.mnuEdit_DeleteProfile.Text = "Delete Profile"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Contents, Me.ToolStripSeparator5, Me.mnuHelp_ShowLogs, Me.ToolStripMenuItem2, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelp_Contents
        '
        Me.mnuHelp_Contents.Image = CType(resources.GetObject("mnuHelp_Contents.Image"), System.Drawing.Image)
        Me.mnuHelp_Contents.Name = "mnuHelp_Contents"
        Me.mnuHelp_Contents.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_Contents.Text = "Contents and Index"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(178, 6)
        '
        'mnuHelp_ShowLogs
        '
        Me.mnuHelp_ShowLogs.Image = CType(resources.GetObject("mnuHelp_ShowLogs.Image"), System.Drawing.Image)
        Me.mnuHelp_ShowLogs.Name = "mnuHelp_ShowLogs"
        Me.mnuHelp_ShowLogs.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_ShowLogs.Text = "Show Diags"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(178, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_About.Text = "About"
        '
        'imglAutomationProfiles
        '
        Me.imglAutomationProfiles.ImageStream = CType(resources.GetObject("imglAutomationProfiles.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglAutomationProfiles.TransparentColor = System.Drawing.Color.Transparent
        Me.imglAutomationProfiles.Images.SetKeyName(0, "exchangeorg.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(1, "NewFolderHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(2, "")
        Me.imglAutomationProfiles.Images.SetKeyName(3, "")
        Me.imglAutomationProfiles.Images.SetKeyName(4, "ProtectFormHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(5, "")
        Me.imglAutomationProfiles.Images.SetKeyName(6, "")
        Me.imglAutomationProfiles.Images.SetKeyName(7, "")
        Me.imglAutomationProfiles.Images.SetKeyName(8, "eps_openHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(9, "")
        Me.imglAutomationProfiles.Images.SetKeyName(10, "")
        Me.imglAutomationProfiles.Images.SetKeyName(11, "DialHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(12, "NoteHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(13, "folderopen.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(14, "OrganisationalUnit.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(15, "group.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(16, "folder.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(17, "users.ico")
        Me.imglAutomationProfiles.Images.SetKeyName(18, "NewMessageHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(19, "app.ico")
        Me.imglAutomationProfiles.Images.SetKeyName(20, "error.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(21, "error.ico")
        Me.imglAutomationProfiles.Images.SetKeyName(22, "OU.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(23, "user.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(24, "MoveToFolderHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(25, "TaskHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(26, "LegendHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(27, "PlugIn.gif")
        Me.imglAutomationProfiles.Images.SetKeyName(28, "PauseHS.png")
        Me.imglAutomationProfiles.Images.SetKeyName(29, "ProtectFormHS.png")
        '
        'ctxmAccessControls
        '
        Me.ctxmAccessControls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmAccessControl_New, Me.ctxmAccessControl_Delete, Me.ToolStripMenuItem5, Me.ctxmAccessControl_Properties})
        Me.ctxmAccessControls.Name = "ctxmAccessControls"
        Me.ctxmAccessControls.Size = New System.Drawing.Size(135, 76)
        '
        'ctxmAccessControl_New
        '
        Me.ctxmAccessControl_New.Image = CType(resources.GetObject("ctxmAccessControl_New.Image"), System.Drawing.Image)
        Me.ctxmAccessControl_New.Name = "ctxmAccessControl_New"
        Me.ctxmAccessControl_New.Size = New System.Drawing.Size(134, 22)
        Me.ctxmAccessControl_New.Text = "New"
        '
        'ctxmAccessControl_Delete
        '
        Me.ctxmAccessControl_Delete.Image = CType(resources.GetObject("ctxmAccessControl_Delete.Image"), System.Drawing.Image)
        Me.ctxmAccessControl_Delete.Name = "ctxmAccessControl_Delete"
        Me.ctxmAccessControl_Delete.Size = New System.Drawing.Size(134, 22)
        Me.ctxmAccessControl_Delete.Text = "Delete"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(131, 6)
        '
        'ctxmAccessControl_Properties
        '
        Me.ctxmAccessControl_Properties.Name = "ctxmAccessControl_Properties"
        Me.ctxmAccessControl_Properties.Size = New System.Drawing.Size(134, 22)
        Me.ctxmAccessControl_Properties.Text = "Properties"
        '
        'ctxmVariables
        '
        Me.ctxmVariables.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmVariables_New, Me.ctxmVariables_Delete, Me.ToolStripSeparator1, Me.ctxmVariablesMoveUp, Me.ctxmVariablesMoveDown, Me.ToolStripMenuItem6, Me.ctxmVariables_FindReferences, Me.ToolStripMenuItem8, Me.ctxmVariables_Properties})
        Me.ctxmVariables.Name = "ctxmAccessControls"
        Me.ctxmVariables.Size = New System.Drawing.Size(201, 154)
        '
        'ctxmVariables_New
        '
        Me.ctxmVariables_New.Image = CType(resources.GetObject("ctxmVariables_New.Image"), System.Drawing.Image)
        Me.ctxmVariables_New.Name = "ctxmVariables_New"
        Me.ctxmVariables_New.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariables_New.Text = "New Variable"
        '
        'ctxmVariables_Delete
        '
        Me.ctxmVariables_Delete.Image = CType(resources.GetObject("ctxmVariables_Delete.Image"), System.Drawing.Image)
        Me.ctxmVariables_Delete.Name = "ctxmVariables_Delete"
        Me.ctxmVariables_Delete.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariables_Delete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmVariablesMoveUp
        '
        Me.ctxmVariablesMoveUp.Image = CType(resources.GetObject("ctxmVariablesMoveUp.Image"), System.Drawing.Image)
        Me.ctxmVariablesMoveUp.Name = "ctxmVariablesMoveUp"
        Me.ctxmVariablesMoveUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.ctxmVariablesMoveUp.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariablesMoveUp.Text = "Move Up"
        '
        'ctxmVariablesMoveDown
        '
        Me.ctxmVariablesMoveDown.Image = CType(resources.GetObject("ctxmVariablesMoveDown.Image"), System.Drawing.Image)
        Me.ctxmVariablesMoveDown.Name = "ctxmVariablesMoveDown"
        Me.ctxmVariablesMoveDown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.ctxmVariablesMoveDown.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariablesMoveDown.Text = "Move Down"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmVariables_FindReferences
        '
        Me.ctxmVariables_FindReferences.Name = "ctxmVariables_FindReferences"
        Me.ctxmVariables_FindReferences.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariables_FindReferences.Text = "Find References"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmVariables_Properties
        '
        Me.ctxmVariables_Properties.Name = "ctxmVariables_Properties"
        Me.ctxmVariables_Properties.Size = New System.Drawing.Size(200, 22)
        Me.ctxmVariables_Properties.Text = "Properties"
        '
        'lvAutomationTasks
        '
        Me.lvAutomationTasks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvAutomationTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TaskDesc, Me.TaskConfigured})
        Me.lvAutomationTasks.ContextMenuStrip = Me.ctxmAutomationTasks
        Me.lvAutomationTasks.FullRowSelect = True
        Me.lvAutomationTasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvAutomationTasks.Location = New System.Drawing.Point(21, 265)
        Me.lvAutomationTasks.MultiSelect = False
        Me.lvAutomationTasks.Name = "lvAutomationTasks"
        Me.lvAutomationTasks.Size = New System.Drawing.Size(555, 83)
        Me.lvAutomationTasks.SmallImageList = Me.imglAutomationProfiles
        Me.lvAutomationTasks.TabIndex = 54
        Me.lvAutomationTasks.UseCompatibleStateImageBehavior = False
        Me.lvAutomationTasks.View = System.Windows.Forms.View.Details
        '
        'TaskDesc
        '
        Me.TaskDesc.Text = "Task Description"
        Me.TaskDesc.Width = 245
        '
        'TaskConfigured
        '
        Me.TaskConfigured.Text = "Task Status"
        Me.TaskConfigured.Width = 164
        '
        'ctxmAutomationTasks
        '
        Me.ctxmAutomationTasks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmAutomationTasks_New, Me.ctxmAutomationTasks_Delete, Me.ToolStripMenuItem7, Me.ctxmAutomationTasks_Duplicate, Me.ToolStripSeparator2, Me.ctxmAutomationTasks_MoveUp, Me.ctxmAutomationTasks_MoveDown, Me.ToolStripSeparator3, Me.ctxmAutomationTasks_Properties})
        Me.ctxmAutomationTasks.Name = "ctxmAccessControls"
        Me.ctxmAutomationTasks.Size = New System.Drawing.Size(201, 176)
        '
        'ctxmAutomationTasks_New
        '
        Me.ctxmAutomationTasks_New.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmTask_CreateAccount, Me.ctxmTask_GroupCreateTask, Me.ctxmTask_MailboxEnableTask, Me.ctxmTask_CopyMoveDirectoryTask, Me.ctxmTask_DirectoryTask, Me.ctxmTask_CreateOUTask, Me.ctxm_ApplicationTask, Me.ctxmTask_EmailTask, Me.ctxmTask_VariableSetTask, Me.ctxmTask_VariableSubStringTask, Me.ctxmTask_PlugInTask, Me.ctxmTask_PauseTask, Me.ctxmTask_PasswordResetTask})
        Me.ctxmAutomationTasks_New.Image = CType(resources.GetObject("ctxmAutomationTasks_New.Image"), System.Drawing.Image)
        Me.ctxmAutomationTasks_New.Name = "ctxmAutomationTasks_New"
        Me.ctxmAutomationTasks_New.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_New.Text = "New Task"
        '
        'ctxmTask_CreateAccount
        '
        Me.ctxmTask_CreateAccount.Image = CType(resources.GetObject("ctxmTask_CreateAccount.Image"), System.Drawing.Image)
        Me.ctxmTask_CreateAccount.Name = "ctxmTask_CreateAccount"
        Me.ctxmTask_CreateAccount.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_CreateAccount.Text = "Create / Update Account"
        '
        'ctxmTask_GroupCreateTask
        '
        Me.ctxmTask_GroupCreateTask.Image = CType(resources.GetObject("ctxmTask_GroupCreateTask.Image"), System.Drawing.Image)
        Me.ctxmTask_GroupCreateTask.Name = "ctxmTask_GroupCreateTask"
        Me.ctxmTask_GroupCreateTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_GroupCreateTask.Text = "Create / Update Group"
        '
        'ctxmTask_MailboxEnableTask
        '
        Me.ctxmTask_MailboxEnableTask.Image = CType(resources.GetObject("ctxmTask_MailboxEnableTask.Image"), System.Drawing.Image)
        Me.ctxmTask_MailboxEnableTask.Name = "ctxmTask_MailboxEnableTask"
        Me.ctxmTask_MailboxEnableTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_MailboxEnableTask.Text = "Mailbox Enable Account"
        '
        'ctxmTask_CopyMoveDirectoryTask
        '
        Me.ctxmTask_CopyMoveDirectoryTask.Image = CType(resources.GetObject("ctxmTask_CopyMoveDirectoryTask.Image"), System.Drawing.Image)
        Me.ctxmTask_CopyMoveDirectoryTask.Name = "ctxmTask_CopyMoveDirectoryTask"
        Me.ctxmTask_CopyMoveDirectoryTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_CopyMoveDirectoryTask.Text = "Copy / Move Directory"
        '
        'ctxmTask_DirectoryTask
        '
        Me.ctxmTask_DirectoryTask.Image = CType(resources.GetObject("ctxmTask_DirectoryTask.Image"), System.Drawing.Image)
        Me.ctxmTask_DirectoryTask.Name = "ctxmTask_DirectoryTask"
        Me.ctxmTask_DirectoryTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_DirectoryTask.Text = "Create / Update Directory"
        '
        'ctxmTask_CreateOUTask
        '
        Me.ctxmTask_CreateOUTask.Image = CType(resources.GetObject("ctxmTask_CreateOUTask.Image"), System.Drawing.Image)
        Me.ctxmTask_CreateOUTask.Name = "ctxmTask_CreateOUTask"
        Me.ctxmTask_CreateOUTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_CreateOUTask.Text = "Create / Update Organisational Unit"
        '
        'ctxm_ApplicationTask
        '
        Me.ctxm_ApplicationTask.Image = CType(resources.GetObject("ctxm_ApplicationTask.Image"), System.Drawing.Image)
        Me.ctxm_ApplicationTask.Name = "ctxm_ApplicationTask"
        Me.ctxm_ApplicationTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxm_ApplicationTask.Text = "Execute Application"
        '
        'ctxmTask_EmailTask
        '
        Me.ctxmTask_EmailTask.Image = CType(resources.GetObject("ctxmTask_EmailTask.Image"), System.Drawing.Image)
        Me.ctxmTask_EmailTask.Name = "ctxmTask_EmailTask"
        Me.ctxmTask_EmailTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_EmailTask.Text = "Send Email"
        '
        'ctxmTask_VariableSetTask
        '
        Me.ctxmTask_VariableSetTask.Image = CType(resources.GetObject("ctxmTask_VariableSetTask.Image"), System.Drawing.Image)
        Me.ctxmTask_VariableSetTask.Name = "ctxmTask_VariableSetTask"
        Me.ctxmTask_VariableSetTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_VariableSetTask.Text = "Set a Variable to a New Value"
        '
        'ctxmTask_VariableSubStringTask
        '
        Me.ctxmTask_VariableSubStringTask.Image = CType(resources.GetObject("ctxmTask_VariableSubStringTask.Image"), System.Drawing.Image)
        Me.ctxmTask_VariableSubStringTask.Name = "ctxmTask_VariableSubStringTask"
        Me.ctxmTask_VariableSubStringTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_VariableSubStringTask.Text = "Modify a Variable with SubString "
        '
        'ctxmTask_PlugInTask
        '
        Me.ctxmTask_PlugInTask.Image = CType(resources.GetObject("ctxmTask_PlugInTask.Image"), System.Drawing.Image)
        Me.ctxmTask_PlugInTask.Name = "ctxmTask_PlugInTask"
        Me.ctxmTask_PlugInTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_PlugInTask.Text = "Execute a PlugIn"
        '
        'ctxmTask_PauseTask
        '
        Me.ctxmTask_PauseTask.Image = CType(resources.GetObject("ctxmTask_PauseTask.Image"), System.Drawing.Image)
        Me.ctxmTask_PauseTask.Name = "ctxmTask_PauseTask"
        Me.ctxmTask_PauseTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_PauseTask.Text = "Pause Task"
        '
        'ctxmAutomationTasks_Delete
        '
        Me.ctxmAutomationTasks_Delete.Image = CType(resources.GetObject("ctxmAutomationTasks_Delete.Image"), System.Drawing.Image)
        Me.ctxmAutomationTasks_Delete.Name = "ctxmAutomationTasks_Delete"
        Me.ctxmAutomationTasks_Delete.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_Delete.Text = "Delete"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmAutomationTasks_Duplicate
        '
        Me.ctxmAutomationTasks_Duplicate.Image = CType(resources.GetObject("ctxmAutomationTasks_Duplicate.Image"), System.Drawing.Image)
        Me.ctxmAutomationTasks_Duplicate.Name = "ctxmAutomationTasks_Duplicate"
        Me.ctxmAutomationTasks_Duplicate.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_Duplicate.Text = "Duplicate Task"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmAutomationTasks_MoveUp
        '
        Me.ctxmAutomationTasks_MoveUp.Image = CType(resources.GetObject("ctxmAutomationTasks_MoveUp.Image"), System.Drawing.Image)
        Me.ctxmAutomationTasks_MoveUp.Name = "ctxmAutomationTasks_MoveUp"
        Me.ctxmAutomationTasks_MoveUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.ctxmAutomationTasks_MoveUp.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_MoveUp.Text = "Move Up"
        '
        'ctxmAutomationTasks_MoveDown
        '
        Me.ctxmAutomationTasks_MoveDown.Image = CType(resources.GetObject("ctxmAutomationTasks_MoveDown.Image"), System.Drawing.Image)
        Me.ctxmAutomationTasks_MoveDown.Name = "ctxmAutomationTasks_MoveDown"
        Me.ctxmAutomationTasks_MoveDown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.ctxmAutomationTasks_MoveDown.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_MoveDown.Text = "Move Down"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'ctxmAutomationTasks_Properties
        '
        Me.ctxmAutomationTasks_Properties.Name = "ctxmAutomationTasks_Properties"
        Me.ctxmAutomationTasks_Properties.Size = New System.Drawing.Size(200, 22)
        Me.ctxmAutomationTasks_Properties.Text = "Properties"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 685)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(937, 22)
        Me.StatusStrip1.TabIndex = 31
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'oToolTip
        '
        Me.oToolTip.AutomaticDelay = 2000
        Me.oToolTip.IsBalloon = True
        Me.oToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.oToolTip.ToolTipTitle = "XIA Provision Configuration"
        '
        'tvAutomationProfiles
        '
        Me.tvAutomationProfiles.ContextMenuStrip = Me.ctxmProfiles
        Me.tvAutomationProfiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvAutomationProfiles.ImageIndex = 0
        Me.tvAutomationProfiles.ImageList = Me.imglAutomationProfiles
        Me.tvAutomationProfiles.Location = New System.Drawing.Point(0, 0)
        Me.tvAutomationProfiles.Name = "tvAutomationProfiles"
        Me.tvAutomationProfiles.SelectedImageIndex = 0
        Me.tvAutomationProfiles.Size = New System.Drawing.Size(225, 521)
        Me.tvAutomationProfiles.TabIndex = 39
        '
        'ctxmProfiles
        '
        Me.ctxmProfiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmProfiles_New, Me.ctxmProfiles_Copy, Me.ctxmProfiles_Rename, Me.ToolStripSeparator6, Me.ctxmProfiles_Delete, Me.ToolStripMenuItem15, Me.ctxmProfiles_Properties})
        Me.ctxmProfiles.Name = "ctxmAccessControls"
        Me.ctxmProfiles.Size = New System.Drawing.Size(158, 126)
        '
        'ctxmProfiles_New
        '
        Me.ctxmProfiles_New.Image = CType(resources.GetObject("ctxmProfiles_New.Image"), System.Drawing.Image)
        Me.ctxmProfiles_New.Name = "ctxmProfiles_New"
        Me.ctxmProfiles_New.Size = New System.Drawing.Size(157, 22)
        Me.ctxmProfiles_New.Text = "New Profile"
        '
        'ctxmProfiles_Copy
        '
        Me.ctxmProfiles_Copy.Image = CType(resources.GetObject("ctxmProfiles_Copy.Image"), System.Drawing.Image)
        Me.ctxmProfiles_Copy.Name = "ctxmProfiles_Copy"
        Me.ctxmProfiles_Copy.Size = New System.Drawing.Size(157, 22)
        Me.ctxmProfiles_Copy.Text = "Copy Profile"
        '
        'ctxmProfiles_Rename
        '
        Me.ctxmProfiles_Rename.Image = CType(resources.GetObject("ctxmProfiles_Rename.Image"), System.Drawing.Image)
        Me.ctxmProfiles_Rename.Name = "ctxmProfiles_Rename"
        Me.ctxmProfiles_Rename.Size = New System.Drawing.Size(157, 22)
        Me.ctxmProfiles_Rename.Text = "Rename Profile"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(154, 6)
        '
        'ctxmProfiles_Delete
        '
        Me.ctxmProfiles_Delete.Image = CType(resources.GetObject("ctxmProfiles_Delete.Image"), System.Drawing.Image)
        Me.ctxmProfiles_Delete.Name = "ctxmProfiles_Delete"
        Me.ctxmProfiles_Delete.Size = New System.Drawing.Size(157, 22)
        Me.ctxmProfiles_Delete.Text = "Delete Profile"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(154, 6)
        '
        'ctxmProfiles_Properties
        '
        Me.ctxmProfiles_Properties.Name = "ctxmProfiles_Properties"
        Me.ctxmProfiles_Properties.Size = New System.Drawing.Size(157, 22)
        Me.ctxmProfiles_Properties.Text = "Properties"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(969, 5)
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(-2, 25)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(969, 30)
        Me.ToolStripContainer1.TabIndex = 55
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsNewConfiguration, Me.tsReloadConfiguration, Me.tsSave, Me.tsSaveAsXML, Me.toolStripSeparator, Me.tsCopyProfile, Me.toolStripSeparator4, Me.tsHelp})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(160, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'tsNewConfiguration
        '
        Me.tsNewConfiguration.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsNewConfiguration.Image = CType(resources.GetObject("tsNewConfiguration.Image"), System.Drawing.Image)
        Me.tsNewConfiguration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNewConfiguration.Name = "tsNewConfiguration"
        Me.tsNewConfiguration.Size = New System.Drawing.Size(23, 22)
        Me.tsNewConfiguration.Text = "&New Configuration"
        '
        'tsReloadConfiguration
        '
        Me.tsReloadConfiguration.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsReloadConfiguration.Image = CType(resources.GetObject("tsReloadConfiguration.Image"), System.Drawing.Image)
        Me.tsReloadConfiguration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsReloadConfiguration.Name = "tsReloadConfiguration"
        Me.tsReloadConfiguration.Size = New System.Drawing.Size(23, 22)
        Me.tsReloadConfiguration.Text = "Reload Configuration"
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 22)
        Me.tsSave.Text = "&Save"
        '
        'tsSaveAsXML
        '
        Me.tsSaveAsXML.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSaveAsXML.Image = CType(resources.GetObject("tsSaveAsXML.Image"), System.Drawing.Image)
        Me.tsSaveAsXML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSaveAsXML.Name = "tsSaveAsXML"
        Me.tsSaveAsXML.Size = New System.Drawing.Size(23, 22)
        Me.tsSaveAsXML.Text = "Export &As XML"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'tsCopyProfile
        '
        Me.tsCopyProfile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCopyProfile.Image = CType(resources.GetObject("tsCopyProfile.Image"), System.Drawing.Image)
        Me.tsCopyProfile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCopyProfile.Name = "tsCopyProfile"
        Me.tsCopyProfile.Size = New System.Drawing.Size(23, 22)
        Me.tsCopyProfile.Text = "&Copy Profile"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsHelp
        '
        Me.tsHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsHelp.Image = CType(resources.GetObject("tsHelp.Image"), System.Drawing.Image)
        Me.tsHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsHelp.Name = "tsHelp"
        Me.tsHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsHelp.Text = "He&lp"
        '
        'lstvAccessControls
        '
        Me.lstvAccessControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstvAccessControls.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.COLUserAccount, Me.COLPermission})
        Me.lstvAccessControls.ContextMenuStrip = Me.ctxmAccessControls
        Me.lstvAccessControls.FullRowSelect = True
        Me.lstvAccessControls.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvAccessControls.Location = New System.Drawing.Point(16, 424)
        Me.lstvAccessControls.MultiSelect = False
        Me.lstvAccessControls.Name = "lstvAccessControls"
        Me.lstvAccessControls.Size = New System.Drawing.Size(555, 77)
        Me.lstvAccessControls.SmallImageList = Me.imglAutomationProfiles
        Me.lstvAccessControls.TabIndex = 56
        Me.lstvAccessControls.UseCompatibleStateImageBehavior = False
        Me.lstvAccessControls.View = System.Windows.Forms.View.Details
        '
        'COLUserAccount
        '
        Me.COLUserAccount.Tag = "ACCOUNT"
        Me.COLUserAccount.Text = "User Name / User Group"
        Me.COLUserAccount.Width = 279
        '
        'COLPermission
        '
        Me.COLPermission.Text = "Allow / Deny"
        Me.COLPermission.Width = 123
        '
        'SplitterMaster
        '
        Me.SplitterMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitterMaster.Location = New System.Drawing.Point(10, 78)
        Me.SplitterMaster.Name = "SplitterMaster"
        '
        'SplitterMaster.Panel1
        '
        Me.SplitterMaster.Panel1.Controls.Add(Me.tvAutomationProfiles)
        '
        'SplitterMaster.Panel2
        '
        Me.SplitterMaster.Panel2.Controls.Add(Me.panelAutomationProfile)
        Me.SplitterMaster.Panel2.Controls.Add(Me.panelAutomationProfiles)
        Me.SplitterMaster.Panel2.Controls.Add(Me.lstvAccessControls)
        Me.SplitterMaster.Panel2.Controls.Add(Me.lvAutomationTasks)
        Me.SplitterMaster.Panel2.Controls.Add(Me.lvVariables)
        Me.SplitterMaster.Size = New System.Drawing.Size(826, 521)
        Me.SplitterMaster.SplitterDistance = 225
        Me.SplitterMaster.TabIndex = 57
        '
        'panelAutomationProfile
        '
        Me.panelAutomationProfile.BackColor = System.Drawing.Color.White
        Me.panelAutomationProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAutomationProfile.Controls.Add(Me.Panel3)
        Me.panelAutomationProfile.Controls.Add(Me.lnkHelpAutomationProfile)
        Me.panelAutomationProfile.Controls.Add(Me.pbHelpAutomationProfile)
        Me.panelAutomationProfile.Controls.Add(Me.lnkConfigureAutomationProfile)
        Me.panelAutomationProfile.Controls.Add(Me.pbConfigureAutomationProfile)
        Me.panelAutomationProfile.Controls.Add(Me.Panel4)
        Me.panelAutomationProfile.Location = New System.Drawing.Point(54, 120)
        Me.panelAutomationProfile.Name = "panelAutomationProfile"
        Me.panelAutomationProfile.Size = New System.Drawing.Size(489, 281)
        Me.panelAutomationProfile.TabIndex = 59
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.TextBox2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(13, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(425, 112)
        Me.Panel3.TabIndex = 51
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(12, 29)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(392, 78)
        Me.TextBox2.TabIndex = 49
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Getting Started"
        '
        'lnkHelpAutomationProfile
        '
        Me.lnkHelpAutomationProfile.AutoSize = True
        Me.lnkHelpAutomationProfile.Location = New System.Drawing.Point(48, 240)
        Me.lnkHelpAutomationProfile.Name = "lnkHelpAutomationProfile"
        Me.lnkHelpAutomationProfile.Size = New System.Drawing.Size(183, 13)
        Me.lnkHelpAutomationProfile.TabIndex = 50
        Me.lnkHelpAutomationProfile.TabStop = True
        Me.lnkHelpAutomationProfile.Text = "Learn more about Automation Profiles"
        '
        'pbHelpAutomationProfile
        '
        Me.pbHelpAutomationProfile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpAutomationProfile.Image = CType(resources.GetObject("pbHelpAutomationProfile.Image"), System.Drawing.Image)
        Me.pbHelpAutomationProfile.Location = New System.Drawing.Point(28, 239)
        Me.pbHelpAutomationProfile.Name = "pbHelpAutomationProfile"
        Me.pbHelpAutomationProfile.Size = New System.Drawing.Size(17, 17)
        Me.pbHelpAutomationProfile.TabIndex = 49
        Me.pbHelpAutomationProfile.TabStop = False
        '
        'lnkConfigureAutomationProfile
        '
        Me.lnkConfigureAutomationProfile.AutoSize = True
        Me.lnkConfigureAutomationProfile.Location = New System.Drawing.Point(48, 210)
        Me.lnkConfigureAutomationProfile.Name = "lnkConfigureAutomationProfile"
        Me.lnkConfigureAutomationProfile.Size = New System.Drawing.Size(216, 13)
        Me.lnkConfigureAutomationProfile.TabIndex = 48
        Me.lnkConfigureAutomationProfile.TabStop = True
        Me.lnkConfigureAutomationProfile.Text = "Configure this Automation Profile's Properties"
        '
        'pbConfigureAutomationProfile
        '
        Me.pbConfigureAutomationProfile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbConfigureAutomationProfile.Image = CType(resources.GetObject("pbConfigureAutomationProfile.Image"), System.Drawing.Image)
        Me.pbConfigureAutomationProfile.Location = New System.Drawing.Point(28, 209)
        Me.pbConfigureAutomationProfile.Name = "pbConfigureAutomationProfile"
        Me.pbConfigureAutomationProfile.Size = New System.Drawing.Size(17, 17)
        Me.pbConfigureAutomationProfile.TabIndex = 47
        Me.pbConfigureAutomationProfile.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(-2, -1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(492, 58)
        Me.Panel4.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(69, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(315, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Allows you to configure Automation Tasks, Security and Variables"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(69, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "XIA Automation Profile"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(19, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 45
        Me.PictureBox4.TabStop = False
        '
        'panelAutomationProfiles
        '
        Me.panelAutomationProfiles.BackColor = System.Drawing.Color.White
        Me.panelAutomationProfiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAutomationProfiles.Controls.Add(Me.Panel1)
        Me.panelAutomationProfiles.Controls.Add(Me.lnkHelpAutomationProfiles)
        Me.panelAutomationProfiles.Controls.Add(Me.pbHelpAutomationProfiles)
        Me.panelAutomationProfiles.Controls.Add(Me.lnkCreateAutomationProfile)
        Me.panelAutomationProfiles.Controls.Add(Me.pbCreateAutomationProfile)
        Me.panelAutomationProfiles.Controls.Add(Me.panelMasterTitle)
        Me.panelAutomationProfiles.Location = New System.Drawing.Point(42, 13)
        Me.panelAutomationProfiles.Name = "panelAutomationProfiles"
        Me.panelAutomationProfiles.Size = New System.Drawing.Size(489, 281)
        Me.panelAutomationProfiles.TabIndex = 58
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(13, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(425, 112)
        Me.Panel1.TabIndex = 51
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(12, 29)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(392, 78)
        Me.TextBox1.TabIndex = 49
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Getting Started"
        '
        'lnkHelpAutomationProfiles
        '
        Me.lnkHelpAutomationProfiles.AutoSize = True
        Me.lnkHelpAutomationProfiles.Location = New System.Drawing.Point(48, 240)
        Me.lnkHelpAutomationProfiles.Name = "lnkHelpAutomationProfiles"
        Me.lnkHelpAutomationProfiles.Size = New System.Drawing.Size(183, 13)
        Me.lnkHelpAutomationProfiles.TabIndex = 50
        Me.lnkHelpAutomationProfiles.TabStop = True
        Me.lnkHelpAutomationProfiles.Text = "Learn more about Automation Profiles"
        '
        'pbHelpAutomationProfiles
        '
        Me.pbHelpAutomationProfiles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpAutomationProfiles.Image = CType(resources.GetObject("pbHelpAutomationProfiles.Image"), System.Drawing.Image)
        Me.pbHelpAutomationProfiles.Location = New System.Drawing.Point(28, 239)
        Me.pbHelpAutomationProfiles.Name = "pbHelpAutomationProfiles"
        Me.pbHelpAutomationProfiles.Size = New System.Drawing.Size(17, 17)
        Me.pbHelpAutomationProfiles.TabIndex = 49
        Me.pbHelpAutomationProfiles.TabStop = False
        '
        'lnkCreateAutomationProfile
        '
        Me.lnkCreateAutomationProfile.AutoSize = True
        Me.lnkCreateAutomationProfile.Location = New System.Drawing.Point(48, 210)
        Me.lnkCreateAutomationProfile.Name = "lnkCreateAutomationProfile"
        Me.lnkCreateAutomationProfile.Size = New System.Drawing.Size(158, 13)
        Me.lnkCreateAutomationProfile.TabIndex = 48
        Me.lnkCreateAutomationProfile.TabStop = True
        Me.lnkCreateAutomationProfile.Text = "Create a new Automation Profile"
        '
        'pbCreateAutomationProfile
        '
        Me.pbCreateAutomationProfile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCreateAutomationProfile.Image = CType(resources.GetObject("pbCreateAutomationProfile.Image"), System.Drawing.Image)
        Me.pbCreateAutomationProfile.Location = New System.Drawing.Point(28, 209)
        Me.pbCreateAutomationProfile.Name = "pbCreateAutomationProfile"
        Me.pbCreateAutomationProfile.Size = New System.Drawing.Size(17, 17)
        Me.pbCreateAutomationProfile.TabIndex = 47
        Me.pbCreateAutomationProfile.TabStop = False
        '
        'panelMasterTitle
        '
        Me.panelMasterTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMasterTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.panelMasterTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMasterTitle.Controls.Add(Me.Label2)
        Me.panelMasterTitle.Controls.Add(Me.Label1)
        Me.panelMasterTitle.Controls.Add(Me.PictureBox2)
        Me.panelMasterTitle.Location = New System.Drawing.Point(-2, -1)
        Me.panelMasterTitle.Name = "panelMasterTitle"
        Me.panelMasterTitle.Size = New System.Drawing.Size(492, 58)
        Me.panelMasterTitle.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(296, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Allows you to configure automation Profiles on this XIA Server"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(103, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "XIA Automation Server Configuration"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(13, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(83, 33)
        Me.PictureBox2.TabIndex = 45
        Me.PictureBox2.TabStop = False
        '
        'lvVariables
        '
        Me.lvVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvVariables.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.VariableName, Me.VariableDisplayName, Me.HiddenVariable})
        Me.lvVariables.ContextMenuStrip = Me.ctxmVariables
        Me.lvVariables.FullRowSelect = True
        ListViewGroup1.Header = "Variables"
        ListViewGroup1.Name = "Variables"
        Me.lvVariables.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        Me.lvVariables.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvVariables.Location = New System.Drawing.Point(17, 353)
        Me.lvVariables.MultiSelect = False
        Me.lvVariables.Name = "lvVariables"
        Me.lvVariables.ShowGroups = False
        Me.lvVariables.Size = New System.Drawing.Size(555, 65)
        Me.lvVariables.SmallImageList = Me.imglAutomationProfiles
        Me.lvVariables.TabIndex = 57
        Me.lvVariables.UseCompatibleStateImageBehavior = False
        Me.lvVariables.View = System.Windows.Forms.View.Details
        '
        'VariableName
        '
        Me.VariableName.Tag = "VariableName"
        Me.VariableName.Text = "Variable Name"
        Me.VariableName.Width = 174
        '
        'VariableDisplayName
        '
        Me.VariableDisplayName.Tag = "VariableDisplayName"
        Me.VariableDisplayName.Text = "Display Name"
        Me.VariableDisplayName.Width = 215
        '
        'HiddenVariable
        '
        Me.HiddenVariable.Tag = "HiddenVariable"
        Me.HiddenVariable.Text = "Internal Variable"
        Me.HiddenVariable.Width = 138
        '
        'ctxmTask_PasswordResetTask
        '
        Me.ctxmTask_PasswordResetTask.Image = CType(resources.GetObject("ctxmTask_PasswordResetTask.Image"), System.Drawing.Image)
        Me.ctxmTask_PasswordResetTask.Name = "ctxmTask_PasswordResetTask"
        Me.ctxmTask_PasswordResetTask.Size = New System.Drawing.Size(257, 22)
        Me.ctxmTask_PasswordResetTask.Text = "Reset Password Task"
        '
        'frmAutomationProfiles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 707)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.mnuMaster)
        Me.Controls.Add(Me.SplitterMaster)
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\AutomationProfiles.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMaster
        Me.MinimumSize = New System.Drawing.Size(750, 590)
        Me.Name = "frmAutomationProfiles"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "XIA Automation Server Configuration"
        Me.mnuMaster.ResumeLayout(False)
        Me.mnuMaster.PerformLayout()
        Me.ctxmAccessControls.ResumeLayout(False)
        Me.ctxmVariables.ResumeLayout(False)
        Me.ctxmAutomationTasks.ResumeLayout(False)
        Me.ctxmProfiles.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitterMaster.Panel1.ResumeLayout(False)
        Me.SplitterMaster.Panel2.ResumeLayout(False)
        Me.SplitterMaster.ResumeLayout(False)
        Me.panelAutomationProfile.ResumeLayout(False)
        Me.panelAutomationProfile.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.pbHelpAutomationProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbConfigureAutomationProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAutomationProfiles.ResumeLayout(False)
        Me.panelAutomationProfiles.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbHelpAutomationProfiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCreateAutomationProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMasterTitle.ResumeLayout(False)
        Me.panelMasterTitle.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
