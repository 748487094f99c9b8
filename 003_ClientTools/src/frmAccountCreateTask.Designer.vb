<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountCreateTask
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Active Directory", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("General", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Address Settings", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Account Settings", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup5 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Profile Settings", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup6 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Telephone", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup7 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Organisation", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup8 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Remote Control", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup9 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Terminal Services Profile", System.Windows.Forms.HorizontalAlignment.Left)
        Dim lviADPath As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"LDAP Path", ""}, 12)
        Dim lviFirstname As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"First Name", ""}, 1)
        Dim lviInitials As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Initials", ""}, 1)
        Dim lviSurname As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Surname", ""}, 1)
        Dim lviDisplayName As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Display Name", ""}, 1)
        Dim lviDescription As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Description", ""}, 10)
        Dim lviOffice As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Office", ""}, 1)
        Dim lviTelephoneNumber As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Telephone Number", ""}, 9)
        Dim lviEmail As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"EMail", ""}, 6)
        Dim lviAddressWebPage As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"WebPage", ""}, 7)
        Dim lviStreet As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Street", ""}, 1)
        Dim lviPOBox As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"POBox", ""}, 1)
        Dim lviCity As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"City", ""}, 1)
        Dim lviStateProvince As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"StateProvince", ""}, 1)
        Dim lviZIPPostCode As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"ZIP / PostCode", ""}, 1)
        Dim lviCountryRegion As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Country / Region", ""}, 1)
        Dim lviPassword As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Password", ""}, 2)
        Dim lviMustChangePassword As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"User Must Change Password", ""}, 2)
        Dim lviCannotChangePassword As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"User Cannot Change Password", ""}, 2)
        Dim lviPasswordNeverExpires As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Password Never Expires", ""}, 2)
        Dim lviAccountDisabled As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Account Disabled", ""}, 2)
        Dim lviAccountExpiryDate As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Account Expiry Date", ""}, 2)
        Dim lviProfilePath As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Profile Path", ""}, 1)
        Dim lviLoginScript As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Login Script", ""}, 1)
        Dim lviHomeFolderPath As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Home Folder Path", ""}, 1)
        Dim lviConnectDriveLetter As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Connect Drive Letter", ""}, 11)
        Dim lviConnectDriveTo As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Connect Drive To", ""}, 11)
        Dim lviHome As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Home", ""}, 9)
        Dim lviPager As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Pager", ""}, 4)
        Dim lviMobile As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Mobile", ""}, 4)
        Dim lviFax As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Fax", ""}, 3)
        Dim lviIPPhone As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"IP Phone", ""}, 9)
        Dim lviTelephoneNotes As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Notes", ""}, 10)
        Dim lviOrganisationTitle As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Title", ""}, 1)
        Dim lviOrganisationDepartment As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Department", ""}, 1)
        Dim lviOrganisationCompany As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Company", ""}, 1)
        Dim lviOrganisationManager As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Manager", ""}, 1)
        Dim lviEnableRemoteControl As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Enable Remote Control", ""}, 2)
        Dim lviRequirePermission As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Require Permission", ""}, 2)
        Dim lviAllowInteraction As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Allow Interaction", ""}, 2)
        Dim lviTSProfilePath As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Terminal Services Profile Path", ""}, 11)
        Dim lviTSLocalPath As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Terminal Services Local Path", ""}, 11)
        Dim lviTSConnectDriveLetter As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Terminal Services Connect Drive Letter", ""}, 11)
        Dim lviTSConnectDriveTo As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Terminal Services Connect Drive To", ""}, 11)
        Dim lviTSDenyPermission As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Terminal Services Deny Permission", ""}, 2)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountCreateTask))
        Me.tabcAccountCreateTask = New System.Windows.Forms.TabControl()
        Me.tabTaskOptions = New System.Windows.Forms.TabPage()
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon()
        Me.tabAccountSettings = New System.Windows.Forms.TabPage()
        Me.chkUpdateExistingAccount = New System.Windows.Forms.CheckBox()
        Me.txtAccountCN = New ClientTools.FieldWithPicker()
        Me.chkThrowExceptionIfAccountExists = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvAccountLogonNames = New System.Windows.Forms.ListView()
        Me.colLogonName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colUPNLogonName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxmAccountLogonNames = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmAccountLogonNames_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxmAccountLogonNames_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.imglMaster = New System.Windows.Forms.ImageList(Me.components)
        Me.chkCommitImmediately = New System.Windows.Forms.CheckBox()
        Me.grpbUpdateOptions = New System.Windows.Forms.GroupBox()
        Me.chkSetPasswordOnUpdateExisting = New System.Windows.Forms.CheckBox()
        Me.chkMoveExistingAccount = New System.Windows.Forms.CheckBox()
        Me.tabAccountGeneral = New System.Windows.Forms.TabPage()
        Me.lstvAccountSettings = New System.Windows.Forms.ListView()
        Me.COL_ITEM_DISPLAYNAME = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.COL_ITEM_VALUE = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxmAccountSettings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmAccountSettings_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabVariable = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cboOutputUserName = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboOutputAccountName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabCustomAttributes = New System.Windows.Forms.TabPage()
        Me.CustomADAttributes = New ClientTools.CustomADAttributes()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Header = New ClientTools.TabHeader()
        Me.chkReplicateActiveDirectory = New System.Windows.Forms.CheckBox()
        Me.tabcAccountCreateTask.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabAccountSettings.SuspendLayout()
        Me.ctxmAccountLogonNames.SuspendLayout()
        Me.grpbUpdateOptions.SuspendLayout()
        Me.tabAccountGeneral.SuspendLayout()
        Me.ctxmAccountSettings.SuspendLayout()
        Me.tabVariable.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabCustomAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcAccountCreateTask
        '
        Me.tabcAccountCreateTask.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabcAccountCreateTask.Controls.Add(Me.tabTaskOptions)
        Me.tabcAccountCreateTask.Controls.Add(Me.tabAccountSettings)
        Me.tabcAccountCreateTask.Controls.Add(Me.tabAccountGeneral)
        Me.tabcAccountCreateTask.Controls.Add(Me.tabVariable)
        Me.tabcAccountCreateTask.Controls.Add(Me.tabCustomAttributes)
        Me.tabcAccountCreateTask.Location = New System.Drawing.Point(8, 35)
        Me.tabcAccountCreateTask.Name = "tabcAccountCreateTask"
        Me.tabcAccountCreateTask.SelectedIndex = 0
        Me.tabcAccountCreateTask.Size = New System.Drawing.Size(526, 433)
        Me.tabcAccountCreateTask.TabIndex = 0
        Me.tabcAccountCreateTask.TabStop = False
        '
        'tabTaskOptions
        '
        Me.tabTaskOptions.Controls.Add(Me.AutomationTaskCommon)
        Me.tabTaskOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabTaskOptions.Name = "tabTaskOptions"
        Me.tabTaskOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTaskOptions.Size = New System.Drawing.Size(518, 407)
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
        'tabAccountSettings
        '
        Me.tabAccountSettings.Controls.Add(Me.chkReplicateActiveDirectory)
        Me.tabAccountSettings.Controls.Add(Me.chkUpdateExistingAccount)
        Me.tabAccountSettings.Controls.Add(Me.txtAccountCN)
        Me.tabAccountSettings.Controls.Add(Me.chkThrowExceptionIfAccountExists)
        Me.tabAccountSettings.Controls.Add(Me.Label2)
        Me.tabAccountSettings.Controls.Add(Me.lvAccountLogonNames)
        Me.tabAccountSettings.Controls.Add(Me.chkCommitImmediately)
        Me.tabAccountSettings.Controls.Add(Me.grpbUpdateOptions)
        Me.tabAccountSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabAccountSettings.Name = "tabAccountSettings"
        Me.tabAccountSettings.Size = New System.Drawing.Size(518, 407)
        Me.tabAccountSettings.TabIndex = 5
        Me.tabAccountSettings.Text = "Account Settings"
        Me.tabAccountSettings.UseVisualStyleBackColor = True
        '
        'chkUpdateExistingAccount
        '
        Me.chkUpdateExistingAccount.AutoSize = True
        Me.chkUpdateExistingAccount.Location = New System.Drawing.Point(33, 295)
        Me.chkUpdateExistingAccount.Name = "chkUpdateExistingAccount"
        Me.chkUpdateExistingAccount.Size = New System.Drawing.Size(142, 17)
        Me.chkUpdateExistingAccount.TabIndex = 62
        Me.chkUpdateExistingAccount.Text = "Update existing Account"
        Me.chkUpdateExistingAccount.UseVisualStyleBackColor = True
        '
        'txtAccountCN
        '
        Me.txtAccountCN.BackColor = System.Drawing.Color.Transparent
        Me.txtAccountCN.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtAccountCN.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtAccountCN.Location = New System.Drawing.Point(18, 162)
        Me.txtAccountCN.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtAccountCN.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtAccountCN.Name = "txtAccountCN"
        Me.txtAccountCN.ShowFieldSetAction = False
        Me.txtAccountCN.ShowHiddenVariables = True
        Me.txtAccountCN.ShowSystemVariables = True
        Me.txtAccountCN.ShowUserVariables = True
        Me.txtAccountCN.ShowVariableButton = True
        Me.txtAccountCN.Size = New System.Drawing.Size(350, 40)
        Me.txtAccountCN.TabIndex = 61
        Me.txtAccountCN.Title = "Account Common Name"
        Me.txtAccountCN.ValidationString = ""
        '
        'chkThrowExceptionIfAccountExists
        '
        Me.chkThrowExceptionIfAccountExists.AutoSize = True
        Me.chkThrowExceptionIfAccountExists.Location = New System.Drawing.Point(18, 242)
        Me.chkThrowExceptionIfAccountExists.Name = "chkThrowExceptionIfAccountExists"
        Me.chkThrowExceptionIfAccountExists.Size = New System.Drawing.Size(241, 17)
        Me.chkThrowExceptionIfAccountExists.TabIndex = 60
        Me.chkThrowExceptionIfAccountExists.Text = "Throw Exception if the Account already exists"
        Me.chkThrowExceptionIfAccountExists.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Account Name Selection"
        '
        'lvAccountLogonNames
        '
        Me.lvAccountLogonNames.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLogonName, Me.colUPNLogonName})
        Me.lvAccountLogonNames.ContextMenuStrip = Me.ctxmAccountLogonNames
        Me.lvAccountLogonNames.FullRowSelect = True
        Me.lvAccountLogonNames.Location = New System.Drawing.Point(18, 27)
        Me.lvAccountLogonNames.Name = "lvAccountLogonNames"
        Me.lvAccountLogonNames.Size = New System.Drawing.Size(482, 124)
        Me.lvAccountLogonNames.SmallImageList = Me.imglMaster
        Me.lvAccountLogonNames.TabIndex = 58
        Me.lvAccountLogonNames.UseCompatibleStateImageBehavior = False
        Me.lvAccountLogonNames.View = System.Windows.Forms.View.Details
        '
        'colLogonName
        '
        Me.colLogonName.Text = "Logon Name"
        Me.colLogonName.Width = 157
        '
        'colUPNLogonName
        '
        Me.colUPNLogonName.Text = "UPN Logon Name"
        Me.colUPNLogonName.Width = 323
        '
        'ctxmAccountLogonNames
        '
        Me.ctxmAccountLogonNames.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmAccountLogonNames_Add, Me.ctxmAccountLogonNames_Remove})
        Me.ctxmAccountLogonNames.Name = "ContextMenuStrip1"
        Me.ctxmAccountLogonNames.Size = New System.Drawing.Size(190, 48)
        '
        'ctxmAccountLogonNames_Add
        '
        Me.ctxmAccountLogonNames_Add.Name = "ctxmAccountLogonNames_Add"
        Me.ctxmAccountLogonNames_Add.Size = New System.Drawing.Size(189, 22)
        Me.ctxmAccountLogonNames_Add.Text = "Add Logon Name"
        '
        'ctxmAccountLogonNames_Remove
        '
        Me.ctxmAccountLogonNames_Remove.Name = "ctxmAccountLogonNames_Remove"
        Me.ctxmAccountLogonNames_Remove.Size = New System.Drawing.Size(189, 22)
        Me.ctxmAccountLogonNames_Remove.Text = "Remove Logon Name"
        '
        'imglMaster
        '
        Me.imglMaster.ImageStream = CType(resources.GetObject("imglMaster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMaster.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMaster.Images.SetKeyName(0, "")
        Me.imglMaster.Images.SetKeyName(1, "")
        Me.imglMaster.Images.SetKeyName(2, "")
        Me.imglMaster.Images.SetKeyName(3, "")
        Me.imglMaster.Images.SetKeyName(4, "")
        Me.imglMaster.Images.SetKeyName(5, "")
        Me.imglMaster.Images.SetKeyName(6, "eps_openHS.png")
        Me.imglMaster.Images.SetKeyName(7, "")
        Me.imglMaster.Images.SetKeyName(8, "")
        Me.imglMaster.Images.SetKeyName(9, "DialHS.png")
        Me.imglMaster.Images.SetKeyName(10, "NoteHS.png")
        Me.imglMaster.Images.SetKeyName(11, "folderopen.ico")
        Me.imglMaster.Images.SetKeyName(12, "OrganisationalUnit.gif")
        Me.imglMaster.Images.SetKeyName(13, "group.gif")
        Me.imglMaster.Images.SetKeyName(14, "Folder.ico")
        Me.imglMaster.Images.SetKeyName(15, "users.ico")
        Me.imglMaster.Images.SetKeyName(16, "NewMessageHS.png")
        Me.imglMaster.Images.SetKeyName(17, "app.ico")
        Me.imglMaster.Images.SetKeyName(18, "user.gif")
        '
        'chkCommitImmediately
        '
        Me.chkCommitImmediately.AutoSize = True
        Me.chkCommitImmediately.Location = New System.Drawing.Point(18, 219)
        Me.chkCommitImmediately.Name = "chkCommitImmediately"
        Me.chkCommitImmediately.Size = New System.Drawing.Size(201, 17)
        Me.chkCommitImmediately.TabIndex = 52
        Me.chkCommitImmediately.Text = "Commit each AD change immediately"
        Me.chkCommitImmediately.UseVisualStyleBackColor = True
        '
        'grpbUpdateOptions
        '
        Me.grpbUpdateOptions.Controls.Add(Me.chkSetPasswordOnUpdateExisting)
        Me.grpbUpdateOptions.Controls.Add(Me.chkMoveExistingAccount)
        Me.grpbUpdateOptions.Location = New System.Drawing.Point(18, 297)
        Me.grpbUpdateOptions.Name = "grpbUpdateOptions"
        Me.grpbUpdateOptions.Size = New System.Drawing.Size(482, 94)
        Me.grpbUpdateOptions.TabIndex = 51
        Me.grpbUpdateOptions.TabStop = False
        '
        'chkSetPasswordOnUpdateExisting
        '
        Me.chkSetPasswordOnUpdateExisting.AutoSize = True
        Me.chkSetPasswordOnUpdateExisting.Location = New System.Drawing.Point(34, 50)
        Me.chkSetPasswordOnUpdateExisting.Name = "chkSetPasswordOnUpdateExisting"
        Me.chkSetPasswordOnUpdateExisting.Size = New System.Drawing.Size(198, 17)
        Me.chkSetPasswordOnUpdateExisting.TabIndex = 13
        Me.chkSetPasswordOnUpdateExisting.Text = "Reset password on existing Account"
        Me.chkSetPasswordOnUpdateExisting.UseVisualStyleBackColor = True
        '
        'chkMoveExistingAccount
        '
        Me.chkMoveExistingAccount.AutoSize = True
        Me.chkMoveExistingAccount.Location = New System.Drawing.Point(34, 27)
        Me.chkMoveExistingAccount.Name = "chkMoveExistingAccount"
        Me.chkMoveExistingAccount.Size = New System.Drawing.Size(183, 17)
        Me.chkMoveExistingAccount.TabIndex = 12
        Me.chkMoveExistingAccount.Text = "Move existing Account if required"
        Me.chkMoveExistingAccount.UseVisualStyleBackColor = True
        '
        'tabAccountGeneral
        '
        Me.tabAccountGeneral.Controls.Add(Me.lstvAccountSettings)
        Me.tabAccountGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabAccountGeneral.Name = "tabAccountGeneral"
        Me.tabAccountGeneral.Size = New System.Drawing.Size(518, 407)
        Me.tabAccountGeneral.TabIndex = 2
        Me.tabAccountGeneral.Text = "General Settings"
        Me.tabAccountGeneral.UseVisualStyleBackColor = True
        '
        'lstvAccountSettings
        '
        Me.lstvAccountSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstvAccountSettings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.COL_ITEM_DISPLAYNAME, Me.COL_ITEM_VALUE})
        Me.lstvAccountSettings.ContextMenuStrip = Me.ctxmAccountSettings
        Me.lstvAccountSettings.FullRowSelect = True
        ListViewGroup1.Header = "Active Directory"
        ListViewGroup1.Name = "ActiveDirectory"
        ListViewGroup2.Header = "General"
        ListViewGroup2.Name = "General"
        ListViewGroup3.Header = "Address Settings"
        ListViewGroup3.Name = "AddressSettings"
        ListViewGroup4.Header = "Account Settings"
        ListViewGroup4.Name = "AccountSettings"
        ListViewGroup5.Header = "Profile Settings"
        ListViewGroup5.Name = "ProfileSettings"
        ListViewGroup6.Header = "Telephone"
        ListViewGroup6.Name = "TelephoneSettings"
        ListViewGroup7.Header = "Organisation"
        ListViewGroup7.Name = "OrganisationSettings"
        ListViewGroup8.Header = "Remote Control"
        ListViewGroup8.Name = "RemoteControlSettings"
        ListViewGroup9.Header = "Terminal Services Profile"
        ListViewGroup9.Name = "TerminalServicesProfile"
        Me.lstvAccountSettings.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3, ListViewGroup4, ListViewGroup5, ListViewGroup6, ListViewGroup7, ListViewGroup8, ListViewGroup9})
        Me.lstvAccountSettings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        lviADPath.Group = ListViewGroup1
        lviADPath.Tag = "LDAPPath"
        lviFirstname.Group = ListViewGroup2
        lviFirstname.Tag = "FirstName"
        lviInitials.Group = ListViewGroup2
        lviInitials.Tag = "Initials"
        lviSurname.Group = ListViewGroup2
        lviSurname.Tag = "Surname"
        lviDisplayName.Group = ListViewGroup2
        lviDisplayName.Tag = "DisplayName"
        lviDescription.Group = ListViewGroup2
        lviDescription.Tag = "Description"
        lviOffice.Group = ListViewGroup2
        lviOffice.Tag = "Office"
        lviTelephoneNumber.Group = ListViewGroup2
        lviTelephoneNumber.Tag = "TelephoneNumber"
        lviEmail.Group = ListViewGroup2
        lviEmail.Tag = "EMail"
        lviAddressWebPage.Group = ListViewGroup2
        lviAddressWebPage.Tag = "WebPage"
        lviStreet.Group = ListViewGroup3
        lviStreet.Tag = "Street"
        lviPOBox.Group = ListViewGroup3
        lviPOBox.Tag = "POBox"
        lviCity.Group = ListViewGroup3
        lviCity.Tag = "City"
        lviStateProvince.Group = ListViewGroup3
        lviStateProvince.Tag = "StateProvince"
        lviZIPPostCode.Group = ListViewGroup3
        lviZIPPostCode.Tag = "ZIPPostCode"
        lviCountryRegion.Group = ListViewGroup3
        lviCountryRegion.Tag = "CountryRegion"
        lviPassword.Group = ListViewGroup4
        lviPassword.Tag = "Password"
        lviMustChangePassword.Group = ListViewGroup4
        lviMustChangePassword.Tag = "MustChangePassword"
        lviCannotChangePassword.Group = ListViewGroup4
        lviCannotChangePassword.Tag = "CannotChangePassword"
        lviPasswordNeverExpires.Group = ListViewGroup4
        lviPasswordNeverExpires.Tag = "PasswordNeverExpires"
        lviAccountDisabled.Group = ListViewGroup4
        lviAccountDisabled.Tag = "AccountDisabled"
        lviAccountExpiryDate.Group = ListViewGroup4
        lviAccountExpiryDate.Tag = "AccountExpiryDate"
        lviProfilePath.Group = ListViewGroup5
        lviProfilePath.Tag = "ProfilePath"
        lviLoginScript.Group = ListViewGroup5
        lviLoginScript.Tag = "LoginScript"
        lviHomeFolderPath.Group = ListViewGroup5
        lviHomeFolderPath.Tag = "HomeFolderPath"
        lviConnectDriveLetter.Group = ListViewGroup5
        lviConnectDriveLetter.Tag = "ConnectDriveLetter"
        lviConnectDriveTo.Group = ListViewGroup5
        lviConnectDriveTo.Tag = "ConnectDriveTo"
        lviHome.Group = ListViewGroup6
        lviHome.Tag = "Home"
        lviPager.Group = ListViewGroup6
        lviPager.Tag = "Pager"
        lviMobile.Group = ListViewGroup6
        lviMobile.Tag = "Mobile"
        lviFax.Group = ListViewGroup6
        lviFax.Tag = "Fax"
        lviIPPhone.Group = ListViewGroup6
        lviIPPhone.Tag = "IPPhone"
        lviTelephoneNotes.Group = ListViewGroup6
        lviTelephoneNotes.Tag = "Notes"
        lviOrganisationTitle.Group = ListViewGroup7
        lviOrganisationTitle.Tag = "Title"
        lviOrganisationDepartment.Group = ListViewGroup7
        lviOrganisationDepartment.Tag = "Department"
        lviOrganisationCompany.Group = ListViewGroup7
        lviOrganisationCompany.Tag = "Company"
        lviOrganisationManager.Group = ListViewGroup7
        lviOrganisationManager.Tag = "Manager"
        lviEnableRemoteControl.Group = ListViewGroup8
        lviEnableRemoteControl.Tag = "EnableRemoteControl"
        lviRequirePermission.Group = ListViewGroup8
        lviRequirePermission.Tag = "RequirePermission"
        lviAllowInteraction.Group = ListViewGroup8
        lviAllowInteraction.Tag = "AllowInteract"
        lviTSProfilePath.Group = ListViewGroup9
        lviTSProfilePath.Tag = "TSProfilePath"
        lviTSLocalPath.Group = ListViewGroup9
        lviTSLocalPath.Tag = "TSLocalPath"
        lviTSConnectDriveLetter.Group = ListViewGroup9
        lviTSConnectDriveLetter.Tag = "TSConnectDrive"
        lviTSConnectDriveTo.Group = ListViewGroup9
        lviTSConnectDriveTo.Tag = "TSConnectDriveTo"
        lviTSDenyPermission.Group = ListViewGroup9
        lviTSDenyPermission.Tag = "TSDenyPermission"
        Me.lstvAccountSettings.Items.AddRange(New System.Windows.Forms.ListViewItem() {lviADPath, lviFirstname, lviInitials, lviSurname, lviDisplayName, lviDescription, lviOffice, lviTelephoneNumber, lviEmail, lviAddressWebPage, lviStreet, lviPOBox, lviCity, lviStateProvince, lviZIPPostCode, lviCountryRegion, lviPassword, lviMustChangePassword, lviCannotChangePassword, lviPasswordNeverExpires, lviAccountDisabled, lviAccountExpiryDate, lviProfilePath, lviLoginScript, lviHomeFolderPath, lviConnectDriveLetter, lviConnectDriveTo, lviHome, lviPager, lviMobile, lviFax, lviIPPhone, lviTelephoneNotes, lviOrganisationTitle, lviOrganisationDepartment, lviOrganisationCompany, lviOrganisationManager, lviEnableRemoteControl, lviRequirePermission, lviAllowInteraction, lviTSProfilePath, lviTSLocalPath, lviTSConnectDriveLetter, lviTSConnectDriveTo, lviTSDenyPermission})
        Me.lstvAccountSettings.Location = New System.Drawing.Point(15, 12)
        Me.lstvAccountSettings.Name = "lstvAccountSettings"
        Me.lstvAccountSettings.Size = New System.Drawing.Size(489, 375)
        Me.lstvAccountSettings.SmallImageList = Me.imglMaster
        Me.lstvAccountSettings.TabIndex = 46
        Me.lstvAccountSettings.UseCompatibleStateImageBehavior = False
        Me.lstvAccountSettings.View = System.Windows.Forms.View.Details
        '
        'COL_ITEM_DISPLAYNAME
        '
        Me.COL_ITEM_DISPLAYNAME.Text = "Item"
        Me.COL_ITEM_DISPLAYNAME.Width = 220
        '
        'COL_ITEM_VALUE
        '
        Me.COL_ITEM_VALUE.Text = "Value"
        Me.COL_ITEM_VALUE.Width = 248
        '
        'ctxmAccountSettings
        '
        Me.ctxmAccountSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmAccountSettings_Properties})
        Me.ctxmAccountSettings.Name = "ctxmAccessControls"
        Me.ctxmAccountSettings.Size = New System.Drawing.Size(128, 26)
        '
        'ctxmAccountSettings_Properties
        '
        Me.ctxmAccountSettings_Properties.Image = CType(resources.GetObject("ctxmAccountSettings_Properties.Image"), System.Drawing.Image)
        Me.ctxmAccountSettings_Properties.Name = "ctxmAccountSettings_Properties"
        Me.ctxmAccountSettings_Properties.Size = New System.Drawing.Size(127, 22)
        Me.ctxmAccountSettings_Properties.Text = "Properties"
        '
        'tabVariable
        '
        Me.tabVariable.Controls.Add(Me.Panel2)
        Me.tabVariable.Controls.Add(Me.Panel1)
        Me.tabVariable.Controls.Add(Me.cboOutputUserName)
        Me.tabVariable.Controls.Add(Me.Label3)
        Me.tabVariable.Controls.Add(Me.cboOutputAccountName)
        Me.tabVariable.Controls.Add(Me.Label1)
        Me.tabVariable.Location = New System.Drawing.Point(4, 22)
        Me.tabVariable.Name = "tabVariable"
        Me.tabVariable.Size = New System.Drawing.Size(518, 407)
        Me.tabVariable.TabIndex = 3
        Me.tabVariable.Text = "Variable Configuration"
        Me.tabVariable.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Location = New System.Drawing.Point(33, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(279, 54)
        Me.Panel2.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Location = New System.Drawing.Point(8, 7)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(256, 42)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.Text = "Stores the username of the user without the Domainname"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Location = New System.Drawing.Point(33, 79)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 54)
        Me.Panel1.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(8, 7)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(256, 42)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "Stores the user's Account name as determined by XIA in the format DomainName" & Global.Microsoft.VisualBasic.ChrW(92) & "UserName"
        '
        'cboOutputUserName
        '
        Me.cboOutputUserName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputUserName.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.cboOutputUserName.FormattingEnabled = True
        Me.cboOutputUserName.Location = New System.Drawing.Point(22, 168)
        Me.cboOutputUserName.Name = "cboOutputUserName"
        Me.cboOutputUserName.Size = New System.Drawing.Size(290, 21)
        Me.cboOutputUserName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "User Name Output"
        '
        'cboOutputAccountName
        '
        Me.cboOutputAccountName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputAccountName.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.cboOutputAccountName.FormattingEnabled = True
        Me.cboOutputAccountName.Location = New System.Drawing.Point(22, 44)
        Me.cboOutputAccountName.Name = "cboOutputAccountName"
        Me.cboOutputAccountName.Size = New System.Drawing.Size(290, 21)
        Me.cboOutputAccountName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Account Name Output"
        '
        'tabCustomAttributes
        '
        Me.tabCustomAttributes.Controls.Add(Me.CustomADAttributes)
        Me.tabCustomAttributes.Location = New System.Drawing.Point(4, 22)
        Me.tabCustomAttributes.Name = "tabCustomAttributes"
        Me.tabCustomAttributes.Size = New System.Drawing.Size(518, 407)
        Me.tabCustomAttributes.TabIndex = 4
        Me.tabCustomAttributes.Text = "Custom Attributes"
        Me.tabCustomAttributes.UseVisualStyleBackColor = True
        '
        'CustomADAttributes
        '
        Me.CustomADAttributes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomADAttributes.Location = New System.Drawing.Point(11, 9)
        Me.CustomADAttributes.Name = "CustomADAttributes"
        Me.CustomADAttributes.Size = New System.Drawing.Size(495, 390)
        Me.CustomADAttributes.TabIndex = 3
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(452, 474)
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
        Me.btnCancel.Location = New System.Drawing.Point(371, 474)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(290, 474)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Create or Update an Active Directory Account"
        Me.Header.Icon = 4
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 230
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'chkReplicateActiveDirectory
        '
        Me.chkReplicateActiveDirectory.AutoSize = True
        Me.chkReplicateActiveDirectory.Location = New System.Drawing.Point(18, 265)
        Me.chkReplicateActiveDirectory.Name = "chkReplicateActiveDirectory"
        Me.chkReplicateActiveDirectory.Size = New System.Drawing.Size(149, 17)
        Me.chkReplicateActiveDirectory.TabIndex = 63
        Me.chkReplicateActiveDirectory.Text = "Replicate Active Directory"
        Me.chkReplicateActiveDirectory.UseVisualStyleBackColor = True
        '
        'frmAccountCreateTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(542, 503)
        Me.Controls.Add(Me.tabcAccountCreateTask)
        Me.Controls.Add(Me.Header)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(550, 530)
        Me.Name = "frmAccountCreateTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Account Task"
        Me.tabcAccountCreateTask.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabAccountSettings.ResumeLayout(False)
        Me.tabAccountSettings.PerformLayout()
        Me.ctxmAccountLogonNames.ResumeLayout(False)
        Me.grpbUpdateOptions.ResumeLayout(False)
        Me.grpbUpdateOptions.PerformLayout()
        Me.tabAccountGeneral.ResumeLayout(False)
        Me.ctxmAccountSettings.ResumeLayout(False)
        Me.tabVariable.ResumeLayout(False)
        Me.tabVariable.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabCustomAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As ClientTools.TabHeader
    Friend WithEvents tabcAccountCreateTask As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As ClientTools.AutomationTaskCommon
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabAccountGeneral As System.Windows.Forms.TabPage
    Friend WithEvents ctxmAccountSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxmAccountSettings_Properties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglMaster As System.Windows.Forms.ImageList
    Friend WithEvents lstvAccountSettings As System.Windows.Forms.ListView
    Friend WithEvents COL_ITEM_DISPLAYNAME As System.Windows.Forms.ColumnHeader
    Friend WithEvents COL_ITEM_VALUE As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabVariable As System.Windows.Forms.TabPage
    Friend WithEvents cboOutputAccountName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabCustomAttributes As System.Windows.Forms.TabPage
    Friend WithEvents CustomADAttributes As ClientTools.CustomADAttributes
    Friend WithEvents tabAccountSettings As System.Windows.Forms.TabPage
    Friend WithEvents chkCommitImmediately As System.Windows.Forms.CheckBox
    Friend WithEvents grpbUpdateOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkMoveExistingAccount As System.Windows.Forms.CheckBox
    Friend WithEvents lvAccountLogonNames As System.Windows.Forms.ListView
    Friend WithEvents ctxmAccountLogonNames As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxmAccountLogonNames_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmAccountLogonNames_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSetPasswordOnUpdateExisting As System.Windows.Forms.CheckBox
    Friend WithEvents colLogonName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUPNLogonName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkThrowExceptionIfAccountExists As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboOutputUserName As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountCN As ClientTools.FieldWithPicker
    Friend WithEvents chkUpdateExistingAccount As System.Windows.Forms.CheckBox
    Friend WithEvents chkReplicateActiveDirectory As System.Windows.Forms.CheckBox
End Class
