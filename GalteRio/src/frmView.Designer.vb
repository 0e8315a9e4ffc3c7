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
    Public WithEvents txtHistory As System.Windows.Forms.TextBox
    Public WithEvents fraHistory As System.Windows.Forms.GroupBox
    Public WithEvents txtDayuse As System.Windows.Forms.TextBox
	 Public WithEvents txtTORef As System.Windows.Forms.TextBox
    Public WithEvents txtTORemarks As System.Windows.Forms.TextBox
    Public WithEvents txtUser As System.Windows.Forms.TextBox
	 Public WithEvents txtOff As System.Windows.Forms.TextBox
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents txtPayment As System.Windows.Forms.TextBox
    Public WithEvents txtSpecialreq As System.Windows.Forms.TextBox
    Public WithEvents txtBookdate As System.Windows.Forms.TextBox
    Public WithEvents txtBednights As System.Windows.Forms.TextBox
	 Public WithEvents txtVoucherno As System.Windows.Forms.TextBox
    Public WithEvents txtoperatorstatus As System.Windows.Forms.TextBox
    Public WithEvents txtSunstatus As System.Windows.Forms.TextBox
    Public WithEvents txtResortstatus As System.Windows.Forms.TextBox
    Public WithEvents txtNationality As System.Windows.Forms.TextBox
    Public WithEvents txtPax As System.Windows.Forms.TextBox
    Public WithEvents txtTO As System.Windows.Forms.TextBox
    Public WithEvents txtResort As System.Windows.Forms.TextBox
    Public WithEvents txtAgent As System.Windows.Forms.TextBox
    Public WithEvents txtreservationno As System.Windows.Forms.TextBox
    Public WithEvents cptgreports As AxCrystal.AxCrystalReport
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmView))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraHistory = New System.Windows.Forms.GroupBox()
        Me.txtHistory = New System.Windows.Forms.TextBox()
        Me.txtDayuse = New System.Windows.Forms.TextBox()
        Me.txtTORef = New System.Windows.Forms.TextBox()
        Me.txtTORemarks = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtOff = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.txtSpecialreq = New System.Windows.Forms.TextBox()
        Me.txtBookdate = New System.Windows.Forms.TextBox()
        Me.txtBednights = New System.Windows.Forms.TextBox()
        Me.txtVoucherno = New System.Windows.Forms.TextBox()
        Me.txtoperatorstatus = New System.Windows.Forms.TextBox()
        Me.txtSunstatus = New System.Windows.Forms.TextBox()
        Me.txtResortstatus = New System.Windows.Forms.TextBox()
        Me.txtNationality = New System.Windows.Forms.TextBox()
        Me.txtPax = New System.Windows.Forms.TextBox()
        Me.txtTO = New System.Windows.Forms.TextBox()
        Me.txtResort = New System.Windows.Forms.TextBox()
        Me.txtAgent = New System.Windows.Forms.TextBox()
        Me.txtreservationno = New System.Windows.Forms.TextBox()
        Me.cptgreports = New AxCrystal.AxCrystalReport()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ugmfgAccDetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugmsfSup = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugmsfFac = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPriview = New System.Windows.Forms.Button()
        Me.cmdHistory = New System.Windows.Forms.Button()
        Me.lblArr = New System.Windows.Forms.Label()
        Me.lblDep = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblAArr = New System.Windows.Forms.Label()
        Me.lblDArr = New System.Windows.Forms.Label()
        Me.txtArrDate = New System.Windows.Forms.TextBox()
        Me.txtDepDate = New System.Windows.Forms.TextBox()
        Me.txtArrFlight = New System.Windows.Forms.TextBox()
        Me.txtDepFlight = New System.Windows.Forms.TextBox()
        Me.txtArrTransfer = New System.Windows.Forms.TextBox()
        Me.txtDepTransfer = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.fraHistory.SuspendLayout()
        CType(Me.cptgreports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugmfgAccDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugmsfSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugmsfFac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraHistory
        '
        Me.fraHistory.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraHistory.Controls.Add(Me.txtHistory)
        Me.fraHistory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHistory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraHistory.Location = New System.Drawing.Point(10, 286)
        Me.fraHistory.Name = "fraHistory"
        Me.fraHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHistory.Size = New System.Drawing.Size(781, 286)
        Me.fraHistory.TabIndex = 0
        Me.fraHistory.TabStop = False
        Me.fraHistory.Text = "History"
        Me.fraHistory.Visible = False
        '
        'txtHistory
        '
        Me.txtHistory.AcceptsReturn = True
        Me.txtHistory.BackColor = System.Drawing.SystemColors.Window
        Me.txtHistory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHistory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHistory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHistory.Location = New System.Drawing.Point(8, 20)
        Me.txtHistory.MaxLength = 0
        Me.txtHistory.Multiline = True
        Me.txtHistory.Name = "txtHistory"
        Me.txtHistory.ReadOnly = True
        Me.txtHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistory.Size = New System.Drawing.Size(772, 251)
        Me.txtHistory.TabIndex = 0
        '
        'txtDayuse
        '
        Me.txtDayuse.AcceptsReturn = True
        Me.txtDayuse.BackColor = System.Drawing.SystemColors.Window
        Me.txtDayuse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDayuse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDayuse.Enabled = False
        Me.txtDayuse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDayuse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDayuse.Location = New System.Drawing.Point(417, 128)
        Me.txtDayuse.MaxLength = 0
        Me.txtDayuse.Name = "txtDayuse"
        Me.txtDayuse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDayuse.Size = New System.Drawing.Size(343, 20)
        Me.txtDayuse.TabIndex = 0
        Me.txtDayuse.Text = " "
        '
        'txtTORef
        '
        Me.txtTORef.AcceptsReturn = True
        Me.txtTORef.BackColor = System.Drawing.SystemColors.Window
        Me.txtTORef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTORef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTORef.Enabled = False
        Me.txtTORef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTORef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTORef.Location = New System.Drawing.Point(566, 447)
        Me.txtTORef.MaxLength = 0
        Me.txtTORef.Name = "txtTORef"
        Me.txtTORef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTORef.Size = New System.Drawing.Size(225, 20)
        Me.txtTORef.TabIndex = 0
        '
        'txtTORemarks
        '
        Me.txtTORemarks.AcceptsReturn = True
        Me.txtTORemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtTORemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTORemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTORemarks.Enabled = False
        Me.txtTORemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTORemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTORemarks.Location = New System.Drawing.Point(100, 446)
        Me.txtTORemarks.MaxLength = 0
        Me.txtTORemarks.Name = "txtTORemarks"
        Me.txtTORemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTORemarks.Size = New System.Drawing.Size(385, 20)
        Me.txtTORemarks.TabIndex = 0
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
        Me.txtUser.Location = New System.Drawing.Point(77, 590)
        Me.txtUser.MaxLength = 0
        Me.txtUser.Name = "txtUser"
        Me.txtUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUser.Size = New System.Drawing.Size(240, 20)
        Me.txtUser.TabIndex = 0
        '
        'txtOff
        '
        Me.txtOff.AcceptsReturn = True
        Me.txtOff.BackColor = System.Drawing.SystemColors.Window
        Me.txtOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOff.Enabled = False
        Me.txtOff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOff.Location = New System.Drawing.Point(663, 73)
        Me.txtOff.MaxLength = 0
        Me.txtOff.Name = "txtOff"
        Me.txtOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOff.Size = New System.Drawing.Size(97, 20)
        Me.txtOff.TabIndex = 0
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
        Me.txtRemarks.Location = New System.Drawing.Point(100, 420)
        Me.txtRemarks.MaxLength = 0
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.Size = New System.Drawing.Size(691, 20)
        Me.txtRemarks.TabIndex = 0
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
        Me.txtPayment.Location = New System.Drawing.Point(566, 393)
        Me.txtPayment.MaxLength = 0
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayment.Size = New System.Drawing.Size(225, 20)
        Me.txtPayment.TabIndex = 0
        Me.txtPayment.Text = " "
        '
        'txtSpecialreq
        '
        Me.txtSpecialreq.AcceptsReturn = True
        Me.txtSpecialreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecialreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialreq.Enabled = False
        Me.txtSpecialreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialreq.Location = New System.Drawing.Point(100, 393)
        Me.txtSpecialreq.MaxLength = 0
        Me.txtSpecialreq.Name = "txtSpecialreq"
        Me.txtSpecialreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialreq.Size = New System.Drawing.Size(371, 20)
        Me.txtSpecialreq.TabIndex = 0
        Me.txtSpecialreq.Text = " "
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
        Me.txtBookdate.Location = New System.Drawing.Point(663, 100)
        Me.txtBookdate.MaxLength = 0
        Me.txtBookdate.Name = "txtBookdate"
        Me.txtBookdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBookdate.Size = New System.Drawing.Size(97, 20)
        Me.txtBookdate.TabIndex = 0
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
        Me.txtBednights.Location = New System.Drawing.Point(663, 46)
        Me.txtBednights.MaxLength = 0
        Me.txtBednights.Name = "txtBednights"
        Me.txtBednights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBednights.Size = New System.Drawing.Size(97, 20)
        Me.txtBednights.TabIndex = 0
        Me.txtBednights.Text = " "
        '
        'txtVoucherno
        '
        Me.txtVoucherno.AcceptsReturn = True
        Me.txtVoucherno.BackColor = System.Drawing.SystemColors.Window
        Me.txtVoucherno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoucherno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVoucherno.Enabled = False
        Me.txtVoucherno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVoucherno.Location = New System.Drawing.Point(663, 19)
        Me.txtVoucherno.MaxLength = 0
        Me.txtVoucherno.Name = "txtVoucherno"
        Me.txtVoucherno.ReadOnly = True
        Me.txtVoucherno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVoucherno.Size = New System.Drawing.Size(97, 20)
        Me.txtVoucherno.TabIndex = 0
        Me.txtVoucherno.Text = " "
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
        Me.txtoperatorstatus.Location = New System.Drawing.Point(417, 73)
        Me.txtoperatorstatus.MaxLength = 0
        Me.txtoperatorstatus.Name = "txtoperatorstatus"
        Me.txtoperatorstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoperatorstatus.Size = New System.Drawing.Size(164, 20)
        Me.txtoperatorstatus.TabIndex = 0
        Me.txtoperatorstatus.Text = " "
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
        Me.txtSunstatus.Location = New System.Drawing.Point(417, 46)
        Me.txtSunstatus.MaxLength = 0
        Me.txtSunstatus.Name = "txtSunstatus"
        Me.txtSunstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSunstatus.Size = New System.Drawing.Size(164, 20)
        Me.txtSunstatus.TabIndex = 0
        Me.txtSunstatus.Text = " "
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
        Me.txtResortstatus.Location = New System.Drawing.Point(417, 19)
        Me.txtResortstatus.MaxLength = 0
        Me.txtResortstatus.Name = "txtResortstatus"
        Me.txtResortstatus.ReadOnly = True
        Me.txtResortstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResortstatus.Size = New System.Drawing.Size(164, 20)
        Me.txtResortstatus.TabIndex = 0
        Me.txtResortstatus.Text = " "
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
        Me.txtNationality.Location = New System.Drawing.Point(417, 101)
        Me.txtNationality.MaxLength = 0
        Me.txtNationality.Name = "txtNationality"
        Me.txtNationality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNationality.Size = New System.Drawing.Size(164, 20)
        Me.txtNationality.TabIndex = 0
        Me.txtNationality.Text = " "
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
        Me.txtPax.Location = New System.Drawing.Point(92, 127)
        Me.txtPax.MaxLength = 0
        Me.txtPax.Name = "txtPax"
        Me.txtPax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPax.Size = New System.Drawing.Size(243, 20)
        Me.txtPax.TabIndex = 0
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
        Me.txtTO.Location = New System.Drawing.Point(92, 100)
        Me.txtTO.MaxLength = 0
        Me.txtTO.Name = "txtTO"
        Me.txtTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTO.Size = New System.Drawing.Size(243, 20)
        Me.txtTO.TabIndex = 0
        '
        'txtResort
        '
        Me.txtResort.AcceptsReturn = True
        Me.txtResort.BackColor = System.Drawing.SystemColors.Window
        Me.txtResort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResort.Enabled = False
        Me.txtResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResort.Location = New System.Drawing.Point(92, 73)
        Me.txtResort.MaxLength = 0
        Me.txtResort.Name = "txtResort"
        Me.txtResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResort.Size = New System.Drawing.Size(243, 20)
        Me.txtResort.TabIndex = 0
        '
        'txtAgent
        '
        Me.txtAgent.AcceptsReturn = True
        Me.txtAgent.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgent.Enabled = False
        Me.txtAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgent.Location = New System.Drawing.Point(92, 46)
        Me.txtAgent.MaxLength = 0
        Me.txtAgent.Name = "txtAgent"
        Me.txtAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgent.Size = New System.Drawing.Size(243, 20)
        Me.txtAgent.TabIndex = 0
        '
        'txtreservationno
        '
        Me.txtreservationno.AcceptsReturn = True
        Me.txtreservationno.BackColor = System.Drawing.SystemColors.Window
        Me.txtreservationno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtreservationno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtreservationno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreservationno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtreservationno.Location = New System.Drawing.Point(92, 19)
        Me.txtreservationno.MaxLength = 0
        Me.txtreservationno.Name = "txtreservationno"
        Me.txtreservationno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtreservationno.Size = New System.Drawing.Size(243, 20)
        Me.txtreservationno.TabIndex = 0
        Me.txtreservationno.Text = " "
        '
        'cptgreports
        '
        Me.cptgreports.Enabled = True
        Me.cptgreports.Location = New System.Drawing.Point(644, 590)
        Me.cptgreports.Name = "cptgreports"
        Me.cptgreports.OcxState = CType(resources.GetObject("cptgreports.OcxState"), System.Windows.Forms.AxHost.State)
        Me.cptgreports.Size = New System.Drawing.Size(28, 28)
        Me.cptgreports.TabIndex = 0
        Me.cptgreports.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(343, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(54, 14)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Day Use :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Pax Name :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(12, 591)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(68, 14)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Modified by :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(391, 469)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(54, 14)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "Facilities :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(12, 471)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(75, 14)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Supplements :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(504, 449)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(66, 14)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "T/O Ref No :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(12, 448)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(75, 14)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "T/O Remarks :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(591, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(57, 14)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Off Days :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(12, 423)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(55, 14)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Remarks :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(487, 395)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(83, 14)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "Payment Mode :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 394)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(91, 14)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Special Request :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(591, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(76, 14)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Booking Date :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(591, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(65, 14)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Bed Nights :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(591, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(71, 14)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Voucher No :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(345, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(64, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "T/O Status :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(345, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(44, 14)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Status :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(342, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(79, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Resort Status :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(345, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(62, 14)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Nationality :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tour Operator :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(45, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Resort :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Resort Agent :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reservation No :"
        '
        'ugmfgAccDetails
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ugmfgAccDetails.DisplayLayout.Appearance = Appearance1
        Me.ugmfgAccDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugmfgAccDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugmfgAccDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugmfgAccDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugmfgAccDetails.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.ugmfgAccDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugmfgAccDetails.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmfgAccDetails.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ugmfgAccDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance4.FontData.SizeInPoints = 8.0!
        Me.ugmfgAccDetails.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.White
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.Color.Blue
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmfgAccDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmfgAccDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmfgAccDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugmfgAccDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugmfgAccDetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugmfgAccDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugmfgAccDetails.Location = New System.Drawing.Point(15, 286)
        Me.ugmfgAccDetails.Name = "ugmfgAccDetails"
        Me.ugmfgAccDetails.Size = New System.Drawing.Size(776, 101)
        Me.ugmfgAccDetails.TabIndex = 0
        '
        'ugmsfSup
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ugmsfSup.DisplayLayout.Appearance = Appearance7
        Me.ugmsfSup.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugmsfSup.DisplayLayout.InterBandSpacing = 10
        Me.ugmsfSup.DisplayLayout.MaxColScrollRegions = 1
        Me.ugmsfSup.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugmsfSup.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugmsfSup.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugmsfSup.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugmsfSup.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugmsfSup.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugmsfSup.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Me.ugmsfSup.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugmsfSup.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmsfSup.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.ugmsfSup.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.FontData.SizeInPoints = 8.0!
        Me.ugmsfSup.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmsfSup.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.ugmsfSup.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugmsfSup.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugmsfSup.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.White
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.ForeColor = System.Drawing.Color.Blue
        Me.ugmsfSup.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ugmsfSup.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmsfSup.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmsfSup.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfSup.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmsfSup.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugmsfSup.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugmsfSup.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugmsfSup.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugmsfSup.Location = New System.Drawing.Point(15, 488)
        Me.ugmsfSup.Name = "ugmsfSup"
        Me.ugmsfSup.Size = New System.Drawing.Size(357, 79)
        Me.ugmsfSup.TabIndex = 0
        '
        'ugmsfFac
        '
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ugmsfFac.DisplayLayout.Appearance = Appearance13
        Me.ugmsfFac.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugmsfFac.DisplayLayout.InterBandSpacing = 10
        Me.ugmsfFac.DisplayLayout.MaxColScrollRegions = 1
        Me.ugmsfFac.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugmsfFac.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugmsfFac.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugmsfFac.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugmsfFac.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugmsfFac.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.ugmsfFac.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Me.ugmsfFac.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugmsfFac.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.ForeColor = System.Drawing.Color.Black
        Appearance15.TextHAlign = Infragistics.Win.HAlign.Left
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmsfFac.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.ugmsfFac.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance16.FontData.SizeInPoints = 8.0!
        Me.ugmsfFac.DisplayLayout.Override.RowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmsfFac.DisplayLayout.Override.RowSelectorAppearance = Appearance17
        Me.ugmsfFac.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugmsfFac.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugmsfFac.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance18.BackColor = System.Drawing.Color.White
        Appearance18.BackColor2 = System.Drawing.Color.White
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.ForeColor = System.Drawing.Color.Blue
        Me.ugmsfFac.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.ugmsfFac.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmsfFac.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmsfFac.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfFac.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmsfFac.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugmsfFac.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugmsfFac.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugmsfFac.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugmsfFac.Location = New System.Drawing.Point(391, 488)
        Me.ugmsfFac.Name = "ugmsfFac"
        Me.ugmsfFac.Size = New System.Drawing.Size(400, 79)
        Me.ugmsfFac.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(664, 579)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdPriview
        '
        Me.cmdPriview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPriview.Image = My.Resources.Resources.print
        Me.cmdPriview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPriview.Location = New System.Drawing.Point(558, 579)
        Me.cmdPriview.Name = "cmdPriview"
        Me.cmdPriview.Size = New System.Drawing.Size(100, 40)
        Me.cmdPriview.TabIndex = 2
        Me.cmdPriview.Text = "          &Print History"
        Me.cmdPriview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPriview.UseVisualStyleBackColor = True
        '
        'cmdHistory
        '
        Me.cmdHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistory.Image = My.Resources.Resources.history
        Me.cmdHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistory.Location = New System.Drawing.Point(452, 579)
        Me.cmdHistory.Name = "cmdHistory"
        Me.cmdHistory.Size = New System.Drawing.Size(100, 40)
        Me.cmdHistory.TabIndex = 1
        Me.cmdHistory.Text = "              &History"
        Me.cmdHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdHistory.UseVisualStyleBackColor = True
        '
        'lblArr
        '
        Me.lblArr.AutoSize = True
        Me.lblArr.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArr.Location = New System.Drawing.Point(205, 24)
        Me.lblArr.Name = "lblArr"
        Me.lblArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblArr.Size = New System.Drawing.Size(57, 14)
        Me.lblArr.TabIndex = 0
        Me.lblArr.Text = "Arr Flight :"
        '
        'lblDep
        '
        Me.lblDep.AutoSize = True
        Me.lblDep.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblDep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDep.Location = New System.Drawing.Point(205, 52)
        Me.lblDep.Name = "lblDep"
        Me.lblDep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDep.Size = New System.Drawing.Size(60, 14)
        Me.lblDep.TabIndex = 0
        Me.lblDep.Text = "Dep Flight :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(416, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(74, 14)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Arr Transfer :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(416, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(77, 14)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Dep Transfer :"
        '
        'lblAArr
        '
        Me.lblAArr.AutoSize = True
        Me.lblAArr.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblAArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAArr.Location = New System.Drawing.Point(614, 24)
        Me.lblAArr.Name = "lblAArr"
        Me.lblAArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAArr.Size = New System.Drawing.Size(55, 14)
        Me.lblAArr.TabIndex = 0
        Me.lblAArr.Text = "By Resort"
        '
        'lblDArr
        '
        Me.lblDArr.AutoSize = True
        Me.lblDArr.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.lblDArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDArr.Location = New System.Drawing.Point(616, 52)
        Me.lblDArr.Name = "lblDArr"
        Me.lblDArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDArr.Size = New System.Drawing.Size(55, 14)
        Me.lblDArr.TabIndex = 0
        Me.lblDArr.Text = "By Resort"
        '
        'txtArrDate
        '
        Me.txtArrDate.AcceptsReturn = True
        Me.txtArrDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrDate.Enabled = False
        Me.txtArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrDate.Location = New System.Drawing.Point(92, 22)
        Me.txtArrDate.MaxLength = 0
        Me.txtArrDate.Name = "txtArrDate"
        Me.txtArrDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrDate.Size = New System.Drawing.Size(105, 20)
        Me.txtArrDate.TabIndex = 0
        '
        'txtDepDate
        '
        Me.txtDepDate.AcceptsReturn = True
        Me.txtDepDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepDate.Enabled = False
        Me.txtDepDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepDate.Location = New System.Drawing.Point(92, 49)
        Me.txtDepDate.MaxLength = 0
        Me.txtDepDate.Name = "txtDepDate"
        Me.txtDepDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepDate.Size = New System.Drawing.Size(105, 20)
        Me.txtDepDate.TabIndex = 0
        '
        'txtArrFlight
        '
        Me.txtArrFlight.AcceptsReturn = True
        Me.txtArrFlight.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrFlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrFlight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrFlight.Enabled = False
        Me.txtArrFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrFlight.Location = New System.Drawing.Point(278, 22)
        Me.txtArrFlight.MaxLength = 0
        Me.txtArrFlight.Name = "txtArrFlight"
        Me.txtArrFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrFlight.Size = New System.Drawing.Size(127, 20)
        Me.txtArrFlight.TabIndex = 0
        '
        'txtDepFlight
        '
        Me.txtDepFlight.AcceptsReturn = True
        Me.txtDepFlight.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepFlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepFlight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepFlight.Enabled = False
        Me.txtDepFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepFlight.Location = New System.Drawing.Point(278, 48)
        Me.txtDepFlight.MaxLength = 0
        Me.txtDepFlight.Name = "txtDepFlight"
        Me.txtDepFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepFlight.Size = New System.Drawing.Size(127, 20)
        Me.txtDepFlight.TabIndex = 0
        '
        'txtArrTransfer
        '
        Me.txtArrTransfer.AcceptsReturn = True
        Me.txtArrTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrTransfer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrTransfer.Enabled = False
        Me.txtArrTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrTransfer.Location = New System.Drawing.Point(508, 22)
        Me.txtArrTransfer.MaxLength = 0
        Me.txtArrTransfer.Name = "txtArrTransfer"
        Me.txtArrTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrTransfer.Size = New System.Drawing.Size(100, 20)
        Me.txtArrTransfer.TabIndex = 0
        '
        'txtDepTransfer
        '
        Me.txtDepTransfer.AcceptsReturn = True
        Me.txtDepTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepTransfer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepTransfer.Enabled = False
        Me.txtDepTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepTransfer.Location = New System.Drawing.Point(508, 50)
        Me.txtDepTransfer.MaxLength = 0
        Me.txtDepTransfer.Name = "txtDepTransfer"
        Me.txtDepTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepTransfer.Size = New System.Drawing.Size(100, 20)
        Me.txtDepTransfer.TabIndex = 0
        Me.txtDepTransfer.Text = " "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(54, 14)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Arr Date :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Dep Date :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtResortstatus)
        Me.GroupBox1.Controls.Add(Me.txtreservationno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtBookdate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtDayuse)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtOff)
        Me.GroupBox1.Controls.Add(Me.txtAgent)
        Me.GroupBox1.Controls.Add(Me.txtResort)
        Me.GroupBox1.Controls.Add(Me.txtTO)
        Me.GroupBox1.Controls.Add(Me.txtPax)
        Me.GroupBox1.Controls.Add(Me.txtBednights)
        Me.GroupBox1.Controls.Add(Me.txtNationality)
        Me.GroupBox1.Controls.Add(Me.txtVoucherno)
        Me.GroupBox1.Controls.Add(Me.txtoperatorstatus)
        Me.GroupBox1.Controls.Add(Me.txtSunstatus)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(781, 164)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reservation Details"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblArr)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblDep)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblAArr)
        Me.GroupBox2.Controls.Add(Me.lblDArr)
        Me.GroupBox2.Controls.Add(Me.txtArrDate)
        Me.GroupBox2.Controls.Add(Me.txtDepDate)
        Me.GroupBox2.Controls.Add(Me.txtArrFlight)
        Me.GroupBox2.Controls.Add(Me.txtDepFlight)
        Me.GroupBox2.Controls.Add(Me.txtArrTransfer)
        Me.GroupBox2.Controls.Add(Me.txtDepTransfer)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(10, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(781, 87)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transfer Details"
        '
        'frmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(804, 628)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdHistory)
        Me.Controls.Add(Me.cmdPriview)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraHistory)
        Me.Controls.Add(Me.ugmsfFac)
        Me.Controls.Add(Me.ugmsfSup)
        Me.Controls.Add(Me.ugmfgAccDetails)
        Me.Controls.Add(Me.txtTORef)
        Me.Controls.Add(Me.txtTORemarks)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.txtSpecialreq)
        Me.Controls.Add(Me.cptgreports)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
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
        Me.Text = "Booking View"
        Me.fraHistory.ResumeLayout(False)
        Me.fraHistory.PerformLayout()
        CType(Me.cptgreports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugmfgAccDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugmsfSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugmsfFac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugmfgAccDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugmsfSup As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugmsfFac As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPriview As System.Windows.Forms.Button
    Friend WithEvents cmdHistory As System.Windows.Forms.Button
    Public WithEvents lblArr As System.Windows.Forms.Label
    Public WithEvents lblDep As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblAArr As System.Windows.Forms.Label
    Public WithEvents lblDArr As System.Windows.Forms.Label
    Public WithEvents txtArrDate As System.Windows.Forms.TextBox
    Public WithEvents txtDepDate As System.Windows.Forms.TextBox
    Public WithEvents txtArrFlight As System.Windows.Forms.TextBox
    Public WithEvents txtDepFlight As System.Windows.Forms.TextBox
    Public WithEvents txtArrTransfer As System.Windows.Forms.TextBox
    Public WithEvents txtDepTransfer As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
#End Region
End Class
