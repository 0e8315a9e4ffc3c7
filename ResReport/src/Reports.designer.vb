Partial Class Reports
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reports))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UReports = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.fraNewReports = New System.Windows.Forms.GroupBox
        Me.fraOpt = New System.Windows.Forms.GroupBox
        Me.optWait = New System.Windows.Forms.RadioButton
        Me.optReq = New System.Windows.Forms.RadioButton
        Me.optConfirm = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblfrm = New System.Windows.Forms.Label
        Me.dtpFromdate = New System.Windows.Forms.DateTimePicker
        Me.dtpTodate = New System.Windows.Forms.DateTimePicker
        Me.fraResOccupancy = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstRoomcategory = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.txtResno = New System.Windows.Forms.TextBox
        Me.lblresNo = New System.Windows.Forms.Label
        Me.fraCondition = New System.Windows.Forms.GroupBox
        Me.optDetailed = New System.Windows.Forms.RadioButton
        Me.optSummary = New System.Windows.Forms.RadioButton
        Me.fraOption = New System.Windows.Forms.GroupBox
        Me.optArrResort = New System.Windows.Forms.RadioButton
        Me.optArrTo = New System.Windows.Forms.RadioButton
        Me.optArrDate = New System.Windows.Forms.RadioButton
        Me.lblMp = New System.Windows.Forms.Label
        Me.cboMp = New System.Windows.Forms.ComboBox
        Me.lblRoomcategory = New System.Windows.Forms.Label
        Me.cboRoomcategory = New System.Windows.Forms.ComboBox
        Me.chkAllCategory = New System.Windows.Forms.CheckBox
        Me.ChkTOwithRefNo = New System.Windows.Forms.CheckBox
        Me.lblFlt = New System.Windows.Forms.Label
        Me.cboFlight = New System.Windows.Forms.ComboBox
        Me.lblPayment = New System.Windows.Forms.Label
        Me.cboPayment = New System.Windows.Forms.ComboBox
        Me.fraCriteria = New Infragistics.Win.Misc.UltraGroupBox
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optPayment = New System.Windows.Forms.RadioButton
        Me.optMpwise = New System.Windows.Forms.RadioButton
        Me.optResort = New System.Windows.Forms.RadioButton
        Me.optTO = New System.Windows.Forms.RadioButton
        Me.optFlight = New System.Windows.Forms.RadioButton
        Me.lblresName = New System.Windows.Forms.Label
        Me.lblToName = New System.Windows.Forms.Label
        Me.cboresortname = New System.Windows.Forms.ComboBox
        Me.cboTouroperator = New System.Windows.Forms.ComboBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblfrom = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.lvwVoucher = New System.Windows.Forms.ListView
        Me._lvwVoucher_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
        Me._lvwVoucher_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader
        Me.fratorates = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstoratesheets = New System.Windows.Forms.ListView
        Me.lstrates = New System.Windows.Forms.ListBox
        Me.lbltoratetodate = New System.Windows.Forms.Label
        Me.dtptorateto = New System.Windows.Forms.DateTimePicker
        Me.lbltoratefrom = New System.Windows.Forms.Label
        Me.dtptoratefrom = New System.Windows.Forms.DateTimePicker
        Me.lbltorateto = New System.Windows.Forms.Label
        Me.cbotoratesto = New System.Windows.Forms.ComboBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1.SuspendLayout()
        CType(Me.UReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.fraNewReports.SuspendLayout()
        Me.fraOpt.SuspendLayout()
        CType(Me.fraResOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraResOccupancy.SuspendLayout()
        Me.fraCondition.SuspendLayout()
        Me.fraOption.SuspendLayout()
        CType(Me.fraCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCriteria.SuspendLayout()
        CType(Me.fratorates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fratorates.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UReports)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 360)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reports"
        '
        'UReports
        '
        Me.UReports.AnimationSpeed = Infragistics.Win.UltraWinExplorerBar.AnimationSpeed.Medium
        Me.UReports.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UReports.Location = New System.Drawing.Point(6, 14)
        Me.UReports.Name = "UReports"
        Me.UReports.ShowDefaultContextMenu = False
        Me.UReports.Size = New System.Drawing.Size(238, 341)
        Me.UReports.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane
        Me.UReports.TabIndex = 1
        Me.UReports.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.Office2003
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.fraNewReports)
        Me.GroupBox2.Controls.Add(Me.fraResOccupancy)
        Me.GroupBox2.Controls.Add(Me.fratorates)
        Me.GroupBox2.Location = New System.Drawing.Point(267, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(427, 360)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'fraNewReports
        '
        Me.fraNewReports.Controls.Add(Me.fraOpt)
        Me.fraNewReports.Controls.Add(Me.Label10)
        Me.fraNewReports.Controls.Add(Me.lblfrm)
        Me.fraNewReports.Controls.Add(Me.dtpFromdate)
        Me.fraNewReports.Controls.Add(Me.dtpTodate)
        Me.fraNewReports.Location = New System.Drawing.Point(34, 116)
        Me.fraNewReports.Name = "fraNewReports"
        Me.fraNewReports.Size = New System.Drawing.Size(359, 128)
        Me.fraNewReports.TabIndex = 55
        Me.fraNewReports.TabStop = False
        Me.fraNewReports.Text = "Others"
        '
        'fraOpt
        '
        Me.fraOpt.Controls.Add(Me.optWait)
        Me.fraOpt.Controls.Add(Me.optReq)
        Me.fraOpt.Controls.Add(Me.optConfirm)
        Me.fraOpt.Location = New System.Drawing.Point(11, 65)
        Me.fraOpt.Name = "fraOpt"
        Me.fraOpt.Size = New System.Drawing.Size(335, 51)
        Me.fraOpt.TabIndex = 13
        Me.fraOpt.TabStop = False
        Me.fraOpt.Text = "Select One"
        Me.fraOpt.Visible = False
        '
        'optWait
        '
        Me.optWait.AutoSize = True
        Me.optWait.Location = New System.Drawing.Point(212, 23)
        Me.optWait.Name = "optWait"
        Me.optWait.Size = New System.Drawing.Size(80, 17)
        Me.optWait.TabIndex = 2
        Me.optWait.TabStop = True
        Me.optWait.Text = "Waiting List"
        Me.optWait.UseVisualStyleBackColor = True
        '
        'optReq
        '
        Me.optReq.AutoSize = True
        Me.optReq.Location = New System.Drawing.Point(134, 23)
        Me.optReq.Name = "optReq"
        Me.optReq.Size = New System.Drawing.Size(65, 17)
        Me.optReq.TabIndex = 1
        Me.optReq.TabStop = True
        Me.optReq.Text = "Request"
        Me.optReq.UseVisualStyleBackColor = True
        '
        'optConfirm
        '
        Me.optConfirm.AutoSize = True
        Me.optConfirm.Location = New System.Drawing.Point(45, 23)
        Me.optConfirm.Name = "optConfirm"
        Me.optConfirm.Size = New System.Drawing.Size(72, 17)
        Me.optConfirm.TabIndex = 0
        Me.optConfirm.TabStop = True
        Me.optConfirm.Text = "Confirmed"
        Me.optConfirm.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(206, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "To :"
        '
        'lblfrm
        '
        Me.lblfrm.AutoSize = True
        Me.lblfrm.Location = New System.Drawing.Point(40, 29)
        Me.lblfrm.Name = "lblfrm"
        Me.lblfrm.Size = New System.Drawing.Size(36, 13)
        Me.lblfrm.TabIndex = 11
        Me.lblfrm.Text = "From :"
        '
        'dtpFromdate
        '
        Me.dtpFromdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFromdate.Location = New System.Drawing.Point(82, 25)
        Me.dtpFromdate.Name = "dtpFromdate"
        Me.dtpFromdate.Size = New System.Drawing.Size(90, 20)
        Me.dtpFromdate.TabIndex = 10
        '
        'dtpTodate
        '
        Me.dtpTodate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTodate.Location = New System.Drawing.Point(238, 25)
        Me.dtpTodate.Name = "dtpTodate"
        Me.dtpTodate.Size = New System.Drawing.Size(90, 20)
        Me.dtpTodate.TabIndex = 9
        '
        'fraResOccupancy
        '
        Appearance1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraResOccupancy.ContentAreaAppearance = Appearance1
        Me.fraResOccupancy.Controls.Add(Me.lstRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.txtMessage)
        Me.fraResOccupancy.Controls.Add(Me.txtResno)
        Me.fraResOccupancy.Controls.Add(Me.lblresNo)
        Me.fraResOccupancy.Controls.Add(Me.fraCondition)
        Me.fraResOccupancy.Controls.Add(Me.fraOption)
        Me.fraResOccupancy.Controls.Add(Me.lblMp)
        Me.fraResOccupancy.Controls.Add(Me.cboMp)
        Me.fraResOccupancy.Controls.Add(Me.lblRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.cboRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.chkAllCategory)
        Me.fraResOccupancy.Controls.Add(Me.ChkTOwithRefNo)
        Me.fraResOccupancy.Controls.Add(Me.lblFlt)
        Me.fraResOccupancy.Controls.Add(Me.cboFlight)
        Me.fraResOccupancy.Controls.Add(Me.lblPayment)
        Me.fraResOccupancy.Controls.Add(Me.cboPayment)
        Me.fraResOccupancy.Controls.Add(Me.fraCriteria)
        Me.fraResOccupancy.Controls.Add(Me.lblresName)
        Me.fraResOccupancy.Controls.Add(Me.lblToName)
        Me.fraResOccupancy.Controls.Add(Me.cboresortname)
        Me.fraResOccupancy.Controls.Add(Me.cboTouroperator)
        Me.fraResOccupancy.Controls.Add(Me.lblTo)
        Me.fraResOccupancy.Controls.Add(Me.lblfrom)
        Me.fraResOccupancy.Controls.Add(Me.dtpTo)
        Me.fraResOccupancy.Controls.Add(Me.dtpFrom)
        Me.fraResOccupancy.Controls.Add(Me.lvwVoucher)
        Me.fraResOccupancy.Location = New System.Drawing.Point(9, 14)
        Me.fraResOccupancy.Name = "fraResOccupancy"
        Me.fraResOccupancy.Size = New System.Drawing.Size(412, 341)
        Me.fraResOccupancy.SupportThemes = False
        Me.fraResOccupancy.TabIndex = 0
        Me.fraResOccupancy.Text = "Reservation Arrival Forecast"
        Me.fraResOccupancy.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lstRoomcategory
        '
        Me.lstRoomcategory.AutoArrange = False
        Me.lstRoomcategory.CheckBoxes = True
        Me.lstRoomcategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lstRoomcategory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstRoomcategory.LabelWrap = False
        Me.lstRoomcategory.Location = New System.Drawing.Point(8, 45)
        Me.lstRoomcategory.Name = "lstRoomcategory"
        Me.lstRoomcategory.RightToLeftLayout = True
        Me.lstRoomcategory.Size = New System.Drawing.Size(397, 291)
        Me.lstRoomcategory.TabIndex = 53
        Me.lstRoomcategory.UseCompatibleStateImageBehavior = False
        Me.lstRoomcategory.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Width = 380
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Width = 0
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(7, 207)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(398, 62)
        Me.txtMessage.TabIndex = 29
        '
        'txtResno
        '
        Me.txtResno.Location = New System.Drawing.Point(285, 36)
        Me.txtResno.Name = "txtResno"
        Me.txtResno.Size = New System.Drawing.Size(100, 20)
        Me.txtResno.TabIndex = 50
        '
        'lblresNo
        '
        Me.lblresNo.AutoSize = True
        Me.lblresNo.Location = New System.Drawing.Point(232, 40)
        Me.lblresNo.Name = "lblresNo"
        Me.lblresNo.Size = New System.Drawing.Size(46, 13)
        Me.lblresNo.TabIndex = 5
        Me.lblresNo.Text = "Res No:"
        '
        'fraCondition
        '
        Me.fraCondition.Controls.Add(Me.optDetailed)
        Me.fraCondition.Controls.Add(Me.optSummary)
        Me.fraCondition.Location = New System.Drawing.Point(114, 207)
        Me.fraCondition.Name = "fraCondition"
        Me.fraCondition.Size = New System.Drawing.Size(232, 46)
        Me.fraCondition.TabIndex = 28
        Me.fraCondition.TabStop = False
        Me.fraCondition.Text = "&Show"
        Me.fraCondition.Visible = False
        '
        'optDetailed
        '
        Me.optDetailed.AutoSize = True
        Me.optDetailed.Location = New System.Drawing.Point(108, 19)
        Me.optDetailed.Name = "optDetailed"
        Me.optDetailed.Size = New System.Drawing.Size(64, 17)
        Me.optDetailed.TabIndex = 1
        Me.optDetailed.Text = "&Detailed"
        Me.optDetailed.UseVisualStyleBackColor = True
        '
        'optSummary
        '
        Me.optSummary.AutoSize = True
        Me.optSummary.Checked = True
        Me.optSummary.Location = New System.Drawing.Point(6, 19)
        Me.optSummary.Name = "optSummary"
        Me.optSummary.Size = New System.Drawing.Size(68, 17)
        Me.optSummary.TabIndex = 0
        Me.optSummary.TabStop = True
        Me.optSummary.Text = "&Summary"
        Me.optSummary.UseVisualStyleBackColor = True
        '
        'fraOption
        '
        Me.fraOption.Controls.Add(Me.optArrResort)
        Me.fraOption.Controls.Add(Me.optArrTo)
        Me.fraOption.Controls.Add(Me.optArrDate)
        Me.fraOption.Location = New System.Drawing.Point(69, 275)
        Me.fraOption.Name = "fraOption"
        Me.fraOption.Size = New System.Drawing.Size(234, 45)
        Me.fraOption.TabIndex = 27
        Me.fraOption.TabStop = False
        Me.fraOption.Text = "Criteria"
        Me.fraOption.Visible = False
        '
        'optArrResort
        '
        Me.optArrResort.AutoSize = True
        Me.optArrResort.Location = New System.Drawing.Point(153, 19)
        Me.optArrResort.Name = "optArrResort"
        Me.optArrResort.Size = New System.Drawing.Size(80, 17)
        Me.optArrResort.TabIndex = 2
        Me.optArrResort.TabStop = True
        Me.optArrResort.Text = "&Resort wise"
        Me.optArrResort.UseVisualStyleBackColor = True
        '
        'optArrTo
        '
        Me.optArrTo.AutoSize = True
        Me.optArrTo.Location = New System.Drawing.Point(79, 19)
        Me.optArrTo.Name = "optArrTo"
        Me.optArrTo.Size = New System.Drawing.Size(69, 17)
        Me.optArrTo.TabIndex = 1
        Me.optArrTo.TabStop = True
        Me.optArrTo.Text = "&T/O wise"
        Me.optArrTo.UseVisualStyleBackColor = True
        '
        'optArrDate
        '
        Me.optArrDate.AutoSize = True
        Me.optArrDate.Location = New System.Drawing.Point(6, 19)
        Me.optArrDate.Name = "optArrDate"
        Me.optArrDate.Size = New System.Drawing.Size(72, 17)
        Me.optArrDate.TabIndex = 0
        Me.optArrDate.TabStop = True
        Me.optArrDate.Text = "&Date wise"
        Me.optArrDate.UseVisualStyleBackColor = True
        '
        'lblMp
        '
        Me.lblMp.AutoSize = True
        Me.lblMp.Location = New System.Drawing.Point(21, 130)
        Me.lblMp.Name = "lblMp"
        Me.lblMp.Size = New System.Drawing.Size(57, 13)
        Me.lblMp.TabIndex = 26
        Me.lblMp.Text = "Meal Plan:"
        '
        'cboMp
        '
        Me.cboMp.FormattingEnabled = True
        Me.cboMp.Location = New System.Drawing.Point(83, 126)
        Me.cboMp.Name = "cboMp"
        Me.cboMp.Size = New System.Drawing.Size(302, 21)
        Me.cboMp.TabIndex = 25
        '
        'lblRoomcategory
        '
        Me.lblRoomcategory.AutoSize = True
        Me.lblRoomcategory.Location = New System.Drawing.Point(11, 130)
        Me.lblRoomcategory.Name = "lblRoomcategory"
        Me.lblRoomcategory.Size = New System.Drawing.Size(66, 13)
        Me.lblRoomcategory.TabIndex = 24
        Me.lblRoomcategory.Text = "Room Cate :"
        '
        'cboRoomcategory
        '
        Me.cboRoomcategory.FormattingEnabled = True
        Me.cboRoomcategory.Location = New System.Drawing.Point(83, 126)
        Me.cboRoomcategory.Name = "cboRoomcategory"
        Me.cboRoomcategory.Size = New System.Drawing.Size(302, 21)
        Me.cboRoomcategory.TabIndex = 23
        '
        'chkAllCategory
        '
        Me.chkAllCategory.AutoSize = True
        Me.chkAllCategory.Location = New System.Drawing.Point(84, 104)
        Me.chkAllCategory.Name = "chkAllCategory"
        Me.chkAllCategory.Size = New System.Drawing.Size(81, 17)
        Me.chkAllCategory.TabIndex = 22
        Me.chkAllCategory.Text = "CheckBox1"
        Me.chkAllCategory.UseVisualStyleBackColor = True
        '
        'ChkTOwithRefNo
        '
        Me.ChkTOwithRefNo.AutoSize = True
        Me.ChkTOwithRefNo.Location = New System.Drawing.Point(84, 145)
        Me.ChkTOwithRefNo.Name = "ChkTOwithRefNo"
        Me.ChkTOwithRefNo.Size = New System.Drawing.Size(100, 17)
        Me.ChkTOwithRefNo.TabIndex = 21
        Me.ChkTOwithRefNo.Text = "TO with Ref No"
        Me.ChkTOwithRefNo.UseVisualStyleBackColor = True
        '
        'lblFlt
        '
        Me.lblFlt.AutoSize = True
        Me.lblFlt.Location = New System.Drawing.Point(44, 81)
        Me.lblFlt.Name = "lblFlt"
        Me.lblFlt.Size = New System.Drawing.Size(38, 13)
        Me.lblFlt.TabIndex = 20
        Me.lblFlt.Text = "Flight :"
        '
        'cboFlight
        '
        Me.cboFlight.FormattingEnabled = True
        Me.cboFlight.Location = New System.Drawing.Point(83, 78)
        Me.cboFlight.Name = "cboFlight"
        Me.cboFlight.Size = New System.Drawing.Size(302, 21)
        Me.cboFlight.TabIndex = 19
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Location = New System.Drawing.Point(23, 130)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(54, 13)
        Me.lblPayment.TabIndex = 18
        Me.lblPayment.Text = "Payment :"
        '
        'cboPayment
        '
        Me.cboPayment.FormattingEnabled = True
        Me.cboPayment.Location = New System.Drawing.Point(83, 126)
        Me.cboPayment.Name = "cboPayment"
        Me.cboPayment.Size = New System.Drawing.Size(302, 21)
        Me.cboPayment.TabIndex = 17
        '
        'fraCriteria
        '
        Appearance2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fraCriteria.ContentAreaAppearance = Appearance2
        Me.fraCriteria.Controls.Add(Me.optAll)
        Me.fraCriteria.Controls.Add(Me.optPayment)
        Me.fraCriteria.Controls.Add(Me.optMpwise)
        Me.fraCriteria.Controls.Add(Me.optResort)
        Me.fraCriteria.Controls.Add(Me.optTO)
        Me.fraCriteria.Controls.Add(Me.optFlight)
        Me.fraCriteria.Location = New System.Drawing.Point(5, 161)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.Size = New System.Drawing.Size(400, 40)
        Me.fraCriteria.SupportThemes = False
        Me.fraCriteria.TabIndex = 16
        Me.fraCriteria.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Visio
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Checked = True
        Me.optAll.Location = New System.Drawing.Point(293, 12)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(36, 17)
        Me.optAll.TabIndex = 5
        Me.optAll.TabStop = True
        Me.optAll.Text = "&All"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'optPayment
        '
        Me.optPayment.AutoSize = True
        Me.optPayment.Location = New System.Drawing.Point(330, 12)
        Me.optPayment.Name = "optPayment"
        Me.optPayment.Size = New System.Drawing.Size(66, 17)
        Me.optPayment.TabIndex = 4
        Me.optPayment.Text = "&Payment"
        Me.optPayment.UseVisualStyleBackColor = True
        '
        'optMpwise
        '
        Me.optMpwise.AutoSize = True
        Me.optMpwise.Location = New System.Drawing.Point(230, 12)
        Me.optMpwise.Name = "optMpwise"
        Me.optMpwise.Size = New System.Drawing.Size(68, 17)
        Me.optMpwise.TabIndex = 3
        Me.optMpwise.Text = "&MP Wise"
        Me.optMpwise.UseVisualStyleBackColor = True
        '
        'optResort
        '
        Me.optResort.AutoSize = True
        Me.optResort.Location = New System.Drawing.Point(148, 12)
        Me.optResort.Name = "optResort"
        Me.optResort.Size = New System.Drawing.Size(83, 17)
        Me.optResort.TabIndex = 2
        Me.optResort.Text = "&Resort Wise"
        Me.optResort.UseVisualStyleBackColor = True
        '
        'optTO
        '
        Me.optTO.AutoSize = True
        Me.optTO.Location = New System.Drawing.Point(77, 12)
        Me.optTO.Name = "optTO"
        Me.optTO.Size = New System.Drawing.Size(72, 17)
        Me.optTO.TabIndex = 1
        Me.optTO.Text = "&T/O Wise"
        Me.optTO.UseVisualStyleBackColor = True
        '
        'optFlight
        '
        Me.optFlight.AutoSize = True
        Me.optFlight.Location = New System.Drawing.Point(6, 12)
        Me.optFlight.Name = "optFlight"
        Me.optFlight.Size = New System.Drawing.Size(74, 17)
        Me.optFlight.TabIndex = 0
        Me.optFlight.Text = "&Flight wise"
        Me.optFlight.UseVisualStyleBackColor = True
        '
        'lblresName
        '
        Me.lblresName.AutoSize = True
        Me.lblresName.Location = New System.Drawing.Point(7, 130)
        Me.lblresName.Name = "lblresName"
        Me.lblresName.Size = New System.Drawing.Size(75, 13)
        Me.lblresName.TabIndex = 15
        Me.lblresName.Text = "Resort Name :"
        '
        'lblToName
        '
        Me.lblToName.AutoSize = True
        Me.lblToName.Location = New System.Drawing.Point(4, 81)
        Me.lblToName.Name = "lblToName"
        Me.lblToName.Size = New System.Drawing.Size(77, 13)
        Me.lblToName.TabIndex = 14
        Me.lblToName.Text = "Tour operator :"
        '
        'cboresortname
        '
        Me.cboresortname.FormattingEnabled = True
        Me.cboresortname.Location = New System.Drawing.Point(83, 126)
        Me.cboresortname.Name = "cboresortname"
        Me.cboresortname.Size = New System.Drawing.Size(302, 21)
        Me.cboresortname.TabIndex = 13
        '
        'cboTouroperator
        '
        Me.cboTouroperator.FormattingEnabled = True
        Me.cboTouroperator.Location = New System.Drawing.Point(82, 78)
        Me.cboTouroperator.Name = "cboTouroperator"
        Me.cboTouroperator.Size = New System.Drawing.Size(302, 21)
        Me.cboTouroperator.TabIndex = 12
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(246, 40)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 13)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "To :"
        '
        'lblfrom
        '
        Me.lblfrom.AutoSize = True
        Me.lblfrom.Location = New System.Drawing.Point(7, 40)
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.Size = New System.Drawing.Size(36, 13)
        Me.lblfrom.TabIndex = 10
        Me.lblfrom.Text = "From :"
        '
        'dtpTo
        '
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(295, 36)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(90, 20)
        Me.dtpTo.TabIndex = 9
        '
        'dtpFrom
        '
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(85, 36)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(90, 20)
        Me.dtpFrom.TabIndex = 8
        '
        'lvwVoucher
        '
        Me.lvwVoucher.BackColor = System.Drawing.SystemColors.Window
        Me.lvwVoucher.CheckBoxes = True
        Me.lvwVoucher.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwVoucher_ColumnHeader_1, Me._lvwVoucher_ColumnHeader_2, Me._lvwVoucher_ColumnHeader_3, Me._lvwVoucher_ColumnHeader_4, Me._lvwVoucher_ColumnHeader_5, Me._lvwVoucher_ColumnHeader_6, Me._lvwVoucher_ColumnHeader_7, Me._lvwVoucher_ColumnHeader_8})
        Me.lvwVoucher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwVoucher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwVoucher.FullRowSelect = True
        Me.lvwVoucher.Location = New System.Drawing.Point(7, 96)
        Me.lvwVoucher.Name = "lvwVoucher"
        Me.lvwVoucher.Size = New System.Drawing.Size(398, 238)
        Me.lvwVoucher.TabIndex = 49
        Me.lvwVoucher.UseCompatibleStateImageBehavior = False
        Me.lvwVoucher.View = System.Windows.Forms.View.Details
        Me.lvwVoucher.Visible = False
        '
        '_lvwVoucher_ColumnHeader_1
        '
        Me._lvwVoucher_ColumnHeader_1.Text = "Status"
        Me._lvwVoucher_ColumnHeader_1.Width = 83
        '
        '_lvwVoucher_ColumnHeader_2
        '
        Me._lvwVoucher_ColumnHeader_2.Text = "Booking #"
        Me._lvwVoucher_ColumnHeader_2.Width = 106
        '
        '_lvwVoucher_ColumnHeader_3
        '
        Me._lvwVoucher_ColumnHeader_3.Text = "Resort"
        Me._lvwVoucher_ColumnHeader_3.Width = 83
        '
        '_lvwVoucher_ColumnHeader_4
        '
        Me._lvwVoucher_ColumnHeader_4.Text = "Arr.Date"
        Me._lvwVoucher_ColumnHeader_4.Width = 106
        '
        '_lvwVoucher_ColumnHeader_5
        '
        Me._lvwVoucher_ColumnHeader_5.Text = "Dep Date"
        Me._lvwVoucher_ColumnHeader_5.Width = 106
        '
        '_lvwVoucher_ColumnHeader_6
        '
        Me._lvwVoucher_ColumnHeader_6.Text = "Guest/Client"
        Me._lvwVoucher_ColumnHeader_6.Width = 236
        '
        '_lvwVoucher_ColumnHeader_7
        '
        Me._lvwVoucher_ColumnHeader_7.Text = "Voucher #"
        Me._lvwVoucher_ColumnHeader_7.Width = 236
        '
        '_lvwVoucher_ColumnHeader_8
        '
        Me._lvwVoucher_ColumnHeader_8.Text = "Reservationid"
        Me._lvwVoucher_ColumnHeader_8.Width = 0
        '
        'fratorates
        '
        Appearance3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.fratorates.ContentAreaAppearance = Appearance3
        Me.fratorates.Controls.Add(Me.lstoratesheets)
        Me.fratorates.Controls.Add(Me.lstrates)
        Me.fratorates.Controls.Add(Me.lbltoratetodate)
        Me.fratorates.Controls.Add(Me.dtptorateto)
        Me.fratorates.Controls.Add(Me.lbltoratefrom)
        Me.fratorates.Controls.Add(Me.dtptoratefrom)
        Me.fratorates.Controls.Add(Me.lbltorateto)
        Me.fratorates.Controls.Add(Me.cbotoratesto)
        Me.fratorates.Location = New System.Drawing.Point(9, 19)
        Me.fratorates.Name = "fratorates"
        Me.fratorates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fratorates.Size = New System.Drawing.Size(412, 336)
        Me.fratorates.SupportThemes = False
        Me.fratorates.TabIndex = 54
        Me.fratorates.Text = "fratorates"
        Me.fratorates.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lstoratesheets
        '
        Me.lstoratesheets.CheckBoxes = True
        Me.lstoratesheets.Location = New System.Drawing.Point(12, 109)
        Me.lstoratesheets.Name = "lstoratesheets"
        Me.lstoratesheets.Size = New System.Drawing.Size(387, 108)
        Me.lstoratesheets.TabIndex = 23
        Me.lstoratesheets.UseCompatibleStateImageBehavior = False
        Me.lstoratesheets.View = System.Windows.Forms.View.List
        '
        'lstrates
        '
        Me.lstrates.FormattingEnabled = True
        Me.lstrates.Location = New System.Drawing.Point(11, 223)
        Me.lstrates.Name = "lstrates"
        Me.lstrates.Size = New System.Drawing.Size(390, 108)
        Me.lstrates.TabIndex = 21
        '
        'lbltoratetodate
        '
        Me.lbltoratetodate.AutoSize = True
        Me.lbltoratetodate.Location = New System.Drawing.Point(250, 71)
        Me.lbltoratetodate.Name = "lbltoratetodate"
        Me.lbltoratetodate.Size = New System.Drawing.Size(36, 13)
        Me.lbltoratetodate.TabIndex = 19
        Me.lbltoratetodate.Text = "To :"
        '
        'dtptorateto
        '
        Me.dtptorateto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtptorateto.Location = New System.Drawing.Point(295, 67)
        Me.dtptorateto.Name = "dtptorateto"
        Me.dtptorateto.Size = New System.Drawing.Size(90, 20)
        Me.dtptorateto.TabIndex = 18
        '
        'lbltoratefrom
        '
        Me.lbltoratefrom.AutoSize = True
        Me.lbltoratefrom.Location = New System.Drawing.Point(44, 71)
        Me.lbltoratefrom.Name = "lbltoratefrom"
        Me.lbltoratefrom.Size = New System.Drawing.Size(36, 13)
        Me.lbltoratefrom.TabIndex = 17
        Me.lbltoratefrom.Text = "From :"
        '
        'dtptoratefrom
        '
        Me.dtptoratefrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtptoratefrom.Location = New System.Drawing.Point(83, 67)
        Me.dtptoratefrom.Name = "dtptoratefrom"
        Me.dtptoratefrom.Size = New System.Drawing.Size(90, 20)
        Me.dtptoratefrom.TabIndex = 16
        '
        'lbltorateto
        '
        Me.lbltorateto.AutoSize = True
        Me.lbltorateto.Location = New System.Drawing.Point(5, 37)
        Me.lbltorateto.Name = "lbltorateto"
        Me.lbltorateto.Size = New System.Drawing.Size(77, 13)
        Me.lbltorateto.TabIndex = 15
        Me.lbltorateto.Text = "Tour operator :"
        '
        'cbotoratesto
        '
        Me.cbotoratesto.FormattingEnabled = True
        Me.cbotoratesto.Location = New System.Drawing.Point(82, 34)
        Me.cbotoratesto.Name = "cbotoratesto"
        Me.cbotoratesto.Size = New System.Drawing.Size(302, 21)
        Me.cbotoratesto.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = My.Resources.Resources.cancel
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(602, 371)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(92, 42)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "       &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Image = My.Resources.Resources.ok
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(504, 371)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(92, 42)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "   &Ok"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(7, 207)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(398, 62)
        Me.TextBox1.TabIndex = 29
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(285, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(232, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Res No:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Location = New System.Drawing.Point(114, 207)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(232, 46)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "&Show"
        Me.GroupBox3.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(108, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(64, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "&Detailed"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "&Summary"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Controls.Add(Me.RadioButton5)
        Me.GroupBox4.Location = New System.Drawing.Point(69, 275)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(234, 45)
        Me.GroupBox4.TabIndex = 27
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Criteria"
        Me.GroupBox4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(153, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "&Resort wise"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(79, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "&T/O wise"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "&Date wise"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Meal Plan:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(83, 126)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox1.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Room Cate :"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(83, 126)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox2.TabIndex = 23
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(84, 104)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 22
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(84, 145)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox2.TabIndex = 21
        Me.CheckBox2.Text = "TO with Ref No"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Flight :"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(83, 78)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox3.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Payment :"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(83, 126)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox4.TabIndex = 17
        '
        'UltraGroupBox2
        '
        Appearance4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.UltraGroupBox2.ContentAreaAppearance = Appearance4
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton6)
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton7)
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton8)
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton9)
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton10)
        Me.UltraGroupBox2.Controls.Add(Me.RadioButton11)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(5, 161)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(400, 40)
        Me.UltraGroupBox2.SupportThemes = False
        Me.UltraGroupBox2.TabIndex = 16
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Visio
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(293, 12)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "&All"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(330, 12)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(66, 17)
        Me.RadioButton7.TabIndex = 4
        Me.RadioButton7.Text = "&Payment"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(230, 12)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(68, 17)
        Me.RadioButton8.TabIndex = 3
        Me.RadioButton8.Text = "&MP Wise"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(148, 12)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(83, 17)
        Me.RadioButton9.TabIndex = 2
        Me.RadioButton9.Text = "&Resort Wise"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(77, 12)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton10.TabIndex = 1
        Me.RadioButton10.Text = "&T/O Wise"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(6, 12)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.Text = "&Flight wise"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Resort Name :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Tour operator :"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(83, 126)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox5.TabIndex = 13
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(82, 78)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox6.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(246, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "To :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "From :"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(295, 36)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker1.TabIndex = 9
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(83, 36)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker2.TabIndex = 8
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.BackColor = System.Drawing.SystemColors.Window
        Me.CheckedListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckedListBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckedListBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CheckedListBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckedListBox1.Location = New System.Drawing.Point(7, 196)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckedListBox1.Size = New System.Drawing.Size(398, 138)
        Me.CheckedListBox1.TabIndex = 30
        Me.CheckedListBox1.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(7, 10)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(398, 238)
        Me.ListView1.TabIndex = 49
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Status"
        Me.ColumnHeader1.Width = 83
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Booking #"
        Me.ColumnHeader2.Width = 106
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Resort"
        Me.ColumnHeader3.Width = 83
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Arr.Date"
        Me.ColumnHeader4.Width = 106
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Dep Date"
        Me.ColumnHeader5.Width = 106
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Guest/Client"
        Me.ColumnHeader6.Width = 236
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Voucher #"
        Me.ColumnHeader7.Width = 236
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Reservationid"
        Me.ColumnHeader8.Width = 0
        '
        'Reports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(698, 419)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Reports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reports"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.UReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.fraNewReports.ResumeLayout(False)
        Me.fraNewReports.PerformLayout()
        Me.fraOpt.ResumeLayout(False)
        Me.fraOpt.PerformLayout()
        CType(Me.fraResOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraResOccupancy.ResumeLayout(False)
        Me.fraResOccupancy.PerformLayout()
        Me.fraCondition.ResumeLayout(False)
        Me.fraCondition.PerformLayout()
        Me.fraOption.ResumeLayout(False)
        Me.fraOption.PerformLayout()
        CType(Me.fraCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        CType(Me.fratorates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratorates.ResumeLayout(False)
        Me.fratorates.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
