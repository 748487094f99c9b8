<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirectoryMoveTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDirectoryMoveTask))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New AutomationTaskCommon
        Me.tabDirectoryLocation = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radMoveDirectory = New System.Windows.Forms.RadioButton
        Me.radCopyDirectory = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDestinationDirectoryPath = New FieldWithPicker
        Me.txtDestinationFileServer = New FieldWithPicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSourceDirectoryPath = New FieldWithPicker
        Me.chkOverwriteExisting = New System.Windows.Forms.CheckBox
        Me.txtSourceFileServer = New FieldWithPicker
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Header = New TabHeader
        Me.TabControl1.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabDirectoryLocation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTaskOptions)
        Me.TabControl1.Controls.Add(Me.tabDirectoryLocation)
        Me.TabControl1.Location = New System.Drawing.Point(8, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(417, 430)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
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
        'tabDirectoryLocation
        '
        Me.tabDirectoryLocation.Controls.Add(Me.GroupBox1)
        Me.tabDirectoryLocation.Controls.Add(Me.Label2)
        Me.tabDirectoryLocation.Controls.Add(Me.txtDestinationDirectoryPath)
        Me.tabDirectoryLocation.Controls.Add(Me.txtDestinationFileServer)
        Me.tabDirectoryLocation.Controls.Add(Me.Label1)
        Me.tabDirectoryLocation.Controls.Add(Me.txtSourceDirectoryPath)
        Me.tabDirectoryLocation.Controls.Add(Me.chkOverwriteExisting)
        Me.tabDirectoryLocation.Controls.Add(Me.txtSourceFileServer)
        Me.tabDirectoryLocation.Location = New System.Drawing.Point(4, 22)
        Me.tabDirectoryLocation.Name = "tabDirectoryLocation"
        Me.tabDirectoryLocation.Size = New System.Drawing.Size(409, 404)
        Me.tabDirectoryLocation.TabIndex = 2
        Me.tabDirectoryLocation.Text = "Directory Source and Destination"
        Me.tabDirectoryLocation.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radMoveDirectory)
        Me.GroupBox1.Controls.Add(Me.radCopyDirectory)
        Me.GroupBox1.Location = New System.Drawing.Point(35, 258)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 96)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action"
        '
        'radMoveDirectory
        '
        Me.radMoveDirectory.AutoSize = True
        Me.radMoveDirectory.Location = New System.Drawing.Point(23, 56)
        Me.radMoveDirectory.Name = "radMoveDirectory"
        Me.radMoveDirectory.Size = New System.Drawing.Size(97, 17)
        Me.radMoveDirectory.TabIndex = 1
        Me.radMoveDirectory.Text = "Move Directory"
        Me.radMoveDirectory.UseVisualStyleBackColor = True
        '
        'radCopyDirectory
        '
        Me.radCopyDirectory.AutoSize = True
        Me.radCopyDirectory.Checked = True
        Me.radCopyDirectory.Location = New System.Drawing.Point(23, 29)
        Me.radCopyDirectory.Name = "radCopyDirectory"
        Me.radCopyDirectory.Size = New System.Drawing.Size(94, 17)
        Me.radCopyDirectory.TabIndex = 0
        Me.radCopyDirectory.TabStop = True
        Me.radCopyDirectory.Text = "Copy Directory"
        Me.radCopyDirectory.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Directory Destination"
        '
        'txtDestinationDirectoryPath
        '
        Me.txtDestinationDirectoryPath.BackColor = System.Drawing.Color.Transparent
        Me.txtDestinationDirectoryPath.DisplayStyle = FieldWithPicker.FieldDisplayType.XIANew
        Me.txtDestinationDirectoryPath.ShowVariableButton = True
        Me.txtDestinationDirectoryPath.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtDestinationDirectoryPath.Location = New System.Drawing.Point(35, 208)
        Me.txtDestinationDirectoryPath.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtDestinationDirectoryPath.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtDestinationDirectoryPath.Name = "txtDestinationDirectoryPath"
        Me.txtDestinationDirectoryPath.ShowFieldSetAction = False
        Me.txtDestinationDirectoryPath.ShowHiddenVariables = True
        Me.txtDestinationDirectoryPath.ShowSystemVariables = True
        Me.txtDestinationDirectoryPath.ShowUserVariables = True
        Me.txtDestinationDirectoryPath.Size = New System.Drawing.Size(350, 38)
        Me.txtDestinationDirectoryPath.TabIndex = 3
        Me.txtDestinationDirectoryPath.Title = "Destination Directory Path"
        Me.txtDestinationDirectoryPath.ValidationString = ""
        '
        'txtDestinationFileServer
        '
        Me.txtDestinationFileServer.BackColor = System.Drawing.Color.Transparent
        Me.txtDestinationFileServer.DisplayStyle = FieldWithPicker.FieldDisplayType.XIANew
        Me.txtDestinationFileServer.ShowVariableButton = True
        Me.txtDestinationFileServer.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtDestinationFileServer.Location = New System.Drawing.Point(35, 164)
        Me.txtDestinationFileServer.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtDestinationFileServer.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtDestinationFileServer.Name = "txtDestinationFileServer"
        Me.txtDestinationFileServer.ShowFieldSetAction = False
        Me.txtDestinationFileServer.ShowHiddenVariables = True
        Me.txtDestinationFileServer.ShowSystemVariables = True
        Me.txtDestinationFileServer.ShowUserVariables = True
        Me.txtDestinationFileServer.Size = New System.Drawing.Size(350, 38)
        Me.txtDestinationFileServer.TabIndex = 2
        Me.txtDestinationFileServer.Title = "Destination File Server"
        Me.txtDestinationFileServer.ValidationString = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Directory Source"
        '
        'txtSourceDirectoryPath
        '
        Me.txtSourceDirectoryPath.BackColor = System.Drawing.Color.Transparent
        Me.txtSourceDirectoryPath.DisplayStyle = FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSourceDirectoryPath.ShowVariableButton = True
        Me.txtSourceDirectoryPath.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtSourceDirectoryPath.Location = New System.Drawing.Point(35, 84)
        Me.txtSourceDirectoryPath.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtSourceDirectoryPath.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtSourceDirectoryPath.Name = "txtSourceDirectoryPath"
        Me.txtSourceDirectoryPath.ShowFieldSetAction = False
        Me.txtSourceDirectoryPath.ShowHiddenVariables = True
        Me.txtSourceDirectoryPath.ShowSystemVariables = True
        Me.txtSourceDirectoryPath.ShowUserVariables = True
        Me.txtSourceDirectoryPath.Size = New System.Drawing.Size(350, 38)
        Me.txtSourceDirectoryPath.TabIndex = 1
        Me.txtSourceDirectoryPath.Title = "Source Directory Path"
        Me.txtSourceDirectoryPath.ValidationString = ""
        '
        'chkOverwriteExisting
        '
        Me.chkOverwriteExisting.AutoSize = True
        Me.chkOverwriteExisting.Location = New System.Drawing.Point(35, 369)
        Me.chkOverwriteExisting.Name = "chkOverwriteExisting"
        Me.chkOverwriteExisting.Size = New System.Drawing.Size(155, 17)
        Me.chkOverwriteExisting.TabIndex = 5
        Me.chkOverwriteExisting.Text = "Overwrite Existing Directory"
        Me.chkOverwriteExisting.UseVisualStyleBackColor = True
        '
        'txtSourceFileServer
        '
        Me.txtSourceFileServer.BackColor = System.Drawing.Color.Transparent
        Me.txtSourceFileServer.DisplayStyle = FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSourceFileServer.ShowVariableButton = True
        Me.txtSourceFileServer.FieldType = FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtSourceFileServer.Location = New System.Drawing.Point(35, 40)
        Me.txtSourceFileServer.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtSourceFileServer.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtSourceFileServer.Name = "txtSourceFileServer"
        Me.txtSourceFileServer.ShowFieldSetAction = False
        Me.txtSourceFileServer.ShowHiddenVariables = True
        Me.txtSourceFileServer.ShowSystemVariables = True
        Me.txtSourceFileServer.ShowUserVariables = True
        Me.txtSourceFileServer.Size = New System.Drawing.Size(350, 38)
        Me.txtSourceFileServer.TabIndex = 0
        Me.txtSourceFileServer.Title = "Source File Server"
        Me.txtSourceFileServer.ValidationString = ""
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
        Me.Header.HeaderText = "Copy or Move a Directory"
        Me.Header.Icon = 13
        Me.Header.LineOffset = 150
        Me.Header.Location = New System.Drawing.Point(-3, -3)
        Me.Header.Name = "Header"
        Me.Header.Size = New System.Drawing.Size(443, 39)
        Me.Header.TabIndex = 100
        '
        'frmDirectoryMoveTask
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(432, 499)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Header)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDirectoryMoveTask"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Directory Move Task"
        Me.TabControl1.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabDirectoryLocation.ResumeLayout(False)
        Me.tabDirectoryLocation.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Header As TabHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As AutomationTaskCommon
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabDirectoryLocation As System.Windows.Forms.TabPage
    Friend WithEvents txtSourceDirectoryPath As FieldWithPicker
    Friend WithEvents chkOverwriteExisting As System.Windows.Forms.CheckBox
    Friend WithEvents txtSourceFileServer As FieldWithPicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDestinationDirectoryPath As FieldWithPicker
    Friend WithEvents txtDestinationFileServer As FieldWithPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radMoveDirectory As System.Windows.Forms.RadioButton
    Friend WithEvents radCopyDirectory As System.Windows.Forms.RadioButton
End Class
