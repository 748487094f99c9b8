<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomADAttributes
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomADAttributes))
        Me.lvADAttributes = New System.Windows.Forms.ListView()
        Me.colAttribute = New System.Windows.Forms.ColumnHeader()
        Me.colValue = New System.Windows.Forms.ColumnHeader()
        Me.ctxmCustomADAttributes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxADAttributes_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxADAttributes_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxADAttributes_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ctxmCustomADAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvADAttributes
        '
        Me.lvADAttributes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvADAttributes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAttribute, Me.colValue})
        Me.lvADAttributes.ContextMenuStrip = Me.ctxmCustomADAttributes
        Me.lvADAttributes.FullRowSelect = True
        Me.lvADAttributes.Location = New System.Drawing.Point(0, 16)
        Me.lvADAttributes.Name = "lvADAttributes"
        Me.lvADAttributes.Size = New System.Drawing.Size(377, 293)
        Me.lvADAttributes.TabIndex = 0
        Me.lvADAttributes.UseCompatibleStateImageBehavior = False
        Me.lvADAttributes.View = System.Windows.Forms.View.Details
        '
        'colAttribute
        '
        Me.colAttribute.Text = "Attribute Name"
        Me.colAttribute.Width = 125
        '
        'colValue
        '
        Me.colValue.Text = "Value"
        Me.colValue.Width = 176
        '
        'ctxmCustomADAttributes
        '
        Me.ctxmCustomADAttributes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxADAttributes_New, Me.ctxADAttributes_Delete, Me.ToolStripMenuItem1, Me.ctxADAttributes_Properties})
        Me.ctxmCustomADAttributes.Name = "ctxmCustomADAttributes"
        Me.ctxmCustomADAttributes.Size = New System.Drawing.Size(163, 76)
        '
        'ctxADAttributes_New
        '
        Me.ctxADAttributes_New.Image = CType(resources.GetObject("ctxADAttributes_New.Image"), System.Drawing.Image)
        Me.ctxADAttributes_New.Name = "ctxADAttributes_New"
        Me.ctxADAttributes_New.Size = New System.Drawing.Size(162, 22)
        Me.ctxADAttributes_New.Text = "New Attribute"
        '
        'ctxADAttributes_Delete
        '
        Me.ctxADAttributes_Delete.Image = CType(resources.GetObject("ctxADAttributes_Delete.Image"), System.Drawing.Image)
        Me.ctxADAttributes_Delete.Name = "ctxADAttributes_Delete"
        Me.ctxADAttributes_Delete.Size = New System.Drawing.Size(162, 22)
        Me.ctxADAttributes_Delete.Text = "Delete Attribute"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        '
        'ctxADAttributes_Properties
        '
        Me.ctxADAttributes_Properties.Name = "ctxADAttributes_Properties"
        Me.ctxADAttributes_Properties.Size = New System.Drawing.Size(162, 22)
        Me.ctxADAttributes_Properties.Text = "Properties"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-3, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Custom Active Directory Attributes"
        '
        'CustomADAttributes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lvADAttributes)
        Me.Controls.Add(Me.Label1)
        Me.Name = "CustomADAttributes"
        Me.Size = New System.Drawing.Size(379, 311)
        Me.ctxmCustomADAttributes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvADAttributes As System.Windows.Forms.ListView
    Friend WithEvents colAttribute As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ctxmCustomADAttributes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxADAttributes_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxADAttributes_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxADAttributes_Properties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
