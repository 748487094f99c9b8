<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailTask))
        Me.tabcOU = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.tabEXESettings = New System.Windows.Forms.TabPage
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.txtMessageBody = New ClientTools.FieldWithPicker
        Me.txtSubject = New ClientTools.FieldWithPicker
        Me.txtMailBCC = New ClientTools.FieldWithPicker
        Me.txtMailCC = New ClientTools.FieldWithPicker
        Me.txtMailTo = New ClientTools.FieldWithPicker
        Me.Header = New ClientTools.TabHeader
        Me.tabcOU.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabEXESettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabcOU
        '
        Me.tabcOU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'tabEXESettings
        '
        Me.tabEXESettings.Controls.Add(Me.txtMessageBody)
        Me.tabEXESettings.Controls.Add(Me.txtSubject)
        Me.tabEXESettings.Controls.Add(Me.txtMailBCC)
        Me.tabEXESettings.Controls.Add(Me.txtMailCC)
        Me.tabEXESettings.Controls.Add(Me.txtMailTo)
        Me.tabEXESettings.Location = New System.Drawing.Point(4, 22)
        Me.tabEXESettings.Name = "tabEXESettings"
        Me.tabEXESettings.Size = New System.Drawing.Size(409, 404)
        Me.tabEXESettings.TabIndex = 2
        Me.tabEXESettings.Text = "General Settings"
        Me.tabEXESettings.UseVisualStyleBackColor = True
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
        'txtMessageBody
        '
        Me.txtMessageBody.BackColor = System.Drawing.Color.Transparent
        Me.txtMessageBody.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtMessageBody.ShowVariableButton = True
        Me.txtMessageBody.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLine
        Me.txtMessageBody.Location = New System.Drawing.Point(22, 267)
        Me.txtMessageBody.MaximumSize = New System.Drawing.Size(350, 82)
        Me.txtMessageBody.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtMessageBody.Name = "txtMessageBody"
        Me.txtMessageBody.ShowFieldSetAction = False
        Me.txtMessageBody.ShowHiddenVariables = True
        Me.txtMessageBody.ShowSystemVariables = True
        Me.txtMessageBody.ShowUserVariables = True
        Me.txtMessageBody.Size = New System.Drawing.Size(350, 82)
        Me.txtMessageBody.TabIndex = 9
        Me.txtMessageBody.Title = "Message Body:"
        Me.txtMessageBody.ValidationString = ""
        '
        'txtSubject
        '
        Me.txtSubject.BackColor = System.Drawing.Color.Transparent
        Me.txtSubject.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtSubject.ShowVariableButton = True
        Me.txtSubject.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtSubject.Location = New System.Drawing.Point(22, 196)
        Me.txtSubject.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtSubject.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.ShowFieldSetAction = False
        Me.txtSubject.ShowHiddenVariables = True
        Me.txtSubject.ShowSystemVariables = True
        Me.txtSubject.ShowUserVariables = True
        Me.txtSubject.Size = New System.Drawing.Size(350, 40)
        Me.txtSubject.TabIndex = 8
        Me.txtSubject.Title = "Mail Subject:"
        Me.txtSubject.ValidationString = ""
        '
        'txtMailBCC
        '
        Me.txtMailBCC.BackColor = System.Drawing.Color.Transparent
        Me.txtMailBCC.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtMailBCC.ShowVariableButton = True
        Me.txtMailBCC.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtMailBCC.Location = New System.Drawing.Point(22, 140)
        Me.txtMailBCC.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtMailBCC.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtMailBCC.Name = "txtMailBCC"
        Me.txtMailBCC.ShowFieldSetAction = False
        Me.txtMailBCC.ShowHiddenVariables = True
        Me.txtMailBCC.ShowSystemVariables = True
        Me.txtMailBCC.ShowUserVariables = True
        Me.txtMailBCC.Size = New System.Drawing.Size(350, 40)
        Me.txtMailBCC.TabIndex = 7
        Me.txtMailBCC.Title = "Mail BCC:"
        Me.txtMailBCC.ValidationString = ""
        '
        'txtMailCC
        '
        Me.txtMailCC.BackColor = System.Drawing.Color.Transparent
        Me.txtMailCC.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtMailCC.ShowVariableButton = True
        Me.txtMailCC.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtMailCC.Location = New System.Drawing.Point(22, 83)
        Me.txtMailCC.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtMailCC.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtMailCC.Name = "txtMailCC"
        Me.txtMailCC.ShowFieldSetAction = False
        Me.txtMailCC.ShowHiddenVariables = True
        Me.txtMailCC.ShowSystemVariables = True
        Me.txtMailCC.ShowUserVariables = True
        Me.txtMailCC.Size = New System.Drawing.Size(350, 38)
        Me.txtMailCC.TabIndex = 6
        Me.txtMailCC.Title = "Mail CC:"
        Me.txtMailCC.ValidationString = ""
        '
        'txtMailTo
        '
        Me.txtMailTo.BackColor = System.Drawing.Color.Transparent
        Me.txtMailTo.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtMailTo.ShowVariableButton = True
        Me.txtMailTo.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtMailTo.Location = New System.Drawing.Point(22, 26)
        Me.txtMailTo.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtMailTo.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtMailTo.Name = "txtMailTo"
        Me.txtMailTo.ShowFieldSetAction = False
        Me.txtMailTo.ShowHiddenVariables = True
        Me.txtMailTo.ShowSystemVariables = True
        Me.txtMailTo.ShowUserVariables = True
        Me.txtMailTo.Size = New System.Drawing.Size(350, 38)
        Me.txtMailTo.TabIndex = 5
        Me.txtMailTo.Title = "Mail To:"
        Me.txtMailTo.ValidationString = ""
        '
        'Header
        '
        Me.Header.BackColor = System.Drawing.Color.Transparent
        Me.Header.HeaderText = "Send an Email"
        Me.Header.Icon = 10
        Me.Header.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Header.LineOffset = 90
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(446, 39)
        Me.Header.TabIndex = 100
        '
        'frmEmailTask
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
        Me.Name = "frmEmailTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Email Task"
        Me.tabcOU.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabEXESettings.ResumeLayout(False)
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
    Friend WithEvents txtMessageBody As ClientTools.FieldWithPicker
    Friend WithEvents txtSubject As ClientTools.FieldWithPicker
    Friend WithEvents txtMailBCC As ClientTools.FieldWithPicker
    Friend WithEvents txtMailCC As ClientTools.FieldWithPicker
    Friend WithEvents txtMailTo As ClientTools.FieldWithPicker
End Class
