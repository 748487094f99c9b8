<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkingArea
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
        Me.FieldWithPicker1 = New FieldWithPicker()
        Me.SuspendLayout()
        '
        'FieldWithPicker1
        '
        Me.FieldWithPicker1.BackColor = System.Drawing.Color.Transparent
        Me.FieldWithPicker1.DisplayStyle = FieldWithPicker.FieldDisplayType.XIAStandard
        Me.FieldWithPicker1.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.FieldWithPicker1.Location = New System.Drawing.Point(24, 50)
        Me.FieldWithPicker1.MaximumSize = New System.Drawing.Size(350, 40)
        Me.FieldWithPicker1.MinimumSize = New System.Drawing.Size(350, 40)
        Me.FieldWithPicker1.Name = "FieldWithPicker1"
        Me.FieldWithPicker1.ShowHiddenVariables = True
        Me.FieldWithPicker1.ShowSystemVariables = True
        Me.FieldWithPicker1.ShowUserVariables = True
        Me.FieldWithPicker1.Size = New System.Drawing.Size(350, 40)
        Me.FieldWithPicker1.TabIndex = 0
        Me.FieldWithPicker1.Title = ""
        Me.FieldWithPicker1.ValidationString = ""
        '
        'WorkingArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 266)
        Me.Controls.Add(Me.FieldWithPicker1)
        Me.Name = "WorkingArea"
        Me.Text = "WorkingArea"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FieldWithPicker1 As ClientTools.FieldWithPicker
End Class
