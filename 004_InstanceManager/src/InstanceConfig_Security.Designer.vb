<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstanceConfig_Security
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstanceConfig_Security))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancelWizard = New System.Windows.Forms.Button()
        Me.oFolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpSpecificCredentials = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDomainName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panelNoAdmin = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRegisterSPN = New System.Windows.Forms.CheckBox()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSpecificCredentials.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelNoAdmin.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label5.Size = New System.Drawing.Size(285, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Allows you to configure the security that XIA Server will use"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(69, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "XIA Server Instance Wizard"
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
        Me.btnBack.Location = New System.Drawing.Point(379, 16)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 5
        Me.btnBack.Text = "<< Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancelWizard
        '
        Me.btnCancelWizard.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelWizard.Location = New System.Drawing.Point(27, 16)
        Me.btnCancelWizard.Name = "btnCancelWizard"
        Me.btnCancelWizard.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelWizard.TabIndex = 6
        Me.btnCancelWizard.Text = "Cancel"
        Me.btnCancelWizard.UseVisualStyleBackColor = True
        '
        'grpSpecificCredentials
        '
        Me.grpSpecificCredentials.Controls.Add(Me.chkRegisterSPN)
        Me.grpSpecificCredentials.Controls.Add(Me.Label4)
        Me.grpSpecificCredentials.Controls.Add(Me.txtPassword)
        Me.grpSpecificCredentials.Controls.Add(Me.Label3)
        Me.grpSpecificCredentials.Controls.Add(Me.txtDomainName)
        Me.grpSpecificCredentials.Controls.Add(Me.Label2)
        Me.grpSpecificCredentials.Controls.Add(Me.txtUserName)
        Me.grpSpecificCredentials.Location = New System.Drawing.Point(24, 60)
        Me.grpSpecificCredentials.Name = "grpSpecificCredentials"
        Me.grpSpecificCredentials.Size = New System.Drawing.Size(434, 206)
        Me.grpSpecificCredentials.TabIndex = 67
        Me.grpSpecificCredentials.TabStop = False
        Me.grpSpecificCredentials.Text = "Enter Service Account Credentials"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(28, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(29, 141)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(286, 20)
        Me.txtPassword.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Domain Name"
        '
        'txtDomainName
        '
        Me.txtDomainName.Location = New System.Drawing.Point(27, 94)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.Size = New System.Drawing.Size(288, 20)
        Me.txtDomainName.TabIndex = 66
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "User Name"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(27, 47)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(288, 20)
        Me.txtUserName.TabIndex = 65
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
        'panelNoAdmin
        '
        Me.panelNoAdmin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelNoAdmin.Controls.Add(Me.PictureBox1)
        Me.panelNoAdmin.Controls.Add(Me.Label1)
        Me.panelNoAdmin.Location = New System.Drawing.Point(24, 272)
        Me.panelNoAdmin.Name = "panelNoAdmin"
        Me.panelNoAdmin.Size = New System.Drawing.Size(434, 40)
        Me.panelNoAdmin.TabIndex = 69
        Me.panelNoAdmin.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 72
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(339, 13)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "It is not recommended to use the Administrator user account to run XIA"
        '
        'chkRegisterSPN
        '
        Me.chkRegisterSPN.AutoSize = True
        Me.chkRegisterSPN.Location = New System.Drawing.Point(31, 175)
        Me.chkRegisterSPN.Name = "chkRegisterSPN"
        Me.chkRegisterSPN.Size = New System.Drawing.Size(185, 17)
        Me.chkRegisterSPN.TabIndex = 71
        Me.chkRegisterSPN.Text = "Register the SPN for this Account"
        Me.chkRegisterSPN.UseVisualStyleBackColor = True
        '
        'InstanceConfig_Security
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancelWizard
        Me.ClientSize = New System.Drawing.Size(534, 375)
        Me.Controls.Add(Me.panelNoAdmin)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.grpSpecificCredentials)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "InstanceConfig_Security"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instance Configuration: Security"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSpecificCredentials.ResumeLayout(False)
        Me.grpSpecificCredentials.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.panelNoAdmin.ResumeLayout(False)
        Me.panelNoAdmin.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancelWizard As System.Windows.Forms.Button
    Friend WithEvents oFolderDlg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents grpSpecificCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDomainName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents panelNoAdmin As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRegisterSPN As System.Windows.Forms.CheckBox
End Class
