<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomADAttibute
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomADAttibute))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtAttributeValue = New FieldWithPicker()
        Me.txtAttributeName = New FieldWithPicker()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(206, 115)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(69, 22)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(281, 115)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 22)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtAttributeValue
        '
        Me.txtAttributeValue.BackColor = System.Drawing.Color.Transparent
        Me.txtAttributeValue.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtAttributeValue.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtAttributeValue.Location = New System.Drawing.Point(13, 53)
        Me.txtAttributeValue.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtAttributeValue.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtAttributeValue.Name = "txtAttributeValue"
        Me.txtAttributeValue.ShowFieldSetAction = True
        Me.txtAttributeValue.ShowHiddenVariables = True
        Me.txtAttributeValue.ShowSystemVariables = True
        Me.txtAttributeValue.ShowUserVariables = True
        Me.txtAttributeValue.ShowVariableButton = True
        Me.txtAttributeValue.Size = New System.Drawing.Size(350, 40)
        Me.txtAttributeValue.TabIndex = 1
        Me.txtAttributeValue.Title = "Attribute Value"
        Me.txtAttributeValue.ValidationString = ""
        '
        'txtAttributeName
        '
        Me.txtAttributeName.BackColor = System.Drawing.Color.Transparent
        Me.txtAttributeName.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtAttributeName.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtAttributeName.Location = New System.Drawing.Point(13, 9)
        Me.txtAttributeName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtAttributeName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtAttributeName.Name = "txtAttributeName"
        Me.txtAttributeName.ShowFieldSetAction = False
        Me.txtAttributeName.ShowHiddenVariables = True
        Me.txtAttributeName.ShowSystemVariables = True
        Me.txtAttributeName.ShowUserVariables = True
        Me.txtAttributeName.ShowVariableButton = True
        Me.txtAttributeName.Size = New System.Drawing.Size(350, 38)
        Me.txtAttributeName.TabIndex = 0
        Me.txtAttributeName.Title = "Attribute Name"
        Me.txtAttributeName.ValidationString = ""
        '
        'CustomADAttibute
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(362, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtAttributeValue)
        Me.Controls.Add(Me.txtAttributeName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomADAttibute"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Custom Active Directory Attribute"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtAttributeName As FieldWithPicker
    Friend WithEvents txtAttributeValue As FieldWithPicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
