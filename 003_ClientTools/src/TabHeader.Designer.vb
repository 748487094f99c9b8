<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabHeader
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabHeader))
        Me.Line = New System.Windows.Forms.Panel
        Me.lblTabTitle = New System.Windows.Forms.Label
        Me.imgIcon = New System.Windows.Forms.PictureBox
        Me.imglIcons = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Line
        '
        Me.Line.BackColor = System.Drawing.Color.DarkGray
        Me.Line.Location = New System.Drawing.Point(154, 21)
        Me.Line.Name = "Line"
        Me.Line.Size = New System.Drawing.Size(441, 1)
        Me.Line.TabIndex = 46
        '
        'lblTabTitle
        '
        Me.lblTabTitle.AutoSize = True
        Me.lblTabTitle.Location = New System.Drawing.Point(27, 14)
        Me.lblTabTitle.Name = "lblTabTitle"
        Me.lblTabTitle.Size = New System.Drawing.Size(106, 13)
        Me.lblTabTitle.TabIndex = 45
        Me.lblTabTitle.Text = "Provision User Notes"
        '
        'imgIcon
        '
        Me.imgIcon.Image = CType(resources.GetObject("imgIcon.Image"), System.Drawing.Image)
        Me.imgIcon.Location = New System.Drawing.Point(9, 11)
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Size = New System.Drawing.Size(16, 16)
        Me.imgIcon.TabIndex = 47
        Me.imgIcon.TabStop = False
        '
        'imglIcons
        '
        Me.imglIcons.ImageStream = CType(resources.GetObject("imglIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglIcons.Images.SetKeyName(0, "NoteHS.png")
        Me.imglIcons.Images.SetKeyName(1, "EditTableHS.png")
        Me.imglIcons.Images.SetKeyName(2, "keys.ico")
        Me.imglIcons.Images.SetKeyName(3, "OrganisationalUnit.gif")
        Me.imglIcons.Images.SetKeyName(4, "user.gif")
        Me.imglIcons.Images.SetKeyName(5, "group.gif")
        Me.imglIcons.Images.SetKeyName(6, "Folder.ico")
        Me.imglIcons.Images.SetKeyName(7, "users.ico")
        Me.imglIcons.Images.SetKeyName(8, "user.ico")
        Me.imglIcons.Images.SetKeyName(9, "exchangeorg.gif")
        Me.imglIcons.Images.SetKeyName(10, "NewMessageHS.png")
        Me.imglIcons.Images.SetKeyName(11, "app.ico")
        Me.imglIcons.Images.SetKeyName(12, "NewFolderHS.png")
        Me.imglIcons.Images.SetKeyName(13, "MoveToFolderHS.png")
        Me.imglIcons.Images.SetKeyName(14, "PlugIn.gif")
        Me.imglIcons.Images.SetKeyName(15, "ProtectFormHS.png")
        '
        'TabHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.imgIcon)
        Me.Controls.Add(Me.Line)
        Me.Controls.Add(Me.lblTabTitle)
        Me.Name = "TabHeader"
        Me.Size = New System.Drawing.Size(555, 53)
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Line As System.Windows.Forms.Panel
    Friend WithEvents lblTabTitle As System.Windows.Forms.Label
    Friend WithEvents imglIcons As System.Windows.Forms.ImageList

End Class
