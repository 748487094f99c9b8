<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountSelector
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
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountSelector))
        Me.lstvAccounts = New System.Windows.Forms.ListView
        Me.COLACCOUNT = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.COLACCOUNTTYPE = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.imglAccountSelector = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSelectLocation = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtObjectTypes = New System.Windows.Forms.TextBox
        Me.txtAccountSource = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.txtSearchFilter = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFindNow = New System.Windows.Forms.Button
        Me.txtSelectedAccounts = New ClientTools.FieldWithPicker
        Me.SuspendLayout()
        '
        'lstvAccounts
        '
        Me.lstvAccounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstvAccounts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.COLACCOUNT, Me.COLACCOUNTTYPE})
        Me.lstvAccounts.FullRowSelect = True
        Me.lstvAccounts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvAccounts.Location = New System.Drawing.Point(10, 131)
        Me.lstvAccounts.MultiSelect = False
        Me.lstvAccounts.Name = "lstvAccounts"
        Me.lstvAccounts.Size = New System.Drawing.Size(707, 220)
        Me.lstvAccounts.SmallImageList = Me.imglAccountSelector
        Me.lstvAccounts.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvAccounts.TabIndex = 1
        Me.lstvAccounts.UseCompatibleStateImageBehavior = False
        Me.lstvAccounts.View = System.Windows.Forms.View.Details
        '
        'COLACCOUNT
        '
        Me.COLACCOUNT.Text = "Name"
        Me.COLACCOUNT.Width = 365
        '
        'COLACCOUNTTYPE
        '
        Me.COLACCOUNTTYPE.Text = "Type"
        Me.COLACCOUNTTYPE.Width = 176
        '
        'imglAccountSelector
        '
        Me.imglAccountSelector.ImageStream = CType(Resources.GetObject("imglAccountSelector.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglAccountSelector.TransparentColor = System.Drawing.Color.Transparent
        Me.imglAccountSelector.Images.SetKeyName(0, "user.gif")
        Me.imglAccountSelector.Images.SetKeyName(1, "group.gif")
        Me.imglAccountSelector.Images.SetKeyName(2, "props.bmp")
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(568, 455)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(71, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(645, 456)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 22)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "From this location:"
        '
        'btnSelectLocation
        '
        Me.btnSelectLocation.Location = New System.Drawing.Point(460, 20)
        Me.btnSelectLocation.Name = "btnSelectLocation"
        Me.btnSelectLocation.Size = New System.Drawing.Size(71, 21)
        Me.btnSelectLocation.TabIndex = 11
        Me.btnSelectLocation.Text = "Locations"
        Me.btnSelectLocation.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Object Types:"
        '
        'txtObjectTypes
        '
        Me.txtObjectTypes.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtObjectTypes.Location = New System.Drawing.Point(10, 60)
        Me.txtObjectTypes.Name = "txtObjectTypes"
        Me.txtObjectTypes.ReadOnly = True
        Me.txtObjectTypes.Size = New System.Drawing.Size(444, 20)
        Me.txtObjectTypes.TabIndex = 15
        '
        'txtAccountSource
        '
        Me.txtAccountSource.Location = New System.Drawing.Point(10, 21)
        Me.txtAccountSource.Name = "txtAccountSource"
        Me.txtAccountSource.ReadOnly = True
        Me.txtAccountSource.Size = New System.Drawing.Size(444, 20)
        Me.txtAccountSource.TabIndex = 17
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(731, 22)
        Me.StatusStrip1.TabIndex = 62
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtSearchFilter
        '
        Me.txtSearchFilter.Enabled = False
        Me.txtSearchFilter.Location = New System.Drawing.Point(10, 105)
        Me.txtSearchFilter.Name = "txtSearchFilter"
        Me.txtSearchFilter.Size = New System.Drawing.Size(262, 20)
        Me.txtSearchFilter.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Name Contains:"
        '
        'btnFindNow
        '
        Me.btnFindNow.Enabled = False
        Me.btnFindNow.Location = New System.Drawing.Point(278, 104)
        Me.btnFindNow.Name = "btnFindNow"
        Me.btnFindNow.Size = New System.Drawing.Size(65, 21)
        Me.btnFindNow.TabIndex = 67
        Me.btnFindNow.Text = "Find Now"
        Me.btnFindNow.UseVisualStyleBackColor = True
        '
        'txtSelectedAccounts
        '
        Me.txtSelectedAccounts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedAccounts.BackColor = System.Drawing.Color.Transparent
        Me.txtSelectedAccounts.DisplayStyle = ClientTools.FieldWithPicker.FieldDisplayType.XIANew
        Me.txtSelectedAccounts.FieldType = ClientTools.FieldWithPicker.FieldTypeEnum.MultiLineResizeable
        Me.txtSelectedAccounts.Location = New System.Drawing.Point(10, 365)
        Me.txtSelectedAccounts.MinimumSize = New System.Drawing.Size(350, 82)
        Me.txtSelectedAccounts.Name = "txtSelectedAccounts"
        Me.txtSelectedAccounts.ShowFieldSetAction = False
        Me.txtSelectedAccounts.ShowHiddenVariables = True
        Me.txtSelectedAccounts.ShowSystemVariables = True
        Me.txtSelectedAccounts.ShowUserVariables = True
        Me.txtSelectedAccounts.ShowVariableButton = True
        Me.txtSelectedAccounts.Size = New System.Drawing.Size(707, 82)
        Me.txtSelectedAccounts.TabIndex = 64
        Me.txtSelectedAccounts.Title = "Selected Accounts"
        Me.txtSelectedAccounts.ValidationString = ""
        '
        'frmAccountSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 507)
        Me.Controls.Add(Me.btnFindNow)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSearchFilter)
        Me.Controls.Add(Me.txtSelectedAccounts)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtAccountSource)
        Me.Controls.Add(Me.txtObjectTypes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSelectLocation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstvAccounts)
        Me.Icon = CType(Resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(548, 406)
        Me.Name = "frmAccountSelector"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Accounts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstvAccounts As System.Windows.Forms.ListView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents COLACCOUNT As System.Windows.Forms.ColumnHeader
    Friend WithEvents imglAccountSelector As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelectLocation As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtObjectTypes As System.Windows.Forms.TextBox
    Friend WithEvents COLACCOUNTTYPE As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtAccountSource As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtSelectedAccounts As ClientTools.FieldWithPicker
    Friend WithEvents txtSearchFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFindNow As System.Windows.Forms.Button
End Class
