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
    Public WithEvents optValid As System.Windows.Forms.RadioButton
    Public WithEvents optConfirm As System.Windows.Forms.RadioButton
    Public WithEvents optReject As System.Windows.Forms.RadioButton
    Public WithEvents optCancel As System.Windows.Forms.RadioButton
    Public WithEvents optAll As System.Windows.Forms.RadioButton
    Public WithEvents optWait As System.Windows.Forms.RadioButton
    Public WithEvents fmeSearch As System.Windows.Forms.GroupBox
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
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationSearch))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtToRefNo = New System.Windows.Forms.TextBox
        Me.chkPartialMatch = New System.Windows.Forms.CheckBox
        Me.MskResDate = New System.Windows.Forms.MaskedTextBox
        Me.txtResvID = New System.Windows.Forms.TextBox
        Me.txtResortName = New System.Windows.Forms.TextBox
        Me.txtAgentName = New System.Windows.Forms.TextBox
        Me.txtPAXName = New System.Windows.Forms.TextBox
        Me.fmeSearch = New System.Windows.Forms.GroupBox
        Me.optCancel = New System.Windows.Forms.RadioButton
        Me.optWait = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optConfirm = New System.Windows.Forms.RadioButton
        Me.MskArrDate = New System.Windows.Forms.MaskedTextBox
        Me.MskDepDate = New System.Windows.Forms.MaskedTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.optValid = New System.Windows.Forms.RadioButton
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.optReject = New System.Windows.Forms.RadioButton
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        Me.fmeSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Frame1.Controls.Add(Me.txtToRefNo)
        Me.Frame1.Controls.Add(Me.chkPartialMatch)
        Me.Frame1.Controls.Add(Me.MskResDate)
        Me.Frame1.Controls.Add(Me.txtResvID)
        Me.Frame1.Controls.Add(Me.txtResortName)
        Me.Frame1.Controls.Add(Me.txtAgentName)
        Me.Frame1.Controls.Add(Me.txtPAXName)
        Me.Frame1.Controls.Add(Me.fmeSearch)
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
        Me.Frame1.Location = New System.Drawing.Point(10, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(324, 260)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        '
        'txtToRefNo
        '
        Me.txtToRefNo.AcceptsReturn = True
        Me.txtToRefNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtToRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToRefNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtToRefNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToRefNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToRefNo.Location = New System.Drawing.Point(99, 134)
        Me.txtToRefNo.MaxLength = 100
        Me.txtToRefNo.Name = "txtToRefNo"
        Me.txtToRefNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtToRefNo.Size = New System.Drawing.Size(211, 20)
        Me.txtToRefNo.TabIndex = 6
        '
        'chkPartialMatch
        '
        Me.chkPartialMatch.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.chkPartialMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPartialMatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartialMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartialMatch.Location = New System.Drawing.Point(11, 186)
        Me.chkPartialMatch.Name = "chkPartialMatch"
        Me.chkPartialMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPartialMatch.Size = New System.Drawing.Size(307, 21)
        Me.chkPartialMatch.TabIndex = 8
        Me.chkPartialMatch.Text = "&Paxname Sounds like "
        Me.chkPartialMatch.UseVisualStyleBackColor = False
        Me.chkPartialMatch.Visible = False
        '
        'MskResDate
        '
        Me.MskResDate.AllowPromptAsInput = False
        Me.MskResDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskResDate.Location = New System.Drawing.Point(99, 48)
        Me.MskResDate.Mask = "##-##-####"
        Me.MskResDate.Name = "MskResDate"
        Me.MskResDate.Size = New System.Drawing.Size(64, 20)
        Me.MskResDate.TabIndex = 1
        '
        'txtResvID
        '
        Me.txtResvID.AcceptsReturn = True
        Me.txtResvID.BackColor = System.Drawing.SystemColors.Window
        Me.txtResvID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResvID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResvID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResvID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResvID.Location = New System.Drawing.Point(99, 17)
        Me.txtResvID.MaxLength = 25
        Me.txtResvID.Name = "txtResvID"
        Me.txtResvID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResvID.Size = New System.Drawing.Size(64, 20)
        Me.txtResvID.TabIndex = 0
        '
        'txtResortName
        '
        Me.txtResortName.AcceptsReturn = True
        Me.txtResortName.BackColor = System.Drawing.SystemColors.Window
        Me.txtResortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResortName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResortName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResortName.Location = New System.Drawing.Point(99, 76)
        Me.txtResortName.MaxLength = 100
        Me.txtResortName.Name = "txtResortName"
        Me.txtResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResortName.Size = New System.Drawing.Size(211, 20)
        Me.txtResortName.TabIndex = 4
        '
        'txtAgentName
        '
        Me.txtAgentName.AcceptsReturn = True
        Me.txtAgentName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgentName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentName.Location = New System.Drawing.Point(99, 105)
        Me.txtAgentName.MaxLength = 100
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentName.Size = New System.Drawing.Size(211, 20)
        Me.txtAgentName.TabIndex = 5
        '
        'txtPAXName
        '
        Me.txtPAXName.AcceptsReturn = True
        Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPAXName.Location = New System.Drawing.Point(99, 162)
        Me.txtPAXName.MaxLength = 100
        Me.txtPAXName.Name = "txtPAXName"
        Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPAXName.Size = New System.Drawing.Size(211, 20)
        Me.txtPAXName.TabIndex = 7
        '
        'fmeSearch
        '
        Me.fmeSearch.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fmeSearch.Controls.Add(Me.optCancel)
        Me.fmeSearch.Controls.Add(Me.optWait)
        Me.fmeSearch.Controls.Add(Me.optAll)
        Me.fmeSearch.Controls.Add(Me.optConfirm)
        Me.fmeSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fmeSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fmeSearch.Location = New System.Drawing.Point(11, 206)
        Me.fmeSearch.Name = "fmeSearch"
        Me.fmeSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fmeSearch.Size = New System.Drawing.Size(299, 43)
        Me.fmeSearch.TabIndex = 8
        Me.fmeSearch.TabStop = False
        Me.fmeSearch.Text = "&Search For"
        '
        'optCancel
        '
        Me.optCancel.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCancel.Location = New System.Drawing.Point(112, 17)
        Me.optCancel.Name = "optCancel"
        Me.optCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCancel.Size = New System.Drawing.Size(58, 19)
        Me.optCancel.TabIndex = 10
        Me.optCancel.TabStop = True
        Me.optCancel.Text = "Cancel"
        Me.optCancel.UseVisualStyleBackColor = False
        '
        'optWait
        '
        Me.optWait.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optWait.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWait.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWait.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWait.Location = New System.Drawing.Point(173, 17)
        Me.optWait.Name = "optWait"
        Me.optWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWait.Size = New System.Drawing.Size(121, 19)
        Me.optWait.TabIndex = 11
        Me.optWait.TabStop = True
        Me.optWait.Text = "Booking on request"
        Me.optWait.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optAll.Checked = True
        Me.optAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAll.Location = New System.Drawing.Point(7, 17)
        Me.optAll.Name = "optAll"
        Me.optAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAll.Size = New System.Drawing.Size(37, 19)
        Me.optAll.TabIndex = 12
        Me.optAll.TabStop = True
        Me.optAll.Text = "All"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'optConfirm
        '
        Me.optConfirm.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optConfirm.Cursor = System.Windows.Forms.Cursors.Default
        Me.optConfirm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConfirm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optConfirm.Location = New System.Drawing.Point(48, 17)
        Me.optConfirm.Name = "optConfirm"
        Me.optConfirm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optConfirm.Size = New System.Drawing.Size(68, 19)
        Me.optConfirm.TabIndex = 9
        Me.optConfirm.TabStop = True
        Me.optConfirm.Text = "Confirm"
        Me.optConfirm.UseVisualStyleBackColor = False
        '
        'MskArrDate
        '
        Me.MskArrDate.AllowPromptAsInput = False
        Me.MskArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskArrDate.Location = New System.Drawing.Point(246, 17)
        Me.MskArrDate.Mask = "##-##-####"
        Me.MskArrDate.Name = "MskArrDate"
        Me.MskArrDate.Size = New System.Drawing.Size(64, 20)
        Me.MskArrDate.TabIndex = 2
        '
        'MskDepDate
        '
        Me.MskDepDate.AllowPromptAsInput = False
        Me.MskDepDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MskDepDate.Location = New System.Drawing.Point(246, 50)
        Me.MskDepDate.Mask = "##-##-####"
        Me.MskDepDate.Name = "MskDepDate"
        Me.MskDepDate.Size = New System.Drawing.Size(64, 20)
        Me.MskDepDate.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(66, 14)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "T/O Ref No :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(180, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Dep. Date :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Reservation No :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(96, 14)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Reservation Date :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 14)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Resort Name :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 14)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "T/O  Name :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(64, 14)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "PAX Name :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(180, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Arrival Date :"
        '
        'optValid
        '
        Me.optValid.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optValid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optValid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optValid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optValid.Location = New System.Drawing.Point(122, 330)
        Me.optValid.Name = "optValid"
        Me.optValid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optValid.Size = New System.Drawing.Size(51, 19)
        Me.optValid.TabIndex = 5
        Me.optValid.TabStop = True
        Me.optValid.Text = "Valid"
        Me.optValid.UseVisualStyleBackColor = False
        Me.optValid.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Image = My.Resources.Resources.clear
        Me.cmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClear.Location = New System.Drawing.Point(128, 270)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 40)
        Me.cmdClear.TabIndex = 14
        Me.cmdClear.Text = "    C&lear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(234, 270)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 15
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'optReject
        '
        Me.optReject.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.optReject.Cursor = System.Windows.Forms.Cursors.Default
        Me.optReject.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optReject.Location = New System.Drawing.Point(21, 330)
        Me.optReject.Name = "optReject"
        Me.optReject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optReject.Size = New System.Drawing.Size(47, 19)
        Me.optReject.TabIndex = 3
        Me.optReject.TabStop = True
        Me.optReject.Text = "Reject"
        Me.optReject.UseVisualStyleBackColor = False
        Me.optReject.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources.ok
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(22, 270)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmReservationSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(345, 318)
        Me.Controls.Add(Me.optReject)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.optValid)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationSearch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search for Reservation Details"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fmeSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
