<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmError))
        Me.grpbButtons = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.tabcMaster = New System.Windows.Forms.TabControl
        Me.tabError = New System.Windows.Forms.TabPage
        Me.panelBacking = New System.Windows.Forms.Panel
        Me.lblErrorTitle = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtErrorMessage = New System.Windows.Forms.TextBox
        Me.tabExtendedInformation = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtExtendedError = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpbButtons.SuspendLayout()
        Me.tabcMaster.SuspendLayout()
        Me.tabError.SuspendLayout()
        Me.panelBacking.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtendedInformation.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpbButtons
        '
        Me.grpbButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbButtons.BackColor = System.Drawing.SystemColors.Control
        Me.grpbButtons.Controls.Add(Me.btnClose)
        Me.grpbButtons.Location = New System.Drawing.Point(-1, 309)
        Me.grpbButtons.Name = "grpbButtons"
        Me.grpbButtons.Size = New System.Drawing.Size(489, 45)
        Me.grpbButtons.TabIndex = 11
        Me.grpbButtons.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(401, 11)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 22)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tabcMaster
        '
        Me.tabcMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabcMaster.Controls.Add(Me.tabError)
        Me.tabcMaster.Controls.Add(Me.tabExtendedInformation)
        Me.tabcMaster.Location = New System.Drawing.Point(12, 12)
        Me.tabcMaster.Name = "tabcMaster"
        Me.tabcMaster.SelectedIndex = 0
        Me.tabcMaster.Size = New System.Drawing.Size(463, 284)
        Me.tabcMaster.TabIndex = 14
        '
        'tabError
        '
        Me.tabError.BackColor = System.Drawing.Color.White
        Me.tabError.Controls.Add(Me.panelBacking)
        Me.tabError.Location = New System.Drawing.Point(4, 22)
        Me.tabError.Name = "tabError"
        Me.tabError.Padding = New System.Windows.Forms.Padding(3)
        Me.tabError.Size = New System.Drawing.Size(455, 258)
        Me.tabError.TabIndex = 0
        Me.tabError.Text = "Error Message"
        Me.tabError.UseVisualStyleBackColor = True
        '
        'panelBacking
        '
        Me.panelBacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelBacking.Controls.Add(Me.lblErrorTitle)
        Me.panelBacking.Controls.Add(Me.PictureBox1)
        Me.panelBacking.Controls.Add(Me.txtErrorMessage)
        Me.panelBacking.Location = New System.Drawing.Point(0, 0)
        Me.panelBacking.Name = "panelBacking"
        Me.panelBacking.Size = New System.Drawing.Size(452, 255)
        Me.panelBacking.TabIndex = 10
        '
        'lblErrorTitle
        '
        Me.lblErrorTitle.AutoSize = True
        Me.lblErrorTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorTitle.Location = New System.Drawing.Point(55, 20)
        Me.lblErrorTitle.Name = "lblErrorTitle"
        Me.lblErrorTitle.Size = New System.Drawing.Size(71, 13)
        Me.lblErrorTitle.TabIndex = 18
        Me.lblErrorTitle.Text = "[Error Title]"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 34)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'txtErrorMessage
        '
        Me.txtErrorMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtErrorMessage.BackColor = System.Drawing.Color.White
        Me.txtErrorMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtErrorMessage.Location = New System.Drawing.Point(58, 50)
        Me.txtErrorMessage.Multiline = True
        Me.txtErrorMessage.Name = "txtErrorMessage"
        Me.txtErrorMessage.ReadOnly = True
        Me.txtErrorMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrorMessage.Size = New System.Drawing.Size(375, 188)
        Me.txtErrorMessage.TabIndex = 7
        Me.txtErrorMessage.Text = "[Error message, optionally recommendations]"
        '
        'tabExtendedInformation
        '
        Me.tabExtendedInformation.Controls.Add(Me.Panel1)
        Me.tabExtendedInformation.Location = New System.Drawing.Point(4, 22)
        Me.tabExtendedInformation.Name = "tabExtendedInformation"
        Me.tabExtendedInformation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExtendedInformation.Size = New System.Drawing.Size(427, 229)
        Me.tabExtendedInformation.TabIndex = 1
        Me.tabExtendedInformation.Text = "Extended Information"
        Me.tabExtendedInformation.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtExtendedError)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(-1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 233)
        Me.Panel1.TabIndex = 16
        '
        'txtExtendedError
        '
        Me.txtExtendedError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtExtendedError.BackColor = System.Drawing.Color.White
        Me.txtExtendedError.CausesValidation = False
        Me.txtExtendedError.Location = New System.Drawing.Point(10, 32)
        Me.txtExtendedError.Multiline = True
        Me.txtExtendedError.Name = "txtExtendedError"
        Me.txtExtendedError.ReadOnly = True
        Me.txtExtendedError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExtendedError.Size = New System.Drawing.Size(405, 178)
        Me.txtExtendedError.TabIndex = 14
        Me.txtExtendedError.Text = "CALSANEX Solutions Error"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Complete Error Information"
        '
        'frmError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(487, 347)
        Me.Controls.Add(Me.tabcMaster)
        Me.Controls.Add(Me.grpbButtons)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmError"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XIA Client Tools"
        Me.grpbButtons.ResumeLayout(False)
        Me.tabcMaster.ResumeLayout(False)
        Me.tabError.ResumeLayout(False)
        Me.panelBacking.ResumeLayout(False)
        Me.panelBacking.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtendedInformation.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpbButtons As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tabcMaster As System.Windows.Forms.TabControl
    Friend WithEvents tabError As System.Windows.Forms.TabPage
    Friend WithEvents tabExtendedInformation As System.Windows.Forms.TabPage
    Friend WithEvents txtErrorMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtExtendedError As System.Windows.Forms.TextBox
    Friend WithEvents panelBacking As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblErrorTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
