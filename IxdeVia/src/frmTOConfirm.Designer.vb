<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTOConfirm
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
	Public WithEvents optRes As System.Windows.Forms.RadioButton
	Public WithEvents optArrival As System.Windows.Forms.RadioButton
	Public WithEvents txtResNo As System.Windows.Forms.TextBox
	Public WithEvents meDeparture As System.Windows.Forms.MaskedTextBox
	Public WithEvents meArrival As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents fraCriteria As System.Windows.Forms.GroupBox
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents optRejected As System.Windows.Forms.RadioButton
	Public WithEvents optConfirmed As System.Windows.Forms.RadioButton
	Public WithEvents optCancel As System.Windows.Forms.RadioButton
	Public WithEvents fraBookingType As System.Windows.Forms.GroupBox
	Public WithEvents cmdMark As System.Windows.Forms.Button
	Public WithEvents cmbTOName As System.Windows.Forms.ComboBox
	Public WithEvents fmeReservationDetails As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTOConfirm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.fmeReservationDetails = New System.Windows.Forms.GroupBox
        Me.lvwresDetails = New System.Windows.Forms.ListView
        Me._lvwresDetails_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
        Me._lvwresDetails_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdmail = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.fraCriteria = New System.Windows.Forms.GroupBox
        Me.optRes = New System.Windows.Forms.RadioButton
        Me.optArrival = New System.Windows.Forms.RadioButton
        Me.txtResNo = New System.Windows.Forms.TextBox
        Me.meDeparture = New System.Windows.Forms.MaskedTextBox
        Me.meArrival = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fraBookingType = New System.Windows.Forms.GroupBox
        Me.OptAmend = New System.Windows.Forms.RadioButton
        Me.optAvailablility = New System.Windows.Forms.RadioButton
        Me.optRejected = New System.Windows.Forms.RadioButton
        Me.optConfirmed = New System.Windows.Forms.RadioButton
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.cmdMark = New System.Windows.Forms.Button
        Me.cmbTOName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fmeReservationDetails.SuspendLayout()
        Me.fraCriteria.SuspendLayout()
        Me.fraBookingType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(85, 125)
        Me.txtComment.MaxLength = 254
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(542, 47)
        Me.txtComment.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtComment, "comments")
        '
        'fmeReservationDetails
        '
        Me.fmeReservationDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmeReservationDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fmeReservationDetails.Controls.Add(Me.lvwresDetails)
        Me.fmeReservationDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeReservationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeReservationDetails.Location = New System.Drawing.Point(7, 176)
        Me.fmeReservationDetails.Name = "fmeReservationDetails"
        Me.fmeReservationDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeReservationDetails.Size = New System.Drawing.Size(630, 221)
        Me.fmeReservationDetails.TabIndex = 14
        Me.fmeReservationDetails.TabStop = False
        Me.fmeReservationDetails.Text = "Re&servations Details For Tour Operator Confirmation Request"
        Me.ToolTip1.SetToolTip(Me.fmeReservationDetails, "Reservations details for Resort Confirmation Request")
        '
        'lvwresDetails
        '
        Me.lvwresDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwresDetails.BackColor = System.Drawing.SystemColors.Window
        Me.lvwresDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwresDetails.CheckBoxes = True
        Me.lvwresDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwresDetails_ColumnHeader_1, Me._lvwresDetails_ColumnHeader_2, Me._lvwresDetails_ColumnHeader_3, Me._lvwresDetails_ColumnHeader_4, Me._lvwresDetails_ColumnHeader_5, Me._lvwresDetails_ColumnHeader_6, Me._lvwresDetails_ColumnHeader_7})
        Me.lvwresDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwresDetails.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwresDetails.FullRowSelect = True
        Me.lvwresDetails.HoverSelection = True
        Me.lvwresDetails.Location = New System.Drawing.Point(6, 14)
        Me.lvwresDetails.Name = "lvwresDetails"
        Me.lvwresDetails.Size = New System.Drawing.Size(616, 199)
        Me.lvwresDetails.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.lvwresDetails, "Reservations details for Resort Confirmation Request")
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
        Me._lvwresDetails_ColumnHeader_2.Width = 100
        '
        '_lvwresDetails_ColumnHeader_3
        '
        Me._lvwresDetails_ColumnHeader_3.Text = "Dep Date"
        Me._lvwresDetails_ColumnHeader_3.Width = 100
        '
        '_lvwresDetails_ColumnHeader_4
        '
        Me._lvwresDetails_ColumnHeader_4.Text = "#Pax"
        Me._lvwresDetails_ColumnHeader_4.Width = 50
        '
        '_lvwresDetails_ColumnHeader_5
        '
        Me._lvwresDetails_ColumnHeader_5.Text = "Resort Code"
        Me._lvwresDetails_ColumnHeader_5.Width = 83
        '
        '_lvwresDetails_ColumnHeader_6
        '
        Me._lvwresDetails_ColumnHeader_6.Text = "Pax Name"
        Me._lvwresDetails_ColumnHeader_6.Width = 215
        '
        '_lvwresDetails_ColumnHeader_7
        '
        Me._lvwresDetails_ColumnHeader_7.Text = "Resid"
        Me._lvwresDetails_ColumnHeader_7.Width = 0
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(529, 403)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "     &Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdmail
        '
        Me.cmdmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmdmail.Image = My.Resources.Resources.email1
        Me.cmdmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdmail.Location = New System.Drawing.Point(432, 403)
        Me.cmdmail.Name = "cmdmail"
        Me.cmdmail.Size = New System.Drawing.Size(92, 41)
        Me.cmdmail.TabIndex = 17
        Me.cmdmail.Text = "          &Send          Mail"
        Me.ToolTip1.SetToolTip(Me.cmdmail, "Send Mail")
        Me.cmdmail.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Image = My.Resources.Resources.print
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(327, 403)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 40)
        Me.cmdPrint.TabIndex = 16
        Me.cmdPrint.Text = "    &Print"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print")
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'fraCriteria
        '
        Me.fraCriteria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraCriteria.Controls.Add(Me.optRes)
        Me.fraCriteria.Controls.Add(Me.optArrival)
        Me.fraCriteria.Controls.Add(Me.txtResNo)
        Me.fraCriteria.Controls.Add(Me.meDeparture)
        Me.fraCriteria.Controls.Add(Me.meArrival)
        Me.fraCriteria.Controls.Add(Me.Label3)
        Me.fraCriteria.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCriteria.Location = New System.Drawing.Point(8, 72)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCriteria.Size = New System.Drawing.Size(627, 46)
        Me.fraCriteria.TabIndex = 5
        Me.fraCriteria.TabStop = False
        Me.fraCriteria.Text = "Criteria"
        '
        'optRes
        '
        Me.optRes.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optRes.Checked = True
        Me.optRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRes.Location = New System.Drawing.Point(32, 18)
        Me.optRes.Name = "optRes"
        Me.optRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRes.Size = New System.Drawing.Size(65, 16)
        Me.optRes.TabIndex = 6
        Me.optRes.TabStop = True
        Me.optRes.Text = "R&es No :"
        Me.optRes.UseVisualStyleBackColor = False
        '
        'optArrival
        '
        Me.optArrival.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.optArrival.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optArrival.Cursor = System.Windows.Forms.Cursors.Default
        Me.optArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optArrival.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optArrival.Location = New System.Drawing.Point(264, 19)
        Me.optArrival.Name = "optArrival"
        Me.optArrival.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optArrival.Size = New System.Drawing.Size(142, 16)
        Me.optArrival.TabIndex = 8
        Me.optArrival.TabStop = True
        Me.optArrival.Text = "Arrival &Date         From :"
        Me.optArrival.UseVisualStyleBackColor = False
        '
        'txtResNo
        '
        Me.txtResNo.AcceptsReturn = True
        Me.txtResNo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResNo.Location = New System.Drawing.Point(130, 17)
        Me.txtResNo.MaxLength = 0
        Me.txtResNo.Name = "txtResNo"
        Me.txtResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResNo.Size = New System.Drawing.Size(103, 20)
        Me.txtResNo.TabIndex = 7
        '
        'meDeparture
        '
        Me.meDeparture.AllowPromptAsInput = False
        Me.meDeparture.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.meDeparture.Enabled = False
        Me.meDeparture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meDeparture.Location = New System.Drawing.Point(542, 17)
        Me.meDeparture.Mask = "00/00/0000"
        Me.meDeparture.Name = "meDeparture"
        Me.meDeparture.Size = New System.Drawing.Size(76, 20)
        Me.meDeparture.TabIndex = 11
        '
        'meArrival
        '
        Me.meArrival.AllowPromptAsInput = False
        Me.meArrival.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.meArrival.Enabled = False
        Me.meArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meArrival.Location = New System.Drawing.Point(411, 17)
        Me.meArrival.Mask = "00/00/0000"
        Me.meArrival.Name = "meArrival"
        Me.meArrival.Size = New System.Drawing.Size(76, 20)
        Me.meArrival.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(510, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "To :"
        '
        'fraBookingType
        '
        Me.fraBookingType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraBookingType.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBookingType.Controls.Add(Me.OptAmend)
        Me.fraBookingType.Controls.Add(Me.optAvailablility)
        Me.fraBookingType.Controls.Add(Me.optRejected)
        Me.fraBookingType.Controls.Add(Me.optConfirmed)
        Me.fraBookingType.Controls.Add(Me.optCancel)
        Me.fraBookingType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBookingType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBookingType.Location = New System.Drawing.Point(8, 2)
        Me.fraBookingType.Name = "fraBookingType"
        Me.fraBookingType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBookingType.Size = New System.Drawing.Size(628, 40)
        Me.fraBookingType.TabIndex = 17
        Me.fraBookingType.TabStop = False
        Me.fraBookingType.Text = "Vouchers"
        '
        'OptAmend
        '
        Me.OptAmend.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.OptAmend.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAmend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAmend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAmend.Location = New System.Drawing.Point(332, 13)
        Me.OptAmend.Name = "OptAmend"
        Me.OptAmend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAmend.Size = New System.Drawing.Size(87, 21)
        Me.OptAmend.TabIndex = 4
        Me.OptAmend.TabStop = True
        Me.OptAmend.Text = "A&mendment"
        Me.OptAmend.UseVisualStyleBackColor = False
        '
        'optAvailablility
        '
        Me.optAvailablility.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.optAvailablility.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optAvailablility.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAvailablility.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAvailablility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAvailablility.Location = New System.Drawing.Point(182, 13)
        Me.optAvailablility.Name = "optAvailablility"
        Me.optAvailablility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAvailablility.Size = New System.Drawing.Size(83, 22)
        Me.optAvailablility.TabIndex = 3
        Me.optAvailablility.Text = "&Availability"
        Me.optAvailablility.UseVisualStyleBackColor = False
        '
        'optRejected
        '
        Me.optRejected.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.optRejected.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optRejected.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRejected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRejected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRejected.Location = New System.Drawing.Point(98, 13)
        Me.optRejected.Name = "optRejected"
        Me.optRejected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRejected.Size = New System.Drawing.Size(71, 22)
        Me.optRejected.TabIndex = 1
        Me.optRejected.Text = "&Rejected"
        Me.optRejected.UseVisualStyleBackColor = False
        Me.optRejected.Visible = False
        '
        'optConfirmed
        '
        Me.optConfirmed.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optConfirmed.Checked = True
        Me.optConfirmed.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfirmed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConfirmed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optConfirmed.Location = New System.Drawing.Point(32, 16)
        Me.optConfirmed.Name = "optConfirmed"
        Me.optConfirmed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optConfirmed.Size = New System.Drawing.Size(89, 16)
        Me.optConfirmed.TabIndex = 0
        Me.optConfirmed.TabStop = True
        Me.optConfirmed.Text = "C&onfirm"
        Me.optConfirmed.UseVisualStyleBackColor = False
        '
        'optCancel
        '
        Me.optCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(511, 13)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(84, 21)
        Me.optCancel.TabIndex = 2
        Me.optCancel.Text = "C&ancellation"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'cmdMark
        '
        Me.cmdMark.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMark.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMark.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdMark.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMark.Location = New System.Drawing.Point(431, 403)
        Me.cmdMark.Name = "cmdMark"
        Me.cmdMark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMark.Size = New System.Drawing.Size(92, 41)
        Me.cmdMark.TabIndex = 13
        Me.cmdMark.Text = "&Mark as Processed"
        Me.cmdMark.UseVisualStyleBackColor = False
        Me.cmdMark.Visible = False
        '
        'cmbTOName
        '
        Me.cmbTOName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTOName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTOName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTOName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTOName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTOName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTOName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTOName.Location = New System.Drawing.Point(137, 49)
        Me.cmbTOName.Name = "cmbTOName"
        Me.cmbTOName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTOName.Size = New System.Drawing.Size(488, 22)
        Me.cmbTOName.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Commen&ts :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(39, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tour &Operator :"
        '
        'frmTOConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(646, 449)
        Me.Controls.Add(Me.cmdmail)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.fraCriteria)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.fraBookingType)
        Me.Controls.Add(Me.cmdMark)
        Me.Controls.Add(Me.cmbTOName)
        Me.Controls.Add(Me.fmeReservationDetails)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTOConfirm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation to T/O"
        Me.fmeReservationDetails.ResumeLayout(False)
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        Me.fraBookingType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lvwresDetails As System.Windows.Forms.ListView
    Public WithEvents _lvwresDetails_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvwresDetails_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdmail As System.Windows.Forms.Button
    Public WithEvents optAvailablility As System.Windows.Forms.RadioButton
    Public WithEvents OptAmend As System.Windows.Forms.RadioButton
#End Region 
End Class
