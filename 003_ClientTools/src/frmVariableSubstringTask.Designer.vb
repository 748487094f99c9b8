<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariableSubstringTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVariableSubstringTask))
        Me.tabcOU = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.tabOUGeneral = New System.Windows.Forms.TabPage
        Me.grpTest = New System.Windows.Forms.GroupBox
        Me.txtSampleOutput = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSampleInput = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.radStringSpecific = New System.Windows.Forms.RadioButton
        Me.radStringRemainder = New System.Windows.Forms.RadioButton
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtStartInteger = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboVariableName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Header = New ClientTools.TabHeader
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabOUGeneral.SuspendLayout()
        Me.grpTest.SuspendLayout()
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
        Me.tabOUGeneral.Controls.Add(Me.grpTest)
        Me.tabOUGeneral.Controls.Add(Me.radStringSpecific)
        Me.tabOUGeneral.Controls.Add(Me.radStringRemainder)
        Me.tabOUGeneral.Controls.Add(Me.txtLength)
        Me.tabOUGeneral.Controls.Add(Me.txtStartInteger)
        Me.tabOUGeneral.Controls.Add(Me.Label2)
        Me.tabOUGeneral.Controls.Add(Me.cboVariableName)
        Me.tabOUGeneral.Controls.Add(Me.Label1)
        Me.tabOUGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabOUGeneral.Name = "tabOUGeneral"
        Me.tabOUGeneral.Size = New System.Drawing.Size(409, 404)
        Me.tabOUGeneral.TabIndex = 2
        Me.tabOUGeneral.Text = "General Settings"
        Me.tabOUGeneral.UseVisualStyleBackColor = True
        '
        'grpTest
        '
        Me.grpTest.Controls.Add(Me.txtSampleOutput)
        Me.grpTest.Controls.Add(Me.Label4)
        Me.grpTest.Controls.Add(Me.txtSampleInput)
        Me.grpTest.Controls.Add(Me.Label3)
        Me.grpTest.Location = New System.Drawing.Point(24, &HBC)
        Me.grpTest.Name = "grpTest"
        Me.grpTest.Size = New System.Drawing.Size(345, 183)
        Me.grpTest.TabIndex = 10
        Me.grpTest.TabStop = False
        Me.grpTest.Text = "Test Parameters"
        '
        'txtSampleOutput
        '
        Me.txtSampleOutput.AcceptsReturn = True
        Me.txtSampleOutput.BackColor = System.Drawing.Color.White
        Me.txtSampleOutput.Location = New System.Drawing.Point(20, &H74)
        Me.txtSampleOutput.Multiline = True
        Me.txtSampleOutput.Name = "txtSampleOutput"
        Me.txtSampleOutput.ReadOnly = True
        Me.txtSampleOutput.Size = New System.Drawing.Size(285, 40)
        Me.txtSampleOutput.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, &H64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Sample Output"
        '
        'txtSampleInput
        '
        Me.txtSampleInput.AcceptsReturn = True
        Me.txtSampleInput.Location = New System.Drawing.Point(20, &H2B)
        Me.txtSampleInput.Multiline = True
        Me.txtSampleInput.Name = "txtSampleInput"
        Me.txtSampleInput.Size = New System.Drawing.Size(285, 40)
        Me.txtSampleInput.TabIndex = 7
        Me.txtSampleInput.Text = "This is some sample input as entered by the user"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, &H1B)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Sample Text"
        '
        'radStringSpecific
        '
        Me.radStringSpecific.AutoSize = True
        Me.radStringSpecific.Location = New System.Drawing.Point(24, &H90)
        Me.radStringSpecific.Name = "radStringSpecific"
        Me.radStringSpecific.Size = New System.Drawing.Size(116, 17)
        Me.radStringSpecific.TabIndex = 9
        Me.radStringSpecific.Text = "This specific length"
        Me.radStringSpecific.UseVisualStyleBackColor = True
        '
        'radStringRemainder
        '
        Me.radStringRemainder.AutoSize = True
        Me.radStringRemainder.Checked = True
        Me.radStringRemainder.Location = New System.Drawing.Point(24, &H79)
        Me.radStringRemainder.Name = "radStringRemainder"
        Me.radStringRemainder.Size = New System.Drawing.Size(136, 17)
        Me.radStringRemainder.TabIndex = 8
        Me.radStringRemainder.TabStop = True
        Me.radStringRemainder.Text = "Remainder of the String"
        Me.radStringRemainder.UseVisualStyleBackColor = True
        '
        'txtLength
        '
        Me.txtLength.Enabled = False
        Me.txtLength.Location = New System.Drawing.Point(146, &H8F)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(116, 20)
        Me.txtLength.TabIndex = 7
        Me.txtLength.Text = "0"
        '
        'txtStartInteger
        '
        Me.txtStartInteger.Location = New System.Drawing.Point(26, &H56)
        Me.txtStartInteger.Name = "txtStartInteger"
        Me.txtStartInteger.Size = New System.Drawing.Size(116, 20)
        Me.txtStartInteger.TabIndex = 5
        Me.txtStartInteger.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, &H46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Start Character"
        '
        'cboVariableName
        '
        Me.cboVariableName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVariableName.ForeColor = System.Drawing.Color.Blue
        Me.cboVariableName.FormattingEnabled = True
        Me.cboVariableName.Location = New System.Drawing.Point(26, &H25)
        Me.cboVariableName.Name = "cboVariableName"
        Me.cboVariableName.Size = New System.Drawing.Size(290, 21)
        Me.cboVariableName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, &H15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Variable to Modify"
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(347, &H1D5)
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
        Me.btnCancel.Location = New System.Drawing.Point(266, &H1D5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(185, &H1D5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Take part of the Variable"
        Me.Header.Icon = 1
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = &HA0
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmVariableSubstringTask
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, &H1F3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.tabcOU)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmVariableSubstringTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Variable Substring Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabOUGeneral.ResumeLayout(False)
        Me.tabOUGeneral.PerformLayout()
        Me.grpTest.ResumeLayout(False)
        Me.grpTest.PerformLayout()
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
    Friend WithEvents cboVariableName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpTest As System.Windows.Forms.GroupBox
    Friend WithEvents txtSampleOutput As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSampleInput As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radStringSpecific As System.Windows.Forms.RadioButton
    Friend WithEvents radStringRemainder As System.Windows.Forms.RadioButton
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtStartInteger As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
