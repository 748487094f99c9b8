<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOUCreateTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOUCreateTask))
        Me.tabcOU = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New AutomationTaskCommon
        Me.tabOUGeneral = New System.Windows.Forms.TabPage
        Me.chkCommitImmediately = New System.Windows.Forms.CheckBox
        Me.chkUpdateExisting = New System.Windows.Forms.CheckBox
        Me.txtOUName = New FieldWithPicker
        Me.txtStreet = New FieldWithPicker
        Me.txtDescription = New FieldWithPicker
        Me.txtLDAPPath = New FieldWithPicker
        Me.tabOUAdvanced = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCountryRegionCode = New FieldWithPicker
        Me.txtCountryRegion = New FieldWithPicker
        Me.txtZipPostalCode = New FieldWithPicker
        Me.txtStateProvince = New FieldWithPicker
        Me.txtCity = New FieldWithPicker
        Me.tabCustomAttributes = New System.Windows.Forms.TabPage
        Me.CustomADAttributes = New CustomADAttributes
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Header = New TabHeader
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabOUGeneral.SuspendLayout()
        Me.tabOUAdvanced.SuspendLayout()
        Me.tabCustomAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcOU
        '
        Me.tabcOU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcOU.Controls.Add(Me.tabTaskOptions)
        Me.tabcOU.Controls.Add(Me.tabOUGeneral)
        Me.tabcOU.Controls.Add(Me.tabOUAdvanced)
        Me.tabcOU.Controls.Add(Me.tabCustomAttributes)
        Me.tabcOU.Location = New System.Drawing.Point(8, 35)
        Me.tabcOU.Name = "tabcOU"
        Me.tabcOU.SelectedIndex = 0
        Me.tabcOU.Size = New System.Drawing.Size(417, 430)
        Me.tabcOU.TabIndex = 0
        Me.tabcOU.TabStop = False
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
        'tabOUGeneral
        '
        Me.tabOUGeneral.Controls.Add(Me.chkCommitImmediately)
        Me.tabOUGeneral.Controls.Add(Me.chkUpdateExisting)
        Me.tabOUGeneral.Controls.Add(Me.txtOUName)
        Me.tabOUGeneral.Controls.Add(Me.txtStreet)
        Me.tabOUGeneral.Controls.Add(Me.txtDescription)
        Me.tabOUGeneral.Controls.Add(Me.txtLDAPPath)
        Me.tabOUGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabOUGeneral.Name = "tabOUGeneral"
        Me.tabOUGeneral.Size = New System.Drawing.Size(409, 404)
        Me.tabOUGeneral.TabIndex = 2
        Me.tabOUGeneral.Text = "General Settings"
        Me.tabOUGeneral.UseVisualStyleBackColor = True
        '
        'chkCommitImmediately
        '
        Me.chkCommitImmediately.AutoSize = True
        Me.chkCommitImmediately.Location = New System.Drawing.Point(26, 305)
        Me.chkCommitImmediately.Name = "chkCommitImmediately"
        Me.chkCommitImmediately.Size = New System.Drawing.Size(201, 17)
        Me.chkCommitImmediately.TabIndex = 13
        Me.chkCommitImmediately.Text = "Commit each AD change immediately"
        Me.chkCommitImmediately.UseVisualStyleBackColor = True
        '
        'chkUpdateExisting
        '
        Me.chkUpdateExisting.AutoSize = True
        Me.chkUpdateExisting.Location = New System.Drawing.Point(26, 282)
        Me.chkUpdateExisting.Name = "chkUpdateExisting"
        Me.chkUpdateExisting.Size = New System.Drawing.Size(191, 17)
        Me.chkUpdateExisting.TabIndex = 4
        Me.chkUpdateExisting.Text = "Update existing Organisational Unit"
        Me.chkUpdateExisting.UseVisualStyleBackColor = True
        '
        'txtOUName
        '
        Me.txtOUName.BackColor = System.Drawing.Color.Transparent
        Me.txtOUName.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtOUName.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtOUName.Location = New System.Drawing.Point(26, 64)
        Me.txtOUName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtOUName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtOUName.Name = "txtOUName"
        Me.txtOUName.ShowFieldSetAction = False
        Me.txtOUName.ShowHiddenVariables = True
        Me.txtOUName.ShowSystemVariables = True
        Me.txtOUName.ShowUserVariables = True
        Me.txtOUName.ShowVariableButton = True
        Me.txtOUName.Size = New System.Drawing.Size(350, 38)
        Me.txtOUName.TabIndex = 1
        Me.txtOUName.Title = "OU Name"
        Me.txtOUName.ValidationString = ""
        '
        'txtStreet
        '
        Me.txtStreet.BackColor = System.Drawing.Color.Transparent
        Me.txtStreet.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtStreet.FieldType = FieldWithPicker.FieldTypeEnum.MultiLine
        Me.txtStreet.Location = New System.Drawing.Point(26, 176)
        Me.txtStreet.MaximumSize = New System.Drawing.Size(350, 82)
        Me.txtStreet.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.ShowFieldSetAction = True
        Me.txtStreet.ShowHiddenVariables = True
        Me.txtStreet.ShowSystemVariables = True
        Me.txtStreet.ShowUserVariables = True
        Me.txtStreet.ShowVariableButton = True
        Me.txtStreet.Size = New System.Drawing.Size(350, 82)
        Me.txtStreet.TabIndex = 3
        Me.txtStreet.Title = "Street"
        Me.txtStreet.ValidationString = ""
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
        'tabOUAdvanced
        '
        Me.tabOUAdvanced.Controls.Add(Me.Label2)
        Me.tabOUAdvanced.Controls.Add(Me.Label1)
        Me.tabOUAdvanced.Controls.Add(Me.txtCountryRegionCode)
        Me.tabOUAdvanced.Controls.Add(Me.txtCountryRegion)
        Me.tabOUAdvanced.Controls.Add(Me.txtZipPostalCode)
        Me.tabOUAdvanced.Controls.Add(Me.txtStateProvince)
        Me.tabOUAdvanced.Controls.Add(Me.txtCity)
        Me.tabOUAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tabOUAdvanced.Name = "tabOUAdvanced"
        Me.tabOUAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOUAdvanced.Size = New System.Drawing.Size(409, 404)
        Me.tabOUAdvanced.TabIndex = 1
        Me.tabOUAdvanced.Text = "Advanced Settings"
        Me.tabOUAdvanced.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(23, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(212, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "If set this must be a valid ISO Country name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(23, 318)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(324, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "The Country Code must be a valid ISO-3166-1 2 Digit Country Code"
        '
        'txtCountryRegionCode
        '
        Me.txtCountryRegionCode.BackColor = System.Drawing.Color.Transparent
        Me.txtCountryRegionCode.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtCountryRegionCode.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtCountryRegionCode.Location = New System.Drawing.Point(26, 277)
        Me.txtCountryRegionCode.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtCountryRegionCode.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtCountryRegionCode.Name = "txtCountryRegionCode"
        Me.txtCountryRegionCode.ShowFieldSetAction = True
        Me.txtCountryRegionCode.ShowHiddenVariables = True
        Me.txtCountryRegionCode.ShowSystemVariables = True
        Me.txtCountryRegionCode.ShowUserVariables = True
        Me.txtCountryRegionCode.ShowVariableButton = True
        Me.txtCountryRegionCode.Size = New System.Drawing.Size(350, 38)
        Me.txtCountryRegionCode.TabIndex = 4
        Me.txtCountryRegionCode.Title = "Country Code"
        Me.txtCountryRegionCode.ValidationString = ""
        '
        'txtCountryRegion
        '
        Me.txtCountryRegion.BackColor = System.Drawing.Color.Transparent
        Me.txtCountryRegion.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtCountryRegion.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtCountryRegion.Location = New System.Drawing.Point(26, 205)
        Me.txtCountryRegion.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtCountryRegion.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtCountryRegion.Name = "txtCountryRegion"
        Me.txtCountryRegion.ShowFieldSetAction = True
        Me.txtCountryRegion.ShowHiddenVariables = True
        Me.txtCountryRegion.ShowSystemVariables = True
        Me.txtCountryRegion.ShowUserVariables = True
        Me.txtCountryRegion.ShowVariableButton = True
        Me.txtCountryRegion.Size = New System.Drawing.Size(350, 38)
        Me.txtCountryRegion.TabIndex = 3
        Me.txtCountryRegion.Title = "Country / Region"
        Me.txtCountryRegion.ValidationString = ""
        '
        'txtZipPostalCode
        '
        Me.txtZipPostalCode.BackColor = System.Drawing.Color.Transparent
        Me.txtZipPostalCode.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtZipPostalCode.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtZipPostalCode.Location = New System.Drawing.Point(26, 129)
        Me.txtZipPostalCode.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtZipPostalCode.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtZipPostalCode.Name = "txtZipPostalCode"
        Me.txtZipPostalCode.ShowFieldSetAction = True
        Me.txtZipPostalCode.ShowHiddenVariables = True
        Me.txtZipPostalCode.ShowSystemVariables = True
        Me.txtZipPostalCode.ShowUserVariables = True
        Me.txtZipPostalCode.ShowVariableButton = True
        Me.txtZipPostalCode.Size = New System.Drawing.Size(350, 38)
        Me.txtZipPostalCode.TabIndex = 2
        Me.txtZipPostalCode.Title = "Zip / Postal Code"
        Me.txtZipPostalCode.ValidationString = ""
        '
        'txtStateProvince
        '
        Me.txtStateProvince.BackColor = System.Drawing.Color.Transparent
        Me.txtStateProvince.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtStateProvince.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtStateProvince.Location = New System.Drawing.Point(26, 73)
        Me.txtStateProvince.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtStateProvince.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtStateProvince.Name = "txtStateProvince"
        Me.txtStateProvince.ShowFieldSetAction = True
        Me.txtStateProvince.ShowHiddenVariables = True
        Me.txtStateProvince.ShowSystemVariables = True
        Me.txtStateProvince.ShowUserVariables = True
        Me.txtStateProvince.ShowVariableButton = True
        Me.txtStateProvince.Size = New System.Drawing.Size(350, 38)
        Me.txtStateProvince.TabIndex = 1
        Me.txtStateProvince.Title = "State / Province"
        Me.txtStateProvince.ValidationString = ""
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.Transparent
        Me.txtCity.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtCity.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtCity.Location = New System.Drawing.Point(26, 20)
        Me.txtCity.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtCity.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ShowFieldSetAction = True
        Me.txtCity.ShowHiddenVariables = True
        Me.txtCity.ShowSystemVariables = True
        Me.txtCity.ShowUserVariables = True
        Me.txtCity.ShowVariableButton = True
        Me.txtCity.Size = New System.Drawing.Size(350, 38)
        Me.txtCity.TabIndex = 0
        Me.txtCity.Title = "City"
        Me.txtCity.ValidationString = ""
        '
        'tabCustomAttributes
        '
        Me.tabCustomAttributes.Controls.Add(Me.CustomADAttributes)
        Me.tabCustomAttributes.Location = New System.Drawing.Point(4, 22)
        Me.tabCustomAttributes.Name = "tabCustomAttributes"
        Me.tabCustomAttributes.Size = New System.Drawing.Size(409, 404)
        Me.tabCustomAttributes.TabIndex = 3
        Me.tabCustomAttributes.Text = "Custom Attributes"
        Me.tabCustomAttributes.UseVisualStyleBackColor = True
        '
        'CustomADAttributes
        '
        Me.CustomADAttributes.Location = New System.Drawing.Point(9, 8)
        Me.CustomADAttributes.Name = "CustomADAttributes"
        Me.CustomADAttributes.Size = New System.Drawing.Size(389, 368)
        Me.CustomADAttributes.TabIndex = 2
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
        Me.Header.HeaderText = "Create or Update an Organisational Unit"
        Me.Header.Icon = 3
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 210
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmOUCreateTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 499)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.tabcOU)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOUCreateTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Organisational Unit Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabOUGeneral.ResumeLayout(False)
        Me.tabOUGeneral.PerformLayout()
        Me.tabOUAdvanced.ResumeLayout(False)
        Me.tabOUAdvanced.PerformLayout()
        Me.tabCustomAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As TabHeader
    Friend WithEvents tabcOU As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As AutomationTaskCommon
    Friend WithEvents tabOUAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabOUGeneral As System.Windows.Forms.TabPage
    Friend WithEvents chkUpdateExisting As System.Windows.Forms.CheckBox
    Friend WithEvents txtStreet As FieldWithPicker
    Friend WithEvents txtDescription As FieldWithPicker
    Friend WithEvents txtLDAPPath As FieldWithPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCountryRegionCode As FieldWithPicker
    Friend WithEvents txtCountryRegion As FieldWithPicker
    Friend WithEvents txtZipPostalCode As FieldWithPicker
    Friend WithEvents txtStateProvince As FieldWithPicker
    Friend WithEvents txtCity As FieldWithPicker
    Friend WithEvents txtOUName As FieldWithPicker
    Friend WithEvents chkCommitImmediately As System.Windows.Forms.CheckBox
    Friend WithEvents tabCustomAttributes As System.Windows.Forms.TabPage
    Friend WithEvents CustomADAttributes As CustomADAttributes
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
