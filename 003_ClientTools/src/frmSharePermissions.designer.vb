<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSharePermissions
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSharePermissions))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabcMaster = New System.Windows.Forms.TabControl()
        Me.GeneralSettings = New System.Windows.Forms.TabPage()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lstvSharePermissions = New System.Windows.Forms.ListView()
        Me.Account = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imglMaster = New System.Windows.Forms.ImageList(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panelShareCheckBoxes = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkReadDeny = New System.Windows.Forms.CheckBox()
        Me.chkReadAllow = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkChangeDeny = New System.Windows.Forms.CheckBox()
        Me.chkChangeAllow = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFullDeny = New System.Windows.Forms.CheckBox()
        Me.chkFullAllow = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabcMaster.SuspendLayout()
        Me.GeneralSettings.SuspendLayout()
        Me.panelShareCheckBoxes.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(277, 388)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(201, 388)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabcMaster
        '
        Me.tabcMaster.Controls.Add(Me.GeneralSettings)
        Me.tabcMaster.Location = New System.Drawing.Point(8, 12)
        Me.tabcMaster.Name = "tabcMaster"
        Me.tabcMaster.SelectedIndex = 0
        Me.tabcMaster.Size = New System.Drawing.Size(349, 369)
        Me.tabcMaster.TabIndex = 0
        Me.tabcMaster.TabStop = False
        '
        'GeneralSettings
        '
        Me.GeneralSettings.Controls.Add(Me.btnAdd)
        Me.GeneralSettings.Controls.Add(Me.btnRemove)
        Me.GeneralSettings.Controls.Add(Me.lstvSharePermissions)
        Me.GeneralSettings.Controls.Add(Me.Label7)
        Me.GeneralSettings.Controls.Add(Me.Label4)
        Me.GeneralSettings.Controls.Add(Me.Label3)
        Me.GeneralSettings.Controls.Add(Me.panelShareCheckBoxes)
        Me.GeneralSettings.Controls.Add(Me.Label2)
        Me.GeneralSettings.Location = New System.Drawing.Point(4, 22)
        Me.GeneralSettings.Name = "GeneralSettings"
        Me.GeneralSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralSettings.Size = New System.Drawing.Size(341, 343)
        Me.GeneralSettings.TabIndex = 1
        Me.GeneralSettings.Text = " Share Permissions"
        Me.GeneralSettings.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(188, 160)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 22)
        Me.btnAdd.TabIndex = 20
        Me.btnAdd.Text = "Add..."
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Location = New System.Drawing.Point(255, 160)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 22)
        Me.btnRemove.TabIndex = 19
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lstvSharePermissions
        '
        Me.lstvSharePermissions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Account})
        Me.lstvSharePermissions.FullRowSelect = True
        Me.lstvSharePermissions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvSharePermissions.HideSelection = False
        Me.lstvSharePermissions.Location = New System.Drawing.Point(13, 35)
        Me.lstvSharePermissions.MultiSelect = False
        Me.lstvSharePermissions.Name = "lstvSharePermissions"
        Me.lstvSharePermissions.Size = New System.Drawing.Size(316, 119)
        Me.lstvSharePermissions.SmallImageList = Me.imglMaster
        Me.lstvSharePermissions.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvSharePermissions.TabIndex = 18
        Me.lstvSharePermissions.UseCompatibleStateImageBehavior = False
        Me.lstvSharePermissions.View = System.Windows.Forms.View.Details
        '
        'Account
        '
        Me.Account.Width = 274
        '
        'imglMaster
        '
        Me.imglMaster.ImageStream = CType(resources.GetObject("imglMaster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMaster.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMaster.Images.SetKeyName(0, "unknown.gif")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Permissions for this Account"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(284, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Deny"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(236, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Allow"
        '
        'panelShareCheckBoxes
        '
        Me.panelShareCheckBoxes.BackColor = System.Drawing.Color.White
        Me.panelShareCheckBoxes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panelShareCheckBoxes.Controls.Add(Me.Label6)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkReadDeny)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkReadAllow)
        Me.panelShareCheckBoxes.Controls.Add(Me.Label5)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkChangeDeny)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkChangeAllow)
        Me.panelShareCheckBoxes.Controls.Add(Me.Label1)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkFullDeny)
        Me.panelShareCheckBoxes.Controls.Add(Me.chkFullAllow)
        Me.panelShareCheckBoxes.Enabled = False
        Me.panelShareCheckBoxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelShareCheckBoxes.Location = New System.Drawing.Point(13, 217)
        Me.panelShareCheckBoxes.Name = "panelShareCheckBoxes"
        Me.panelShareCheckBoxes.Size = New System.Drawing.Size(316, 101)
        Me.panelShareCheckBoxes.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Read"
        '
        'chkReadDeny
        '
        Me.chkReadDeny.AutoSize = True
        Me.chkReadDeny.Location = New System.Drawing.Point(279, 69)
        Me.chkReadDeny.Name = "chkReadDeny"
        Me.chkReadDeny.Size = New System.Drawing.Size(15, 14)
        Me.chkReadDeny.TabIndex = 15
        Me.chkReadDeny.UseVisualStyleBackColor = True
        '
        'chkReadAllow
        '
        Me.chkReadAllow.AutoSize = True
        Me.chkReadAllow.Location = New System.Drawing.Point(229, 69)
        Me.chkReadAllow.Name = "chkReadAllow"
        Me.chkReadAllow.Size = New System.Drawing.Size(15, 14)
        Me.chkReadAllow.TabIndex = 13
        Me.chkReadAllow.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Change"
        '
        'chkChangeDeny
        '
        Me.chkChangeDeny.AutoSize = True
        Me.chkChangeDeny.Location = New System.Drawing.Point(279, 41)
        Me.chkChangeDeny.Name = "chkChangeDeny"
        Me.chkChangeDeny.Size = New System.Drawing.Size(15, 14)
        Me.chkChangeDeny.TabIndex = 12
        Me.chkChangeDeny.UseVisualStyleBackColor = True
        '
        'chkChangeAllow
        '
        Me.chkChangeAllow.AutoSize = True
        Me.chkChangeAllow.Location = New System.Drawing.Point(229, 41)
        Me.chkChangeAllow.Name = "chkChangeAllow"
        Me.chkChangeAllow.Size = New System.Drawing.Size(15, 14)
        Me.chkChangeAllow.TabIndex = 10
        Me.chkChangeAllow.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Full Control"
        '
        'chkFullDeny
        '
        Me.chkFullDeny.AutoSize = True
        Me.chkFullDeny.Location = New System.Drawing.Point(279, 12)
        Me.chkFullDeny.Name = "chkFullDeny"
        Me.chkFullDeny.Size = New System.Drawing.Size(15, 14)
        Me.chkFullDeny.TabIndex = 9
        Me.chkFullDeny.UseVisualStyleBackColor = True
        '
        'chkFullAllow
        '
        Me.chkFullAllow.AutoSize = True
        Me.chkFullAllow.Location = New System.Drawing.Point(229, 12)
        Me.chkFullAllow.Name = "chkFullAllow"
        Me.chkFullAllow.Size = New System.Drawing.Size(15, 14)
        Me.chkFullAllow.TabIndex = 6
        Me.chkFullAllow.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Group or User Names:"
        '
        'frmSharePermissions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 418)
        Me.Controls.Add(Me.tabcMaster)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSharePermissions"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customise Permissions"
        Me.tabcMaster.ResumeLayout(False)
        Me.GeneralSettings.ResumeLayout(False)
        Me.GeneralSettings.PerformLayout()
        Me.panelShareCheckBoxes.ResumeLayout(False)
        Me.panelShareCheckBoxes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabcMaster As System.Windows.Forms.TabControl
    Friend WithEvents GeneralSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents imglMaster As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panelShareCheckBoxes As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkReadDeny As System.Windows.Forms.CheckBox
    Friend WithEvents chkReadAllow As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkChangeDeny As System.Windows.Forms.CheckBox
    Friend WithEvents chkChangeAllow As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFullDeny As System.Windows.Forms.CheckBox
    Friend WithEvents chkFullAllow As System.Windows.Forms.CheckBox
    Friend WithEvents lstvSharePermissions As System.Windows.Forms.ListView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Account As System.Windows.Forms.ColumnHeader
End Class
