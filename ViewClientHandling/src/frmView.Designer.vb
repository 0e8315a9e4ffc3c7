<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmView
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
	Public WithEvents txtTO As System.Windows.Forms.TextBox
	Public WithEvents txtPax As System.Windows.Forms.TextBox
	Public WithEvents txtreservationno As System.Windows.Forms.TextBox
	Public WithEvents txtNationality As System.Windows.Forms.TextBox
	Public WithEvents txtUser As System.Windows.Forms.TextBox
	Public WithEvents txtRemarks As System.Windows.Forms.TextBox
	Public WithEvents txtPayment As System.Windows.Forms.TextBox
	Public WithEvents txtBookdate As System.Windows.Forms.TextBox
	Public WithEvents txtBednights As System.Windows.Forms.TextBox
	Public WithEvents txtoperatorstatus As System.Windows.Forms.TextBox
	Public WithEvents txtSunstatus As System.Windows.Forms.TextBox
	Public WithEvents txtResortstatus As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmView))
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtTO = New System.Windows.Forms.TextBox
		Me.txtPax = New System.Windows.Forms.TextBox
		Me.txtreservationno = New System.Windows.Forms.TextBox
		Me.txtNationality = New System.Windows.Forms.TextBox
		Me.txtUser = New System.Windows.Forms.TextBox
		Me.txtRemarks = New System.Windows.Forms.TextBox
		Me.txtPayment = New System.Windows.Forms.TextBox
		Me.txtBookdate = New System.Windows.Forms.TextBox
		Me.txtBednights = New System.Windows.Forms.TextBox
		Me.txtoperatorstatus = New System.Windows.Forms.TextBox
		Me.txtSunstatus = New System.Windows.Forms.TextBox
		Me.txtResortstatus = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.cmdClose = New System.Windows.Forms.Button
		Me.ugRate = New Infragistics.Win.UltraWinGrid.UltraGrid
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		CType(Me.ugRate, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtTO
		'
		Me.txtTO.AcceptsReturn = True
		Me.txtTO.BackColor = System.Drawing.SystemColors.Window
		Me.txtTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTO.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTO.Enabled = False
		Me.txtTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTO.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTO.Location = New System.Drawing.Point(96, 46)
		Me.txtTO.MaxLength = 0
		Me.txtTO.Name = "txtTO"
		Me.txtTO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTO.Size = New System.Drawing.Size(401, 20)
		Me.txtTO.TabIndex = 3
		'
		'txtPax
		'
		Me.txtPax.AcceptsReturn = True
		Me.txtPax.BackColor = System.Drawing.SystemColors.Window
		Me.txtPax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPax.Enabled = False
		Me.txtPax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPax.Location = New System.Drawing.Point(96, 74)
		Me.txtPax.MaxLength = 0
		Me.txtPax.Name = "txtPax"
		Me.txtPax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPax.Size = New System.Drawing.Size(401, 20)
		Me.txtPax.TabIndex = 5
		'
		'txtreservationno
		'
		Me.txtreservationno.AcceptsReturn = True
		Me.txtreservationno.BackColor = System.Drawing.SystemColors.Window
		Me.txtreservationno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtreservationno.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtreservationno.Enabled = False
		Me.txtreservationno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtreservationno.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtreservationno.Location = New System.Drawing.Point(96, 19)
		Me.txtreservationno.MaxLength = 0
		Me.txtreservationno.Name = "txtreservationno"
		Me.txtreservationno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtreservationno.Size = New System.Drawing.Size(175, 20)
		Me.txtreservationno.TabIndex = 1
		'
		'txtNationality
		'
		Me.txtNationality.AcceptsReturn = True
		Me.txtNationality.BackColor = System.Drawing.SystemColors.Window
		Me.txtNationality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtNationality.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNationality.Enabled = False
		Me.txtNationality.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNationality.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNationality.Location = New System.Drawing.Point(601, 46)
		Me.txtNationality.MaxLength = 0
		Me.txtNationality.Name = "txtNationality"
		Me.txtNationality.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNationality.Size = New System.Drawing.Size(117, 20)
		Me.txtNationality.TabIndex = 7
		Me.txtNationality.Text = " "
		'
		'txtUser
		'
		Me.txtUser.AcceptsReturn = True
		Me.txtUser.BackColor = System.Drawing.SystemColors.Window
		Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtUser.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUser.Enabled = False
		Me.txtUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUser.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUser.Location = New System.Drawing.Point(826, 74)
		Me.txtUser.MaxLength = 0
		Me.txtUser.Name = "txtUser"
		Me.txtUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUser.Size = New System.Drawing.Size(117, 20)
		Me.txtUser.TabIndex = 13
		'
		'txtRemarks
		'
		Me.txtRemarks.AcceptsReturn = True
		Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
		Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRemarks.Enabled = False
		Me.txtRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRemarks.Location = New System.Drawing.Point(58, 400)
		Me.txtRemarks.MaxLength = 0
		Me.txtRemarks.Multiline = True
		Me.txtRemarks.Name = "txtRemarks"
		Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtRemarks.Size = New System.Drawing.Size(880, 42)
		Me.txtRemarks.TabIndex = 16
		Me.txtRemarks.Text = " "
		'
		'txtPayment
		'
		Me.txtPayment.AcceptsReturn = True
		Me.txtPayment.BackColor = System.Drawing.SystemColors.Window
		Me.txtPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPayment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPayment.Enabled = False
		Me.txtPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPayment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPayment.Location = New System.Drawing.Point(93, 458)
		Me.txtPayment.MaxLength = 0
		Me.txtPayment.Name = "txtPayment"
		Me.txtPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPayment.Size = New System.Drawing.Size(178, 20)
		Me.txtPayment.TabIndex = 18
		Me.txtPayment.Text = " "
		Me.txtPayment.Visible = False
		'
		'txtBookdate
		'
		Me.txtBookdate.AcceptsReturn = True
		Me.txtBookdate.BackColor = System.Drawing.SystemColors.Window
		Me.txtBookdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtBookdate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBookdate.Enabled = False
		Me.txtBookdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBookdate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBookdate.Location = New System.Drawing.Point(826, 46)
		Me.txtBookdate.MaxLength = 0
		Me.txtBookdate.Name = "txtBookdate"
		Me.txtBookdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBookdate.Size = New System.Drawing.Size(117, 20)
		Me.txtBookdate.TabIndex = 11
		Me.txtBookdate.Text = " "
		'
		'txtBednights
		'
		Me.txtBednights.AcceptsReturn = True
		Me.txtBednights.BackColor = System.Drawing.SystemColors.Window
		Me.txtBednights.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtBednights.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBednights.Enabled = False
		Me.txtBednights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBednights.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBednights.Location = New System.Drawing.Point(601, 74)
		Me.txtBednights.MaxLength = 0
		Me.txtBednights.Name = "txtBednights"
		Me.txtBednights.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBednights.Size = New System.Drawing.Size(117, 20)
		Me.txtBednights.TabIndex = 9
		Me.txtBednights.Text = " "
		'
		'txtoperatorstatus
		'
		Me.txtoperatorstatus.AcceptsReturn = True
		Me.txtoperatorstatus.BackColor = System.Drawing.SystemColors.Window
		Me.txtoperatorstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtoperatorstatus.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtoperatorstatus.Enabled = False
		Me.txtoperatorstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtoperatorstatus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtoperatorstatus.Location = New System.Drawing.Point(537, 231)
		Me.txtoperatorstatus.MaxLength = 0
		Me.txtoperatorstatus.Name = "txtoperatorstatus"
		Me.txtoperatorstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtoperatorstatus.Size = New System.Drawing.Size(100, 20)
		Me.txtoperatorstatus.TabIndex = 7
		Me.txtoperatorstatus.Text = " "
		Me.txtoperatorstatus.Visible = False
		'
		'txtSunstatus
		'
		Me.txtSunstatus.AcceptsReturn = True
		Me.txtSunstatus.BackColor = System.Drawing.SystemColors.Window
		Me.txtSunstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtSunstatus.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSunstatus.Enabled = False
		Me.txtSunstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSunstatus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSunstatus.Location = New System.Drawing.Point(291, 234)
		Me.txtSunstatus.MaxLength = 0
		Me.txtSunstatus.Name = "txtSunstatus"
		Me.txtSunstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSunstatus.Size = New System.Drawing.Size(100, 20)
		Me.txtSunstatus.TabIndex = 6
		Me.txtSunstatus.Text = " "
		Me.txtSunstatus.Visible = False
		'
		'txtResortstatus
		'
		Me.txtResortstatus.AcceptsReturn = True
		Me.txtResortstatus.BackColor = System.Drawing.SystemColors.Window
		Me.txtResortstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtResortstatus.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtResortstatus.Enabled = False
		Me.txtResortstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResortstatus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtResortstatus.Location = New System.Drawing.Point(96, 237)
		Me.txtResortstatus.MaxLength = 0
		Me.txtResortstatus.Name = "txtResortstatus"
		Me.txtResortstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtResortstatus.Size = New System.Drawing.Size(100, 20)
		Me.txtResortstatus.TabIndex = 5
		Me.txtResortstatus.Text = " "
		Me.txtResortstatus.Visible = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(11, 22)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(67, 14)
		Me.Label1.TabIndex = 22
		Me.Label1.Text = "Handling No:"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(533, 48)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(65, 14)
		Me.Label12.TabIndex = 6
		Me.Label12.Text = "Nationality  :"
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(750, 77)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(77, 14)
		Me.Label26.TabIndex = 12
		Me.Label26.Text = "Modified by    :"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(6, 403)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(55, 14)
		Me.Label23.TabIndex = 15
		Me.Label23.Text = "Remarks :"
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(5, 460)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(83, 14)
		Me.Label22.TabIndex = 17
		Me.Label22.Text = "Payment Mode :"
		Me.Label22.Visible = False
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(750, 48)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(76, 14)
		Me.Label18.TabIndex = 10
		Me.Label18.Text = "Booking Date :"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(533, 76)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(65, 14)
		Me.Label17.TabIndex = 8
		Me.Label17.Text = "Bed Nights :"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(447, 237)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(87, 14)
		Me.Label15.TabIndex = 4
		Me.Label15.Text = "Operator Status:"
		Me.Label15.Visible = False
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(201, 240)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(96, 14)
		Me.Label14.TabIndex = 3
		Me.Label14.Text = "Contoso Tours Status:"
		Me.Label14.Visible = False
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(6, 252)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(76, 14)
		Me.Label13.TabIndex = 2
		Me.Label13.Text = "Resort Status:"
		Me.Label13.Visible = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(11, 76)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(58, 16)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = "Pax Name:"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(11, 50)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(78, 14)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "Tour Operator:"
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "ball.ico")
		Me.ImageList1.Images.SetKeyName(1, "binocular.ico")
		Me.ImageList1.Images.SetKeyName(2, "Download.ico")
		Me.ImageList1.Images.SetKeyName(3, "exit.ico")
		Me.ImageList1.Images.SetKeyName(4, "Leonardo da Vinci My Computer.ico")
		Me.ImageList1.Images.SetKeyName(5, "newEdit1.ico")
		Me.ImageList1.Images.SetKeyName(6, "Printer 2.ico")
		Me.ImageList1.Images.SetKeyName(7, "Rainbow My Computer.ico")
		Me.ImageList1.Images.SetKeyName(8, "ReportBook.ico")
		Me.ImageList1.Images.SetKeyName(9, "save.ico")
		Me.ImageList1.Images.SetKeyName(10, "Search.ico")
		Me.ImageList1.Images.SetKeyName(11, "search1.ico")
		Me.ImageList1.Images.SetKeyName(12, "icon_brush.gif")
		Me.ImageList1.Images.SetKeyName(13, "history.gif")
		Me.ImageList1.Images.SetKeyName(14, "preview.gif")
		Me.ImageList1.Images.SetKeyName(15, "duplicate.png")
		'
		'cmdClose
		'
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
		Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdClose.Location = New System.Drawing.Point(839, 453)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(100, 40)
		Me.cmdClose.TabIndex = 19
		Me.cmdClose.Text = "       &Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'ugRate
		'
		Appearance5.BackColor = System.Drawing.Color.White
		Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
		Me.ugRate.DisplayLayout.Appearance = Appearance5
		Appearance6.BackColor = System.Drawing.Color.CornflowerBlue
		Appearance6.ForeColor = System.Drawing.Color.White
		Me.ugRate.DisplayLayout.GroupByBox.Appearance = Appearance6
		Appearance7.BackColor = System.Drawing.Color.CornflowerBlue
		Me.ugRate.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
		Me.ugRate.DisplayLayout.InterBandSpacing = 10
		Me.ugRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.ugRate.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
		Me.ugRate.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
		Me.ugRate.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
		Me.ugRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
		Appearance18.BackColor = System.Drawing.Color.Transparent
		Me.ugRate.DisplayLayout.Override.CardAreaAppearance = Appearance18
		Me.ugRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
		Me.ugRate.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
		Me.ugRate.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
		Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance17.ForeColor = System.Drawing.Color.Black
		Appearance17.TextHAlignAsString = "Left"
		Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
		Me.ugRate.DisplayLayout.Override.HeaderAppearance = Appearance17
		Me.ugRate.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.ugRate.DisplayLayout.Override.RowAlternateAppearance = Appearance14
		Appearance15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Me.ugRate.DisplayLayout.Override.RowAppearance = Appearance15
		Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.ugRate.DisplayLayout.Override.RowSelectorAppearance = Appearance16
		Me.ugRate.DisplayLayout.Override.RowSelectorWidth = 12
		Appearance19.BackColor = System.Drawing.Color.RoyalBlue
		Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance19.FontData.BoldAsString = "True"
		Appearance19.ForeColor = System.Drawing.Color.White
		Me.ugRate.DisplayLayout.Override.SelectedRowAppearance = Appearance19
		Me.ugRate.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.ugRate.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.ugRate.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
		Me.ugRate.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Me.ugRate.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
		Me.ugRate.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
		Me.ugRate.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.ugRate.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
		Me.ugRate.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
		Me.ugRate.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.ugRate.Location = New System.Drawing.Point(6, 114)
		Me.ugRate.Name = "ugRate"
		Me.ugRate.Size = New System.Drawing.Size(937, 267)
		Me.ugRate.TabIndex = 14
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(7, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(81, 14)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Tour Operator :"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(7, 75)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(81, 16)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Pax Name       :"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(7, 21)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(78, 14)
		Me.Label6.TabIndex = 0
		Me.Label6.Text = "Service No     :"
		'
		'frmView
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(948, 500)
		Me.Controls.Add(Me.ugRate)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.txtTO)
		Me.Controls.Add(Me.txtPax)
		Me.Controls.Add(Me.txtreservationno)
		Me.Controls.Add(Me.txtNationality)
		Me.Controls.Add(Me.txtUser)
		Me.Controls.Add(Me.txtRemarks)
		Me.Controls.Add(Me.txtPayment)
		Me.Controls.Add(Me.txtBookdate)
		Me.Controls.Add(Me.txtBednights)
		Me.Controls.Add(Me.txtoperatorstatus)
		Me.Controls.Add(Me.txtSunstatus)
		Me.Controls.Add(Me.txtResortstatus)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label26)
		Me.Controls.Add(Me.Label23)
		Me.Controls.Add(Me.Label22)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmView"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Client Service View"
		CType(Me.ugRate, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents ugRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
#End Region
End Class
