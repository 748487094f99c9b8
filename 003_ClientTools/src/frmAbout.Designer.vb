<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblSource = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.lstvDetails = New System.Windows.Forms.ListView
        Me.Item = New System.Windows.Forms.ColumnHeader
        Me.Value = New System.Windows.Forms.ColumnHeader
        Me.txtAboutXIAServer = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmrGetInformation = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-1, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(258, 59)
        Me.PictureBox2.TabIndex = 38
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.lblSource)
        Me.Panel2.Location = New System.Drawing.Point(87, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(412, 59)
        Me.Panel2.TabIndex = 39
        '
        'lblSource
        '
        Me.lblSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.lblSource.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSource.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblSource.Location = New System.Drawing.Point(387, 33)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.ReadOnly = True
        Me.lblSource.Size = New System.Drawing.Size(273, 13)
        Me.lblSource.TabIndex = 34
        Me.lblSource.TabStop = False
        Me.lblSource.Text = "[Dynamic]"
        Me.lblSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblSource.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(402, 296)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 40
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lstvDetails
        '
        Me.lstvDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.Value})
        Me.lstvDetails.FullRowSelect = True
        Me.lstvDetails.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvDetails.Location = New System.Drawing.Point(12, 90)
        Me.lstvDetails.Name = "lstvDetails"
        Me.lstvDetails.Size = New System.Drawing.Size(465, 111)
        Me.lstvDetails.TabIndex = 41
        Me.lstvDetails.UseCompatibleStateImageBehavior = False
        Me.lstvDetails.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Item"
        Me.Item.Width = 174
        '
        'Value
        '
        Me.Value.Text = "Value"
        Me.Value.Width = 281
        '
        'txtAboutXIAServer
        '
        Me.txtAboutXIAServer.BackColor = System.Drawing.Color.White
        Me.txtAboutXIAServer.Location = New System.Drawing.Point(12, 215)
        Me.txtAboutXIAServer.Multiline = True
        Me.txtAboutXIAServer.Name = "txtAboutXIAServer"
        Me.txtAboutXIAServer.ReadOnly = True
        Me.txtAboutXIAServer.Size = New System.Drawing.Size(465, 57)
        Me.txtAboutXIAServer.TabIndex = 42
        Me.txtAboutXIAServer.Text = "XIA Server is Copyright (c) Contoso Ltd 2007. The use of this product is lim" & _
            "ited to users with a currently active trial or fully licenced version of XIA Serv" & _
            "er."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "About XIA Server"
        '
        'tmrGetInformation
        '
        Me.tmrGetInformation.Enabled = True
        Me.tmrGetInformation.Interval = 500
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(489, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAboutXIAServer)
        Me.Controls.Add(Me.lstvDetails)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About XIA Server Client Tools"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblSource As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lstvDetails As System.Windows.Forms.ListView
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Value As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtAboutXIAServer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrGetInformation As System.Windows.Forms.Timer
End Class
