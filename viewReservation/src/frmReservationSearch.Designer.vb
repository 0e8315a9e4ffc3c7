<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationSearch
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdView As System.Windows.Forms.Button
	Public WithEvents optReject As System.Windows.Forms.RadioButton
	Public WithEvents fmeSearch As System.Windows.Forms.GroupBox
	Public WithEvents optCancel As System.Windows.Forms.RadioButton
	Public WithEvents optWait As System.Windows.Forms.RadioButton
	Public WithEvents optAll As System.Windows.Forms.RadioButton
	Public WithEvents optConfirm As System.Windows.Forms.RadioButton
	Public WithEvents optValid As System.Windows.Forms.RadioButton
	Public WithEvents chkPartialMatch As System.Windows.Forms.CheckBox
	Public WithEvents MskResDate As System.Windows.Forms.MaskedTextBox
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents txtToRefNo As System.Windows.Forms.TextBox
	Public WithEvents txtResvID As System.Windows.Forms.TextBox
	Friend WithEvents cmdClear As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents MskArrDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtPAXName As System.Windows.Forms.TextBox
	Public WithEvents MskDepDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtAgentName As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtResortName As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationSearch))
		Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdView = New System.Windows.Forms.Button
		Me.optReject = New System.Windows.Forms.RadioButton
		Me.fmeSearch = New System.Windows.Forms.GroupBox
		Me.optCancel = New System.Windows.Forms.RadioButton
		Me.optWait = New System.Windows.Forms.RadioButton
		Me.optAll = New System.Windows.Forms.RadioButton
		Me.optConfirm = New System.Windows.Forms.RadioButton
		Me.optValid = New System.Windows.Forms.RadioButton
		Me.chkPartialMatch = New System.Windows.Forms.CheckBox
		Me.MskResDate = New System.Windows.Forms.MaskedTextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.txtToRefNo = New System.Windows.Forms.TextBox
		Me.txtResvID = New System.Windows.Forms.TextBox
		Me.cmdClear = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.MskArrDate = New System.Windows.Forms.MaskedTextBox
		Me.txtPAXName = New System.Windows.Forms.TextBox
		Me.MskDepDate = New System.Windows.Forms.MaskedTextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtAgentName = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtResortName = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
		Me.Frame1.SuspendLayout()
		Me.fmeSearch.SuspendLayout()
		CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Frame1.Controls.Add(Me.cmdView)
		Me.Frame1.Controls.Add(Me.optReject)
		Me.Frame1.Controls.Add(Me.fmeSearch)
		Me.Frame1.Controls.Add(Me.optValid)
		Me.Frame1.Controls.Add(Me.chkPartialMatch)
		Me.Frame1.Controls.Add(Me.MskResDate)
		Me.Frame1.Controls.Add(Me.cmdClose)
		Me.Frame1.Controls.Add(Me.txtToRefNo)
		Me.Frame1.Controls.Add(Me.txtResvID)
		Me.Frame1.Controls.Add(Me.cmdClear)
		Me.Frame1.Controls.Add(Me.cmdOK)
		Me.Frame1.Controls.Add(Me.MskArrDate)
		Me.Frame1.Controls.Add(Me.txtPAXName)
		Me.Frame1.Controls.Add(Me.MskDepDate)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.txtAgentName)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.txtResortName)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(10, 410)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(997, 113)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'cmdView
		'
		Me.cmdView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdView.Enabled = False
		Me.cmdView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdView.Image = CType(resources.GetObject("cmdView.Image"), System.Drawing.Image)
		Me.cmdView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdView.Location = New System.Drawing.Point(682, 68)
		Me.cmdView.Name = "cmdView"
		Me.cmdView.Size = New System.Drawing.Size(100, 40)
		Me.cmdView.TabIndex = 9
		Me.cmdView.Text = "     &View"
		Me.cmdView.UseVisualStyleBackColor = True
		'
		'optReject
		'
		Me.optReject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optReject.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.optReject.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.optReject.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optReject.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optReject.Location = New System.Drawing.Point(676, 37)
		Me.optReject.Name = "optReject"
		Me.optReject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optReject.Size = New System.Drawing.Size(25, 19)
		Me.optReject.TabIndex = 3
		Me.optReject.TabStop = True
		Me.optReject.Text = "Reject"
		Me.optReject.UseVisualStyleBackColor = False
		Me.optReject.Visible = False
		'
		'fmeSearch
		'
		Me.fmeSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fmeSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.fmeSearch.Controls.Add(Me.optCancel)
		Me.fmeSearch.Controls.Add(Me.optWait)
		Me.fmeSearch.Controls.Add(Me.optAll)
		Me.fmeSearch.Controls.Add(Me.optConfirm)
		Me.fmeSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fmeSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fmeSearch.Location = New System.Drawing.Point(4, 63)
		Me.fmeSearch.Name = "fmeSearch"
		Me.fmeSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fmeSearch.Size = New System.Drawing.Size(317, 43)
		Me.fmeSearch.TabIndex = 1110
		Me.fmeSearch.TabStop = False
		Me.fmeSearch.Text = "&Search For"
		'
		'optCancel
		'
		Me.optCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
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
		Me.optWait.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optWait.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.optWait.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWait.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optWait.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWait.Location = New System.Drawing.Point(173, 17)
		Me.optWait.Name = "optWait"
		Me.optWait.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWait.Size = New System.Drawing.Size(121, 19)
		Me.optWait.TabIndex = 10
		Me.optWait.TabStop = True
		Me.optWait.Text = "Booking on request"
		Me.optWait.UseVisualStyleBackColor = False
		'
		'optAll
		'
		Me.optAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.optAll.Checked = True
		Me.optAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAll.Location = New System.Drawing.Point(7, 17)
		Me.optAll.Name = "optAll"
		Me.optAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAll.Size = New System.Drawing.Size(37, 19)
		Me.optAll.TabIndex = 10
		Me.optAll.TabStop = True
		Me.optAll.Text = "All"
		Me.optAll.UseVisualStyleBackColor = False
		'
		'optConfirm
		'
		Me.optConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optConfirm.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.optConfirm.Cursor = System.Windows.Forms.Cursors.Default
		Me.optConfirm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optConfirm.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optConfirm.Location = New System.Drawing.Point(48, 17)
		Me.optConfirm.Name = "optConfirm"
		Me.optConfirm.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optConfirm.Size = New System.Drawing.Size(68, 19)
		Me.optConfirm.TabIndex = 10
		Me.optConfirm.TabStop = True
		Me.optConfirm.Text = "Confirm"
		Me.optConfirm.UseVisualStyleBackColor = False
		'
		'optValid
		'
		Me.optValid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.optValid.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.optValid.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.optValid.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optValid.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optValid.Location = New System.Drawing.Point(676, 17)
		Me.optValid.Name = "optValid"
		Me.optValid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optValid.Size = New System.Drawing.Size(22, 19)
		Me.optValid.TabIndex = 5
		Me.optValid.TabStop = True
		Me.optValid.Text = "Valid"
		Me.optValid.UseVisualStyleBackColor = False
		Me.optValid.Visible = False
		'
		'chkPartialMatch
		'
		Me.chkPartialMatch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkPartialMatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.chkPartialMatch.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkPartialMatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPartialMatch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkPartialMatch.Location = New System.Drawing.Point(327, 78)
		Me.chkPartialMatch.Name = "chkPartialMatch"
		Me.chkPartialMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkPartialMatch.Size = New System.Drawing.Size(246, 21)
		Me.chkPartialMatch.TabIndex = 1111
		Me.chkPartialMatch.Text = "&Paxname Sounds like "
		Me.chkPartialMatch.UseVisualStyleBackColor = False
		Me.chkPartialMatch.Visible = False
		'
		'MskResDate
		'
		Me.MskResDate.AllowPromptAsInput = False
		Me.MskResDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.MskResDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.MskResDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MskResDate.Location = New System.Drawing.Point(312, 17)
		Me.MskResDate.Mask = "##-##-####"
		Me.MskResDate.Name = "MskResDate"
		Me.MskResDate.Size = New System.Drawing.Size(64, 20)
		Me.MskResDate.TabIndex = 2
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
		Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdClose.Location = New System.Drawing.Point(888, 68)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(100, 40)
		Me.cmdClose.TabIndex = 11
		Me.cmdClose.Text = "       &Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'txtToRefNo
		'
		Me.txtToRefNo.AcceptsReturn = True
		Me.txtToRefNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtToRefNo.BackColor = System.Drawing.SystemColors.Window
		Me.txtToRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtToRefNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtToRefNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtToRefNo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtToRefNo.Location = New System.Drawing.Point(458, 43)
		Me.txtToRefNo.MaxLength = 100
		Me.txtToRefNo.Name = "txtToRefNo"
		Me.txtToRefNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtToRefNo.Size = New System.Drawing.Size(211, 20)
		Me.txtToRefNo.TabIndex = 7
		'
		'txtResvID
		'
		Me.txtResvID.AcceptsReturn = True
		Me.txtResvID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtResvID.BackColor = System.Drawing.SystemColors.Window
		Me.txtResvID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtResvID.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtResvID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResvID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtResvID.Location = New System.Drawing.Point(125, 17)
		Me.txtResvID.MaxLength = 25
		Me.txtResvID.Name = "txtResvID"
		Me.txtResvID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtResvID.Size = New System.Drawing.Size(86, 20)
		Me.txtResvID.TabIndex = 0
		'
		'cmdClear
		'
		Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClear.Image = CType(resources.GetObject("cmdClear.Image"), System.Drawing.Image)
		Me.cmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdClear.Location = New System.Drawing.Point(785, 68)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.Size = New System.Drawing.Size(100, 40)
		Me.cmdClear.TabIndex = 10
		Me.cmdClear.Text = "      Cl&ear"
		Me.cmdClear.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
		Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdOK.Location = New System.Drawing.Point(579, 68)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(100, 40)
		Me.cmdOK.TabIndex = 8
		Me.cmdOK.Text = "     Fin&d"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'MskArrDate
		'
		Me.MskArrDate.AllowPromptAsInput = False
		Me.MskArrDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.MskArrDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.MskArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MskArrDate.Location = New System.Drawing.Point(605, 17)
		Me.MskArrDate.Mask = "##-##-####"
		Me.MskArrDate.Name = "MskArrDate"
		Me.MskArrDate.Size = New System.Drawing.Size(64, 20)
		Me.MskArrDate.TabIndex = 4
		'
		'txtPAXName
		'
		Me.txtPAXName.AcceptsReturn = True
		Me.txtPAXName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
		Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPAXName.Location = New System.Drawing.Point(774, 44)
		Me.txtPAXName.MaxLength = 100
		Me.txtPAXName.Name = "txtPAXName"
		Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPAXName.Size = New System.Drawing.Size(211, 20)
		Me.txtPAXName.TabIndex = 119
		'
		'MskDepDate
		'
		Me.MskDepDate.AllowPromptAsInput = False
		Me.MskDepDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.MskDepDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.MskDepDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MskDepDate.Location = New System.Drawing.Point(458, 17)
		Me.MskDepDate.Mask = "##-##-####"
		Me.MskDepDate.Name = "MskDepDate"
		Me.MskDepDate.Size = New System.Drawing.Size(64, 20)
		Me.MskDepDate.TabIndex = 3
		'
		'Label7
		'
		Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(390, 21)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(60, 14)
		Me.Label7.TabIndex = 31
		Me.Label7.Text = "Dep. Date :"
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(36, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(87, 14)
		Me.Label1.TabIndex = 30
		Me.Label1.Text = "Reservation No :"
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(213, 21)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(96, 14)
		Me.Label2.TabIndex = 29
		Me.Label2.Text = "Reservation Date :"
		'
		'Label5
		'
		Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(697, 48)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(76, 14)
		Me.Label5.TabIndex = 26
		Me.Label5.Text = "PAX Name     :"
		'
		'Label6
		'
		Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(534, 20)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(70, 14)
		Me.Label6.TabIndex = 25
		Me.Label6.Text = "Arrival Date :"
		'
		'txtAgentName
		'
		Me.txtAgentName.AcceptsReturn = True
		Me.txtAgentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtAgentName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtAgentName.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtAgentName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAgentName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAgentName.Location = New System.Drawing.Point(125, 43)
		Me.txtAgentName.MaxLength = 100
		Me.txtAgentName.Name = "txtAgentName"
		Me.txtAgentName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAgentName.Size = New System.Drawing.Size(250, 20)
		Me.txtAgentName.TabIndex = 6
		'
		'Label8
		'
		Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(389, 47)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(66, 14)
		Me.Label8.TabIndex = 33
		Me.Label8.Text = "T/O Ref No :"
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(697, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(75, 14)
		Me.Label3.TabIndex = 5
		Me.Label3.Text = "Resort Name :"
		'
		'txtResortName
		'
		Me.txtResortName.AcceptsReturn = True
		Me.txtResortName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtResortName.BackColor = System.Drawing.SystemColors.Window
		Me.txtResortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtResortName.Cursor = System.Windows.Forms.Cursors.Default
		Me.txtResortName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtResortName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtResortName.Location = New System.Drawing.Point(774, 19)
		Me.txtResortName.MaxLength = 100
		Me.txtResortName.Name = "txtResortName"
		Me.txtResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtResortName.Size = New System.Drawing.Size(211, 20)
		Me.txtResortName.TabIndex = 116
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(36, 46)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(63, 14)
		Me.Label4.TabIndex = 27
		Me.Label4.Text = "T/O  Name :"
		'
		'ugMasterGrid
		'
		Me.ugMasterGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance14.BackColor = System.Drawing.Color.White
		Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
		Me.ugMasterGrid.DisplayLayout.Appearance = Appearance14
		Me.ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
		Appearance2.BackColor = System.Drawing.Color.CornflowerBlue
		Appearance2.ForeColor = System.Drawing.Color.White
		Me.ugMasterGrid.DisplayLayout.GroupByBox.Appearance = Appearance2
		Appearance1.BackColor = System.Drawing.Color.CornflowerBlue
		Me.ugMasterGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
		Me.ugMasterGrid.DisplayLayout.InterBandSpacing = 10
		Me.ugMasterGrid.DisplayLayout.MaxRowScrollRegions = 1
		Me.ugMasterGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.ugMasterGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
		Me.ugMasterGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
		Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
		Appearance3.BackColor = System.Drawing.Color.Transparent
		Me.ugMasterGrid.DisplayLayout.Override.CardAreaAppearance = Appearance3
		Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
		Me.ugMasterGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
		Me.ugMasterGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
		Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance4.ForeColor = System.Drawing.Color.Black
		Appearance4.TextHAlignAsString = "Left"
		Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
		Me.ugMasterGrid.DisplayLayout.Override.HeaderAppearance = Appearance4
		Me.ugMasterGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.ugMasterGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance5
		Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Me.ugMasterGrid.DisplayLayout.Override.RowAppearance = Appearance6
		Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Me.ugMasterGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance7
		Me.ugMasterGrid.DisplayLayout.Override.RowSelectorWidth = 12
		Appearance8.BackColor = System.Drawing.Color.RoyalBlue
		Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
		Appearance8.FontData.BoldAsString = "True"
		Appearance8.ForeColor = System.Drawing.Color.White
		Me.ugMasterGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance8
		Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
		Me.ugMasterGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
		Me.ugMasterGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
		Me.ugMasterGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
		Me.ugMasterGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.ugMasterGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.ugMasterGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
		Me.ugMasterGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
		Me.ugMasterGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.ugMasterGrid.Location = New System.Drawing.Point(10, 9)
		Me.ugMasterGrid.Name = "ugMasterGrid"
		Me.ugMasterGrid.Size = New System.Drawing.Size(995, 395)
		Me.ugMasterGrid.TabIndex = 100
		'
		'frmReservationSearch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(1016, 526)
		Me.Controls.Add(Me.ugMasterGrid)
		Me.Controls.Add(Me.Frame1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Name = "frmReservationSearch"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Search for Reservation Details"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.fmeSearch.ResumeLayout(False)
		CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
