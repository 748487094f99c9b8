<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstanceConfig_Location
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstanceConfig_Location))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnCancelWizard = New System.Windows.Forms.Button()
        Me.oFolderDlg = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.oFileDlg = New System.Windows.Forms.OpenFileDialog()
        Me.txtInstanceName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtLicenceFile = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnBrowseLicenceFile = New System.Windows.Forms.Button()
        Me.lblInvalidInstanceName = New System.Windows.Forms.Label()
        Me.txtInstanceDescription = New System.Windows.Forms.TextBox()
        Me.lnkDownloadTrial = New System.Windows.Forms.LinkLabel()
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
        Me.Label5.Size = New System.Drawing.Size(357, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Allows you to configure one or more XIA Server instances on an IIS Server"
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
        Me.btnOK.TabIndex = 0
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
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancelWizard
        '
        Me.btnCancelWizard.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelWizard.Location = New System.Drawing.Point(27, 16)
        Me.btnCancelWizard.Name = "btnCancelWizard"
        Me.btnCancelWizard.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelWizard.TabIndex = 2
        Me.btnCancelWizard.Text = "Cancel"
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
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = False
        '
        'oFileDlg
        '
        Me.oFileDlg.Title = "Browse for Licence File"
        '
        'txtInstanceName
        '
        Me.txtInstanceName.Location = New System.Drawing.Point(30, 91)
        Me.txtInstanceName.Name = "txtInstanceName"
        Me.txtInstanceName.Size = New System.Drawing.Size(249, 20)
        Me.txtInstanceName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Instance Name"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(30, 204)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(358, 20)
        Me.txtPath.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Path"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(393, 204)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(76, 21)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "B&rowse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtLicenceFile
        '
        Me.txtLicenceFile.Location = New System.Drawing.Point(30, 257)
        Me.txtLicenceFile.Name = "txtLicenceFile"
        Me.txtLicenceFile.Size = New System.Drawing.Size(358, 20)
        Me.txtLicenceFile.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 241)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Licence File"
        '
        'btnBrowseLicenceFile
        '
        Me.btnBrowseLicenceFile.Location = New System.Drawing.Point(393, 257)
        Me.btnBrowseLicenceFile.Name = "btnBrowseLicenceFile"
        Me.btnBrowseLicenceFile.Size = New System.Drawing.Size(76, 21)
        Me.btnBrowseLicenceFile.TabIndex = 4
        Me.btnBrowseLicenceFile.Text = "B&rowse..."
        Me.btnBrowseLicenceFile.UseVisualStyleBackColor = True
        '
        'lblInvalidInstanceName
        '
        Me.lblInvalidInstanceName.AutoSize = True
        Me.lblInvalidInstanceName.ForeColor = System.Drawing.Color.Red
        Me.lblInvalidInstanceName.Location = New System.Drawing.Point(112, 76)
        Me.lblInvalidInstanceName.Name = "lblInvalidInstanceName"
        Me.lblInvalidInstanceName.Size = New System.Drawing.Size(113, 13)
        Me.lblInvalidInstanceName.TabIndex = 73
        Me.lblInvalidInstanceName.Text = "Invalid Instance Name"
        Me.lblInvalidInstanceName.Visible = False
        '
        'txtInstanceDescription
        '
        Me.txtInstanceDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInstanceDescription.Location = New System.Drawing.Point(30, 117)
        Me.txtInstanceDescription.Margin = New System.Windows.Forms.Padding(20)
        Me.txtInstanceDescription.Multiline = True
        Me.txtInstanceDescription.Name = "txtInstanceDescription"
        Me.txtInstanceDescription.ReadOnly = True
        Me.txtInstanceDescription.Size = New System.Drawing.Size(358, 51)
        Me.txtInstanceDescription.TabIndex = 3
        Me.txtInstanceDescription.TabStop = False
        Me.txtInstanceDescription.Text = "Please note that the Instance name should be created in DNS as an A Record for t" & _
            "his Server's IP Address. "
        '
        'lnkDownloadTrial
        '
        Me.lnkDownloadTrial.AutoSize = True
        Me.lnkDownloadTrial.Location = New System.Drawing.Point(30, 284)
        Me.lnkDownloadTrial.Name = "lnkDownloadTrial"
        Me.lnkDownloadTrial.Size = New System.Drawing.Size(118, 13)
        Me.lnkDownloadTrial.TabIndex = 74
        Me.lnkDownloadTrial.TabStop = True
        Me.lnkDownloadTrial.Text = "Download Trial License"
        '
        'InstanceConfig_Location
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelWizard
        Me.ClientSize = New System.Drawing.Size(534, 375)
        Me.Controls.Add(Me.lnkDownloadTrial)
        Me.Controls.Add(Me.txtInstanceDescription)
        Me.Controls.Add(Me.lblInvalidInstanceName)
        Me.Controls.Add(Me.btnBrowseLicenceFile)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLicenceFile)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtInstanceName)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "InstanceConfig_Location"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instance Configuration: Location"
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
    Friend WithEvents oFileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtInstanceName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtLicenceFile As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseLicenceFile As System.Windows.Forms.Button
    Friend WithEvents lblInvalidInstanceName As System.Windows.Forms.Label
    Friend WithEvents txtInstanceDescription As System.Windows.Forms.TextBox
    Friend WithEvents lnkDownloadTrial As System.Windows.Forms.LinkLabel
End Class
