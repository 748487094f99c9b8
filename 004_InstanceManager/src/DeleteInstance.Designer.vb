<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteInstance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeleteInstance))
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancelWizard = New System.Windows.Forms.Button
        Me.oFolderDlg = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lvConfigurationSummary = New System.Windows.Forms.ListView
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.colStatus = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblInstanceName = New System.Windows.Forms.Label
        Me.chkRemoveData = New System.Windows.Forms.CheckBox
        Me.chkRemoveApplicationPool = New System.Windows.Forms.CheckBox
        Me.chkRemoveSPN = New System.Windows.Forms.CheckBox
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(-6, -5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(549, 58)
        Me.Panel4.TabIndex = 56
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(69, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Allows you to remove an existing XIA Instance"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(69, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(171, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Remove XIA Server Instance"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(19, 10)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 45
        Me.PictureBox4.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(460, 16)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "Next >>"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Enabled = False
        Me.btnBack.Location = New System.Drawing.Point(379, 16)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 5
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancelWizard
        '
        Me.btnCancelWizard.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelWizard.Location = New System.Drawing.Point(27, 16)
        Me.btnCancelWizard.Name = "btnCancelWizard"
        Me.btnCancelWizard.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelWizard.TabIndex = 6
        Me.btnCancelWizard.Text = "Close"
        Me.btnCancelWizard.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.btnOK)
        Me.GroupBox2.Controls.Add(Me.btnBack)
        Me.GroupBox2.Controls.Add(Me.btnCancelWizard)
        Me.GroupBox2.Location = New System.Drawing.Point(-13, 329)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(552, 49)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        '
        'lvConfigurationSummary
        '
        Me.lvConfigurationSummary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem, Me.colStatus})
        Me.lvConfigurationSummary.FullRowSelect = True
        Me.lvConfigurationSummary.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvConfigurationSummary.Location = New System.Drawing.Point(14, 81)
        Me.lvConfigurationSummary.Name = "lvConfigurationSummary"
        Me.lvConfigurationSummary.Size = New System.Drawing.Size(500, 155)
        Me.lvConfigurationSummary.TabIndex = 70
        Me.lvConfigurationSummary.UseCompatibleStateImageBehavior = False
        Me.lvConfigurationSummary.View = System.Windows.Forms.View.Details
        '
        'colItem
        '
        Me.colItem.Text = "Item"
        Me.colItem.Width = 232
        '
        'colStatus
        '
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 261
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Remove Instance:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(294, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 13)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Please click Next to begin the removal process"
        '
        'lblInstanceName
        '
        Me.lblInstanceName.AutoSize = True
        Me.lblInstanceName.Location = New System.Drawing.Point(112, 65)
        Me.lblInstanceName.Name = "lblInstanceName"
        Me.lblInstanceName.Size = New System.Drawing.Size(87, 13)
        Me.lblInstanceName.TabIndex = 73
        Me.lblInstanceName.Text = "{Instance Name}"
        '
        'chkRemoveData
        '
        Me.chkRemoveData.AutoSize = True
        Me.chkRemoveData.Checked = True
        Me.chkRemoveData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveData.Location = New System.Drawing.Point(15, 252)
        Me.chkRemoveData.Name = "chkRemoveData"
        Me.chkRemoveData.Size = New System.Drawing.Size(229, 17)
        Me.chkRemoveData.TabIndex = 74
        Me.chkRemoveData.Text = "Remove application data and configuration"
        Me.chkRemoveData.UseVisualStyleBackColor = True
        '
        'chkRemoveApplicationPool
        '
        Me.chkRemoveApplicationPool.AutoSize = True
        Me.chkRemoveApplicationPool.Checked = True
        Me.chkRemoveApplicationPool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveApplicationPool.Location = New System.Drawing.Point(14, 275)
        Me.chkRemoveApplicationPool.Name = "chkRemoveApplicationPool"
        Me.chkRemoveApplicationPool.Size = New System.Drawing.Size(145, 17)
        Me.chkRemoveApplicationPool.TabIndex = 75
        Me.chkRemoveApplicationPool.Text = "Remove Application Pool"
        Me.chkRemoveApplicationPool.UseVisualStyleBackColor = True
        '
        'chkRemoveSPN
        '
        Me.chkRemoveSPN.AutoSize = True
        Me.chkRemoveSPN.Checked = True
        Me.chkRemoveSPN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemoveSPN.Location = New System.Drawing.Point(15, 298)
        Me.chkRemoveSPN.Name = "chkRemoveSPN"
        Me.chkRemoveSPN.Size = New System.Drawing.Size(150, 17)
        Me.chkRemoveSPN.TabIndex = 76
        Me.chkRemoveSPN.Text = "Remove SPN Registration"
        Me.chkRemoveSPN.UseVisualStyleBackColor = True
        '
        'DeleteInstance
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancelWizard
        Me.ClientSize = New System.Drawing.Size(534, 375)
        Me.Controls.Add(Me.chkRemoveSPN)
        Me.Controls.Add(Me.chkRemoveApplicationPool)
        Me.Controls.Add(Me.chkRemoveData)
        Me.Controls.Add(Me.lblInstanceName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvConfigurationSummary)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "DeleteInstance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instance Configuration"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancelWizard As System.Windows.Forms.Button
    Friend WithEvents oFolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lvConfigurationSummary As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblInstanceName As System.Windows.Forms.Label
    Friend WithEvents chkRemoveData As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveApplicationPool As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveSPN As System.Windows.Forms.CheckBox
End Class
