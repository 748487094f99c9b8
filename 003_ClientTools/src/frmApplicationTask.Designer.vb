<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApplicationTask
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
        Me.tabcOU = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.tabEXESettings = New System.Windows.Forms.TabPage
        Me.txtApplicationWorkingDirectory = New ClientTools.FieldWithPicker
        Me.chkWaitForApplication = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTimeOut = New System.Windows.Forms.TextBox
        Me.txtCommandLineArguments = New ClientTools.FieldWithPicker
        Me.txtApplicationEXEPath = New ClientTools.FieldWithPicker
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Header = New ClientTools.TabHeader
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabEXESettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcOU
        '
        Me.tabcOU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcOU.Controls.Add(Me.tabTaskOptions)
        Me.tabcOU.Controls.Add(Me.tabEXESettings)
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
        'tabEXESettings
        '
        Me.tabEXESettings.Controls.Add(Me.txtApplicationWorkingDirectory)
        Me.tabEXESettings.Controls.Add(Me.chkWaitForApplication)
        Me.tabEXESettings.Controls.Add(Me.Label4)
        Me.tabEXESettings.Controls.Add(Me.txtTimeOut)
        Me.tabEXESettings.Controls.Add(Me.txtCommandLineArguments)
        Me.tabEXESettings.Controls.Add(Me.txtApplicationEXEPath)
        Me.tabEXESettings.Location = New System.Drawing.Point(4, 22)
        Me.tabEXESettings.Name = "tabEXESettings"
        Me.tabEXESettings.Size = New System.Drawing.Size(409, 404)
        Me.tabEXESettings.TabIndex = 2
        Me.tabEXESettings.Text = "General Settings"
        Me.tabEXESettings.UseVisualStyleBackColor = True
        '
        'txtApplicationWorkingDirectory
        '
        Me.txtApplicationWorkingDirectory.BackColor = System.Drawing.Color.Transparent
        Me.txtApplicationWorkingDirectory.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtApplicationWorkingDirectory.ShowVariableButton = True
        Me.txtApplicationWorkingDirectory.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtApplicationWorkingDirectory.Location = New System.Drawing.Point(26, 77)
        Me.txtApplicationWorkingDirectory.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtApplicationWorkingDirectory.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtApplicationWorkingDirectory.Name = "txtApplicationWorkingDirectory"
        Me.txtApplicationWorkingDirectory.ShowFieldSetAction = False
        Me.txtApplicationWorkingDirectory.ShowHiddenVariables = True
        Me.txtApplicationWorkingDirectory.ShowSystemVariables = True
        Me.txtApplicationWorkingDirectory.ShowUserVariables = True
        Me.txtApplicationWorkingDirectory.Size = New System.Drawing.Size(350, 40)
        Me.txtApplicationWorkingDirectory.TabIndex = 15
        Me.txtApplicationWorkingDirectory.Title = "Working Directory"
        Me.txtApplicationWorkingDirectory.ValidationString = ""
        '
        'chkWaitForApplication
        '
        Me.chkWaitForApplication.AutoSize = True
        Me.chkWaitForApplication.Location = New System.Drawing.Point(26, 211)
        Me.chkWaitForApplication.Name = "chkWaitForApplication"
        Me.chkWaitForApplication.Size = New System.Drawing.Size(176, 17)
        Me.chkWaitForApplication.TabIndex = 19
        Me.chkWaitForApplication.Text = "Wait for Application to complete"
        Me.chkWaitForApplication.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 244)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Timeout (seconds)"
        '
        'txtTimeOut
        '
        Me.txtTimeOut.Location = New System.Drawing.Point(26, 260)
        Me.txtTimeOut.Name = "txtTimeOut"
        Me.txtTimeOut.Size = New System.Drawing.Size(79, 20)
        Me.txtTimeOut.TabIndex = 17
        Me.txtTimeOut.Text = "60"
        '
        'txtCommandLineArguments
        '
        Me.txtCommandLineArguments.BackColor = System.Drawing.Color.Transparent
        Me.txtCommandLineArguments.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtCommandLineArguments.ShowVariableButton = True
        Me.txtCommandLineArguments.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtCommandLineArguments.Location = New System.Drawing.Point(26, 138)
        Me.txtCommandLineArguments.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtCommandLineArguments.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtCommandLineArguments.Name = "txtCommandLineArguments"
        Me.txtCommandLineArguments.ShowFieldSetAction = False
        Me.txtCommandLineArguments.ShowHiddenVariables = True
        Me.txtCommandLineArguments.ShowSystemVariables = True
        Me.txtCommandLineArguments.ShowUserVariables = True
        Me.txtCommandLineArguments.Size = New System.Drawing.Size(350, 40)
        Me.txtCommandLineArguments.TabIndex = 16
        Me.txtCommandLineArguments.Title = "Command Line Arguments:"
        Me.txtCommandLineArguments.ValidationString = ""
        '
        'txtApplicationEXEPath
        '
        Me.txtApplicationEXEPath.BackColor = System.Drawing.Color.Transparent
        Me.txtApplicationEXEPath.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtApplicationEXEPath.ShowVariableButton = True
        Me.txtApplicationEXEPath.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtApplicationEXEPath.Location = New System.Drawing.Point(26, 20)
        Me.txtApplicationEXEPath.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtApplicationEXEPath.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtApplicationEXEPath.Name = "txtApplicationEXEPath"
        Me.txtApplicationEXEPath.ShowFieldSetAction = False
        Me.txtApplicationEXEPath.ShowHiddenVariables = True
        Me.txtApplicationEXEPath.ShowSystemVariables = True
        Me.txtApplicationEXEPath.ShowUserVariables = True
        Me.txtApplicationEXEPath.Size = New System.Drawing.Size(350, 40)
        Me.txtApplicationEXEPath.TabIndex = 14
        Me.txtApplicationEXEPath.Title = "Full path to Application (on XIA Server):"
        Me.txtApplicationEXEPath.ValidationString = ""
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
        Me.Header.HeaderText = "Execute an External Application"
        Me.Header.Icon = 11
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 210
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmApplicationTask
        '
        Me.AcceptButton = Me.btnOK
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
        Me.MaximizeBox = False
        Me.Name = "frmApplicationTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Application Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabEXESettings.ResumeLayout(False)
        Me.tabEXESettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As ClientTools.TabHeader
    Friend WithEvents tabcOU As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As ClientTools.AutomationTaskCommon
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabEXESettings As System.Windows.Forms.TabPage
    Friend WithEvents txtApplicationWorkingDirectory As ClientTools.FieldWithPicker
    Friend WithEvents chkWaitForApplication As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTimeOut As System.Windows.Forms.TextBox
    Friend WithEvents txtCommandLineArguments As ClientTools.FieldWithPicker
    Friend WithEvents txtApplicationEXEPath As ClientTools.FieldWithPicker
End Class
