<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariableSetTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVariableSetTask))
        Me.tabcOU = New System.Windows.Forms.TabControl()
        Me.tabTaskOptions = New System.Windows.Forms.TabPage()
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon()
        Me.tabOUGeneral = New System.Windows.Forms.TabPage()
        Me.cboVariableName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNewValue = New ClientTools.FieldWithPicker()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Header = New ClientTools.TabHeader()
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabOUGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcOU
        '
        Me.tabcOU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcOU.Controls.Add(Me.tabTaskOptions)
        Me.tabcOU.Controls.Add(Me.tabOUGeneral)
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
        Me.tabOUGeneral.Controls.Add(Me.cboVariableName)
        Me.tabOUGeneral.Controls.Add(Me.Label1)
        Me.tabOUGeneral.Controls.Add(Me.txtNewValue)
        Me.tabOUGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabOUGeneral.Name = "tabOUGeneral"
        Me.tabOUGeneral.Size = New System.Drawing.Size(409, 404)
        Me.tabOUGeneral.TabIndex = 2
        Me.tabOUGeneral.Text = "General Settings"
        Me.tabOUGeneral.UseVisualStyleBackColor = True
        '
        'cboVariableName
        '
        Me.cboVariableName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVariableName.ForeColor = System.Drawing.Color.Blue
        Me.cboVariableName.FormattingEnabled = True
        Me.cboVariableName.Location = New System.Drawing.Point(26, 37)
        Me.cboVariableName.Name = "cboVariableName"
        Me.cboVariableName.Size = New System.Drawing.Size(290, 21)
        Me.cboVariableName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Variable to Modify"
        '
        'txtNewValue
        '
        Me.txtNewValue.BackColor = System.Drawing.Color.Transparent
        Me.txtNewValue.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtNewValue.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtNewValue.Location = New System.Drawing.Point(26, 85)
        Me.txtNewValue.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtNewValue.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtNewValue.Name = "txtNewValue"
        Me.txtNewValue.ShowFieldSetAction = False
        Me.txtNewValue.ShowHiddenVariables = True
        Me.txtNewValue.ShowSystemVariables = True
        Me.txtNewValue.ShowUserVariables = True
        Me.txtNewValue.ShowVariableButton = True
        Me.txtNewValue.Size = New System.Drawing.Size(350, 38)
        Me.txtNewValue.TabIndex = 1
        Me.txtNewValue.Title = "New Value"
        Me.txtNewValue.ValidationString = ""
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
        Me.Header.HeaderText = "Set a Variable to a new Value"
        Me.Header.Icon = 1
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 160
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmVariableSetTask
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmVariableSetTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Set a Variable Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabOUGeneral.ResumeLayout(False)
        Me.tabOUGeneral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As ClientTools.TabHeader
    Friend WithEvents tabcOU As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As ClientTools.AutomationTaskCommon
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabOUGeneral As System.Windows.Forms.TabPage
    Friend WithEvents txtNewValue As ClientTools.FieldWithPicker
    Friend WithEvents cboVariableName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
