<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents oStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents oConnectionStatus As System.Windows.Forms.ToolStripStatusLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.oStatusStrip = New System.Windows.Forms.StatusStrip
        Me.oConnectionStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Connect = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile_Disconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_Contents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp_ShowLogs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrShowConnect = New System.Windows.Forms.Timer(Me.components)
        Me.MasterToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelXIAServer = New System.Windows.Forms.Panel
        Me.panelConnectionInfo = New System.Windows.Forms.Panel
        Me.txtServerDescription = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstvXIAInformation = New System.Windows.Forms.ListView
        Me.colItemName = New System.Windows.Forms.ColumnHeader
        Me.colItemValue = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbConnectXIA = New System.Windows.Forms.PictureBox
        Me.lnkConnectXIA = New System.Windows.Forms.LinkLabel
        Me.pbConfigureAutomationProfiles = New System.Windows.Forms.PictureBox
        Me.lnklAutomationProfiles = New System.Windows.Forms.LinkLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.txtXIAInformation = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lnkHelpXIAServer = New System.Windows.Forms.LinkLabel
        Me.pbHelpXIAServer = New System.Windows.Forms.PictureBox
        Me.panelMasterTitle = New System.Windows.Forms.Panel
        Me.lblConnectionStatus = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        Me.oStatusStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.panelXIAServer.SuspendLayout()
        Me.panelConnectionInfo.SuspendLayout()
        CType(Me.pbConnectXIA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbConfigureAutomationProfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHelpXIAServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMasterTitle.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'oStatusStrip
        '
        Me.oStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.oConnectionStatus})
        Me.oStatusStrip.Location = New System.Drawing.Point(0, 619)
        Me.oStatusStrip.Name = "oStatusStrip"
        Me.oStatusStrip.Size = New System.Drawing.Size(832, 22)
        Me.oStatusStrip.TabIndex = 7
        Me.oStatusStrip.Text = "StatusStrip1"
        '
        'oConnectionStatus
        '
        Me.oConnectionStatus.Name = "oConnectionStatus"
        Me.oConnectionStatus.Size = New System.Drawing.Size(79, 17)
        Me.oConnectionStatus.Text = "Not Connected"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(832, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_Connect, Me.mnuFile_Disconnect, Me.ToolStripMenuItem2, Me.mnuFile_Exit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuFile_Connect
        '
        Me.mnuFile_Connect.Image = CType(resources.GetObject("mnuFile_Connect.Image"), System.Drawing.Image)
        Me.mnuFile_Connect.Name = "mnuFile_Connect"
        Me.mnuFile_Connect.Size = New System.Drawing.Size(137, 22)
        Me.mnuFile_Connect.Text = "Connect"
        '
        'mnuFile_Disconnect
        '
        Me.mnuFile_Disconnect.Name = "mnuFile_Disconnect"
        Me.mnuFile_Disconnect.Size = New System.Drawing.Size(137, 22)
        Me.mnuFile_Disconnect.Text = "Disconnect"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(134, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(137, 22)
        Me.mnuFile_Exit.Text = "Exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Contents, Me.mnuHelp_ShowLogs, Me.ToolStripMenuItem1, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelp_Contents
        '
        Me.mnuHelp_Contents.Image = CType(resources.GetObject("mnuHelp_Contents.Image"), System.Drawing.Image)
        Me.mnuHelp_Contents.Name = "mnuHelp_Contents"
        Me.mnuHelp_Contents.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_Contents.Text = "Contents and Index"
        '
        'mnuHelp_ShowLogs
        '
        Me.mnuHelp_ShowLogs.Image = CType(resources.GetObject("mnuHelp_ShowLogs.Image"), System.Drawing.Image)
        Me.mnuHelp_ShowLogs.Name = "mnuHelp_ShowLogs"
        Me.mnuHelp_ShowLogs.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_ShowLogs.Text = "Show Diags"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(178, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(181, 22)
        Me.mnuHelp_About.Text = "About"
        '
        'tmrShowConnect
        '
        Me.tmrShowConnect.Enabled = True
        Me.tmrShowConnect.Interval = 50
        '
        'MasterToolTip
        '
        Me.MasterToolTip.AutomaticDelay = 200
        Me.MasterToolTip.AutoPopDelay = 2000
        Me.MasterToolTip.InitialDelay = 500
        Me.MasterToolTip.ReshowDelay = 500
        Me.MasterToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.MasterToolTip.ToolTipTitle = "XIA"
        '
        'panelXIAServer
        '
        Me.panelXIAServer.BackColor = System.Drawing.Color.White
        Me.panelXIAServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelXIAServer.Controls.Add(Me.panelConnectionInfo)
        Me.panelXIAServer.Controls.Add(Me.pbConnectXIA)
        Me.panelXIAServer.Controls.Add(Me.lnkConnectXIA)
        Me.panelXIAServer.Controls.Add(Me.pbConfigureAutomationProfiles)
        Me.panelXIAServer.Controls.Add(Me.lnklAutomationProfiles)
        Me.panelXIAServer.Controls.Add(Me.Panel2)
        Me.panelXIAServer.Controls.Add(Me.lnkHelpXIAServer)
        Me.panelXIAServer.Controls.Add(Me.pbHelpXIAServer)
        Me.panelXIAServer.Controls.Add(Me.panelMasterTitle)
        Me.panelXIAServer.Location = New System.Drawing.Point(12, 34)
        Me.panelXIAServer.Name = "panelXIAServer"
        Me.panelXIAServer.Size = New System.Drawing.Size(732, 569)
        Me.panelXIAServer.TabIndex = 60
        '
        'panelConnectionInfo
        '
        Me.panelConnectionInfo.Controls.Add(Me.txtServerDescription)
        Me.panelConnectionInfo.Controls.Add(Me.Label2)
        Me.panelConnectionInfo.Controls.Add(Me.lstvXIAInformation)
        Me.panelConnectionInfo.Controls.Add(Me.Label1)
        Me.panelConnectionInfo.Location = New System.Drawing.Point(25, 243)
        Me.panelConnectionInfo.Name = "panelConnectionInfo"
        Me.panelConnectionInfo.Size = New System.Drawing.Size(620, 280)
        Me.panelConnectionInfo.TabIndex = 66
        Me.panelConnectionInfo.Visible = False
        '
        'txtServerDescription
        '
        Me.txtServerDescription.BackColor = System.Drawing.Color.White
        Me.txtServerDescription.Location = New System.Drawing.Point(15, 25)
        Me.txtServerDescription.Name = "txtServerDescription"
        Me.txtServerDescription.ReadOnly = True
        Me.txtServerDescription.Size = New System.Drawing.Size(564, 80)
        Me.txtServerDescription.TabIndex = 79
        Me.txtServerDescription.Text = "Not Connected"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "XIA Server Information"
        '
        'lstvXIAInformation
        '
        Me.lstvXIAInformation.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItemName, Me.colItemValue})
        Me.lstvXIAInformation.FullRowSelect = True
        Me.lstvXIAInformation.Location = New System.Drawing.Point(15, 126)
        Me.lstvXIAInformation.Name = "lstvXIAInformation"
        Me.lstvXIAInformation.Size = New System.Drawing.Size(564, 134)
        Me.lstvXIAInformation.TabIndex = 76
        Me.lstvXIAInformation.UseCompatibleStateImageBehavior = False
        Me.lstvXIAInformation.View = System.Windows.Forms.View.Details
        '
        'colItemName
        '
        Me.colItemName.Text = "Item"
        Me.colItemName.Width = 180
        '
        'colItemValue
        '
        Me.colItemValue.Text = "Value"
        Me.colItemValue.Width = 380
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "XIA Server Description"
        '
        'pbConnectXIA
        '
        Me.pbConnectXIA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbConnectXIA.Image = CType(resources.GetObject("pbConnectXIA.Image"), System.Drawing.Image)
        Me.pbConnectXIA.Location = New System.Drawing.Point(26, 157)
        Me.pbConnectXIA.Name = "pbConnectXIA"
        Me.pbConnectXIA.Size = New System.Drawing.Size(17, 17)
        Me.pbConnectXIA.TabIndex = 63
        Me.pbConnectXIA.TabStop = False
        '
        'lnkConnectXIA
        '
        Me.lnkConnectXIA.AutoSize = True
        Me.lnkConnectXIA.Location = New System.Drawing.Point(47, 158)
        Me.lnkConnectXIA.Name = "lnkConnectXIA"
        Me.lnkConnectXIA.Size = New System.Drawing.Size(113, 13)
        Me.lnkConnectXIA.TabIndex = 62
        Me.lnkConnectXIA.TabStop = True
        Me.lnkConnectXIA.Text = "Connect to XIA Server"
        '
        'pbConfigureAutomationProfiles
        '
        Me.pbConfigureAutomationProfiles.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbConfigureAutomationProfiles.Enabled = False
        Me.pbConfigureAutomationProfiles.Image = CType(resources.GetObject("pbConfigureAutomationProfiles.Image"), System.Drawing.Image)
        Me.pbConfigureAutomationProfiles.Location = New System.Drawing.Point(26, 183)
        Me.pbConfigureAutomationProfiles.Name = "pbConfigureAutomationProfiles"
        Me.pbConfigureAutomationProfiles.Size = New System.Drawing.Size(17, 17)
        Me.pbConfigureAutomationProfiles.TabIndex = 53
        Me.pbConfigureAutomationProfiles.TabStop = False
        '
        'lnklAutomationProfiles
        '
        Me.lnklAutomationProfiles.AutoSize = True
        Me.lnklAutomationProfiles.Enabled = False
        Me.lnklAutomationProfiles.Location = New System.Drawing.Point(47, 184)
        Me.lnklAutomationProfiles.Name = "lnklAutomationProfiles"
        Me.lnklAutomationProfiles.Size = New System.Drawing.Size(127, 13)
        Me.lnklAutomationProfiles.TabIndex = 52
        Me.lnklAutomationProfiles.TabStop = True
        Me.lnklAutomationProfiles.Text = "Automation Profiles Editor"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.txtXIAInformation)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Location = New System.Drawing.Point(13, 72)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(529, 70)
        Me.Panel2.TabIndex = 51
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(17, 13)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 50
        Me.PictureBox4.TabStop = False
        '
        'txtXIAInformation
        '
        Me.txtXIAInformation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtXIAInformation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtXIAInformation.Location = New System.Drawing.Point(67, 29)
        Me.txtXIAInformation.Multiline = True
        Me.txtXIAInformation.Name = "txtXIAInformation"
        Me.txtXIAInformation.ReadOnly = True
        Me.txtXIAInformation.Size = New System.Drawing.Size(452, 55)
        Me.txtXIAInformation.TabIndex = 49
        Me.txtXIAInformation.Text = "XIA Client tools allow you to quickly and easily configure a XIA Server instance." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Firstly click on ""Connect to XIA Server"" below to connect the client too" & _
            "ls to your XIA Server."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(64, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Getting Started"
        '
        'lnkHelpXIAServer
        '
        Me.lnkHelpXIAServer.AutoSize = True
        Me.lnkHelpXIAServer.Location = New System.Drawing.Point(47, 211)
        Me.lnkHelpXIAServer.Name = "lnkHelpXIAServer"
        Me.lnkHelpXIAServer.Size = New System.Drawing.Size(144, 13)
        Me.lnkHelpXIAServer.TabIndex = 50
        Me.lnkHelpXIAServer.TabStop = True
        Me.lnkHelpXIAServer.Text = "Learn more about XIA Server"
        '
        'pbHelpXIAServer
        '
        Me.pbHelpXIAServer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbHelpXIAServer.Image = CType(resources.GetObject("pbHelpXIAServer.Image"), System.Drawing.Image)
        Me.pbHelpXIAServer.Location = New System.Drawing.Point(25, 210)
        Me.pbHelpXIAServer.Name = "pbHelpXIAServer"
        Me.pbHelpXIAServer.Size = New System.Drawing.Size(17, 17)
        Me.pbHelpXIAServer.TabIndex = 49
        Me.pbHelpXIAServer.TabStop = False
        '
        'panelMasterTitle
        '
        Me.panelMasterTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMasterTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.panelMasterTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMasterTitle.Controls.Add(Me.lblConnectionStatus)
        Me.panelMasterTitle.Controls.Add(Me.Label7)
        Me.panelMasterTitle.Controls.Add(Me.PictureBox3)
        Me.panelMasterTitle.Location = New System.Drawing.Point(-2, -1)
        Me.panelMasterTitle.Name = "panelMasterTitle"
        Me.panelMasterTitle.Size = New System.Drawing.Size(735, 58)
        Me.panelMasterTitle.TabIndex = 46
        '
        'lblConnectionStatus
        '
        Me.lblConnectionStatus.AutoSize = True
        Me.lblConnectionStatus.Location = New System.Drawing.Point(103, 29)
        Me.lblConnectionStatus.Name = "lblConnectionStatus"
        Me.lblConnectionStatus.Size = New System.Drawing.Size(79, 13)
        Me.lblConnectionStatus.TabIndex = 47
        Me.lblConnectionStatus.Text = "Not Connected"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(103, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "XIA Server Client Tools"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(13, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(83, 33)
        Me.PictureBox3.TabIndex = 45
        Me.PictureBox3.TabStop = False
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(832, 641)
        Me.Controls.Add(Me.panelXIAServer)
        Me.Controls.Add(Me.oStatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\index.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "frmMaster"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XIA Server Client Tools"
        Me.oStatusStrip.ResumeLayout(False)
        Me.oStatusStrip.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panelXIAServer.ResumeLayout(False)
        Me.panelXIAServer.PerformLayout()
        Me.panelConnectionInfo.ResumeLayout(False)
        Me.panelConnectionInfo.PerformLayout()
        CType(Me.pbConnectXIA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbConfigureAutomationProfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHelpXIAServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMasterTitle.ResumeLayout(False)
        Me.panelMasterTitle.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Connect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrShowConnect As System.Windows.Forms.Timer
    Friend WithEvents mnuFile_Disconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mnuHelp_ShowLogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panelXIAServer As System.Windows.Forms.Panel
    Friend WithEvents pbConfigureAutomationProfiles As System.Windows.Forms.PictureBox
    Friend WithEvents lnklAutomationProfiles As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtXIAInformation As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkHelpXIAServer As System.Windows.Forms.LinkLabel
    Friend WithEvents pbHelpXIAServer As System.Windows.Forms.PictureBox
    Friend WithEvents panelMasterTitle As System.Windows.Forms.Panel
    Friend WithEvents lblConnectionStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbConnectXIA As System.Windows.Forms.PictureBox
    Friend WithEvents lnkConnectXIA As System.Windows.Forms.LinkLabel
    Friend WithEvents panelConnectionInfo As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstvXIAInformation As System.Windows.Forms.ListView
    Friend WithEvents colItemName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colItemValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServerDescription As System.Windows.Forms.RichTextBox
    Friend WithEvents mnuHelp_Contents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
End Class
