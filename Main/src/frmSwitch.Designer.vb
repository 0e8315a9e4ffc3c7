<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSwitch
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSwitch))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picAdmin = New System.Windows.Forms.PictureBox
        Me.picReser = New System.Windows.Forms.PictureBox
        Me.picAcc = New System.Windows.Forms.PictureBox
        Me.lblcmpyname = New System.Windows.Forms.Label
        Me.lbladd1 = New System.Windows.Forms.Label
        Me.lbladd3 = New System.Windows.Forms.Label
        Me.picAdminGlow = New System.Windows.Forms.PictureBox
        Me.picReserGlow = New System.Windows.Forms.PictureBox
        Me.picAccGlow = New System.Windows.Forms.PictureBox
        Me.picRes = New System.Windows.Forms.PictureBox
        Me.picAcco = New System.Windows.Forms.PictureBox
        CType(Me.picAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdminGlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReserGlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccGlow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAcco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAdmin
        '
        Me.picAdmin.BackColor = System.Drawing.Color.Transparent
        Me.picAdmin.Image = My.Resources.Resources.imgAdmin3
        Me.picAdmin.Location = New System.Drawing.Point(57, 112)
        Me.picAdmin.Name = "picAdmin"
        Me.picAdmin.Size = New System.Drawing.Size(160, 156)
        Me.picAdmin.TabIndex = 0
        Me.picAdmin.TabStop = False
        '
        'picReser
        '
        Me.picReser.BackColor = System.Drawing.Color.Transparent
        Me.picReser.Image = My.Resources.Resources.imgRes3
        Me.picReser.Location = New System.Drawing.Point(309, 300)
        Me.picReser.Name = "picReser"
        Me.picReser.Size = New System.Drawing.Size(85, 42)
        Me.picReser.TabIndex = 1
        Me.picReser.TabStop = False
        Me.picReser.Visible = False
        '
        'picAcc
        '
        Me.picAcc.BackColor = System.Drawing.Color.Transparent
        Me.picAcc.Image = My.Resources.Resources.imgAcc4
        Me.picAcc.Location = New System.Drawing.Point(372, 249)
        Me.picAcc.Name = "picAcc"
        Me.picAcc.Size = New System.Drawing.Size(118, 66)
        Me.picAcc.TabIndex = 2
        Me.picAcc.TabStop = False
        Me.picAcc.Visible = False
        '
        'lblcmpyname
        '
        Me.lblcmpyname.AutoSize = True
        Me.lblcmpyname.BackColor = System.Drawing.Color.Transparent
        Me.lblcmpyname.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcmpyname.ForeColor = System.Drawing.Color.Black
        Me.lblcmpyname.Location = New System.Drawing.Point(303, 28)
        Me.lblcmpyname.Name = "lblcmpyname"
        Me.lblcmpyname.Size = New System.Drawing.Size(91, 14)
        Me.lblcmpyname.TabIndex = 3
        Me.lblcmpyname.Text = "company name"
        '
        'lbladd1
        '
        Me.lbladd1.BackColor = System.Drawing.Color.Transparent
        Me.lbladd1.ForeColor = System.Drawing.Color.Black
        Me.lbladd1.Location = New System.Drawing.Point(303, 45)
        Me.lbladd1.Name = "lbladd1"
        Me.lbladd1.Size = New System.Drawing.Size(296, 17)
        Me.lbladd1.TabIndex = 4
        Me.lbladd1.Text = "address1"
        '
        'lbladd3
        '
        Me.lbladd3.BackColor = System.Drawing.Color.Transparent
        Me.lbladd3.ForeColor = System.Drawing.Color.Black
        Me.lbladd3.Location = New System.Drawing.Point(302, 61)
        Me.lbladd3.Name = "lbladd3"
        Me.lbladd3.Size = New System.Drawing.Size(297, 14)
        Me.lbladd3.TabIndex = 6
        Me.lbladd3.Text = "address3"
        '
        'picAdminGlow
        '
        Me.picAdminGlow.BackColor = System.Drawing.Color.Transparent
        Me.picAdminGlow.Image = My.Resources.Resources.imgAdminGlow1
        Me.picAdminGlow.Location = New System.Drawing.Point(57, 112)
        Me.picAdminGlow.Name = "picAdminGlow"
        Me.picAdminGlow.Size = New System.Drawing.Size(137, 156)
        Me.picAdminGlow.TabIndex = 7
        Me.picAdminGlow.TabStop = False
        '
        'picReserGlow
        '
        Me.picReserGlow.BackColor = System.Drawing.Color.Transparent
        Me.picReserGlow.Image = My.Resources.Resources.imgResGlow1
        Me.picReserGlow.Location = New System.Drawing.Point(226, 112)
        Me.picReserGlow.Name = "picReserGlow"
        Me.picReserGlow.Size = New System.Drawing.Size(168, 156)
        Me.picReserGlow.TabIndex = 8
        Me.picReserGlow.TabStop = False
        '
        'picAccGlow
        '
        Me.picAccGlow.BackColor = System.Drawing.Color.Transparent
        Me.picAccGlow.Image = My.Resources.Resources.imgAccGlow1
        Me.picAccGlow.Location = New System.Drawing.Point(400, 112)
        Me.picAccGlow.Name = "picAccGlow"
        Me.picAccGlow.Size = New System.Drawing.Size(150, 156)
        Me.picAccGlow.TabIndex = 9
        Me.picAccGlow.TabStop = False
        '
        'picRes
        '
        Me.picRes.BackColor = System.Drawing.Color.Transparent
        Me.picRes.Image = My.Resources.Resources.imgRes3
        Me.picRes.Location = New System.Drawing.Point(226, 112)
        Me.picRes.Name = "picRes"
        Me.picRes.Size = New System.Drawing.Size(179, 156)
        Me.picRes.TabIndex = 10
        Me.picRes.TabStop = False
        '
        'picAcco
        '
        Me.picAcco.BackColor = System.Drawing.Color.Transparent
        Me.picAcco.Image = My.Resources.Resources.imgAcc4
        Me.picAcco.Location = New System.Drawing.Point(400, 112)
        Me.picAcco.Name = "picAcco"
        Me.picAcco.Size = New System.Drawing.Size(150, 156)
        Me.picAcco.TabIndex = 11
        Me.picAcco.TabStop = False
        '
        'frmSwitch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.picFirst1
        Me.ClientSize = New System.Drawing.Size(600, 363)
        Me.ControlBox = False
        Me.Controls.Add(Me.picAcco)
        Me.Controls.Add(Me.picRes)
        Me.Controls.Add(Me.picAcc)
        Me.Controls.Add(Me.picReser)
        Me.Controls.Add(Me.picAdmin)
        Me.Controls.Add(Me.picAccGlow)
        Me.Controls.Add(Me.picReserGlow)
        Me.Controls.Add(Me.picAdminGlow)
        Me.Controls.Add(Me.lbladd3)
        Me.Controls.Add(Me.lbladd1)
        Me.Controls.Add(Me.lblcmpyname)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSwitch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAcc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdminGlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReserGlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccGlow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAcco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picAdmin As System.Windows.Forms.PictureBox
    Friend WithEvents picReser As System.Windows.Forms.PictureBox
	Friend WithEvents picAcc As System.Windows.Forms.PictureBox
	Friend WithEvents lblcmpyname As System.Windows.Forms.Label
	Friend WithEvents lbladd1 As System.Windows.Forms.Label
	Friend WithEvents lbladd3 As System.Windows.Forms.Label
    Friend WithEvents picAdminGlow As System.Windows.Forms.PictureBox
    Friend WithEvents picReserGlow As System.Windows.Forms.PictureBox
    Friend WithEvents picAccGlow As System.Windows.Forms.PictureBox
    Friend WithEvents picRes As System.Windows.Forms.PictureBox
    Friend WithEvents picAcco As System.Windows.Forms.PictureBox
#End Region
End Class
