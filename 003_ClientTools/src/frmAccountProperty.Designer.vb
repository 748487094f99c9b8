<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountProperty))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabcMaster = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.radClearValue = New System.Windows.Forms.RadioButton()
        Me.grpbSetValue = New System.Windows.Forms.GroupBox()
        Me.txtPropertyValue = New ClientTools.FieldWithPicker()
        Me.lblComboTitle = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.LinkLabel()
        Me.cboBooleanValue = New System.Windows.Forms.ComboBox()
        Me.radSetValue = New System.Windows.Forms.RadioButton()
        Me.radDoNotSetValue = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tabcMaster.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpbSetValue.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(369, 366)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(288, 366)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabcMaster
        '
        Me.tabcMaster.Controls.Add(Me.tabGeneral)
        Me.tabcMaster.Location = New System.Drawing.Point(6, 7)
        Me.tabcMaster.Name = "tabcMaster"
        Me.tabcMaster.SelectedIndex = 0
        Me.tabcMaster.Size = New System.Drawing.Size(442, 353)
        Me.tabcMaster.TabIndex = 0
        Me.tabcMaster.TabStop = False
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.radClearValue)
        Me.tabGeneral.Controls.Add(Me.grpbSetValue)
        Me.tabGeneral.Controls.Add(Me.radSetValue)
        Me.tabGeneral.Controls.Add(Me.radDoNotSetValue)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.txtDescription)
        Me.tabGeneral.Controls.Add(Me.PictureBox1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(434, 327)
        Me.tabGeneral.TabIndex = 1
        Me.tabGeneral.Text = "  General  "
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'radClearValue
        '
        Me.radClearValue.AutoSize = True
        Me.radClearValue.Location = New System.Drawing.Point(18, 39)
        Me.radClearValue.Name = "radClearValue"
        Me.radClearValue.Size = New System.Drawing.Size(97, 17)
        Me.radClearValue.TabIndex = 2
        Me.radClearValue.Text = "Clear this value"
        Me.radClearValue.UseVisualStyleBackColor = True
        '
        'grpbSetValue
        '
        Me.grpbSetValue.Controls.Add(Me.txtPropertyValue)
        Me.grpbSetValue.Controls.Add(Me.lblComboTitle)
        Me.grpbSetValue.Controls.Add(Me.DatePicker)
        Me.grpbSetValue.Controls.Add(Me.cboBooleanValue)
        Me.grpbSetValue.Location = New System.Drawing.Point(33, 86)
        Me.grpbSetValue.Name = "grpbSetValue"
        Me.grpbSetValue.Size = New System.Drawing.Size(381, 110)
        Me.grpbSetValue.TabIndex = 20
        Me.grpbSetValue.TabStop = False
        Me.grpbSetValue.Visible = False
        '
        'txtPropertyValue
        '
        Me.txtPropertyValue.BackColor = System.Drawing.Color.Transparent
        Me.txtPropertyValue.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIAStandard
        Me.txtPropertyValue.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.TextBox
        Me.txtPropertyValue.Location = New System.Drawing.Point(15, 16)
        Me.txtPropertyValue.MaximumSize = New System.Drawing.Size(350, 38)
        Me.txtPropertyValue.MinimumSize = New System.Drawing.Size(350, 38)
        Me.txtPropertyValue.Name = "txtPropertyValue"
        Me.txtPropertyValue.ShowFieldSetAction = False
        Me.txtPropertyValue.ShowHiddenVariables = True
        Me.txtPropertyValue.ShowSystemVariables = True
        Me.txtPropertyValue.ShowUserVariables = True
        Me.txtPropertyValue.ShowVariableButton = True
        Me.txtPropertyValue.Size = New System.Drawing.Size(350, 38)
        Me.txtPropertyValue.TabIndex = 0
        Me.txtPropertyValue.Title = "[Dynamically Generated]"
        Me.txtPropertyValue.ValidationString = ""
        '
        'lblComboTitle
        '
        Me.lblComboTitle.AutoSize = True
        Me.lblComboTitle.Location = New System.Drawing.Point(12, 17)
        Me.lblComboTitle.Name = "lblComboTitle"
        Me.lblComboTitle.Size = New System.Drawing.Size(113, 13)
        Me.lblComboTitle.TabIndex = 21
        Me.lblComboTitle.Text = "[Dynamic Combo Title]"
        Me.lblComboTitle.Visible = False
        '
        'DatePicker
        '
        Me.DatePicker.AutoSize = True
        Me.DatePicker.Location = New System.Drawing.Point(12, 60)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(63, 13)
        Me.DatePicker.TabIndex = 20
        Me.DatePicker.TabStop = True
        Me.DatePicker.Text = "Select Date"
        Me.DatePicker.Visible = False
        '
        'cboBooleanValue
        '
        Me.cboBooleanValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBooleanValue.FormattingEnabled = True
        Me.cboBooleanValue.Location = New System.Drawing.Point(15, 33)
        Me.cboBooleanValue.Name = "cboBooleanValue"
        Me.cboBooleanValue.Size = New System.Drawing.Size(268, 21)
        Me.cboBooleanValue.TabIndex = 0
        Me.cboBooleanValue.Visible = False
        '
        'radSetValue
        '
        Me.radSetValue.AutoSize = True
        Me.radSetValue.Location = New System.Drawing.Point(18, 63)
        Me.radSetValue.Name = "radSetValue"
        Me.radSetValue.Size = New System.Drawing.Size(90, 17)
        Me.radSetValue.TabIndex = 3
        Me.radSetValue.Text = "Set this Value"
        Me.radSetValue.UseVisualStyleBackColor = True
        '
        'radDoNotSetValue
        '
        Me.radDoNotSetValue.AutoSize = True
        Me.radDoNotSetValue.Checked = True
        Me.radDoNotSetValue.Location = New System.Drawing.Point(18, 16)
        Me.radDoNotSetValue.Name = "radDoNotSetValue"
        Me.radDoNotSetValue.Size = New System.Drawing.Size(122, 17)
        Me.radDoNotSetValue.TabIndex = 1
        Me.radDoNotSetValue.TabStop = True
        Me.radDoNotSetValue.Text = "Do not set this value"
        Me.radDoNotSetValue.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(51, 213)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "More Information"
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDescription.Location = New System.Drawing.Point(33, 230)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(381, 77)
        Me.txtDescription.TabIndex = 12
        Me.txtDescription.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(32, 211)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'frmAccountProperty
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(454, 392)
        Me.Controls.Add(Me.tabcMaster)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccountProperty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[Dynamic] Configuration"
        Me.tabcMaster.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.grpbSetValue.ResumeLayout(False)
        Me.grpbSetValue.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabcMaster As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpbSetValue As System.Windows.Forms.GroupBox
    Friend WithEvents lblComboTitle As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.LinkLabel
    Friend WithEvents cboBooleanValue As System.Windows.Forms.ComboBox
    Friend WithEvents txtPropertyValue As ClientTools.FieldWithPicker
    Friend WithEvents radSetValue As System.Windows.Forms.RadioButton
    Friend WithEvents radDoNotSetValue As System.Windows.Forms.RadioButton
    Friend WithEvents radClearValue As System.Windows.Forms.RadioButton
End Class
