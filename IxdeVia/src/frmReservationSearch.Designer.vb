<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReservationSearch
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
	Public WithEvents txtToRefNo As System.Windows.Forms.TextBox
	Public WithEvents MskResDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents chkPartialMatch As System.Windows.Forms.CheckBox
	Public WithEvents txtResvID As System.Windows.Forms.TextBox
	Public WithEvents txtResortName As System.Windows.Forms.TextBox
	Public WithEvents txtAgentName As System.Windows.Forms.TextBox
	Public WithEvents txtPAXName As System.Windows.Forms.TextBox
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents optValid As System.Windows.Forms.RadioButton
	Public WithEvents fmeSearch As System.Windows.Forms.GroupBox
	Public WithEvents optGroup As System.Windows.Forms.RadioButton
	Public WithEvents optSingle As System.Windows.Forms.RadioButton
	Public WithEvents fraResvType As System.Windows.Forms.GroupBox
	Public WithEvents optWithOut As System.Windows.Forms.RadioButton
	Public WithEvents optWith As System.Windows.Forms.RadioButton
	Public WithEvents fmeCriteria As System.Windows.Forms.GroupBox
	Public WithEvents MskArrDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents MskDepDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationSearch))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtToRefNo = New System.Windows.Forms.TextBox
        Me.MskResDate = New System.Windows.Forms.MaskedTextBox
        Me.txtResvID = New System.Windows.Forms.TextBox
        Me.txtResortName = New System.Windows.Forms.TextBox
        Me.txtAgentName = New System.Windows.Forms.TextBox
        Me.txtPAXName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.cmdWait = New Infragistics.Win.Misc.UltraButton
        Me.cmdVouchers = New Infragistics.Win.Misc.UltraButton
        Me.cmdTOConfirmReq = New Infragistics.Win.Misc.UltraButton
        Me.cmdGenResortRequest = New Infragistics.Win.Misc.UltraButton
        Me.chkPartialMatch = New System.Windows.Forms.CheckBox
        Me.cmdNew = New System.Windows.Forms.Button
        Me.fmeSearch = New System.Windows.Forms.GroupBox
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.optWait = New System.Windows.Forms.RadioButton
        Me.optConfirm = New System.Windows.Forms.RadioButton
        Me.optValid = New System.Windows.Forms.RadioButton
        Me.fraResvType = New System.Windows.Forms.GroupBox
        Me.optGroup = New System.Windows.Forms.RadioButton
        Me.optSingle = New System.Windows.Forms.RadioButton
        Me.fmeCriteria = New System.Windows.Forms.GroupBox
        Me.optWithOut = New System.Windows.Forms.RadioButton
        Me.optWith = New System.Windows.Forms.RadioButton
        Me.MskArrDate = New System.Windows.Forms.MaskedTextBox
        Me.MskDepDate = New System.Windows.Forms.MaskedTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.fmeSearch.SuspendLayout()
        Me.fraResvType.SuspendLayout()
        Me.fmeCriteria.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Image = My.Resources.Resources.clear
        Me.cmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClear.Location = New System.Drawing.Point(7, 257)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 40)
        Me.cmdClear.TabIndex = 14
        Me.cmdClear.Text = "    C&lear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Clear")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources.ok1
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(110, 257)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = " &OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Ok")
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(213, 257)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "    &Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtToRefNo
        '
        Me.txtToRefNo.AcceptsReturn = True
        Me.txtToRefNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtToRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToRefNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtToRefNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToRefNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToRefNo.Location = New System.Drawing.Point(101, 130)
        Me.txtToRefNo.MaxLength = 100
        Me.txtToRefNo.Name = "txtToRefNo"
        Me.txtToRefNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtToRefNo.Size = New System.Drawing.Size(246, 20)
        Me.txtToRefNo.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtToRefNo, "T/O Ref No")
        '
        'MskResDate
        '
        Me.MskResDate.AllowPromptAsInput = False
        Me.MskResDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskResDate.Location = New System.Drawing.Point(100, 45)
        Me.MskResDate.Mask = "##-##-####"
        Me.MskResDate.Name = "MskResDate"
        Me.MskResDate.Size = New System.Drawing.Size(70, 20)
        Me.MskResDate.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.MskResDate, "Reservation Date")
        '
        'txtResvID
        '
        Me.txtResvID.AcceptsReturn = True
        Me.txtResvID.BackColor = System.Drawing.SystemColors.Window
        Me.txtResvID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResvID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResvID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResvID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResvID.Location = New System.Drawing.Point(100, 18)
        Me.txtResvID.MaxLength = 25
        Me.txtResvID.Name = "txtResvID"
        Me.txtResvID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResvID.Size = New System.Drawing.Size(70, 20)
        Me.txtResvID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtResvID, "Reservation No")
        '
        'txtResortName
        '
        Me.txtResortName.AcceptsReturn = True
        Me.txtResortName.BackColor = System.Drawing.SystemColors.Window
        Me.txtResortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResortName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResortName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResortName.Location = New System.Drawing.Point(101, 75)
        Me.txtResortName.MaxLength = 100
        Me.txtResortName.Name = "txtResortName"
        Me.txtResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResortName.Size = New System.Drawing.Size(246, 20)
        Me.txtResortName.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtResortName, "Resort Name")
        '
        'txtAgentName
        '
        Me.txtAgentName.AcceptsReturn = True
        Me.txtAgentName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgentName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentName.Location = New System.Drawing.Point(101, 103)
        Me.txtAgentName.MaxLength = 100
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentName.Size = New System.Drawing.Size(246, 20)
        Me.txtAgentName.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtAgentName, "T/o Name")
        '
        'txtPAXName
        '
        Me.txtPAXName.AcceptsReturn = True
        Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPAXName.Location = New System.Drawing.Point(101, 157)
        Me.txtPAXName.MaxLength = 100
        Me.txtPAXName.Name = "txtPAXName"
        Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPAXName.Size = New System.Drawing.Size(246, 20)
        Me.txtPAXName.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtPAXName, "Pax Name")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(202, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Dep. Date :"
        Me.ToolTip1.SetToolTip(Me.Label7, "Dep. Date")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(203, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Arrival Date :"
        Me.ToolTip1.SetToolTip(Me.Label6, "Arrival Date")
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame1.Controls.Add(Me.UltraButton2)
        Me.Frame1.Controls.Add(Me.cmdWait)
        Me.Frame1.Controls.Add(Me.cmdVouchers)
        Me.Frame1.Controls.Add(Me.cmdTOConfirmReq)
        Me.Frame1.Controls.Add(Me.cmdGenResortRequest)
        Me.Frame1.Controls.Add(Me.cmdClear)
        Me.Frame1.Controls.Add(Me.cmdOK)
        Me.Frame1.Controls.Add(Me.cmdClose)
        Me.Frame1.Controls.Add(Me.txtToRefNo)
        Me.Frame1.Controls.Add(Me.MskResDate)
        Me.Frame1.Controls.Add(Me.chkPartialMatch)
        Me.Frame1.Controls.Add(Me.txtResvID)
        Me.Frame1.Controls.Add(Me.txtResortName)
        Me.Frame1.Controls.Add(Me.txtAgentName)
        Me.Frame1.Controls.Add(Me.txtPAXName)
        Me.Frame1.Controls.Add(Me.cmdNew)
        Me.Frame1.Controls.Add(Me.fmeSearch)
        Me.Frame1.Controls.Add(Me.fraResvType)
        Me.Frame1.Controls.Add(Me.fmeCriteria)
        Me.Frame1.Controls.Add(Me.MskArrDate)
        Me.Frame1.Controls.Add(Me.MskDepDate)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(509, 308)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        '
        'UltraButton2
        '
        Me.UltraButton2.Location = New System.Drawing.Point(222, 214)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(91, 39)
        Me.UltraButton2.TabIndex = 19
        Me.UltraButton2.Text = "Amend Resort Con&firmation"
        Me.UltraButton2.Visible = False
        '
        'cmdWait
        '
        Me.cmdWait.Enabled = False
        Me.cmdWait.Location = New System.Drawing.Point(410, 214)
        Me.cmdWait.Name = "cmdWait"
        Me.cmdWait.Size = New System.Drawing.Size(91, 39)
        Me.cmdWait.TabIndex = 17
        Me.cmdWait.Text = "Resort Con&firmation"
        '
        'cmdVouchers
        '
        Me.cmdVouchers.Enabled = False
        Me.cmdVouchers.Location = New System.Drawing.Point(410, 258)
        Me.cmdVouchers.Name = "cmdVouchers"
        Me.cmdVouchers.Size = New System.Drawing.Size(91, 39)
        Me.cmdVouchers.TabIndex = 18
        Me.cmdVouchers.Text = "Generate &Vouchers"
        '
        'cmdTOConfirmReq
        '
        Me.cmdTOConfirmReq.Enabled = False
        Me.cmdTOConfirmReq.Location = New System.Drawing.Point(316, 258)
        Me.cmdTOConfirmReq.Name = "cmdTOConfirmReq"
        Me.cmdTOConfirmReq.Size = New System.Drawing.Size(91, 39)
        Me.cmdTOConfirmReq.TabIndex = 16
        Me.cmdTOConfirmReq.Text = "G&enerate Confirm for T/O"
        '
        'cmdGenResortRequest
        '
        Me.cmdGenResortRequest.Enabled = False
        Me.cmdGenResortRequest.Location = New System.Drawing.Point(316, 214)
        Me.cmdGenResortRequest.Name = "cmdGenResortRequest"
        Me.cmdGenResortRequest.Size = New System.Drawing.Size(91, 39)
        Me.cmdGenResortRequest.TabIndex = 15
        Me.cmdGenResortRequest.Text = "&Generate Resort Request"
        '
        'chkPartialMatch
        '
        Me.chkPartialMatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkPartialMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPartialMatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartialMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartialMatch.Location = New System.Drawing.Point(11, 191)
        Me.chkPartialMatch.Name = "chkPartialMatch"
        Me.chkPartialMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPartialMatch.Size = New System.Drawing.Size(333, 21)
        Me.chkPartialMatch.TabIndex = 20
        Me.chkPartialMatch.Text = "&Paxname Sounds like "
        Me.chkPartialMatch.UseVisualStyleBackColor = False
        Me.chkPartialMatch.Visible = False
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(11, 261)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(84, 36)
        Me.cmdNew.TabIndex = 26
        Me.cmdNew.Text = "&New"
        Me.cmdNew.UseVisualStyleBackColor = False
        Me.cmdNew.Visible = False
        '
        'fmeSearch
        '
        Me.fmeSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fmeSearch.Controls.Add(Me.optAll)
        Me.fmeSearch.Controls.Add(Me.optCancel)
        Me.fmeSearch.Controls.Add(Me.optWait)
        Me.fmeSearch.Controls.Add(Me.optConfirm)
        Me.fmeSearch.Controls.Add(Me.optValid)
        Me.fmeSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeSearch.Location = New System.Drawing.Point(359, 16)
        Me.fmeSearch.Name = "fmeSearch"
        Me.fmeSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeSearch.Size = New System.Drawing.Size(137, 171)
        Me.fmeSearch.TabIndex = 8
        Me.fmeSearch.TabStop = False
        Me.fmeSearch.Text = "&Search For"
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optAll.Checked = True
        Me.optAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAll.Location = New System.Drawing.Point(20, 123)
        Me.optAll.Name = "optAll"
        Me.optAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAll.Size = New System.Drawing.Size(40, 19)
        Me.optAll.TabIndex = 13
        Me.optAll.TabStop = True
        Me.optAll.Text = "A&ll"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'optCancel
        '
        Me.optCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(18, 59)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(81, 19)
        Me.optCancel.TabIndex = 9
        Me.optCancel.TabStop = True
        Me.optCancel.Text = "Ca&ncel"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'optWait
        '
        Me.optWait.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWait.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWait.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWait.Location = New System.Drawing.Point(17, 92)
        Me.optWait.Name = "optWait"
        Me.optWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWait.Size = New System.Drawing.Size(118, 19)
        Me.optWait.TabIndex = 10
        Me.optWait.TabStop = True
        Me.optWait.Text = "Boo&king on request"
        Me.optWait.UseVisualStyleBackColor = False
        '
        'optConfirm
        '
        Me.optConfirm.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optConfirm.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfirm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConfirm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optConfirm.Location = New System.Drawing.Point(18, 29)
        Me.optConfirm.Name = "optConfirm"
        Me.optConfirm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optConfirm.Size = New System.Drawing.Size(63, 19)
        Me.optConfirm.TabIndex = 8
        Me.optConfirm.TabStop = True
        Me.optConfirm.Text = "Con&firm"
        Me.optConfirm.UseVisualStyleBackColor = False
        '
        'optValid
        '
        Me.optValid.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.optValid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optValid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optValid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optValid.Location = New System.Drawing.Point(18, 30)
        Me.optValid.Name = "optValid"
        Me.optValid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optValid.Size = New System.Drawing.Size(63, 19)
        Me.optValid.TabIndex = 8
        Me.optValid.TabStop = True
        Me.optValid.Text = "Valid"
        Me.optValid.UseVisualStyleBackColor = False
        Me.optValid.Visible = False
        '
        'fraResvType
        '
        Me.fraResvType.BackColor = System.Drawing.SystemColors.Control
        Me.fraResvType.Controls.Add(Me.optGroup)
        Me.fraResvType.Controls.Add(Me.optSingle)
        Me.fraResvType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraResvType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraResvType.Location = New System.Drawing.Point(366, 75)
        Me.fraResvType.Name = "fraResvType"
        Me.fraResvType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraResvType.Size = New System.Drawing.Size(113, 38)
        Me.fraResvType.TabIndex = 19
        Me.fraResvType.TabStop = False
        Me.fraResvType.Text = "Reservation Type"
        Me.fraResvType.Visible = False
        '
        'optGroup
        '
        Me.optGroup.BackColor = System.Drawing.SystemColors.Control
        Me.optGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.optGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGroup.Location = New System.Drawing.Point(111, 15)
        Me.optGroup.Name = "optGroup"
        Me.optGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optGroup.Size = New System.Drawing.Size(51, 19)
        Me.optGroup.TabIndex = 21
        Me.optGroup.TabStop = True
        Me.optGroup.Text = "Group"
        Me.optGroup.UseVisualStyleBackColor = False
        '
        'optSingle
        '
        Me.optSingle.BackColor = System.Drawing.SystemColors.Control
        Me.optSingle.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSingle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSingle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSingle.Location = New System.Drawing.Point(12, 15)
        Me.optSingle.Name = "optSingle"
        Me.optSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSingle.Size = New System.Drawing.Size(54, 19)
        Me.optSingle.TabIndex = 20
        Me.optSingle.TabStop = True
        Me.optSingle.Text = "Single"
        Me.optSingle.UseVisualStyleBackColor = False
        '
        'fmeCriteria
        '
        Me.fmeCriteria.BackColor = System.Drawing.SystemColors.Control
        Me.fmeCriteria.Controls.Add(Me.optWithOut)
        Me.fmeCriteria.Controls.Add(Me.optWith)
        Me.fmeCriteria.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeCriteria.Location = New System.Drawing.Point(367, 120)
        Me.fmeCriteria.Name = "fmeCriteria"
        Me.fmeCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeCriteria.Size = New System.Drawing.Size(105, 64)
        Me.fmeCriteria.TabIndex = 16
        Me.fmeCriteria.TabStop = False
        Me.fmeCriteria.Text = "Cri&teria"
        Me.fmeCriteria.Visible = False
        '
        'optWithOut
        '
        Me.optWithOut.BackColor = System.Drawing.SystemColors.Control
        Me.optWithOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWithOut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWithOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWithOut.Location = New System.Drawing.Point(12, 15)
        Me.optWithOut.Name = "optWithOut"
        Me.optWithOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWithOut.Size = New System.Drawing.Size(160, 19)
        Me.optWithOut.TabIndex = 18
        Me.optWithOut.TabStop = True
        Me.optWithOut.Text = "Without the Selected Criterias"
        Me.optWithOut.UseVisualStyleBackColor = False
        '
        'optWith
        '
        Me.optWith.BackColor = System.Drawing.SystemColors.Control
        Me.optWith.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWith.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWith.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWith.Location = New System.Drawing.Point(12, 37)
        Me.optWith.Name = "optWith"
        Me.optWith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWith.Size = New System.Drawing.Size(139, 19)
        Me.optWith.TabIndex = 17
        Me.optWith.TabStop = True
        Me.optWith.Text = "With Selected Criterias"
        Me.optWith.UseVisualStyleBackColor = False
        '
        'MskArrDate
        '
        Me.MskArrDate.AllowPromptAsInput = False
        Me.MskArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskArrDate.Location = New System.Drawing.Point(276, 18)
        Me.MskArrDate.Mask = "##-##-####"
        Me.MskArrDate.Name = "MskArrDate"
        Me.MskArrDate.Size = New System.Drawing.Size(70, 20)
        Me.MskArrDate.TabIndex = 2
        '
        'MskDepDate
        '
        Me.MskDepDate.AllowPromptAsInput = False
        Me.MskDepDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskDepDate.Location = New System.Drawing.Point(276, 46)
        Me.MskDepDate.Mask = "##-##-####"
        Me.MskDepDate.Name = "MskDepDate"
        Me.MskDepDate.Size = New System.Drawing.Size(70, 20)
        Me.MskDepDate.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(66, 14)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "T/O Ref No :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Reservation No :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(96, 14)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Reservation Date :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 14)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Resort Name :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 14)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "T/O  Name :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(64, 14)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "PAX Name :"
        '
        'frmReservationSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(521, 318)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationSearch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search for Reservation Details"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fmeSearch.ResumeLayout(False)
        Me.fraResvType.ResumeLayout(False)
        Me.fmeCriteria.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdGenResortRequest As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdTOConfirmReq As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdVouchers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdWait As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Public WithEvents optConfirm As System.Windows.Forms.RadioButton
    Public WithEvents optWait As System.Windows.Forms.RadioButton
    Public WithEvents optCancel As System.Windows.Forms.RadioButton
    Public WithEvents optAll As System.Windows.Forms.RadioButton
#End Region
End Class
