<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountName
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtUPNLogonName = New ClientTools.FieldWithPicker
        Me.txtLogonName = New ClientTools.FieldWithPicker
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(276, 137)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(195, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtUPNLogonName
        '
        Me.txtUPNLogonName.BackColor = System.Drawing.Color.Transparent
        Me.txtUPNLogonName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtUPNLogonName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtUPNLogonName.Location = New System.Drawing.Point(12, 70)
        Me.txtUPNLogonName.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtUPNLogonName.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtUPNLogonName.Name = "txtUPNLogonName"
        Me.txtUPNLogonName.ShowFieldSetAction = True
        Me.txtUPNLogonName.ShowHiddenVariables = True
        Me.txtUPNLogonName.ShowSystemVariables = True
        Me.txtUPNLogonName.ShowUserVariables = True
        Me.txtUPNLogonName.ShowVariableButton = True
        Me.txtUPNLogonName.Size = New System.Drawing.Size(350, 40)
        Me.txtUPNLogonName.TabIndex = 1
        Me.txtUPNLogonName.Title = "User UPN Logon Name"
        Me.txtUPNLogonName.ValidationString = ""
        '
        'txtLogonName
        '
        Me.txtLogonName.BackColor = System.Drawing.Color.Transparent
        Me.txtLogonName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtLogonName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtLogonName.Location = New System.Drawing.Point(12, 12)
        Me.txtLogonName.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtLogonName.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtLogonName.Name = "txtLogonName"
        Me.txtLogonName.ShowFieldSetAction = False
        Me.txtLogonName.ShowHiddenVariables = True
        Me.txtLogonName.ShowSystemVariables = True
        Me.txtLogonName.ShowUserVariables = True
        Me.txtLogonName.ShowVariableButton = True
        Me.txtLogonName.Size = New System.Drawing.Size(350, 40)
        Me.txtLogonName.TabIndex = 0
        Me.txtLogonName.Title = "Account Name"
        Me.txtLogonName.ValidationString = ""
        '
        'frmAccountName
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(361, 172)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtUPNLogonName)
        Me.Controls.Add(Me.txtLogonName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccountName"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Account Name"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLogonName As ClientTools.FieldWithPicker
    Friend WithEvents txtUPNLogonName As ClientTools.FieldWithPicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
