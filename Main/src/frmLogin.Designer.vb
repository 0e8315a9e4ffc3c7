<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
    Public WithEvents txtUserName As System.Windows.Forms.TextBox
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents _lblLabels_0 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_1 As System.Windows.Forms.Label
    Public WithEvents lblProccessDate As System.Windows.Forms.Label
    Public WithEvents lblLabels As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me._lblLabels_0 = New System.Windows.Forms.Label()
        Me._lblLabels_1 = New System.Windows.Forms.Label()
        Me.lblProccessDate = New System.Windows.Forms.Label()
        Me.lblLabels = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.dtpProccessDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.chksave = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBetaStatus = New System.Windows.Forms.Label()
        Me.lblExpirymessage = New System.Windows.Forms.Label()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.cmdSetCompany = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pctCancel = New System.Windows.Forms.PictureBox()
        Me.pctOk = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblcopyrights = New System.Windows.Forms.Label()
        CType(Me.lblLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pctCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtUserName
        '
        Me.txtUserName.AcceptsReturn = True
        Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserName.Location = New System.Drawing.Point(188, 22)
        Me.txtUserName.MaxLength = 25
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserName.Size = New System.Drawing.Size(145, 20)
        Me.txtUserName.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(188, 49)
        Me.txtPassword.MaxLength = 25
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(145, 20)
        Me.txtPassword.TabIndex = 3
        '
        '_lblLabels_0
        '
        Me._lblLabels_0.AutoSize = True
        Me._lblLabels_0.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabels_0.ForeColor = System.Drawing.Color.Black
        Me.lblLabels.SetIndex(Me._lblLabels_0, CType(0, Short))
        Me._lblLabels_0.Location = New System.Drawing.Point(112, 24)
        Me._lblLabels_0.Name = "_lblLabels_0"
        Me._lblLabels_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_0.Size = New System.Drawing.Size(73, 14)
        Me._lblLabels_0.TabIndex = 0
        Me._lblLabels_0.Text = "&User Name :"
        '
        '_lblLabels_1
        '
        Me._lblLabels_1.AutoSize = True
        Me._lblLabels_1.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabels_1.ForeColor = System.Drawing.Color.Black
        Me.lblLabels.SetIndex(Me._lblLabels_1, CType(1, Short))
        Me._lblLabels_1.Location = New System.Drawing.Point(116, 51)
        Me._lblLabels_1.Name = "_lblLabels_1"
        Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_1.Size = New System.Drawing.Size(69, 14)
        Me._lblLabels_1.TabIndex = 2
        Me._lblLabels_1.Text = "&Password :"
        '
        'lblProccessDate
        '
        Me.lblProccessDate.AutoSize = True
        Me.lblProccessDate.BackColor = System.Drawing.Color.Transparent
        Me.lblProccessDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProccessDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProccessDate.ForeColor = System.Drawing.Color.Black
        Me.lblProccessDate.Location = New System.Drawing.Point(99, 81)
        Me.lblProccessDate.Name = "lblProccessDate"
        Me.lblProccessDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProccessDate.Size = New System.Drawing.Size(86, 14)
        Me.lblProccessDate.TabIndex = 4
        Me.lblProccessDate.Text = "Process &Date :"
        '
        'dtpProccessDate
        '
        Me.dtpProccessDate.CalendarTitleBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.dtpProccessDate.CalendarTitleForeColor = System.Drawing.SystemColors.ControlText
        Me.dtpProccessDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpProccessDate.Location = New System.Drawing.Point(188, 78)
        Me.dtpProccessDate.Name = "dtpProccessDate"
        Me.dtpProccessDate.Size = New System.Drawing.Size(145, 20)
        Me.dtpProccessDate.TabIndex = 5
        Me.dtpProccessDate.Value = New Date(2007, 1, 21, 17, 57, 0, 0)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(19, 274)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(66, 29)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(91, 274)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(66, 29)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'tmr
        '
        Me.tmr.Enabled = True
        Me.tmr.Interval = 1
        '
        'chksave
        '
        Me.chksave.BackColor = System.Drawing.Color.Transparent
        Me.chksave.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksave.ForeColor = System.Drawing.Color.White
        Me.chksave.Location = New System.Drawing.Point(399, 381)
        Me.chksave.Name = "chksave"
        Me.chksave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksave.Size = New System.Drawing.Size(65, 20)
        Me.chksave.TabIndex = 8
        Me.chksave.Tag = "  "
        Me.chksave.Text = "Save"
        Me.chksave.UseVisualStyleBackColor = False
        Me.chksave.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(470, 390)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Beta"
        Me.Label1.Visible = False
        '
        'lblBetaStatus
        '
        Me.lblBetaStatus.AutoSize = True
        Me.lblBetaStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblBetaStatus.Font = New System.Drawing.Font("Bookshelf Symbol 7", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBetaStatus.ForeColor = System.Drawing.Color.Navy
        Me.lblBetaStatus.Location = New System.Drawing.Point(411, 363)
        Me.lblBetaStatus.Name = "lblBetaStatus"
        Me.lblBetaStatus.Size = New System.Drawing.Size(42, 15)
        Me.lblBetaStatus.TabIndex = 10
        Me.lblBetaStatus.Text = "Status"
        Me.lblBetaStatus.Visible = False
        '
        'lblExpirymessage
        '
        Me.lblExpirymessage.AutoSize = True
        Me.lblExpirymessage.BackColor = System.Drawing.Color.Transparent
        Me.lblExpirymessage.Font = New System.Drawing.Font("Bookshelf Symbol 7", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpirymessage.ForeColor = System.Drawing.Color.Black
        Me.lblExpirymessage.Location = New System.Drawing.Point(46, 228)
        Me.lblExpirymessage.Name = "lblExpirymessage"
        Me.lblExpirymessage.Size = New System.Drawing.Size(331, 15)
        Me.lblExpirymessage.TabIndex = 11
        Me.lblExpirymessage.Text = "Press F9 to set the Master company for Expiry Key company"
        Me.lblExpirymessage.Visible = False
        '
        'cboCompany
        '
        Me.cboCompany.FormattingEnabled = True
        Me.cboCompany.Location = New System.Drawing.Point(49, 246)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.Size = New System.Drawing.Size(271, 22)
        Me.cboCompany.TabIndex = 12
        '
        'cmdSetCompany
        '
        Me.cmdSetCompany.Location = New System.Drawing.Point(326, 242)
        Me.cmdSetCompany.Name = "cmdSetCompany"
        Me.cmdSetCompany.Size = New System.Drawing.Size(91, 26)
        Me.cmdSetCompany.TabIndex = 13
        Me.cmdSetCompany.Text = "Set Company"
        Me.cmdSetCompany.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpProccessDate)
        Me.GroupBox1.Controls.Add(Me.lblProccessDate)
        Me.GroupBox1.Controls.Add(Me._lblLabels_1)
        Me.GroupBox1.Controls.Add(Me._lblLabels_0)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.txtUserName)
        Me.GroupBox1.Location = New System.Drawing.Point(49, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(477, 111)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'pctCancel
        '
        Me.pctCancel.Image = Global.Main.My.Resources.Resources.cancel3
        Me.pctCancel.Location = New System.Drawing.Point(564, 4)
        Me.pctCancel.Name = "pctCancel"
        Me.pctCancel.Size = New System.Drawing.Size(28, 17)
        Me.pctCancel.TabIndex = 16
        Me.pctCancel.TabStop = False
        '
        'pctOk
        '
        Me.pctOk.Image = Global.Main.My.Resources.Resources.ok3
        Me.pctOk.Location = New System.Drawing.Point(493, 213)
        Me.pctOk.Name = "pctOk"
        Me.pctOk.Size = New System.Drawing.Size(41, 46)
        Me.pctOk.TabIndex = 17
        Me.pctOk.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(245, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 24)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Version 5"
        '
        'lblcopyrights
        '
        Me.lblcopyrights.AutoSize = True
        Me.lblcopyrights.BackColor = System.Drawing.Color.Transparent
        Me.lblcopyrights.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcopyrights.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyrights.ForeColor = System.Drawing.Color.Black
        Me.lblcopyrights.Location = New System.Drawing.Point(338, 342)
        Me.lblcopyrights.Name = "lblcopyrights"
        Me.lblcopyrights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcopyrights.Size = New System.Drawing.Size(251, 14)
        Me.lblcopyrights.TabIndex = 19
        Me.lblcopyrights.Text = "© 2012 Caldanix Systems Pvt Ltd – All rights reserved"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(601, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblcopyrights)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pctOk)
        Me.Controls.Add(Me.pctCancel)
        Me.Controls.Add(Me.cmdSetCompany)
        Me.Controls.Add(Me.cboCompany)
        Me.Controls.Add(Me.lblExpirymessage)
        Me.Controls.Add(Me.lblBetaStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chksave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.lblLabels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pctCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpProccessDate As System.Windows.Forms.DateTimePicker
	Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents tmr As System.Windows.Forms.Timer
    Public WithEvents chksave As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblBetaStatus As System.Windows.Forms.Label
	Friend WithEvents lblExpirymessage As System.Windows.Forms.Label
    Friend WithEvents cboCompany As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSetCompany As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pctCancel As System.Windows.Forms.PictureBox
    Friend WithEvents pctOk As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblcopyrights As System.Windows.Forms.Label
#End Region
End Class
