<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FieldWithPicker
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FieldWithPicker))
        Me.txtInput = New System.Windows.Forms.RichTextBox
        Me.btnSelectVariable = New System.Windows.Forms.Button
        Me.lblPickerTitle = New System.Windows.Forms.Label
        Me.lblWarnMessage = New System.Windows.Forms.Label
        Me.btnSetAction = New System.Windows.Forms.Button
        Me.FieldToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtInput
        '
        Me.txtInput.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInput.DetectUrls = False
        Me.txtInput.Location = New System.Drawing.Point(0, 16)
        Me.txtInput.Multiline = False
        Me.txtInput.Name = "txtInput"
        Me.txtInput.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.txtInput.Size = New System.Drawing.Size(284, 20)
        Me.txtInput.TabIndex = 0
        Me.txtInput.Text = ""
        '
        'btnSelectVariable
        '
        Me.btnSelectVariable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectVariable.Image = CType(resources.GetObject("btnSelectVariable.Image"), System.Drawing.Image)
        Me.btnSelectVariable.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSelectVariable.Location = New System.Drawing.Point(316, 14)
        Me.btnSelectVariable.Name = "btnSelectVariable"
        Me.btnSelectVariable.Size = New System.Drawing.Size(24, 24)
        Me.btnSelectVariable.TabIndex = 2
        Me.btnSelectVariable.Text = "   &Variable"
        Me.FieldToolTip.SetToolTip(Me.btnSelectVariable, "Insert a Variable into this field")
        Me.btnSelectVariable.UseVisualStyleBackColor = True
        '
        'lblPickerTitle
        '
        Me.lblPickerTitle.AutoSize = True
        Me.lblPickerTitle.Location = New System.Drawing.Point(-2, 1)
        Me.lblPickerTitle.Name = "lblPickerTitle"
        Me.lblPickerTitle.Size = New System.Drawing.Size(54, 13)
        Me.lblPickerTitle.TabIndex = 2
        Me.lblPickerTitle.Text = "[Dynamic]"
        '
        'lblWarnMessage
        '
        Me.lblWarnMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarnMessage.AutoSize = True
        Me.lblWarnMessage.ForeColor = System.Drawing.Color.Red
        Me.lblWarnMessage.Location = New System.Drawing.Point(188, 1)
        Me.lblWarnMessage.Name = "lblWarnMessage"
        Me.lblWarnMessage.Size = New System.Drawing.Size(65, 13)
        Me.lblWarnMessage.TabIndex = 3
        Me.lblWarnMessage.Text = "Invalid Input"
        Me.lblWarnMessage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWarnMessage.Visible = False
        '
        'btnSetAction
        '
        Me.btnSetAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetAction.Image = CType(resources.GetObject("btnSetAction.Image"), System.Drawing.Image)
        Me.btnSetAction.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnSetAction.Location = New System.Drawing.Point(290, 14)
        Me.btnSetAction.Name = "btnSetAction"
        Me.btnSetAction.Size = New System.Drawing.Size(24, 24)
        Me.btnSetAction.TabIndex = 1
        Me.btnSetAction.Text = "   &SetAction"
        Me.FieldToolTip.SetToolTip(Me.btnSetAction, "Configures the action of this field")
        Me.btnSetAction.UseVisualStyleBackColor = True
        '
        'FieldWithPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnSetAction)
        Me.Controls.Add(Me.lblWarnMessage)
        Me.Controls.Add(Me.lblPickerTitle)
        Me.Controls.Add(Me.btnSelectVariable)
        Me.Controls.Add(Me.txtInput)
        Me.MaximumSize = New System.Drawing.Size(350, 40)
        Me.MinimumSize = New System.Drawing.Size(350, 40)
        Me.Name = "FieldWithPicker"
        Me.Size = New System.Drawing.Size(350, 40)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtInput As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSelectVariable As System.Windows.Forms.Button
    Friend WithEvents lblPickerTitle As System.Windows.Forms.Label
    Friend WithEvents lblWarnMessage As System.Windows.Forms.Label
    Friend WithEvents FieldToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnSetAction As System.Windows.Forms.Button

End Class
