<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfileProperties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProfileProperties))
        Me.tabcProfileProperties = New System.Windows.Forms.TabControl()
        Me.tabProfileSettings = New System.Windows.Forms.TabPage()
        Me.txtProfileDescription = New ClientTools.FieldWithPicker()
        Me.txtProfileName = New ClientTools.FieldWithPicker()
        Me.tabProfileUserSettings = New System.Windows.Forms.TabPage()
        Me.txtMassAutomationNotes = New ClientTools.FieldWithPicker()
        Me.txtSingleAutomationNotes = New ClientTools.FieldWithPicker()
        Me.tabCompletionNotes = New System.Windows.Forms.TabPage()
        Me.txtSingleTaskCompleteFailureNotes = New ClientTools.FieldWithPicker()
        Me.txtSingleTaskCompleteSuccessNotes = New ClientTools.FieldWithPicker()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Header = New ClientTools.TabHeader()
        Me.XIAHelp = New System.Windows.Forms.HelpProvider()
        Me.tabcProfileProperties.SuspendLayout()
        Me.tabProfileSettings.SuspendLayout()
        Me.tabProfileUserSettings.SuspendLayout()
        Me.tabCompletionNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcProfileProperties
        '
        Me.tabcProfileProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabcProfileProperties.Controls.Add(Me.tabProfileSettings)
        Me.tabcProfileProperties.Controls.Add(Me.tabProfileUserSettings)
        Me.tabcProfileProperties.Controls.Add(Me.tabCompletionNotes)
        Me.tabcProfileProperties.Location = New System.Drawing.Point(8, 35)
        Me.tabcProfileProperties.Name = "tabcProfileProperties"
        Me.tabcProfileProperties.SelectedIndex = 0
        Me.tabcProfileProperties.Size = New System.Drawing.Size(417, 430)
        Me.tabcProfileProperties.TabIndex = 0
        Me.tabcProfileProperties.TabStop = False
        '
        'tabProfileSettings
        '
        Me.tabProfileSettings.Controls.Add(Me.txtProfileDescription)
        Me.tabProfileSettings.Controls.Add(Me.txtProfileName)
        Me.tabProfileSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabProfileSettings.Name = "tabProfileSettings"
        Me.tabProfileSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProfileSettings.Size = New System.Drawing.Size(409, 404)
        Me.tabProfileSettings.TabIndex = 0
        Me.tabProfileSettings.Text = "Profile Settings"
        Me.tabProfileSettings.UseVisualStyleBackColor = True
        '
        'txtProfileDescription
        '
        Me.txtProfileDescription.BackColor = System.Drawing.Color.Transparent
        Me.txtProfileDescription.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtProfileDescription.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLine
        Me.txtProfileDescription.Location = New System.Drawing.Point(26, 82)
        Me.txtProfileDescription.MaximumSize = New System.Drawing.Size(350, 82)
        Me.txtProfileDescription.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtProfileDescription.Name = "txtProfileDescription"
        Me.txtProfileDescription.ShowFieldSetAction = False
        Me.txtProfileDescription.ShowHiddenVariables = True
        Me.txtProfileDescription.ShowSystemVariables = True
        Me.txtProfileDescription.ShowUserVariables = True
        Me.txtProfileDescription.ShowVariableButton = False
        Me.txtProfileDescription.Size = New System.Drawing.Size(350, 82)
        Me.txtProfileDescription.TabIndex = 16
        Me.txtProfileDescription.Title = "Profile Description"
        Me.txtProfileDescription.ValidationString = ""
        '
        'txtProfileName
        '
        Me.txtProfileName.BackColor = System.Drawing.Color.Transparent
        Me.txtProfileName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtProfileName.Enabled = False
        Me.txtProfileName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtProfileName.Location = New System.Drawing.Point(26, 17)
        Me.txtProfileName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtProfileName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtProfileName.Name = "txtProfileName"
        Me.txtProfileName.ShowFieldSetAction = False
        Me.txtProfileName.ShowHiddenVariables = True
        Me.txtProfileName.ShowSystemVariables = True
        Me.txtProfileName.ShowUserVariables = True
        Me.txtProfileName.ShowVariableButton = False
        Me.txtProfileName.Size = New System.Drawing.Size(350, 38)
        Me.txtProfileName.TabIndex = 14
        Me.txtProfileName.Title = "Profile Name:"
        Me.txtProfileName.ValidationString = ""
        '
        'tabProfileUserSettings
        '
        Me.tabProfileUserSettings.Controls.Add(Me.txtMassAutomationNotes)
        Me.tabProfileUserSettings.Controls.Add(Me.txtSingleAutomationNotes)
        Me.tabProfileUserSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabProfileUserSettings.Name = "tabProfileUserSettings"
        Me.tabProfileUserSettings.Size = New System.Drawing.Size(409, 404)
        Me.tabProfileUserSettings.TabIndex = 2
        Me.tabProfileUserSettings.Text = "User Information"
        Me.tabProfileUserSettings.UseVisualStyleBackColor = True
        '
        'txtMassAutomationNotes
        '
        Me.txtMassAutomationNotes.BackColor = System.Drawing.Color.Transparent
        Me.txtMassAutomationNotes.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtMassAutomationNotes.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLineResizeable
        Me.txtMassAutomationNotes.Location = New System.Drawing.Point(25, 185)
        Me.txtMassAutomationNotes.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtMassAutomationNotes.Name = "txtMassAutomationNotes"
        Me.txtMassAutomationNotes.ShowFieldSetAction = False
        Me.txtMassAutomationNotes.ShowHiddenVariables = True
        Me.txtMassAutomationNotes.ShowSystemVariables = True
        Me.txtMassAutomationNotes.ShowUserVariables = True
        Me.txtMassAutomationNotes.ShowVariableButton = False
        Me.txtMassAutomationNotes.Size = New System.Drawing.Size(350, 144)
        Me.txtMassAutomationNotes.TabIndex = 16
        Me.txtMassAutomationNotes.Title = "Mass Automation User Notes:"
        Me.txtMassAutomationNotes.ValidationString = ""
        '
        'txtSingleAutomationNotes
        '
        Me.txtSingleAutomationNotes.BackColor = System.Drawing.Color.Transparent
        Me.txtSingleAutomationNotes.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSingleAutomationNotes.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLineResizeable
        Me.txtSingleAutomationNotes.Location = New System.Drawing.Point(25, 20)
        Me.txtSingleAutomationNotes.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtSingleAutomationNotes.Name = "txtSingleAutomationNotes"
        Me.txtSingleAutomationNotes.ShowFieldSetAction = False
        Me.txtSingleAutomationNotes.ShowHiddenVariables = True
        Me.txtSingleAutomationNotes.ShowSystemVariables = True
        Me.txtSingleAutomationNotes.ShowUserVariables = True
        Me.txtSingleAutomationNotes.ShowVariableButton = False
        Me.txtSingleAutomationNotes.Size = New System.Drawing.Size(350, 144)
        Me.txtSingleAutomationNotes.TabIndex = 15
        Me.txtSingleAutomationNotes.Title = "Single Automation User Notes:"
        Me.txtSingleAutomationNotes.ValidationString = ""
        '
        'tabCompletionNotes
        '
        Me.tabCompletionNotes.Controls.Add(Me.txtSingleTaskCompleteFailureNotes)
        Me.tabCompletionNotes.Controls.Add(Me.txtSingleTaskCompleteSuccessNotes)
        Me.tabCompletionNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabCompletionNotes.Name = "tabCompletionNotes"
        Me.tabCompletionNotes.Size = New System.Drawing.Size(409, 404)
        Me.tabCompletionNotes.TabIndex = 3
        Me.tabCompletionNotes.Text = "Completion Notes"
        Me.tabCompletionNotes.UseVisualStyleBackColor = True
        '
        'txtSingleTaskCompleteFailureNotes
        '
        Me.txtSingleTaskCompleteFailureNotes.BackColor = System.Drawing.Color.Transparent
        Me.txtSingleTaskCompleteFailureNotes.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSingleTaskCompleteFailureNotes.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLineResizeable
        Me.txtSingleTaskCompleteFailureNotes.Location = New System.Drawing.Point(25, 185)
        Me.txtSingleTaskCompleteFailureNotes.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtSingleTaskCompleteFailureNotes.Name = "txtSingleTaskCompleteFailureNotes"
        Me.txtSingleTaskCompleteFailureNotes.ShowFieldSetAction = False
        Me.txtSingleTaskCompleteFailureNotes.ShowHiddenVariables = True
        Me.txtSingleTaskCompleteFailureNotes.ShowSystemVariables = True
        Me.txtSingleTaskCompleteFailureNotes.ShowUserVariables = True
        Me.txtSingleTaskCompleteFailureNotes.ShowVariableButton = False
        Me.txtSingleTaskCompleteFailureNotes.Size = New System.Drawing.Size(350, 144)
        Me.txtSingleTaskCompleteFailureNotes.TabIndex = 17
        Me.txtSingleTaskCompleteFailureNotes.Title = "Display this message when a single Automation Fails"
        Me.txtSingleTaskCompleteFailureNotes.ValidationString = ""
        '
        'txtSingleTaskCompleteSuccessNotes
        '
        Me.txtSingleTaskCompleteSuccessNotes.BackColor = System.Drawing.Color.Transparent
        Me.txtSingleTaskCompleteSuccessNotes.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSingleTaskCompleteSuccessNotes.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLineResizeable
        Me.txtSingleTaskCompleteSuccessNotes.Location = New System.Drawing.Point(25, 20)
        Me.txtSingleTaskCompleteSuccessNotes.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtSingleTaskCompleteSuccessNotes.Name = "txtSingleTaskCompleteSuccessNotes"
        Me.txtSingleTaskCompleteSuccessNotes.ShowFieldSetAction = False
        Me.txtSingleTaskCompleteSuccessNotes.ShowHiddenVariables = True
        Me.txtSingleTaskCompleteSuccessNotes.ShowSystemVariables = True
        Me.txtSingleTaskCompleteSuccessNotes.ShowUserVariables = True
        Me.txtSingleTaskCompleteSuccessNotes.ShowVariableButton = True
        Me.txtSingleTaskCompleteSuccessNotes.Size = New System.Drawing.Size(350, 144)
        Me.txtSingleTaskCompleteSuccessNotes.TabIndex = 16
        Me.txtSingleTaskCompleteSuccessNotes.Title = "Display this message when a single Automation Succeeds"
        Me.txtSingleTaskCompleteSuccessNotes.ValidationString = ""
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
        Me.Header.HeaderText = "Configure this Automation Profile"
        Me.Header.Icon = 6
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 210
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmProfileProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 499)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.tabcProfileProperties)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\AutomationProfiles\ProfilesEditor.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmProfileProperties"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Automation Profile Properties"
        Me.tabcProfileProperties.ResumeLayout(False)
        Me.tabProfileSettings.ResumeLayout(False)
        Me.tabProfileUserSettings.ResumeLayout(False)
        Me.tabCompletionNotes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As TabHeader
    Friend WithEvents tabcProfileProperties As System.Windows.Forms.TabControl
    Friend WithEvents tabProfileSettings As System.Windows.Forms.TabPage
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabProfileUserSettings As System.Windows.Forms.TabPage
    Friend WithEvents txtSingleAutomationNotes As ClientTools.FieldWithPicker
    Friend WithEvents txtProfileDescription As FieldWithPicker
    Friend WithEvents txtProfileName As FieldWithPicker
    Friend WithEvents txtMassAutomationNotes As FieldWithPicker
    Friend WithEvents tabCompletionNotes As System.Windows.Forms.TabPage
    Friend WithEvents txtSingleTaskCompleteSuccessNotes As FieldWithPicker
    Friend WithEvents txtSingleTaskCompleteFailureNotes As FieldWithPicker
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
End Class
