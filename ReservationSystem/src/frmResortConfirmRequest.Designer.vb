<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResortConfirmRequest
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
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkOnrequest As System.Windows.Forms.CheckBox
	Public WithEvents chkShowTo As System.Windows.Forms.CheckBox
	Public WithEvents cmbResortName As System.Windows.Forms.ComboBox
	Public WithEvents optResort As System.Windows.Forms.RadioButton
	Public WithEvents optResAgent As System.Windows.Forms.RadioButton
	Public WithEvents fraResort As System.Windows.Forms.GroupBox
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents meDeparture As System.Windows.Forms.MaskedTextBox
	Public WithEvents meArrival As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtResNo As System.Windows.Forms.TextBox
	Public WithEvents optArrival As System.Windows.Forms.RadioButton
	Public WithEvents optRes As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraCriteria As System.Windows.Forms.GroupBox
	Public WithEvents optSpecialRequest As System.Windows.Forms.RadioButton
	Public WithEvents OptAmend As System.Windows.Forms.RadioButton
	Public WithEvents optCancel As System.Windows.Forms.RadioButton
	Public WithEvents optBooking As System.Windows.Forms.RadioButton
	Public WithEvents fraBookingType As System.Windows.Forms.GroupBox
	Public WithEvents _lvwresDetails_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwresDetails_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwresDetails As System.Windows.Forms.ListView
	Public WithEvents fmeReservationDetails As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResortConfirmRequest))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkOnrequest = New System.Windows.Forms.CheckBox
        Me.chkShowTo = New System.Windows.Forms.CheckBox
        Me.fraResort = New System.Windows.Forms.GroupBox
        Me.cmbResortName = New System.Windows.Forms.ComboBox
        Me.optResort = New System.Windows.Forms.RadioButton
        Me.optResAgent = New System.Windows.Forms.RadioButton
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.fraCriteria = New System.Windows.Forms.GroupBox
        Me.meDeparture = New System.Windows.Forms.MaskedTextBox
        Me.meArrival = New System.Windows.Forms.MaskedTextBox
        Me.txtResNo = New System.Windows.Forms.TextBox
        Me.optArrival = New System.Windows.Forms.RadioButton
        Me.optRes = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraBookingType = New System.Windows.Forms.GroupBox
        Me.optSpecialRequest = New System.Windows.Forms.RadioButton
        Me.OptAmend = New System.Windows.Forms.RadioButton
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.optBooking = New System.Windows.Forms.RadioButton
        Me.fmeReservationDetails = New System.Windows.Forms.GroupBox
        Me.lvwresDetails = New System.Windows.Forms.ListView
        Me._lvwresDetails_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdGenReq1 = New Infragistics.Win.Misc.UltraButton
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.fraResort.SuspendLayout()
        Me.fraCriteria.SuspendLayout()
        Me.fraBookingType.SuspendLayout()
        Me.fmeReservationDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkOnrequest
        '
        Me.chkOnrequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkOnrequest.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnrequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnrequest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOnrequest.Location = New System.Drawing.Point(370, 138)
        Me.chkOnrequest.Name = "chkOnrequest"
        Me.chkOnrequest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnrequest.Size = New System.Drawing.Size(169, 19)
        Me.chkOnrequest.TabIndex = 24
        Me.chkOnrequest.Text = "Show &Request Status"
        Me.chkOnrequest.UseVisualStyleBackColor = False
        '
        'chkShowTo
        '
        Me.chkShowTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkShowTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowTo.Location = New System.Drawing.Point(120, 138)
        Me.chkShowTo.Name = "chkShowTo"
        Me.chkShowTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowTo.Size = New System.Drawing.Size(169, 19)
        Me.chkShowTo.TabIndex = 8
        Me.chkShowTo.Text = "Show &Tour Opeartor"
        Me.chkShowTo.UseVisualStyleBackColor = False
        '
        'fraResort
        '
        Me.fraResort.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraResort.Controls.Add(Me.cmbResortName)
        Me.fraResort.Controls.Add(Me.optResort)
        Me.fraResort.Controls.Add(Me.optResAgent)
        Me.fraResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraResort.Location = New System.Drawing.Point(45, 40)
        Me.fraResort.Name = "fraResort"
        Me.fraResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraResort.Size = New System.Drawing.Size(535, 42)
        Me.fraResort.TabIndex = 22
        Me.fraResort.TabStop = False
        '
        'cmbResortName
        '
        Me.cmbResortName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResortName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResortName.Location = New System.Drawing.Point(169, 13)
        Me.cmbResortName.Name = "cmbResortName"
        Me.cmbResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResortName.Size = New System.Drawing.Size(358, 22)
        Me.cmbResortName.Sorted = True
        Me.cmbResortName.TabIndex = 2
        '
        'optResort
        '
        Me.optResort.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optResort.Checked = True
        Me.optResort.Cursor = System.Windows.Forms.Cursors.Default
        Me.optResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResort.Location = New System.Drawing.Point(12, 15)
        Me.optResort.Name = "optResort"
        Me.optResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optResort.Size = New System.Drawing.Size(61, 22)
        Me.optResort.TabIndex = 1
        Me.optResort.TabStop = True
        Me.optResort.Text = "Res&ort"
        Me.optResort.UseVisualStyleBackColor = False
        '
        'optResAgent
        '
        Me.optResAgent.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optResAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.optResAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResAgent.Location = New System.Drawing.Point(73, 17)
        Me.optResAgent.Name = "optResAgent"
        Me.optResAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optResAgent.Size = New System.Drawing.Size(90, 19)
        Me.optResAgent.TabIndex = 23
        Me.optResAgent.Text = "Resort Ag&ent"
        Me.optResAgent.UseVisualStyleBackColor = False
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(120, 162)
        Me.txtComment.MaxLength = 250
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(461, 52)
        Me.txtComment.TabIndex = 10
        '
        'fraCriteria
        '
        Me.fraCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraCriteria.Controls.Add(Me.meDeparture)
        Me.fraCriteria.Controls.Add(Me.meArrival)
        Me.fraCriteria.Controls.Add(Me.txtResNo)
        Me.fraCriteria.Controls.Add(Me.optArrival)
        Me.fraCriteria.Controls.Add(Me.optRes)
        Me.fraCriteria.Controls.Add(Me.Label1)
        Me.fraCriteria.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCriteria.Location = New System.Drawing.Point(45, 84)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCriteria.Size = New System.Drawing.Size(535, 49)
        Me.fraCriteria.TabIndex = 19
        Me.fraCriteria.TabStop = False
        Me.fraCriteria.Text = "Criteria"
        '
        'meDeparture
        '
        Me.meDeparture.AllowPromptAsInput = False
        Me.meDeparture.Enabled = False
        Me.meDeparture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meDeparture.Location = New System.Drawing.Point(450, 17)
        Me.meDeparture.Mask = "##/##/####"
        Me.meDeparture.Name = "meDeparture"
        Me.meDeparture.Size = New System.Drawing.Size(76, 20)
        Me.meDeparture.TabIndex = 7
        '
        'meArrival
        '
        Me.meArrival.AllowPromptAsInput = False
        Me.meArrival.Enabled = False
        Me.meArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meArrival.Location = New System.Drawing.Point(322, 17)
        Me.meArrival.Mask = "##/##/####"
        Me.meArrival.Name = "meArrival"
        Me.meArrival.Size = New System.Drawing.Size(76, 20)
        Me.meArrival.TabIndex = 6
        '
        'txtResNo
        '
        Me.txtResNo.AcceptsReturn = True
        Me.txtResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResNo.Location = New System.Drawing.Point(75, 18)
        Me.txtResNo.MaxLength = 0
        Me.txtResNo.Name = "txtResNo"
        Me.txtResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResNo.Size = New System.Drawing.Size(103, 20)
        Me.txtResNo.TabIndex = 4
        '
        'optArrival
        '
        Me.optArrival.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optArrival.Cursor = System.Windows.Forms.Cursors.Default
        Me.optArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optArrival.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optArrival.Location = New System.Drawing.Point(195, 21)
        Me.optArrival.Name = "optArrival"
        Me.optArrival.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optArrival.Size = New System.Drawing.Size(120, 16)
        Me.optArrival.TabIndex = 5
        Me.optArrival.Text = "Arrival &Date    From "
        Me.optArrival.UseVisualStyleBackColor = False
        '
        'optRes
        '
        Me.optRes.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optRes.Checked = True
        Me.optRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRes.Location = New System.Drawing.Point(12, 21)
        Me.optRes.Name = "optRes"
        Me.optRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRes.Size = New System.Drawing.Size(61, 16)
        Me.optRes.TabIndex = 3
        Me.optRes.TabStop = True
        Me.optRes.Text = "R&es No:"
        Me.optRes.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(419, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(19, 14)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "To"
        '
        'fraBookingType
        '
        Me.fraBookingType.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBookingType.Controls.Add(Me.optSpecialRequest)
        Me.fraBookingType.Controls.Add(Me.OptAmend)
        Me.fraBookingType.Controls.Add(Me.optCancel)
        Me.fraBookingType.Controls.Add(Me.optBooking)
        Me.fraBookingType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBookingType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBookingType.Location = New System.Drawing.Point(45, 0)
        Me.fraBookingType.Name = "fraBookingType"
        Me.fraBookingType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBookingType.Size = New System.Drawing.Size(536, 40)
        Me.fraBookingType.TabIndex = 21
        Me.fraBookingType.TabStop = False
        Me.fraBookingType.Text = "Vouchers"
        '
        'optSpecialRequest
        '
        Me.optSpecialRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optSpecialRequest.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSpecialRequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSpecialRequest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSpecialRequest.Location = New System.Drawing.Point(413, 15)
        Me.optSpecialRequest.Name = "optSpecialRequest"
        Me.optSpecialRequest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSpecialRequest.Size = New System.Drawing.Size(113, 19)
        Me.optSpecialRequest.TabIndex = 18
        Me.optSpecialRequest.Text = "&Special Request"
        Me.optSpecialRequest.UseVisualStyleBackColor = False
        '
        'OptAmend
        '
        Me.OptAmend.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.OptAmend.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAmend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAmend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAmend.Location = New System.Drawing.Point(147, 13)
        Me.OptAmend.Name = "OptAmend"
        Me.OptAmend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAmend.Size = New System.Drawing.Size(87, 23)
        Me.OptAmend.TabIndex = 16
        Me.OptAmend.Text = "&Amendment"
        Me.OptAmend.UseVisualStyleBackColor = False
        '
        'optCancel
        '
        Me.optCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(285, 15)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(113, 21)
        Me.optCancel.TabIndex = 17
        Me.optCancel.Text = "Ca&ncellation"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'optBooking
        '
        Me.optBooking.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optBooking.Checked = True
        Me.optBooking.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBooking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBooking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBooking.Location = New System.Drawing.Point(12, 15)
        Me.optBooking.Name = "optBooking"
        Me.optBooking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBooking.Size = New System.Drawing.Size(69, 21)
        Me.optBooking.TabIndex = 0
        Me.optBooking.TabStop = True
        Me.optBooking.Text = "&Request"
        Me.optBooking.UseVisualStyleBackColor = False
        '
        'fmeReservationDetails
        '
        Me.fmeReservationDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fmeReservationDetails.Controls.Add(Me.lvwresDetails)
        Me.fmeReservationDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeReservationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeReservationDetails.Location = New System.Drawing.Point(3, 220)
        Me.fmeReservationDetails.Name = "fmeReservationDetails"
        Me.fmeReservationDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeReservationDetails.Size = New System.Drawing.Size(607, 182)
        Me.fmeReservationDetails.TabIndex = 11
        Me.fmeReservationDetails.TabStop = False
        Me.fmeReservationDetails.Text = "Reservations details &for Resort Confirmation Request"
        '
        'lvwresDetails
        '
        Me.lvwresDetails.BackColor = System.Drawing.SystemColors.Window
        Me.lvwresDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwresDetails.CheckBoxes = True
        Me.lvwresDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwresDetails_ColumnHeader_1, Me._lvwresDetails_ColumnHeader_2, Me._lvwresDetails_ColumnHeader_3, Me._lvwresDetails_ColumnHeader_4, Me._lvwresDetails_ColumnHeader_5, Me._lvwresDetails_ColumnHeader_6, Me._lvwresDetails_ColumnHeader_7, Me._lvwresDetails_ColumnHeader_8})
        Me.lvwresDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwresDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwresDetails.FullRowSelect = True
        Me.lvwresDetails.Location = New System.Drawing.Point(6, 18)
        Me.lvwresDetails.Name = "lvwresDetails"
        Me.lvwresDetails.Size = New System.Drawing.Size(595, 154)
        Me.lvwresDetails.TabIndex = 12
        Me.lvwresDetails.UseCompatibleStateImageBehavior = False
        Me.lvwresDetails.View = System.Windows.Forms.View.Details
        '
        '_lvwresDetails_ColumnHeader_1
        '
        Me._lvwresDetails_ColumnHeader_1.Text = "Reservation No"
        Me._lvwresDetails_ColumnHeader_1.Width = 118
        '
        '_lvwresDetails_ColumnHeader_2
        '
        Me._lvwresDetails_ColumnHeader_2.Text = "Arr Date"
        Me._lvwresDetails_ColumnHeader_2.Width = 118
        '
        '_lvwresDetails_ColumnHeader_3
        '
        Me._lvwresDetails_ColumnHeader_3.Text = "Dep Date"
        Me._lvwresDetails_ColumnHeader_3.Width = 118
        '
        '_lvwresDetails_ColumnHeader_4
        '
        Me._lvwresDetails_ColumnHeader_4.Text = "#Pax"
        Me._lvwresDetails_ColumnHeader_4.Width = 0
        '
        '_lvwresDetails_ColumnHeader_5
        '
        Me._lvwresDetails_ColumnHeader_5.Text = "Resort "
        Me._lvwresDetails_ColumnHeader_5.Width = 83
        '
        '_lvwresDetails_ColumnHeader_6
        '
        Me._lvwresDetails_ColumnHeader_6.Text = "TO Code"
        Me._lvwresDetails_ColumnHeader_6.Width = 83
        '
        '_lvwresDetails_ColumnHeader_7
        '
        Me._lvwresDetails_ColumnHeader_7.Text = "Pax Name"
        Me._lvwresDetails_ColumnHeader_7.Width = 588
        '
        '_lvwresDetails_ColumnHeader_8
        '
        Me._lvwresDetails_ColumnHeader_8.Text = "Resid"
        Me._lvwresDetails_ColumnHeader_8.Width = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(45, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(63, 14)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Comment&s :"
        '
        'cmdGenReq1
        '
        Me.cmdGenReq1.Location = New System.Drawing.Point(318, 408)
        Me.cmdGenReq1.Name = "cmdGenReq1"
        Me.cmdGenReq1.Size = New System.Drawing.Size(75, 48)
        Me.cmdGenReq1.TabIndex = 71
        Me.cmdGenReq1.Text = "&Mark as Processed"
        Me.cmdGenReq1.Visible = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPreview.Location = New System.Drawing.Point(404, 414)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(100, 40)
        Me.cmdPreview.TabIndex = 70
        Me.cmdPreview.Text = "   &Print"
        Me.cmdPreview.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(510, 414)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 69
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmResortConfirmRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(619, 467)
        Me.Controls.Add(Me.cmdGenReq1)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkOnrequest)
        Me.Controls.Add(Me.chkShowTo)
        Me.Controls.Add(Me.fraResort)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.fraCriteria)
        Me.Controls.Add(Me.fraBookingType)
        Me.Controls.Add(Me.fmeReservationDetails)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResortConfirmRequest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resort Confirmation Request"
        Me.fraResort.ResumeLayout(False)
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        Me.fraBookingType.ResumeLayout(False)
        Me.fmeReservationDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
	Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdGenReq1 As Infragistics.Win.Misc.UltraButton
#End Region
End Class
