<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmResortConfirmRequest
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
	Public WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents fraBookingType As System.Windows.Forms.GroupBox
	Public WithEvents cmbResortName As System.Windows.Forms.ComboBox
    Public WithEvents fraResort As System.Windows.Forms.GroupBox
	Public WithEvents meDeparture As System.Windows.Forms.MaskedTextBox
	Public WithEvents meArrival As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtResNo As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraCriteria As System.Windows.Forms.GroupBox
    Public WithEvents fmeReservationDetails As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResortConfirmRequest))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.fraBookingType = New System.Windows.Forms.GroupBox
        Me.optSpecialRequest = New System.Windows.Forms.RadioButton
        Me.OptAmend = New System.Windows.Forms.RadioButton
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.optBooking = New System.Windows.Forms.RadioButton
        Me.fraResort = New System.Windows.Forms.GroupBox
        Me.optResort = New System.Windows.Forms.RadioButton
        Me.cmbResortName = New System.Windows.Forms.ComboBox
        Me.fraCriteria = New System.Windows.Forms.GroupBox
        Me.optArrival = New System.Windows.Forms.RadioButton
        Me.optRes = New System.Windows.Forms.RadioButton
        Me.meDeparture = New System.Windows.Forms.MaskedTextBox
        Me.meArrival = New System.Windows.Forms.MaskedTextBox
        Me.txtResNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.fmeReservationDetails = New System.Windows.Forms.GroupBox
        Me.lstResvDetails = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdprint = New System.Windows.Forms.Button
        Me.fraBookingType.SuspendLayout()
        Me.fraResort.SuspendLayout()
        Me.fraCriteria.SuspendLayout()
        Me.fmeReservationDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(87, 144)
        Me.txtComment.MaxLength = 254
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(523, 52)
        Me.txtComment.TabIndex = 16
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
        Me.fraBookingType.Location = New System.Drawing.Point(3, 3)
        Me.fraBookingType.Name = "fraBookingType"
        Me.fraBookingType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBookingType.Size = New System.Drawing.Size(607, 40)
        Me.fraBookingType.TabIndex = 0
        Me.fraBookingType.TabStop = False
        Me.fraBookingType.Text = "&Vouchers"
        '
        'optSpecialRequest
        '
        Me.optSpecialRequest.BackColor = System.Drawing.Color.Transparent
        Me.optSpecialRequest.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSpecialRequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSpecialRequest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSpecialRequest.Location = New System.Drawing.Point(493, 15)
        Me.optSpecialRequest.Name = "optSpecialRequest"
        Me.optSpecialRequest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSpecialRequest.Size = New System.Drawing.Size(103, 19)
        Me.optSpecialRequest.TabIndex = 4
        Me.optSpecialRequest.Text = "&Special Request"
        Me.optSpecialRequest.UseVisualStyleBackColor = False
        '
        'OptAmend
        '
        Me.OptAmend.BackColor = System.Drawing.Color.Transparent
        Me.OptAmend.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAmend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAmend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAmend.Location = New System.Drawing.Point(158, 13)
        Me.OptAmend.Name = "OptAmend"
        Me.OptAmend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAmend.Size = New System.Drawing.Size(87, 21)
        Me.OptAmend.TabIndex = 2
        Me.OptAmend.Text = "&Amendment"
        Me.OptAmend.UseVisualStyleBackColor = False
        '
        'optCancel
        '
        Me.optCancel.BackColor = System.Drawing.Color.Transparent
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(331, 13)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(91, 21)
        Me.optCancel.TabIndex = 3
        Me.optCancel.Text = "Ca&ncellation"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'optBooking
        '
        Me.optBooking.BackColor = System.Drawing.Color.Transparent
        Me.optBooking.Checked = True
        Me.optBooking.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBooking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBooking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBooking.Location = New System.Drawing.Point(12, 13)
        Me.optBooking.Name = "optBooking"
        Me.optBooking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBooking.Size = New System.Drawing.Size(69, 21)
        Me.optBooking.TabIndex = 1
        Me.optBooking.TabStop = True
        Me.optBooking.Text = "R&equest"
        Me.optBooking.UseVisualStyleBackColor = False
        '
        'fraResort
        '
        Me.fraResort.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraResort.Controls.Add(Me.optResort)
        Me.fraResort.Controls.Add(Me.cmbResortName)
        Me.fraResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraResort.Location = New System.Drawing.Point(3, 48)
        Me.fraResort.Name = "fraResort"
        Me.fraResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraResort.Size = New System.Drawing.Size(607, 34)
        Me.fraResort.TabIndex = 5
        Me.fraResort.TabStop = False
        '
        'optResort
        '
        Me.optResort.BackColor = System.Drawing.Color.Transparent
        Me.optResort.Checked = True
        Me.optResort.Cursor = System.Windows.Forms.Cursors.Default
        Me.optResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResort.Location = New System.Drawing.Point(13, 10)
        Me.optResort.Name = "optResort"
        Me.optResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optResort.Size = New System.Drawing.Size(57, 19)
        Me.optResort.TabIndex = 6
        Me.optResort.TabStop = True
        Me.optResort.Text = "Res&ort"
        Me.optResort.UseVisualStyleBackColor = False
        '
        'cmbResortName
        '
        Me.cmbResortName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResortName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResortName.Location = New System.Drawing.Point(84, 9)
        Me.cmbResortName.Name = "cmbResortName"
        Me.cmbResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResortName.Size = New System.Drawing.Size(503, 22)
        Me.cmbResortName.Sorted = True
        Me.cmbResortName.TabIndex = 7
        '
        'fraCriteria
        '
        Me.fraCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraCriteria.Controls.Add(Me.optArrival)
        Me.fraCriteria.Controls.Add(Me.optRes)
        Me.fraCriteria.Controls.Add(Me.meDeparture)
        Me.fraCriteria.Controls.Add(Me.meArrival)
        Me.fraCriteria.Controls.Add(Me.txtResNo)
        Me.fraCriteria.Controls.Add(Me.Label1)
        Me.fraCriteria.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCriteria.Location = New System.Drawing.Point(3, 87)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCriteria.Size = New System.Drawing.Size(607, 49)
        Me.fraCriteria.TabIndex = 8
        Me.fraCriteria.TabStop = False
        Me.fraCriteria.Text = "Criteri&a"
        '
        'optArrival
        '
        Me.optArrival.BackColor = System.Drawing.Color.Transparent
        Me.optArrival.Cursor = System.Windows.Forms.Cursors.Default
        Me.optArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optArrival.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optArrival.Location = New System.Drawing.Point(245, 18)
        Me.optArrival.Name = "optArrival"
        Me.optArrival.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optArrival.Size = New System.Drawing.Size(94, 20)
        Me.optArrival.TabIndex = 11
        Me.optArrival.Text = "Arrival &Date:"
        Me.optArrival.UseVisualStyleBackColor = False
        '
        'optRes
        '
        Me.optRes.BackColor = System.Drawing.Color.Transparent
        Me.optRes.Checked = True
        Me.optRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRes.Location = New System.Drawing.Point(10, 17)
        Me.optRes.Name = "optRes"
        Me.optRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRes.Size = New System.Drawing.Size(120, 24)
        Me.optRes.TabIndex = 9
        Me.optRes.TabStop = True
        Me.optRes.Text = "Client Service &No :"
        Me.optRes.UseVisualStyleBackColor = False
        '
        'meDeparture
        '
        Me.meDeparture.AllowPromptAsInput = False
        Me.meDeparture.Enabled = False
        Me.meDeparture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meDeparture.Location = New System.Drawing.Point(511, 17)
        Me.meDeparture.Mask = "##/##/####"
        Me.meDeparture.Name = "meDeparture"
        Me.meDeparture.Size = New System.Drawing.Size(76, 20)
        Me.meDeparture.TabIndex = 14
        '
        'meArrival
        '
        Me.meArrival.AllowPromptAsInput = False
        Me.meArrival.Enabled = False
        Me.meArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meArrival.Location = New System.Drawing.Point(343, 17)
        Me.meArrival.Mask = "##/##/####"
        Me.meArrival.Name = "meArrival"
        Me.meArrival.Size = New System.Drawing.Size(76, 20)
        Me.meArrival.TabIndex = 12
        '
        'txtResNo
        '
        Me.txtResNo.AcceptsReturn = True
        Me.txtResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResNo.Location = New System.Drawing.Point(131, 18)
        Me.txtResNo.MaxLength = 0
        Me.txtResNo.Name = "txtResNo"
        Me.txtResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResNo.Size = New System.Drawing.Size(103, 20)
        Me.txtResNo.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(426, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(83, 14)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Depart&ure Date:"
        '
        'fmeReservationDetails
        '
        Me.fmeReservationDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fmeReservationDetails.Controls.Add(Me.lstResvDetails)
        Me.fmeReservationDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeReservationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeReservationDetails.Location = New System.Drawing.Point(3, 207)
        Me.fmeReservationDetails.Name = "fmeReservationDetails"
        Me.fmeReservationDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeReservationDetails.Size = New System.Drawing.Size(607, 190)
        Me.fmeReservationDetails.TabIndex = 17
        Me.fmeReservationDetails.TabStop = False
        Me.fmeReservationDetails.Text = "Reservations details for Resort Confirmation Request"
        '
        'lstResvDetails
        '
        Me.lstResvDetails.CheckBoxes = True
        Me.lstResvDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstResvDetails.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstResvDetails.Location = New System.Drawing.Point(6, 19)
        Me.lstResvDetails.Name = "lstResvDetails"
        Me.lstResvDetails.Size = New System.Drawing.Size(595, 165)
        Me.lstResvDetails.TabIndex = 0
        Me.lstResvDetails.UseCompatibleStateImageBehavior = False
        Me.lstResvDetails.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 500
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(60, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Co&mments:"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(496, 403)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(108, 40)
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "   &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdprint
        '
        Me.cmdprint.Enabled = False
        Me.cmdprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprint.Image = My.Resources.Resources.print
        Me.cmdprint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdprint.Location = New System.Drawing.Point(384, 403)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(106, 40)
        Me.cmdprint.TabIndex = 19
        Me.cmdprint.Text = "     &Print/View"
        Me.cmdprint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdprint.UseVisualStyleBackColor = True
        '
        'frmResortConfirmRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(615, 450)
        Me.Controls.Add(Me.cmdprint)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.fraBookingType)
        Me.Controls.Add(Me.fraResort)
        Me.Controls.Add(Me.fraCriteria)
        Me.Controls.Add(Me.fmeReservationDetails)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResortConfirmRequest"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resort Confirmation Request"
        Me.fraBookingType.ResumeLayout(False)
        Me.fraResort.ResumeLayout(False)
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        Me.fmeReservationDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents optSpecialRequest As System.Windows.Forms.RadioButton
    Public WithEvents OptAmend As System.Windows.Forms.RadioButton
    Public WithEvents optCancel As System.Windows.Forms.RadioButton
    Public WithEvents optBooking As System.Windows.Forms.RadioButton
    Public WithEvents optResort As System.Windows.Forms.RadioButton
    Public WithEvents optArrival As System.Windows.Forms.RadioButton
    Public WithEvents optRes As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdprint As System.Windows.Forms.Button
    Friend WithEvents lstResvDetails As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
#End Region
End Class
