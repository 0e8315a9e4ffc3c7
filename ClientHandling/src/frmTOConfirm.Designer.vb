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
	Public WithEvents txtResNo As System.Windows.Forms.TextBox
	Public WithEvents meDeparture As System.Windows.Forms.MaskedTextBox
	Public WithEvents meArrival As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents fraCriteria As System.Windows.Forms.GroupBox
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents fraBookingType As System.Windows.Forms.GroupBox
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
        Me.fraCriteria = New System.Windows.Forms.GroupBox
        Me.optRes = New System.Windows.Forms.RadioButton
        Me.optArrival = New System.Windows.Forms.RadioButton
        Me.txtResNo = New System.Windows.Forms.TextBox
        Me.meDeparture = New System.Windows.Forms.MaskedTextBox
        Me.meArrival = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.fraBookingType = New System.Windows.Forms.GroupBox
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.optConfirmed = New System.Windows.Forms.RadioButton
        Me.optRejected = New System.Windows.Forms.RadioButton
        Me.cmbTOName = New System.Windows.Forms.ComboBox
        Me.fmeReservationDetails = New System.Windows.Forms.GroupBox
        Me.lstResvDetails = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdprint = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.fraCriteria.SuspendLayout()
        Me.fraBookingType.SuspendLayout()
        Me.fmeReservationDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCriteria
        '
        Me.fraCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraCriteria.Controls.Add(Me.optRes)
        Me.fraCriteria.Controls.Add(Me.optArrival)
        Me.fraCriteria.Controls.Add(Me.txtResNo)
        Me.fraCriteria.Controls.Add(Me.meDeparture)
        Me.fraCriteria.Controls.Add(Me.meArrival)
        Me.fraCriteria.Controls.Add(Me.Label3)
        Me.fraCriteria.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCriteria.Location = New System.Drawing.Point(7, 72)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCriteria.Size = New System.Drawing.Size(625, 49)
        Me.fraCriteria.TabIndex = 6
        Me.fraCriteria.TabStop = False
        Me.fraCriteria.Text = "Criteria"
        '
        'optRes
        '
        Me.optRes.BackColor = System.Drawing.Color.Transparent
        Me.optRes.Checked = True
        Me.optRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRes.Location = New System.Drawing.Point(11, 19)
        Me.optRes.Name = "optRes"
        Me.optRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRes.Size = New System.Drawing.Size(112, 23)
        Me.optRes.TabIndex = 7
        Me.optRes.TabStop = True
        Me.optRes.Text = "Cli&ent Service No:"
        Me.optRes.UseVisualStyleBackColor = False
        '
        'optArrival
        '
        Me.optArrival.BackColor = System.Drawing.Color.Transparent
        Me.optArrival.Cursor = System.Windows.Forms.Cursors.Default
        Me.optArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optArrival.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optArrival.Location = New System.Drawing.Point(263, 17)
        Me.optArrival.Name = "optArrival"
        Me.optArrival.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optArrival.Size = New System.Drawing.Size(127, 23)
        Me.optArrival.TabIndex = 9
        Me.optArrival.TabStop = True
        Me.optArrival.Text = "Arrival &Date    From  :"
        Me.optArrival.UseVisualStyleBackColor = False
        '
        'txtResNo
        '
        Me.txtResNo.AcceptsReturn = True
        Me.txtResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResNo.Location = New System.Drawing.Point(123, 19)
        Me.txtResNo.MaxLength = 0
        Me.txtResNo.Name = "txtResNo"
        Me.txtResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResNo.Size = New System.Drawing.Size(103, 20)
        Me.txtResNo.TabIndex = 8
        '
        'meDeparture
        '
        Me.meDeparture.AllowPromptAsInput = False
        Me.meDeparture.Enabled = False
        Me.meDeparture.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meDeparture.Location = New System.Drawing.Point(519, 17)
        Me.meDeparture.Mask = "##/##/####"
        Me.meDeparture.Name = "meDeparture"
        Me.meDeparture.Size = New System.Drawing.Size(76, 20)
        Me.meDeparture.TabIndex = 12
        '
        'meArrival
        '
        Me.meArrival.AllowPromptAsInput = False
        Me.meArrival.Enabled = False
        Me.meArrival.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meArrival.Location = New System.Drawing.Point(396, 17)
        Me.meArrival.Mask = "##/##/####"
        Me.meArrival.Name = "meArrival"
        Me.meArrival.Size = New System.Drawing.Size(76, 20)
        Me.meArrival.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(478, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "To :"
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(86, 125)
        Me.txtComment.MaxLength = 254
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(546, 47)
        Me.txtComment.TabIndex = 14
        '
        'fraBookingType
        '
        Me.fraBookingType.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBookingType.Controls.Add(Me.optCancel)
        Me.fraBookingType.Controls.Add(Me.optConfirmed)
        Me.fraBookingType.Controls.Add(Me.optRejected)
        Me.fraBookingType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBookingType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBookingType.Location = New System.Drawing.Point(7, 3)
        Me.fraBookingType.Name = "fraBookingType"
        Me.fraBookingType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBookingType.Size = New System.Drawing.Size(625, 39)
        Me.fraBookingType.TabIndex = 0
        Me.fraBookingType.TabStop = False
        Me.fraBookingType.Text = "&Vouchers"
        '
        'optCancel
        '
        Me.optCancel.BackColor = System.Drawing.Color.Transparent
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(481, 13)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(105, 21)
        Me.optCancel.TabIndex = 3
        Me.optCancel.Text = "C&ancellation"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'optConfirmed
        '
        Me.optConfirmed.BackColor = System.Drawing.Color.Transparent
        Me.optConfirmed.Checked = True
        Me.optConfirmed.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfirmed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConfirmed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optConfirmed.Location = New System.Drawing.Point(72, 14)
        Me.optConfirmed.Name = "optConfirmed"
        Me.optConfirmed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optConfirmed.Size = New System.Drawing.Size(99, 22)
        Me.optConfirmed.TabIndex = 1
        Me.optConfirmed.TabStop = True
        Me.optConfirmed.Text = "C&onfirm"
        Me.optConfirmed.UseVisualStyleBackColor = False
        '
        'optRejected
        '
        Me.optRejected.BackColor = System.Drawing.Color.Transparent
        Me.optRejected.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRejected.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRejected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRejected.Location = New System.Drawing.Point(270, 12)
        Me.optRejected.Name = "optRejected"
        Me.optRejected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRejected.Size = New System.Drawing.Size(90, 19)
        Me.optRejected.TabIndex = 2
        Me.optRejected.Text = "&Rejected"
        Me.optRejected.UseVisualStyleBackColor = False
        '
        'cmbTOName
        '
        Me.cmbTOName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTOName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTOName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTOName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTOName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTOName.Location = New System.Drawing.Point(97, 46)
        Me.cmbTOName.Name = "cmbTOName"
        Me.cmbTOName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTOName.Size = New System.Drawing.Size(535, 22)
        Me.cmbTOName.TabIndex = 5
        '
        'fmeReservationDetails
        '
        Me.fmeReservationDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fmeReservationDetails.Controls.Add(Me.lstResvDetails)
        Me.fmeReservationDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeReservationDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeReservationDetails.Location = New System.Drawing.Point(7, 176)
        Me.fmeReservationDetails.Name = "fmeReservationDetails"
        Me.fmeReservationDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeReservationDetails.Size = New System.Drawing.Size(625, 221)
        Me.fmeReservationDetails.TabIndex = 15
        Me.fmeReservationDetails.TabStop = False
        Me.fmeReservationDetails.Text = "Reservations details for T/O Confirmation"
        '
        'lstResvDetails
        '
        Me.lstResvDetails.CheckBoxes = True
        Me.lstResvDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstResvDetails.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstResvDetails.Location = New System.Drawing.Point(6, 19)
        Me.lstResvDetails.Name = "lstResvDetails"
        Me.lstResvDetails.Size = New System.Drawing.Size(613, 196)
        Me.lstResvDetails.TabIndex = 1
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Com&ments :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "&Tour Operator :"
        '
        'cmdprint
        '
        Me.cmdprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprint.Image = My.Resources.Resources.print
        Me.cmdprint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdprint.Location = New System.Drawing.Point(412, 400)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(108, 40)
        Me.cmdprint.TabIndex = 17
        Me.cmdprint.Text = "&Print/View"
        Me.cmdprint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdprint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(526, 400)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "    &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmTOConfirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(637, 446)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdprint)
        Me.Controls.Add(Me.fraCriteria)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.fraBookingType)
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
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation to T/O"
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        Me.fraBookingType.ResumeLayout(False)
        Me.fmeReservationDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents optRes As System.Windows.Forms.RadioButton
    Public WithEvents optArrival As System.Windows.Forms.RadioButton
    Public WithEvents optCancel As System.Windows.Forms.RadioButton
    Public WithEvents optConfirmed As System.Windows.Forms.RadioButton
    Public WithEvents optRejected As System.Windows.Forms.RadioButton
    Friend WithEvents cmdprint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lstResvDetails As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
#End Region 
End Class
