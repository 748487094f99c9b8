<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariableSelector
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVariableSelector))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lstvVariableSelection = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.imglMaster = New System.Windows.Forms.ImageList(Me.components)
        Me.grpbVariableDescription = New System.Windows.Forms.GroupBox
        Me.txtVariableDescription = New System.Windows.Forms.TextBox
        Me.XIAHelp = New System.Windows.Forms.HelpProvider
        Me.grpbVariableDescription.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(610, 435)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 22)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(533, 435)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(71, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 469)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(696, 22)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lstvVariableSelection
        '
        Me.lstvVariableSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstvVariableSelection.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstvVariableSelection.FullRowSelect = True
        Me.lstvVariableSelection.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvVariableSelection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lstvVariableSelection.Location = New System.Drawing.Point(9, 7)
        Me.lstvVariableSelection.MultiSelect = False
        Me.lstvVariableSelection.Name = "lstvVariableSelection"
        Me.lstvVariableSelection.Size = New System.Drawing.Size(242, 450)
        Me.lstvVariableSelection.SmallImageList = Me.imglMaster
        Me.lstvVariableSelection.TabIndex = 65
        Me.lstvVariableSelection.UseCompatibleStateImageBehavior = False
        Me.lstvVariableSelection.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Tag = "VariableName"
        Me.ColumnHeader1.Text = "Variable Name"
        Me.ColumnHeader1.Width = 235
        '
        'imglMaster
        '
        Me.imglMaster.ImageStream = CType(resources.GetObject("imglMaster.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglMaster.TransparentColor = System.Drawing.Color.Transparent
        Me.imglMaster.Images.SetKeyName(0, "EditTableHS.png")
        Me.imglMaster.Images.SetKeyName(1, "otheroptions.ico")
        '
        'grpbVariableDescription
        '
        Me.grpbVariableDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpbVariableDescription.Controls.Add(Me.txtVariableDescription)
        Me.grpbVariableDescription.Location = New System.Drawing.Point(261, 10)
        Me.grpbVariableDescription.Name = "grpbVariableDescription"
        Me.grpbVariableDescription.Size = New System.Drawing.Size(420, 416)
        Me.grpbVariableDescription.TabIndex = 71
        Me.grpbVariableDescription.TabStop = False
        Me.grpbVariableDescription.Text = "Variable Description"
        '
        'txtVariableDescription
        '
        Me.txtVariableDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVariableDescription.BackColor = System.Drawing.SystemColors.Control
        Me.txtVariableDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVariableDescription.Location = New System.Drawing.Point(16, 29)
        Me.txtVariableDescription.Multiline = True
        Me.txtVariableDescription.Name = "txtVariableDescription"
        Me.txtVariableDescription.ReadOnly = True
        Me.txtVariableDescription.Size = New System.Drawing.Size(387, 332)
        Me.txtVariableDescription.TabIndex = 69
        Me.txtVariableDescription.Text = "Please Select a Variable"
        '
        'frmVariableSelector
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(696, 491)
        Me.Controls.Add(Me.grpbVariableDescription)
        Me.Controls.Add(Me.lstvVariableSelection)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.XIAHelp.SetHelpKeyword(Me, "pages\ClientTools\AutomationProfiles\UsingAutomationVariables.htm")
        Me.XIAHelp.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.Topic)
        Me.Name = "frmVariableSelector"
        Me.XIAHelp.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XIA Variable Browser"
        Me.grpbVariableDescription.ResumeLayout(False)
        Me.grpbVariableDescription.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lstvVariableSelection As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpbVariableDescription As System.Windows.Forms.GroupBox
    Friend WithEvents txtVariableDescription As System.Windows.Forms.TextBox
    Friend WithEvents imglMaster As System.Windows.Forms.ImageList
    Friend WithEvents XIAHelp As System.Windows.Forms.HelpProvider
End Class
