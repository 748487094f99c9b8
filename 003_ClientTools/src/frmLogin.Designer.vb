<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tabcMaster = New System.Windows.Forms.TabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.cboServerName = New System.Windows.Forms.ComboBox
        Me.grpCredentials = New System.Windows.Forms.GroupBox
        Me.txtDomainName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkUseSpecificCredentials = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabAdvanced = New System.Windows.Forms.TabPage
        Me.cboAuthenticationType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnDeleteConnections = New System.Windows.Forms.Button
        Me.chkDoNotSaveConnections = New System.Windows.Forms.CheckBox
        Me.grpbButtons = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnConnect = New System.Windows.Forms.Button
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabcMaster.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.grpCredentials.SuspendLayout()
        Me.tabAdvanced.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpbButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-2, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(547, 58)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'tabcMaster
        '
        Me.tabcMaster.Controls.Add(Me.tabGeneral)
        Me.tabcMaster.Controls.Add(Me.tabAdvanced)
        Me.tabcMaster.Location = New System.Drawing.Point(8, 63)
        Me.tabcMaster.Name = "tabcMaster"
        Me.tabcMaster.SelectedIndex = 0
        Me.tabcMaster.Size = New System.Drawing.Size(435, 307)
        Me.tabcMaster.TabIndex = 7
        Me.tabcMaster.TabStop = False
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.cboServerName)
        Me.tabGeneral.Controls.Add(Me.grpCredentials)
        Me.tabGeneral.Controls.Add(Me.chkUseSpecificCredentials)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(427, 281)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General Settings"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'cboServerName
        '
        Me.cboServerName.FormattingEnabled = True
        Me.cboServerName.Location = New System.Drawing.Point(17, 34)
        Me.cboServerName.Name = "cboServerName"
        Me.cboServerName.Size = New System.Drawing.Size(308, 21)
        Me.cboServerName.TabIndex = 0
        '
        'grpCredentials
        '
        Me.grpCredentials.Controls.Add(Me.txtDomainName)
        Me.grpCredentials.Controls.Add(Me.Label4)
        Me.grpCredentials.Controls.Add(Me.txtPassword)
        Me.grpCredentials.Controls.Add(Me.Label3)
        Me.grpCredentials.Controls.Add(Me.txtUserName)
        Me.grpCredentials.Controls.Add(Me.Label2)
        Me.grpCredentials.Location = New System.Drawing.Point(18, 100)
        Me.grpCredentials.Name = "grpCredentials"
        Me.grpCredentials.Size = New System.Drawing.Size(344, 136)
        Me.grpCredentials.TabIndex = 23
        Me.grpCredentials.TabStop = False
        Me.grpCredentials.Text = "Credentials"
        Me.grpCredentials.Visible = False
        '
        'txtDomainName
        '
        Me.txtDomainName.Location = New System.Drawing.Point(79, 100)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.Size = New System.Drawing.Size(240, 20)
        Me.txtDomainName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Domain"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(79, 63)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(240, 20)
        Me.txtPassword.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Password"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(79, 29)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(240, 20)
        Me.txtUserName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Username"
        '
        'chkUseSpecificCredentials
        '
        Me.chkUseSpecificCredentials.AutoSize = True
        Me.chkUseSpecificCredentials.Location = New System.Drawing.Point(18, 77)
        Me.chkUseSpecificCredentials.Name = "chkUseSpecificCredentials"
        Me.chkUseSpecificCredentials.Size = New System.Drawing.Size(138, 17)
        Me.chkUseSpecificCredentials.TabIndex = 22
        Me.chkUseSpecificCredentials.Text = "Use specific credentials"
        Me.chkUseSpecificCredentials.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "XIA Server URL"
        '
        'tabAdvanced
        '
        Me.tabAdvanced.Controls.Add(Me.cboAuthenticationType)
        Me.tabAdvanced.Controls.Add(Me.Label5)
        Me.tabAdvanced.Controls.Add(Me.GroupBox1)
        Me.tabAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.Size = New System.Drawing.Size(427, 281)
        Me.tabAdvanced.TabIndex = 1
        Me.tabAdvanced.Text = "Advanced Settings"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        '
        'cboAuthenticationType
        '
        Me.cboAuthenticationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAuthenticationType.FormattingEnabled = True
        Me.cboAuthenticationType.Items.AddRange(New Object() {"Negotiate", "Kerberos", "NTLM"})
        Me.cboAuthenticationType.Location = New System.Drawing.Point(24, 43)
        Me.cboAuthenticationType.Name = "cboAuthenticationType"
        Me.cboAuthenticationType.Size = New System.Drawing.Size(185, 21)
        Me.cboAuthenticationType.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Authentication Type"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnDeleteConnections)
        Me.GroupBox1.Controls.Add(Me.chkDoNotSaveConnections)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 146)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection History"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(276, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Delete all existing connection information on this machine"
        '
        'btnDeleteConnections
        '
        Me.btnDeleteConnections.Location = New System.Drawing.Point(21, 48)
        Me.btnDeleteConnections.Name = "btnDeleteConnections"
        Me.btnDeleteConnections.Size = New System.Drawing.Size(75, 22)
        Me.btnDeleteConnections.TabIndex = 17
        Me.btnDeleteConnections.Text = "Delete..."
        Me.btnDeleteConnections.UseVisualStyleBackColor = True
        '
        'chkDoNotSaveConnections
        '
        Me.chkDoNotSaveConnections.AutoSize = True
        Me.chkDoNotSaveConnections.Location = New System.Drawing.Point(21, 91)
        Me.chkDoNotSaveConnections.Name = "chkDoNotSaveConnections"
        Me.chkDoNotSaveConnections.Size = New System.Drawing.Size(232, 17)
        Me.chkDoNotSaveConnections.TabIndex = 16
        Me.chkDoNotSaveConnections.Text = "Do not remember future connection settings"
        Me.chkDoNotSaveConnections.UseVisualStyleBackColor = True
        '
        'grpbButtons
        '
        Me.grpbButtons.Controls.Add(Me.btnClose)
        Me.grpbButtons.Controls.Add(Me.btnConnect)
        Me.grpbButtons.Location = New System.Drawing.Point(8, 370)
        Me.grpbButtons.Name = "grpbButtons"
        Me.grpbButtons.Size = New System.Drawing.Size(430, 45)
        Me.grpbButtons.TabIndex = 8
        Me.grpbButtons.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(254, 15)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 22)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(335, 15)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 22)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect >>"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'XIAHelp
        '
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\connecting.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnConnect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(451, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpbButtons)
        Me.Controls.Add(Me.tabcMaster)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmLogin"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XIA Server Login"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabcMaster.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.grpCredentials.ResumeLayout(False)
        Me.grpCredentials.PerformLayout()
        Me.tabAdvanced.ResumeLayout(False)
        Me.tabAdvanced.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpbButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tabcMaster As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents grpbButtons As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents grpCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents txtDomainName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkUseSpecificCredentials As System.Windows.Forms.CheckBox
    Friend WithEvents cboServerName As System.Windows.Forms.ComboBox
    Friend WithEvents chkDoNotSaveConnections As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteConnections As System.Windows.Forms.Button
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents cboAuthenticationType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
