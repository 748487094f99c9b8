<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailboxEnable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailboxEnable))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabTaskOptions = New System.Windows.Forms.TabPage
        Me.AutomationTaskCommon = New ClientTools.AutomationTaskCommon
        Me.tabMailboxInformation = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtExchangeAccountName = New ClientTools.FieldWithPicker
        Me.tabExchangeConfiguration = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboExchangeMode = New System.Windows.Forms.ComboBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.txtExchangeMailboxStore = New ClientTools.FieldWithPicker
        Me.txtExchangeStorageGroup = New ClientTools.FieldWithPicker
        Me.txtExchangeServer = New ClientTools.FieldWithPicker
        Me.txtExchangeAdminGroup = New ClientTools.FieldWithPicker
        Me.txtExchangeOrganisation = New ClientTools.FieldWithPicker
        Me.txtADDomain = New ClientTools.FieldWithPicker
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.HeaderExchange = New ClientTools.TabHeader
        Me.TabControl1.SuspendLayout()
        Me.tabTaskOptions.SuspendLayout()
        Me.tabMailboxInformation.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExchangeConfiguration.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabTaskOptions)
        Me.TabControl1.Controls.Add(Me.tabMailboxInformation)
        Me.TabControl1.Controls.Add(Me.tabExchangeConfiguration)
        Me.TabControl1.Location = New System.Drawing.Point(8, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(438, 439)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'tabTaskOptions
        '
        Me.tabTaskOptions.Controls.Add(Me.AutomationTaskCommon)
        Me.tabTaskOptions.Location = New System.Drawing.Point(4, 22)
        Me.tabTaskOptions.Name = "tabTaskOptions"
        Me.tabTaskOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTaskOptions.Size = New System.Drawing.Size(430, 413)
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
        'tabMailboxInformation
        '
        Me.tabMailboxInformation.Controls.Add(Me.PictureBox1)
        Me.tabMailboxInformation.Controls.Add(Me.txtExchangeAccountName)
        Me.tabMailboxInformation.Location = New System.Drawing.Point(4, 22)
        Me.tabMailboxInformation.Name = "tabMailboxInformation"
        Me.tabMailboxInformation.Size = New System.Drawing.Size(430, 413)
        Me.tabMailboxInformation.TabIndex = 2
        Me.tabMailboxInformation.Text = "Mailbox Information"
        Me.tabMailboxInformation.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 44)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'txtExchangeAccountName
        '
        Me.txtExchangeAccountName.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeAccountName.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeAccountName.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeAccountName.Location = New System.Drawing.Point(37, 28)
        Me.txtExchangeAccountName.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtExchangeAccountName.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtExchangeAccountName.Name = "txtExchangeAccountName"
        Me.txtExchangeAccountName.ShowFieldSetAction = False
        Me.txtExchangeAccountName.ShowHiddenVariables = True
        Me.txtExchangeAccountName.ShowSystemVariables = True
        Me.txtExchangeAccountName.ShowUserVariables = True
        Me.txtExchangeAccountName.ShowVariableButton = True
        Me.txtExchangeAccountName.Size = New System.Drawing.Size(350, 38)
        Me.txtExchangeAccountName.TabIndex = 104
        Me.txtExchangeAccountName.Title = "Account to Mailbox Enable"
        Me.txtExchangeAccountName.ValidationString = ""
        '
        'tabExchangeConfiguration
        '
        Me.tabExchangeConfiguration.Controls.Add(Me.Label3)
        Me.tabExchangeConfiguration.Controls.Add(Me.cboExchangeMode)
        Me.tabExchangeConfiguration.Controls.Add(Me.PictureBox4)
        Me.tabExchangeConfiguration.Controls.Add(Me.PictureBox5)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtExchangeMailboxStore)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtExchangeStorageGroup)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtExchangeServer)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtExchangeAdminGroup)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtExchangeOrganisation)
        Me.tabExchangeConfiguration.Controls.Add(Me.txtADDomain)
        Me.tabExchangeConfiguration.Location = New System.Drawing.Point(4, 22)
        Me.tabExchangeConfiguration.Name = "tabExchangeConfiguration"
        Me.tabExchangeConfiguration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExchangeConfiguration.Size = New System.Drawing.Size(430, 413)
        Me.tabExchangeConfiguration.TabIndex = 1
        Me.tabExchangeConfiguration.Text = "Exchange Configuration"
        Me.tabExchangeConfiguration.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "Exchange Version"
        '
        'cboExchangeMode
        '
        Me.cboExchangeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExchangeMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExchangeMode.FormattingEnabled = True
        Me.cboExchangeMode.Items.AddRange(New Object() {"Exchange 2000", "Exchange 2003", "Exchange 2007", "Exchange 2010"})
        Me.cboExchangeMode.Location = New System.Drawing.Point(42, 156)
        Me.cboExchangeMode.Name = "cboExchangeMode"
        Me.cboExchangeMode.Size = New System.Drawing.Size(177, 21)
        Me.cboExchangeMode.TabIndex = 2
        Me.cboExchangeMode.Tag = "CHANGEPASSWORD"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(17, 39)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(17, 21)
        Me.PictureBox4.TabIndex = 101
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(19, 96)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(17, 17)
        Me.PictureBox5.TabIndex = 102
        Me.PictureBox5.TabStop = False
        '
        'txtExchangeMailboxStore
        '
        Me.txtExchangeMailboxStore.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeMailboxStore.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeMailboxStore.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeMailboxStore.Location = New System.Drawing.Point(42, 338)
        Me.txtExchangeMailboxStore.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeMailboxStore.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeMailboxStore.Name = "txtExchangeMailboxStore"
        Me.txtExchangeMailboxStore.ShowFieldSetAction = False
        Me.txtExchangeMailboxStore.ShowHiddenVariables = True
        Me.txtExchangeMailboxStore.ShowSystemVariables = True
        Me.txtExchangeMailboxStore.ShowUserVariables = True
        Me.txtExchangeMailboxStore.ShowVariableButton = True
        Me.txtExchangeMailboxStore.Size = New System.Drawing.Size(350, 40)
        Me.txtExchangeMailboxStore.TabIndex = 6
        Me.txtExchangeMailboxStore.Title = "Exchange Mailbox Store"
        Me.txtExchangeMailboxStore.ValidationString = ""
        '
        'txtExchangeStorageGroup
        '
        Me.txtExchangeStorageGroup.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeStorageGroup.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeStorageGroup.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeStorageGroup.Location = New System.Drawing.Point(42, 292)
        Me.txtExchangeStorageGroup.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeStorageGroup.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeStorageGroup.Name = "txtExchangeStorageGroup"
        Me.txtExchangeStorageGroup.ShowFieldSetAction = False
        Me.txtExchangeStorageGroup.ShowHiddenVariables = True
        Me.txtExchangeStorageGroup.ShowSystemVariables = True
        Me.txtExchangeStorageGroup.ShowUserVariables = True
        Me.txtExchangeStorageGroup.ShowVariableButton = True
        Me.txtExchangeStorageGroup.Size = New System.Drawing.Size(350, 40)
        Me.txtExchangeStorageGroup.TabIndex = 5
        Me.txtExchangeStorageGroup.Title = "Exchange Storage Group"
        Me.txtExchangeStorageGroup.ValidationString = ""
        '
        'txtExchangeServer
        '
        Me.txtExchangeServer.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeServer.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeServer.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeServer.Location = New System.Drawing.Point(42, 246)
        Me.txtExchangeServer.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeServer.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeServer.Name = "txtExchangeServer"
        Me.txtExchangeServer.ShowFieldSetAction = False
        Me.txtExchangeServer.ShowHiddenVariables = True
        Me.txtExchangeServer.ShowSystemVariables = True
        Me.txtExchangeServer.ShowUserVariables = True
        Me.txtExchangeServer.ShowVariableButton = True
        Me.txtExchangeServer.Size = New System.Drawing.Size(350, 40)
        Me.txtExchangeServer.TabIndex = 4
        Me.txtExchangeServer.Title = "Exchange Server"
        Me.txtExchangeServer.ValidationString = ""
        '
        'txtExchangeAdminGroup
        '
        Me.txtExchangeAdminGroup.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeAdminGroup.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeAdminGroup.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeAdminGroup.Location = New System.Drawing.Point(42, 200)
        Me.txtExchangeAdminGroup.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeAdminGroup.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeAdminGroup.Name = "txtExchangeAdminGroup"
        Me.txtExchangeAdminGroup.ShowFieldSetAction = False
        Me.txtExchangeAdminGroup.ShowHiddenVariables = True
        Me.txtExchangeAdminGroup.ShowSystemVariables = True
        Me.txtExchangeAdminGroup.ShowUserVariables = True
        Me.txtExchangeAdminGroup.ShowVariableButton = True
        Me.txtExchangeAdminGroup.Size = New System.Drawing.Size(350, 40)
        Me.txtExchangeAdminGroup.TabIndex = 3
        Me.txtExchangeAdminGroup.Title = "Exchange Administrative Group"
        Me.txtExchangeAdminGroup.ValidationString = ""
        '
        'txtExchangeOrganisation
        '
        Me.txtExchangeOrganisation.BackColor = System.Drawing.Color.Transparent
        Me.txtExchangeOrganisation.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtExchangeOrganisation.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtExchangeOrganisation.Location = New System.Drawing.Point(42, 79)
        Me.txtExchangeOrganisation.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeOrganisation.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtExchangeOrganisation.Name = "txtExchangeOrganisation"
        Me.txtExchangeOrganisation.ShowFieldSetAction = False
        Me.txtExchangeOrganisation.ShowHiddenVariables = True
        Me.txtExchangeOrganisation.ShowSystemVariables = True
        Me.txtExchangeOrganisation.ShowUserVariables = True
        Me.txtExchangeOrganisation.ShowVariableButton = True
        Me.txtExchangeOrganisation.Size = New System.Drawing.Size(350, 40)
        Me.txtExchangeOrganisation.TabIndex = 1
        Me.txtExchangeOrganisation.Title = "Exchange Organisation"
        Me.txtExchangeOrganisation.ValidationString = ""
        '
        'txtADDomain
        '
        Me.txtADDomain.BackColor = System.Drawing.Color.Transparent
        Me.txtADDomain.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtADDomain.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtADDomain.Location = New System.Drawing.Point(41, 22)
        Me.txtADDomain.MaximumSize = New System.Drawing.Size(350, 40)
        Me.txtADDomain.MinimumSize = New System.Drawing.Size(350, 40)
        Me.txtADDomain.Name = "txtADDomain"
        Me.txtADDomain.ShowFieldSetAction = False
        Me.txtADDomain.ShowHiddenVariables = True
        Me.txtADDomain.ShowSystemVariables = True
        Me.txtADDomain.ShowUserVariables = True
        Me.txtADDomain.ShowVariableButton = True
        Me.txtADDomain.Size = New System.Drawing.Size(350, 40)
        Me.txtADDomain.TabIndex = 0
        Me.txtADDomain.Title = "Active Directory Domain"
        Me.txtADDomain.ValidationString = ""
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Location = New System.Drawing.Point(369, 480)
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
        Me.btnCancel.Location = New System.Drawing.Point(288, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(207, 480)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'HeaderExchange
        '
        Me.HeaderExchange.BackColor = System.Drawing.Color.Transparent
        Me.HeaderExchange.HeaderText = "Mailbox Enable Account"
        Me.HeaderExchange.Icon = 9
        Me.HeaderExchange.LineOffset = 150
        Me.HeaderExchange.Location = New System.Drawing.Point(-3, -3)
        Me.HeaderExchange.Name = "HeaderExchange"
        Me.HeaderExchange.Size = New System.Drawing.Size(464, 39)
        Me.HeaderExchange.TabIndex = 100
        '
        'frmMailboxEnable
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(455, 508)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.HeaderExchange)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMailboxEnable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AutomationTask: Mailbox Enable"
        Me.TabControl1.ResumeLayout(False)
        Me.tabTaskOptions.ResumeLayout(False)
        Me.tabMailboxInformation.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExchangeConfiguration.ResumeLayout(False)
        Me.tabExchangeConfiguration.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeaderExchange As ClientTools.TabHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabTaskOptions As System.Windows.Forms.TabPage
    Friend WithEvents AutomationTaskCommon As ClientTools.AutomationTaskCommon
    Friend WithEvents tabExchangeConfiguration As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboExchangeMode As System.Windows.Forms.ComboBox
    Friend WithEvents txtExchangeMailboxStore As ClientTools.FieldWithPicker
    Friend WithEvents txtExchangeStorageGroup As ClientTools.FieldWithPicker
    Friend WithEvents txtExchangeServer As ClientTools.FieldWithPicker
    Friend WithEvents txtExchangeAdminGroup As ClientTools.FieldWithPicker
    Friend WithEvents txtExchangeOrganisation As ClientTools.FieldWithPicker
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtADDomain As ClientTools.FieldWithPicker
    Friend WithEvents tabMailboxInformation As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtExchangeAccountName As ClientTools.FieldWithPicker
End Class
