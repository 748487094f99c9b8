<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutomationTaskCommon
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutomationTaskCommon))
        Me.chkTaskEnabled = New System.Windows.Forms.CheckBox()
        Me.cboTaskFailureAction = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.txtTaskAdminNotes = New ClientTools.FieldWithPicker()
        Me.txtTaskName = New ClientTools.FieldWithPicker()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkTaskEnabled
        '
        Me.chkTaskEnabled.AutoSize = True
        Me.chkTaskEnabled.Location = New System.Drawing.Point(17, 66)
        Me.chkTaskEnabled.Name = "chkTaskEnabled"
        Me.chkTaskEnabled.Size = New System.Drawing.Size(92, 17)
        Me.chkTaskEnabled.TabIndex = 1
        Me.chkTaskEnabled.Text = "Task Enabled"
        Me.chkTaskEnabled.UseVisualStyleBackColor = True
        '
        'cboTaskFailureAction
        '
        Me.cboTaskFailureAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTaskFailureAction.FormattingEnabled = True
        Me.cboTaskFailureAction.Location = New System.Drawing.Point(17, 222)
        Me.cboTaskFailureAction.Name = "cboTaskFailureAction"
        Me.cboTaskFailureAction.Size = New System.Drawing.Size(228, 21)
        Me.cboTaskFailureAction.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "Task Failure Action"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(18, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox4.TabIndex = 108
        Me.PictureBox4.TabStop = False
        '
        'txtTaskAdminNotes
        '
        Me.txtTaskAdminNotes.BackColor = System.Drawing.Color.Transparent
        Me.txtTaskAdminNotes.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtTaskAdminNotes.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLine
        Me.txtTaskAdminNotes.Location = New System.Drawing.Point(17, 101)
        Me.txtTaskAdminNotes.MaximumSize = New System.Drawing.Size(350, 82)
        Me.txtTaskAdminNotes.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtTaskAdminNotes.Name = "txtTaskAdminNotes"
        Me.txtTaskAdminNotes.ShowFieldSetAction = False
        Me.txtTaskAdminNotes.ShowHiddenVariables = True
        Me.txtTaskAdminNotes.ShowSystemVariables = True
        Me.txtTaskAdminNotes.ShowUserVariables = True
        Me.txtTaskAdminNotes.ShowVariableButton = False
        Me.txtTaskAdminNotes.Size = New System.Drawing.Size(350, 82)
        Me.txtTaskAdminNotes.TabIndex = 2
        Me.txtTaskAdminNotes.Title = "Description"
        Me.txtTaskAdminNotes.ValidationString = ""
        '
        'txtTaskName
        '
        Me.txtTaskName.BackColor = System.Drawing.Color.Transparent
        Me.txtTaskName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtTaskName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtTaskName.Location = New System.Drawing.Point(17, 10)
        Me.txtTaskName.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtTaskName.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.ShowFieldSetAction = False
        Me.txtTaskName.ShowHiddenVariables = True
        Me.txtTaskName.ShowSystemVariables = True
        Me.txtTaskName.ShowUserVariables = True
        Me.txtTaskName.ShowVariableButton = False
        Me.txtTaskName.Size = New System.Drawing.Size(350, 40)
        Me.txtTaskName.TabIndex = 0
        Me.txtTaskName.Title = "       Task Name"
        Me.txtTaskName.ValidationString = ""
        '
        'AutomationTaskCommon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtTaskAdminNotes)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboTaskFailureAction)
        Me.Controls.Add(Me.chkTaskEnabled)
        Me.Controls.Add(Me.txtTaskName)
        Me.Name = "AutomationTaskCommon"
        Me.Size = New System.Drawing.Size(401, 275)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkTaskEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents cboTaskFailureAction As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtTaskAdminNotes As ClientTools.FieldWithPicker
    Friend WithEvents txtTaskName As ClientTools.FieldWithPicker

End Class
