<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lvXIAServerInstances = New System.Windows.Forms.ListView
        Me.colInstance = New System.Windows.Forms.ColumnHeader
        Me.colVersion = New System.Windows.Forms.ColumnHeader
        Me.colStatus = New System.Windows.Forms.ColumnHeader
        Me.ctxmMaster = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxmNewInstance = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmUpdateInstances = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxmRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxmDeleteInstance = New System.Windows.Forms.ToolStripMenuItem
        Me.imglMaster = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnkShowDiagnostics = New System.Windows.Forms.LinkLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblAvailableVersion = New System.Windows.Forms.Label
        Me.txtAvailableVersion = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.tmrFormSetup = New System.Windows.Forms.Timer(Me.components)
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        Me.llInstanceManagerHelp = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ctxmMaster.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(69, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(385, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Allows you to configure one or more XIA Server instances on the local IIS Server"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(69, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "XIA Server Instance Manager"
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
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.PictureBox4)
        Me.Panel4.Location = New System.Drawing.Point(-1, -2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(623, 58)
        Me.Panel4.TabIndex = 47
        '
        'lvXIAServerInstances
        '
        Me.lvXIAServerInstances.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvXIAServerInstances.CheckBoxes = True
        Me.lvXIAServerInstances.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colInstance, Me.colVersion, Me.colStatus})
        Me.lvXIAServerInstances.ContextMenuStrip = Me.ctxmMaster
        Me.lvXIAServerInstances.FullRowSelect = True
        Me.lvXIAServerInstances.Location = New System.Drawing.Point(12, 139)
        Me.lvXIAServerInstances.Name = "lvXIAServerInstances"
        Me.lvXIAServerInstances.ShowItemToolTips = True
        Me.lvXIAServerInstances.Size = New System.Drawing.Size(589, 190)
        Me.lvXIAServerInstances.SmallImageList = Me.imglMaster
        Me.lvXIAServerInstances.TabIndex = 50
        Me.lvXIAServerInstances.UseCompatibleStateImageBehavior = False
        Me.lvXIAServerInstances.View = System.Windows.Forms.View.Details
        '
        'colInstance
        '
        Me.colInstance.Text = "Instance Name"
        Me.colInstance.Width = 173
        '
        'colVersion
        '
        Me.colVersion.Text = "Version"
        Me.colVersion.Width = 80
        '
        'colStatus
        '
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 325
        '
        'ctxmMaster
        '
        Me.ctxmMaster.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxmNewInstance, Me.ToolStripMenuItem1, Me.ctxmUpdateInstances, Me.ToolStripMenuItem2, Me.ctxmRefresh, Me.ctxmDeleteInstance})
        Me.ctxmMaster.Name = "ctxmMaster"
        Me.ctxmMaster.Size = New System.Drawing.Size(171, 104)
        '
        'ctxmNewInstance
        '
        Me.ctxmNewInstance.Name = "ctxmNewInstance"
        Me.ctxmNewInstance.Size = New System.Drawing.Size(170, 22)
        Me.ctxmNewInstance.Text = "New Instance"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'ctxmUpdateInstances
        '
        Me.ctxmUpdateInstances.Name = "ctxmUpdateInstances"
        Me.ctxmUpdateInstances.Size = New System.Drawing.Size(170, 22)
        Me.ctxmUpdateInstances.Text = "Update Instances"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'ctxmRefresh
        '
        Me.ctxmRefresh.Image = CType(resources.GetObject("ctxmRefresh.Image"), System.Drawing.Image)
        Me.ctxmRefresh.Name = "ctxmRefresh"
        Me.ctxmRefresh.Size = New System.Drawing.Size(170, 22)
        Me.ctxmRefresh.Text = "Refresh"
        '
        'ctxmDeleteInstance
        '
        Me.ctxmDeleteInstance.Image = CType(resources.GetObject("ctxmDeleteInstance.Image"), System.Drawing.Image)
        Me.ctxmDeleteInstance.Name = "ctxmDeleteInstance"
        Me.ctxmDeleteInstance.Size = New System.Drawing.Size(170, 22)
        Me.ctxmDeleteInstance.Text = "Delete Instance"
        '
        'imglMaster
        '
        Me.imglMaster.ImageStream = CType(resources.GetObject("imglMaster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMaster.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMaster.Images.SetKeyName(0, "Web.png")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Configured XIA Instances"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 347)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.TabIndex = 52
        Me.PictureBox1.TabStop = False
        '
        'lnkShowDiagnostics
        '
        Me.lnkShowDiagnostics.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkShowDiagnostics.AutoSize = True
        Me.lnkShowDiagnostics.Location = New System.Drawing.Point(43, 348)
        Me.lnkShowDiagnostics.Name = "lnkShowDiagnostics"
        Me.lnkShowDiagnostics.Size = New System.Drawing.Size(118, 13)
        Me.lnkShowDiagnostics.TabIndex = 53
        Me.lnkShowDiagnostics.TabStop = True
        Me.lnkShowDiagnostics.Text = "Show Diagnostics Logs"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 410)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(613, 22)
        Me.StatusStrip1.TabIndex = 54
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(149, 17)
        Me.tsStatus.Text = "XIA Server Instance Manager"
        '
        'lblAvailableVersion
        '
        Me.lblAvailableVersion.AutoSize = True
        Me.lblAvailableVersion.Location = New System.Drawing.Point(9, 69)
        Me.lblAvailableVersion.Name = "lblAvailableVersion"
        Me.lblAvailableVersion.Size = New System.Drawing.Size(142, 13)
        Me.lblAvailableVersion.TabIndex = 55
        Me.lblAvailableVersion.Text = "Available XIA Server Version"
        '
        'txtAvailableVersion
        '
        Me.txtAvailableVersion.BackColor = System.Drawing.Color.White
        Me.txtAvailableVersion.Location = New System.Drawing.Point(12, 86)
        Me.txtAvailableVersion.Name = "txtAvailableVersion"
        Me.txtAvailableVersion.ReadOnly = True
        Me.txtAvailableVersion.Size = New System.Drawing.Size(189, 20)
        Me.txtAvailableVersion.TabIndex = 56
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(526, 350)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 57
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tmrFormSetup
        '
        Me.tmrFormSetup.Enabled = True
        Me.tmrFormSetup.Interval = 50
        '
        'XIAHelp
        '
        Me.XIAHelp.HelpNamespace = ""
        '
        'llInstanceManagerHelp
        '
        Me.llInstanceManagerHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llInstanceManagerHelp.AutoSize = True
        Me.llInstanceManagerHelp.Location = New System.Drawing.Point(43, 374)
        Me.llInstanceManagerHelp.Name = "llInstanceManagerHelp"
        Me.llInstanceManagerHelp.Size = New System.Drawing.Size(199, 13)
        Me.llInstanceManagerHelp.TabIndex = 59
        Me.llInstanceManagerHelp.TabStop = True
        Me.llInstanceManagerHelp.Text = "Learn more about XIA Instance Manager"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(23, 373)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 432)
        Me.Controls.Add(Me.llInstanceManagerHelp)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtAvailableVersion)
        Me.Controls.Add(Me.lblAvailableVersion)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lnkShowDiagnostics)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lvXIAServerInstances)
        Me.HelpButton = True
        Me.XIAHelp.SetHelpKeyword(Me, "pages\Installation\instancemanagement.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMaster"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XIA Server Instance Manager"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ctxmMaster.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lvXIAServerInstances As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents colInstance As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents imglMaster As System.Windows.Forms.ImageList
    Friend WithEvents ctxmMaster As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxmNewInstance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkShowDiagnostics As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxmDeleteInstance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAvailableVersion As System.Windows.Forms.Label
    Friend WithEvents txtAvailableVersion As System.Windows.Forms.TextBox
    Friend WithEvents ctxmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmUpdateInstances As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tmrFormSetup As System.Windows.Forms.Timer
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents llInstanceManagerHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
