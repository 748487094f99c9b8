<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlugInTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlugInTask))
        Me.tabcOU = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.tabOUGeneral = New System.Windows.Forms.TabPage
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.txtPlugInName = New ClientTools.FieldWithPicker
        Me.Header = New ClientTools.TabHeader
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabOUGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcOU
        '
        Me.tabcOU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'tabOUGeneral
        '
        Me.tabOUGeneral.Controls.Add(Me.txtPlugInName)
        Me.tabOUGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabOUGeneral.Name = "tabOUGeneral"
        Me.tabOUGeneral.Size = New System.Drawing.Size(409, 404)
        Me.tabOUGeneral.TabIndex = 2
        Me.tabOUGeneral.Text = "General Settings"
        Me.tabOUGeneral.UseVisualStyleBackColor = True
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
        'txtPlugInName
        '
        Me.txtPlugInName.BackColor = System.Drawing.Color.Transparent
        Me.txtPlugInName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtPlugInName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtPlugInName.Location = New System.Drawing.Point(26, 20)
        Me.txtPlugInName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtPlugInName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtPlugInName.Name = "txtPlugInName"
        Me.txtPlugInName.ShowFieldSetAction = False
        Me.txtPlugInName.ShowHiddenVariables = True
        Me.txtPlugInName.ShowSystemVariables = True
        Me.txtPlugInName.ShowUserVariables = True
        Me.txtPlugInName.ShowVariableButton = True
        Me.txtPlugInName.Size = New System.Drawing.Size(350, 38)
        Me.txtPlugInName.TabIndex = 0
        Me.txtPlugInName.Title = "PlugIn Name"
        Me.txtPlugInName.ValidationString = ""
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Execute a XIA PlugIn"
        Me.Header.Icon = CType(14, Short)
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 210
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmPlugInTask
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
        Me.Name = "frmPlugInTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: XIA PlugIn Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabOUGeneral.ResumeLayout(False)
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
    Friend WithEvents txtPlugInName As ClientTools.FieldWithPicker
End Class
