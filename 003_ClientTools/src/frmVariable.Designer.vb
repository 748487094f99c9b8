<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVariable))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tabcMaster = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.chkVariableHidden = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHelpText = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDisplayName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtVariableName = New System.Windows.Forms.TextBox
        Me.tabData = New System.Windows.Forms.TabPage
        Me.cboDefaultBoolean = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDefaultValue = New System.Windows.Forms.TextBox
        Me.grpbOptionalValues = New System.Windows.Forms.GroupBox
        Me.btnRemoveValue = New System.Windows.Forms.Button
        Me.lstOptionValues = New System.Windows.Forms.ListBox
        Me.txtAddOptionValue = New System.Windows.Forms.TextBox
        Me.btnAddValue = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboVariableType = New System.Windows.Forms.ComboBox
        Me.tabValues = New System.Windows.Forms.TabPage
        Me.grpbMaxLength = New System.Windows.Forms.GroupBox
        Me.chkRequiredField = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtVariableMaxLength = New System.Windows.Forms.TextBox
        Me.radLengthLimited = New System.Windows.Forms.RadioButton
        Me.radLengthUnlimited = New System.Windows.Forms.RadioButton
        Me.grpbValidation = New System.Windows.Forms.GroupBox
        Me.txtRegExMatch = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtValidateTest = New System.Windows.Forms.TextBox
        Me.txtValidationError = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtValidationExpression = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboDataType = New System.Windows.Forms.ComboBox
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        Me.tabActiveDirectory = New System.Windows.Forms.TabPage
        Me.grpbActiveDirectorySettings = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtADPropertyName = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtADSearchFilter = New System.Windows.Forms.TextBox
        Me.chkADSearchSubtree = New System.Windows.Forms.CheckBox
        Me.radADUseCustomLDAPRoot = New System.Windows.Forms.RadioButton
        Me.radADUseComputerDomainRoot = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboADSearchType = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtADSearchRoot = New System.Windows.Forms.TextBox
        Me.tabcMaster.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabData.SuspendLayout()
        Me.grpbOptionalValues.SuspendLayout()
        Me.tabValues.SuspendLayout()
        Me.grpbMaxLength.SuspendLayout()
        Me.grpbValidation.SuspendLayout()
        Me.tabActiveDirectory.SuspendLayout()
        Me.grpbActiveDirectorySettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(325, 420)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(244, 420)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabcMaster
        '
        Me.tabcMaster.Controls.Add(Me.tabGeneral)
        Me.tabcMaster.Controls.Add(Me.tabData)
        Me.tabcMaster.Controls.Add(Me.tabValues)
        Me.tabcMaster.Controls.Add(Me.tabActiveDirectory)
        Me.tabcMaster.Location = New System.Drawing.Point(7, 9)
        Me.tabcMaster.Name = "tabcMaster"
        Me.tabcMaster.SelectedIndex = 0
        Me.tabcMaster.Size = New System.Drawing.Size(398, 402)
        Me.tabcMaster.TabIndex = 0
        Me.tabcMaster.TabStop = False
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.chkVariableHidden)
        Me.tabGeneral.Controls.Add(Me.Label5)
        Me.tabGeneral.Controls.Add(Me.txtHelpText)
        Me.tabGeneral.Controls.Add(Me.Label4)
        Me.tabGeneral.Controls.Add(Me.txtDisplayName)
        Me.tabGeneral.Controls.Add(Me.Label3)
        Me.tabGeneral.Controls.Add(Me.Label2)
        Me.tabGeneral.Controls.Add(Me.PictureBox1)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.txtVariableName)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(390, 376)
        Me.tabGeneral.TabIndex = 1
        Me.tabGeneral.Text = "  General  "
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'chkVariableHidden
        '
        Me.chkVariableHidden.AutoSize = True
        Me.chkVariableHidden.Location = New System.Drawing.Point(18, 322)
        Me.chkVariableHidden.Name = "chkVariableHidden"
        Me.chkVariableHidden.Size = New System.Drawing.Size(220, 17)
        Me.chkVariableHidden.TabIndex = 19
        Me.chkVariableHidden.Text = "Internal Variable (Hidden from User Input)"
        Me.chkVariableHidden.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Help Text"
        '
        'txtHelpText
        '
        Me.txtHelpText.AcceptsReturn = True
        Me.txtHelpText.Location = New System.Drawing.Point(18, 202)
        Me.txtHelpText.Multiline = True
        Me.txtHelpText.Name = "txtHelpText"
        Me.txtHelpText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelpText.Size = New System.Drawing.Size(314, 74)
        Me.txtHelpText.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Display Name"
        '
        'txtDisplayName
        '
        Me.txtDisplayName.Location = New System.Drawing.Point(18, 141)
        Me.txtDisplayName.Name = "txtDisplayName"
        Me.txtDisplayName.Size = New System.Drawing.Size(314, 20)
        Me.txtDisplayName.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(56, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "required for the Provision"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Variables allow you to prompt the user for information"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Variable Name"
        '
        'txtVariableName
        '
        Me.txtVariableName.Location = New System.Drawing.Point(18, 91)
        Me.txtVariableName.Name = "txtVariableName"
        Me.txtVariableName.Size = New System.Drawing.Size(314, 20)
        Me.txtVariableName.TabIndex = 0
        '
        'tabData
        '
        Me.tabData.Controls.Add(Me.cboDefaultBoolean)
        Me.tabData.Controls.Add(Me.Label10)
        Me.tabData.Controls.Add(Me.txtDefaultValue)
        Me.tabData.Controls.Add(Me.grpbOptionalValues)
        Me.tabData.Controls.Add(Me.Label6)
        Me.tabData.Controls.Add(Me.cboVariableType)
        Me.XIAHelp.SetHelpKeyword(Me.tabData, "pages\ClientTools\AutomationProfiles\AutomationVariables.htm#VariableTypes")
        Me.XIAHelp.SetHelpNavigator(Me.tabData, System.Windows.Forms.HelpNavigator.Topic)
        Me.tabData.Location = New System.Drawing.Point(4, 22)
        Me.tabData.Name = "tabData"
        Me.XIAHelp.SetShowHelp(Me.tabData, True)
        Me.tabData.Size = New System.Drawing.Size(390, 376)
        Me.tabData.TabIndex = 2
        Me.tabData.Text = " Variable Types"
        Me.tabData.UseVisualStyleBackColor = True
        '
        'cboDefaultBoolean
        '
        Me.cboDefaultBoolean.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultBoolean.FormattingEnabled = True
        Me.cboDefaultBoolean.Items.AddRange(New Object() {"True", "False"})
        Me.cboDefaultBoolean.Location = New System.Drawing.Point(20, 79)
        Me.cboDefaultBoolean.Name = "cboDefaultBoolean"
        Me.cboDefaultBoolean.Size = New System.Drawing.Size(238, 21)
        Me.cboDefaultBoolean.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Default Value"
        '
        'txtDefaultValue
        '
        Me.txtDefaultValue.Location = New System.Drawing.Point(20, 80)
        Me.txtDefaultValue.Name = "txtDefaultValue"
        Me.txtDefaultValue.Size = New System.Drawing.Size(238, 20)
        Me.txtDefaultValue.TabIndex = 28
        '
        'grpbOptionalValues
        '
        Me.grpbOptionalValues.Controls.Add(Me.btnRemoveValue)
        Me.grpbOptionalValues.Controls.Add(Me.lstOptionValues)
        Me.grpbOptionalValues.Controls.Add(Me.txtAddOptionValue)
        Me.grpbOptionalValues.Controls.Add(Me.btnAddValue)
        Me.grpbOptionalValues.Location = New System.Drawing.Point(20, 131)
        Me.grpbOptionalValues.Name = "grpbOptionalValues"
        Me.grpbOptionalValues.Size = New System.Drawing.Size(341, 207)
        Me.grpbOptionalValues.TabIndex = 14
        Me.grpbOptionalValues.TabStop = False
        Me.grpbOptionalValues.Text = "Optional Values"
        '
        'btnRemoveValue
        '
        Me.btnRemoveValue.Location = New System.Drawing.Point(298, 160)
        Me.btnRemoveValue.Name = "btnRemoveValue"
        Me.btnRemoveValue.Size = New System.Drawing.Size(24, 21)
        Me.btnRemoveValue.TabIndex = 24
        Me.btnRemoveValue.Text = "-"
        Me.btnRemoveValue.UseVisualStyleBackColor = True
        '
        'lstOptionValues
        '
        Me.lstOptionValues.FormattingEnabled = True
        Me.lstOptionValues.Location = New System.Drawing.Point(13, 22)
        Me.lstOptionValues.Name = "lstOptionValues"
        Me.lstOptionValues.Size = New System.Drawing.Size(309, 134)
        Me.lstOptionValues.TabIndex = 23
        '
        'txtAddOptionValue
        '
        Me.txtAddOptionValue.AcceptsReturn = True
        Me.txtAddOptionValue.Location = New System.Drawing.Point(13, 161)
        Me.txtAddOptionValue.Name = "txtAddOptionValue"
        Me.txtAddOptionValue.Size = New System.Drawing.Size(255, 20)
        Me.txtAddOptionValue.TabIndex = 22
        '
        'btnAddValue
        '
        Me.btnAddValue.Location = New System.Drawing.Point(274, 160)
        Me.btnAddValue.Name = "btnAddValue"
        Me.btnAddValue.Size = New System.Drawing.Size(24, 21)
        Me.btnAddValue.TabIndex = 21
        Me.btnAddValue.Text = "+"
        Me.btnAddValue.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Variable Type"
        '
        'cboVariableType
        '
        Me.cboVariableType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVariableType.FormattingEnabled = True
        Me.cboVariableType.Location = New System.Drawing.Point(20, 30)
        Me.cboVariableType.Name = "cboVariableType"
        Me.cboVariableType.Size = New System.Drawing.Size(238, 21)
        Me.cboVariableType.TabIndex = 12
        '
        'tabValues
        '
        Me.tabValues.Controls.Add(Me.grpbMaxLength)
        Me.tabValues.Controls.Add(Me.grpbValidation)
        Me.tabValues.Location = New System.Drawing.Point(4, 22)
        Me.tabValues.Name = "tabValues"
        Me.tabValues.Size = New System.Drawing.Size(390, 376)
        Me.tabValues.TabIndex = 3
        Me.tabValues.Text = " Validation "
        Me.tabValues.UseVisualStyleBackColor = True
        '
        'grpbMaxLength
        '
        Me.grpbMaxLength.Controls.Add(Me.chkRequiredField)
        Me.grpbMaxLength.Controls.Add(Me.Label9)
        Me.grpbMaxLength.Controls.Add(Me.txtVariableMaxLength)
        Me.grpbMaxLength.Controls.Add(Me.radLengthLimited)
        Me.grpbMaxLength.Controls.Add(Me.radLengthUnlimited)
        Me.grpbMaxLength.Location = New System.Drawing.Point(16, 257)
        Me.grpbMaxLength.Name = "grpbMaxLength"
        Me.grpbMaxLength.Size = New System.Drawing.Size(339, 107)
        Me.grpbMaxLength.TabIndex = 19
        Me.grpbMaxLength.TabStop = False
        Me.grpbMaxLength.Text = "Variable Answer Length"
        '
        'chkRequiredField
        '
        Me.chkRequiredField.AutoSize = True
        Me.chkRequiredField.Location = New System.Drawing.Point(22, 80)
        Me.chkRequiredField.Name = "chkRequiredField"
        Me.chkRequiredField.Size = New System.Drawing.Size(94, 17)
        Me.chkRequiredField.TabIndex = 29
        Me.chkRequiredField.Text = "Required Field"
        Me.chkRequiredField.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(198, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "characters"
        '
        'txtVariableMaxLength
        '
        Me.txtVariableMaxLength.Enabled = False
        Me.txtVariableMaxLength.Location = New System.Drawing.Point(100, 49)
        Me.txtVariableMaxLength.Name = "txtVariableMaxLength"
        Me.txtVariableMaxLength.Size = New System.Drawing.Size(91, 20)
        Me.txtVariableMaxLength.TabIndex = 27
        '
        'radLengthLimited
        '
        Me.radLengthLimited.AutoSize = True
        Me.radLengthLimited.Location = New System.Drawing.Point(22, 49)
        Me.radLengthLimited.Name = "radLengthLimited"
        Me.radLengthLimited.Size = New System.Drawing.Size(76, 17)
        Me.radLengthLimited.TabIndex = 26
        Me.radLengthLimited.Text = "Limited to: "
        Me.radLengthLimited.UseVisualStyleBackColor = True
        '
        'radLengthUnlimited
        '
        Me.radLengthUnlimited.AutoSize = True
        Me.radLengthUnlimited.Checked = True
        Me.radLengthUnlimited.Location = New System.Drawing.Point(22, 25)
        Me.radLengthUnlimited.Name = "radLengthUnlimited"
        Me.radLengthUnlimited.Size = New System.Drawing.Size(68, 17)
        Me.radLengthUnlimited.TabIndex = 25
        Me.radLengthUnlimited.TabStop = True
        Me.radLengthUnlimited.Text = "Unlimited"
        Me.radLengthUnlimited.UseVisualStyleBackColor = True
        '
        'grpbValidation
        '
        Me.grpbValidation.Controls.Add(Me.txtRegExMatch)
        Me.grpbValidation.Controls.Add(Me.Label12)
        Me.grpbValidation.Controls.Add(Me.txtValidateTest)
        Me.grpbValidation.Controls.Add(Me.txtValidationError)
        Me.grpbValidation.Controls.Add(Me.Label11)
        Me.grpbValidation.Controls.Add(Me.txtValidationExpression)
        Me.grpbValidation.Controls.Add(Me.Label8)
        Me.grpbValidation.Controls.Add(Me.Label7)
        Me.grpbValidation.Controls.Add(Me.cboDataType)
        Me.grpbValidation.Location = New System.Drawing.Point(16, 13)
        Me.grpbValidation.Name = "grpbValidation"
        Me.grpbValidation.Size = New System.Drawing.Size(339, 234)
        Me.grpbValidation.TabIndex = 17
        Me.grpbValidation.TabStop = False
        Me.grpbValidation.Text = "Data Validation"
        '
        'txtRegExMatch
        '
        Me.txtRegExMatch.BackColor = System.Drawing.SystemColors.Control
        Me.txtRegExMatch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRegExMatch.Location = New System.Drawing.Point(106, 168)
        Me.txtRegExMatch.Name = "txtRegExMatch"
        Me.txtRegExMatch.ReadOnly = True
        Me.txtRegExMatch.Size = New System.Drawing.Size(185, 13)
        Me.txtRegExMatch.TabIndex = 24
        Me.txtRegExMatch.TabStop = False
        Me.txtRegExMatch.Text = "Valid"
        Me.txtRegExMatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Test Validation"
        '
        'txtValidateTest
        '
        Me.txtValidateTest.Location = New System.Drawing.Point(14, 184)
        Me.txtValidateTest.Multiline = True
        Me.txtValidateTest.Name = "txtValidateTest"
        Me.txtValidateTest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValidateTest.Size = New System.Drawing.Size(277, 38)
        Me.txtValidateTest.TabIndex = 21
        '
        'txtValidationError
        '
        Me.txtValidationError.Location = New System.Drawing.Point(14, 137)
        Me.txtValidationError.Name = "txtValidationError"
        Me.txtValidationError.ReadOnly = True
        Me.txtValidationError.Size = New System.Drawing.Size(277, 20)
        Me.txtValidationError.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(157, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Custom Validator Error Message"
        '
        'txtValidationExpression
        '
        Me.txtValidationExpression.Location = New System.Drawing.Point(14, 87)
        Me.txtValidationExpression.Name = "txtValidationExpression"
        Me.txtValidationExpression.ReadOnly = True
        Me.txtValidationExpression.Size = New System.Drawing.Size(277, 20)
        Me.txtValidationExpression.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Custom Validator"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Data Type"
        '
        'cboDataType
        '
        Me.cboDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataType.FormattingEnabled = True
        Me.cboDataType.Location = New System.Drawing.Point(14, 37)
        Me.cboDataType.Name = "cboDataType"
        Me.cboDataType.Size = New System.Drawing.Size(277, 21)
        Me.cboDataType.TabIndex = 15
        '
        'tabActiveDirectory
        '
        Me.tabActiveDirectory.Controls.Add(Me.grpbActiveDirectorySettings)
        Me.tabActiveDirectory.Location = New System.Drawing.Point(4, 22)
        Me.tabActiveDirectory.Name = "tabActiveDirectory"
        Me.tabActiveDirectory.Size = New System.Drawing.Size(390, 376)
        Me.tabActiveDirectory.TabIndex = 4
        Me.tabActiveDirectory.Text = "Active Directory"
        Me.tabActiveDirectory.UseVisualStyleBackColor = True
        '
        'grpbActiveDirectorySettings
        '
        Me.grpbActiveDirectorySettings.Controls.Add(Me.Label15)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.radADUseCustomLDAPRoot)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.txtADPropertyName)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.Label14)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.txtADSearchFilter)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.chkADSearchSubtree)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.radADUseComputerDomainRoot)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.Label13)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.cboADSearchType)
        Me.grpbActiveDirectorySettings.Controls.Add(Me.GroupBox1)
        Me.grpbActiveDirectorySettings.Location = New System.Drawing.Point(12, 11)
        Me.grpbActiveDirectorySettings.Name = "grpbActiveDirectorySettings"
        Me.grpbActiveDirectorySettings.Size = New System.Drawing.Size(364, 348)
        Me.grpbActiveDirectorySettings.TabIndex = 32
        Me.grpbActiveDirectorySettings.TabStop = False
        Me.grpbActiveDirectorySettings.Text = "Active Directory Settings"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Active Directory Property"
        '
        'txtADPropertyName
        '
        Me.txtADPropertyName.Enabled = False
        Me.txtADPropertyName.Location = New System.Drawing.Point(18, 139)
        Me.txtADPropertyName.Name = "txtADPropertyName"
        Me.txtADPropertyName.Size = New System.Drawing.Size(289, 20)
        Me.txtADPropertyName.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(175, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Active Directory LDAP Search Filter"
        '
        'txtADSearchFilter
        '
        Me.txtADSearchFilter.Enabled = False
        Me.txtADSearchFilter.Location = New System.Drawing.Point(18, 89)
        Me.txtADSearchFilter.Name = "txtADSearchFilter"
        Me.txtADSearchFilter.Size = New System.Drawing.Size(289, 20)
        Me.txtADSearchFilter.TabIndex = 38
        '
        'chkADSearchSubtree
        '
        Me.chkADSearchSubtree.AutoSize = True
        Me.chkADSearchSubtree.Location = New System.Drawing.Point(18, 293)
        Me.chkADSearchSubtree.Name = "chkADSearchSubtree"
        Me.chkADSearchSubtree.Size = New System.Drawing.Size(144, 17)
        Me.chkADSearchSubtree.TabIndex = 37
        Me.chkADSearchSubtree.Text = "Recurse Active Directory"
        Me.chkADSearchSubtree.UseVisualStyleBackColor = True
        '
        'radADUseCustomLDAPRoot
        '
        Me.radADUseCustomLDAPRoot.AutoSize = True
        Me.radADUseCustomLDAPRoot.Location = New System.Drawing.Point(30, 203)
        Me.radADUseCustomLDAPRoot.Name = "radADUseCustomLDAPRoot"
        Me.radADUseCustomLDAPRoot.Size = New System.Drawing.Size(157, 17)
        Me.radADUseCustomLDAPRoot.TabIndex = 35
        Me.radADUseCustomLDAPRoot.TabStop = True
        Me.radADUseCustomLDAPRoot.Text = "Search from this LDAP Path"
        Me.radADUseCustomLDAPRoot.UseVisualStyleBackColor = True
        '
        'radADUseComputerDomainRoot
        '
        Me.radADUseComputerDomainRoot.AutoSize = True
        Me.radADUseComputerDomainRoot.Checked = True
        Me.radADUseComputerDomainRoot.Location = New System.Drawing.Point(30, 182)
        Me.radADUseComputerDomainRoot.Name = "radADUseComputerDomainRoot"
        Me.radADUseComputerDomainRoot.Size = New System.Drawing.Size(237, 17)
        Me.radADUseComputerDomainRoot.TabIndex = 34
        Me.radADUseComputerDomainRoot.TabStop = True
        Me.radADUseComputerDomainRoot.Text = "Search from the XIA Server's Default Domain"
        Me.radADUseComputerDomainRoot.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(146, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Active Directory Search Type"
        '
        'cboADSearchType
        '
        Me.cboADSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboADSearchType.FormattingEnabled = True
        Me.cboADSearchType.Items.AddRange(New Object() {"Enabled Accounts", "Disabled Accounts", "Users Whose Passwords Don't Expire", "Custom"})
        Me.cboADSearchType.Location = New System.Drawing.Point(18, 38)
        Me.cboADSearchType.Name = "cboADSearchType"
        Me.cboADSearchType.Size = New System.Drawing.Size(317, 21)
        Me.cboADSearchType.TabIndex = 32
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtADSearchRoot)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 205)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 53)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'txtADSearchRoot
        '
        Me.txtADSearchRoot.Enabled = False
        Me.txtADSearchRoot.Location = New System.Drawing.Point(11, 22)
        Me.txtADSearchRoot.Name = "txtADSearchRoot"
        Me.txtADSearchRoot.Size = New System.Drawing.Size(290, 20)
        Me.txtADSearchRoot.TabIndex = 27
        '
        'frmVariable
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(412, 449)
        Me.Controls.Add(Me.tabcMaster)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\AutomationProfiles\AutomationVariables.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVariable"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Variable Configuration"
        Me.tabcMaster.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabData.ResumeLayout(False)
        Me.tabData.PerformLayout()
        Me.grpbOptionalValues.ResumeLayout(False)
        Me.grpbOptionalValues.PerformLayout()
        Me.tabValues.ResumeLayout(False)
        Me.grpbMaxLength.ResumeLayout(False)
        Me.grpbMaxLength.PerformLayout()
        Me.grpbValidation.ResumeLayout(False)
        Me.grpbValidation.PerformLayout()
        Me.tabActiveDirectory.ResumeLayout(False)
        Me.grpbActiveDirectorySettings.ResumeLayout(False)
        Me.grpbActiveDirectorySettings.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabcMaster As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVariableName As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHelpText As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDisplayName As System.Windows.Forms.TextBox
    Friend WithEvents tabData As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboVariableType As System.Windows.Forms.ComboBox
    Friend WithEvents tabValues As System.Windows.Forms.TabPage
    Friend WithEvents grpbValidation As System.Windows.Forms.GroupBox
    Friend WithEvents txtValidationExpression As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboDataType As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDefaultValue As System.Windows.Forms.TextBox
    Friend WithEvents grpbOptionalValues As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemoveValue As System.Windows.Forms.Button
    Friend WithEvents lstOptionValues As System.Windows.Forms.ListBox
    Friend WithEvents txtAddOptionValue As System.Windows.Forms.TextBox
    Friend WithEvents btnAddValue As System.Windows.Forms.Button
    Friend WithEvents cboDefaultBoolean As System.Windows.Forms.ComboBox
    Friend WithEvents grpbMaxLength As System.Windows.Forms.GroupBox
    Friend WithEvents radLengthUnlimited As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVariableMaxLength As System.Windows.Forms.TextBox
    Friend WithEvents radLengthLimited As System.Windows.Forms.RadioButton
    Friend WithEvents txtValidationError As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkRequiredField As System.Windows.Forms.CheckBox
    Friend WithEvents chkVariableHidden As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtValidateTest As System.Windows.Forms.TextBox
    Friend WithEvents txtRegExMatch As System.Windows.Forms.TextBox
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents tabActiveDirectory As System.Windows.Forms.TabPage
    Friend WithEvents grpbActiveDirectorySettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtADPropertyName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtADSearchFilter As System.Windows.Forms.TextBox
    Friend WithEvents chkADSearchSubtree As System.Windows.Forms.CheckBox
    Friend WithEvents radADUseComputerDomainRoot As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboADSearchType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtADSearchRoot As System.Windows.Forms.TextBox
    Friend WithEvents radADUseCustomLDAPRoot As System.Windows.Forms.RadioButton
End Class
