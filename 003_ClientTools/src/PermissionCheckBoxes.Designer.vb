<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PermissionCheckBoxes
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
        Me.lblPermissionTitle = New System.Windows.Forms.Label
        Me.chkDeny = New System.Windows.Forms.CheckBox
        Me.chkAllow = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblPermissionTitle
        '
        Me.lblPermissionTitle.AutoSize = True
        Me.lblPermissionTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblPermissionTitle.Name = "lblPermissionTitle"
        Me.lblPermissionTitle.Size = New System.Drawing.Size(54, 13)
        Me.lblPermissionTitle.TabIndex = 11
        Me.lblPermissionTitle.Text = "[Dynamic]"
        '
        'chkDeny
        '
        Me.chkDeny.AutoSize = True
        Me.chkDeny.Location = New System.Drawing.Point(333, 5)
        Me.chkDeny.Name = "chkDeny"
        Me.chkDeny.Size = New System.Drawing.Size(15, 14)
        Me.chkDeny.TabIndex = 12
        Me.chkDeny.UseVisualStyleBackColor = True
        '
        'chkAllow
        '
        Me.chkAllow.AutoSize = True
        Me.chkAllow.Location = New System.Drawing.Point(279, 5)
        Me.chkAllow.Name = "chkAllow"
        Me.chkAllow.Size = New System.Drawing.Size(15, 14)
        Me.chkAllow.TabIndex = 10
        Me.chkAllow.UseVisualStyleBackColor = True
        '
        'PermissionCheckBoxes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblPermissionTitle)
        Me.Controls.Add(Me.chkDeny)
        Me.Controls.Add(Me.chkAllow)
        Me.Name = "PermissionCheckBoxes"
        Me.Size = New System.Drawing.Size(379, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPermissionTitle As System.Windows.Forms.Label
    Private WithEvents chkDeny As System.Windows.Forms.CheckBox
    Private WithEvents chkAllow As System.Windows.Forms.CheckBox

End Class
