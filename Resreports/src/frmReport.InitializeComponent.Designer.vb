Partial Class frmReport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane
        Dim DockableControlPane2 As Infragistics.Win.UltraWinDock.DockableControlPane
        DockAreaPane1 = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("8463f268-7d65-4bc3-b687-15121baa5b2a"))
        DockableControlPane1 = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("1d5d5ab8-bb81-4e4a-b23c-5061a9521e44"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("8463f268-7d65-4bc3-b687-15121baa5b2a"), -1)
        DockAreaPane2 = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("3b356bec-2870-47a8-ae65-0df84d9c8fc9"))
        DockableControlPane2 = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("8eb59bdc-12f5-4c6a-b32a-2e5253884b3f"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("3b356bec-2870-47a8-ae65-0df84d9c8fc9"), -1)
        Me.UReports = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.fraResOccupancy = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ChkOneRCatageory = New System.Windows.Forms.CheckBox()
        Me.GrpType = New System.Windows.Forms.GroupBox()
        Me.rdoBdNt = New System.Windows.Forms.RadioButton()
        Me.rdoRonNt = New System.Windows.Forms.RadioButton()
        Me.txtResno = New System.Windows.Forms.TextBox()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.lblToRef = New System.Windows.Forms.Label()
        Me.lblresNo = New System.Windows.Forms.Label()
        Me.fraCondition = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.optDetailed = New System.Windows.Forms.RadioButton()
        Me.optSummary = New System.Windows.Forms.RadioButton()
        Me.lblMp = New System.Windows.Forms.Label()
        Me.lblRoomcategory = New System.Windows.Forms.Label()
        Me.cboRoomcategory = New System.Windows.Forms.ComboBox()
        Me.chkAllCategory = New System.Windows.Forms.CheckBox()
        Me.ChkTOwithRefNo = New System.Windows.Forms.CheckBox()
        Me.lblFlt = New System.Windows.Forms.Label()
        Me.cboFlight = New System.Windows.Forms.ComboBox()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.cboPayment = New System.Windows.Forms.ComboBox()
        Me.lblresName = New System.Windows.Forms.Label()
        Me.lblToName = New System.Windows.Forms.Label()
        Me.cboresortname = New System.Windows.Forms.ComboBox()
        Me.cboTouroperator = New System.Windows.Forms.ComboBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblfrom = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.fraOption = New System.Windows.Forms.GroupBox()
        Me.optArrResort = New System.Windows.Forms.RadioButton()
        Me.optArrTo = New System.Windows.Forms.RadioButton()
        Me.optArrDate = New System.Windows.Forms.RadioButton()
        Me.fraCriteria = New Infragistics.Win.Misc.UltraGroupBox()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.optPayment = New System.Windows.Forms.RadioButton()
        Me.optMpwise = New System.Windows.Forms.RadioButton()
        Me.optResort = New System.Windows.Forms.RadioButton()
        Me.optTO = New System.Windows.Forms.RadioButton()
        Me.optFlight = New System.Windows.Forms.RadioButton()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.lvwVoucher = New System.Windows.Forms.ListView()
        Me._lvwVoucher_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader()
        Me._lvwVoucher_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader()
        Me.lstRoomcategory = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.cboMp = New System.Windows.Forms.ComboBox()
        Me.ChkOneResort = New System.Windows.Forms.CheckBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.fratorates = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lstoratesheets = New System.Windows.Forms.ListView()
        Me.lstrates = New System.Windows.Forms.ListBox()
        Me.lbltoratetodate = New System.Windows.Forms.Label()
        Me.dtptorateto = New System.Windows.Forms.DateTimePicker()
        Me.lbltoratefrom = New System.Windows.Forms.Label()
        Me.dtptoratefrom = New System.Windows.Forms.DateTimePicker()
        Me.lbltorateto = New System.Windows.Forms.Label()
        Me.cbotoratesto = New System.Windows.Forms.ComboBox()
        Me.fraGraph = New System.Windows.Forms.GroupBox()
        Me.chkSelectAllTO = New System.Windows.Forms.CheckBox()
        Me.lstOperators = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.fraTimeSpan = New System.Windows.Forms.GroupBox()
        Me.optDayWise = New System.Windows.Forms.RadioButton()
        Me.optWeekWise = New System.Windows.Forms.RadioButton()
        Me.optMonthWise = New System.Windows.Forms.RadioButton()
        Me.fraQuick = New System.Windows.Forms.GroupBox()
        Me.optTomorrow = New System.Windows.Forms.RadioButton()
        Me.optToday = New System.Windows.Forms.RadioButton()
        Me.optNextWeek = New System.Windows.Forms.RadioButton()
        Me.optThisWeek = New System.Windows.Forms.RadioButton()
        Me.optNxtMonth = New System.Windows.Forms.RadioButton()
        Me.optThisMonth = New System.Windows.Forms.RadioButton()
        Me.dtpGTO = New System.Windows.Forms.DateTimePicker()
        Me.dtpGfrom = New System.Windows.Forms.DateTimePicker()
        Me.lblGTO = New System.Windows.Forms.Label()
        Me.lblGfrom = New System.Windows.Forms.Label()
        Me.fraNewReports = New System.Windows.Forms.GroupBox()
        Me.cboInterface = New System.Windows.Forms.ComboBox()
        Me.lblInterface = New System.Windows.Forms.Label()
        Me.lblSalesPerson = New System.Windows.Forms.Label()
        Me.cboSalesPerson = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblfrm = New System.Windows.Forms.Label()
        Me.dtpFromdate = New System.Windows.Forms.DateTimePicker()
        Me.dtpTodate = New System.Windows.Forms.DateTimePicker()
        Me.fraOpt = New System.Windows.Forms.GroupBox()
        Me.optWait = New System.Windows.Forms.RadioButton()
        Me.optReq = New System.Windows.Forms.RadioButton()
        Me.optConfirm = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ShowRpt = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.optAll1 = New System.Windows.Forms.RadioButton()
        Me.optPayment1 = New System.Windows.Forms.RadioButton()
        Me.optMpWise1 = New System.Windows.Forms.RadioButton()
        Me.optResort1 = New System.Windows.Forms.RadioButton()
        Me.optTo1 = New System.Windows.Forms.RadioButton()
        Me.optFlt1 = New System.Windows.Forms.RadioButton()
        Me.CboResort1 = New System.Windows.Forms.ComboBox()
        Me.cboTO1 = New System.Windows.Forms.ComboBox()
        Me.lblResort1 = New System.Windows.Forms.Label()
        Me.lblTour1 = New System.Windows.Forms.Label()
        Me.lblto1 = New System.Windows.Forms.Label()
        Me.dtpTo1 = New System.Windows.Forms.DateTimePicker()
        Me.lblfrom1 = New System.Windows.Forms.Label()
        Me.dtpfrom1 = New System.Windows.Forms.DateTimePicker()
        Me.UtabReportViewer = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.TabMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSCloseOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UDockManager = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmReportUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmReportUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmReportUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmReportUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmReportAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl()
        Me.DockableWindow2 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea2 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        CType(Me.UReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.fraResOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraResOccupancy.SuspendLayout()
        Me.GrpType.SuspendLayout()
        Me.fraCondition.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.fraOption.SuspendLayout()
        CType(Me.fraCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCriteria.SuspendLayout()
        CType(Me.fratorates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fratorates.SuspendLayout()
        Me.fraGraph.SuspendLayout()
        Me.fraTimeSpan.SuspendLayout()
        Me.fraQuick.SuspendLayout()
        Me.fraNewReports.SuspendLayout()
        Me.fraOpt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UtabReportViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UtabReportViewer.SuspendLayout()
        Me.TabMenu.SuspendLayout()
        CType(Me.UDockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockableWindow2.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        Me.WindowDockingArea1.SuspendLayout()
        Me.WindowDockingArea2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UReports
        '
        Me.UReports.AnimationSpeed = CType(2, Infragistics.Win.UltraWinExplorerBar.AnimationSpeed)
        Me.UReports.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UReports.Dock = System.Windows.Forms.DockStyle.Left
        Me.UReports.Location = New System.Drawing.Point(0, 26)
        Me.UReports.Name = "UReports"
        Me.UReports.ShowDefaultContextMenu = False
        Me.UReports.Size = New System.Drawing.Size(220, 476)
        Me.UReports.Style = CType(3, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.UReports.TabIndex = 7
        Me.UReports.ViewStyle = CType(4, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle)
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.fraResOccupancy)
        Me.GroupBox2.Controls.Add(Me.ChkOneResort)
        Me.GroupBox2.Controls.Add(Me.BtnCancel)
        Me.GroupBox2.Controls.Add(Me.btnOK)
        Me.GroupBox2.Controls.Add(Me.fratorates)
        Me.GroupBox2.Controls.Add(Me.fraGraph)
        Me.GroupBox2.Controls.Add(Me.fraNewReports)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(423, 476)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'fraResOccupancy
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraResOccupancy.ContentAreaAppearance = Appearance3
        Me.fraResOccupancy.Controls.Add(Me.ChkOneRCatageory)
        Me.fraResOccupancy.Controls.Add(Me.GrpType)
        Me.fraResOccupancy.Controls.Add(Me.txtResno)
        Me.fraResOccupancy.Controls.Add(Me.txtRefNo)
        Me.fraResOccupancy.Controls.Add(Me.lblToRef)
        Me.fraResOccupancy.Controls.Add(Me.lblresNo)
        Me.fraResOccupancy.Controls.Add(Me.fraCondition)
        Me.fraResOccupancy.Controls.Add(Me.lblMp)
        Me.fraResOccupancy.Controls.Add(Me.lblRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.cboRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.chkAllCategory)
        Me.fraResOccupancy.Controls.Add(Me.ChkTOwithRefNo)
        Me.fraResOccupancy.Controls.Add(Me.lblFlt)
        Me.fraResOccupancy.Controls.Add(Me.cboFlight)
        Me.fraResOccupancy.Controls.Add(Me.lblPayment)
        Me.fraResOccupancy.Controls.Add(Me.cboPayment)
        Me.fraResOccupancy.Controls.Add(Me.lblresName)
        Me.fraResOccupancy.Controls.Add(Me.lblToName)
        Me.fraResOccupancy.Controls.Add(Me.cboresortname)
        Me.fraResOccupancy.Controls.Add(Me.cboTouroperator)
        Me.fraResOccupancy.Controls.Add(Me.lblTo)
        Me.fraResOccupancy.Controls.Add(Me.lblfrom)
        Me.fraResOccupancy.Controls.Add(Me.dtpTo)
        Me.fraResOccupancy.Controls.Add(Me.dtpFrom)
        Me.fraResOccupancy.Controls.Add(Me.fraOption)
        Me.fraResOccupancy.Controls.Add(Me.fraCriteria)
        Me.fraResOccupancy.Controls.Add(Me.txtMessage)
        Me.fraResOccupancy.Controls.Add(Me.lvwVoucher)
        Me.fraResOccupancy.Controls.Add(Me.lstRoomcategory)
        Me.fraResOccupancy.Controls.Add(Me.cboMp)
        Me.fraResOccupancy.Location = New System.Drawing.Point(9, 19)
        Me.fraResOccupancy.Name = "fraResOccupancy"
        Me.fraResOccupancy.Size = New System.Drawing.Size(412, 341)
        Me.fraResOccupancy.TabIndex = 0
        Me.fraResOccupancy.Text = "Reservation Arrival Forecast"
        Me.fraResOccupancy.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'ChkOneRCatageory
        '
        Me.ChkOneRCatageory.AutoSize = True
        Me.ChkOneRCatageory.Location = New System.Drawing.Point(271, 294)
        Me.ChkOneRCatageory.Name = "ChkOneRCatageory"
        Me.ChkOneRCatageory.Size = New System.Drawing.Size(128, 17)
        Me.ChkOneRCatageory.TabIndex = 58
        Me.ChkOneRCatageory.Text = "One Room Catageory"
        Me.ChkOneRCatageory.UseVisualStyleBackColor = True
        Me.ChkOneRCatageory.Visible = False
        '
        'GrpType
        '
        Me.GrpType.Controls.Add(Me.rdoBdNt)
        Me.GrpType.Controls.Add(Me.rdoRonNt)
        Me.GrpType.Location = New System.Drawing.Point(111, 153)
        Me.GrpType.Name = "GrpType"
        Me.GrpType.Size = New System.Drawing.Size(213, 46)
        Me.GrpType.TabIndex = 58
        Me.GrpType.TabStop = False
        Me.GrpType.Text = "&Show"
        Me.GrpType.Visible = False
        '
        'rdoBdNt
        '
        Me.rdoBdNt.AutoSize = True
        Me.rdoBdNt.Location = New System.Drawing.Point(108, 19)
        Me.rdoBdNt.Name = "rdoBdNt"
        Me.rdoBdNt.Size = New System.Drawing.Size(72, 17)
        Me.rdoBdNt.TabIndex = 1
        Me.rdoBdNt.Text = "Bed Night"
        Me.rdoBdNt.UseVisualStyleBackColor = True
        '
        'rdoRonNt
        '
        Me.rdoRonNt.AutoSize = True
        Me.rdoRonNt.Checked = True
        Me.rdoRonNt.Location = New System.Drawing.Point(6, 19)
        Me.rdoRonNt.Name = "rdoRonNt"
        Me.rdoRonNt.Size = New System.Drawing.Size(81, 17)
        Me.rdoRonNt.TabIndex = 2
        Me.rdoRonNt.TabStop = True
        Me.rdoRonNt.Text = "Room Night"
        Me.rdoRonNt.UseVisualStyleBackColor = True
        '
        'txtResno
        '
        Me.txtResno.Location = New System.Drawing.Point(285, 36)
        Me.txtResno.Name = "txtResno"
        Me.txtResno.Size = New System.Drawing.Size(100, 20)
        Me.txtResno.TabIndex = 50
        '
        'txtRefNo
        '
        Me.txtRefNo.Location = New System.Drawing.Point(249, 21)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(101, 20)
        Me.txtRefNo.TabIndex = 55
        '
        'lblToRef
        '
        Me.lblToRef.AutoSize = True
        Me.lblToRef.Location = New System.Drawing.Point(181, 24)
        Me.lblToRef.Name = "lblToRef"
        Me.lblToRef.Size = New System.Drawing.Size(63, 13)
        Me.lblToRef.TabIndex = 54
        Me.lblToRef.Text = "To Ref No :"
        '
        'lblresNo
        '
        Me.lblresNo.AutoSize = True
        Me.lblresNo.Location = New System.Drawing.Point(232, 40)
        Me.lblresNo.Name = "lblresNo"
        Me.lblresNo.Size = New System.Drawing.Size(49, 13)
        Me.lblresNo.TabIndex = 5
        Me.lblresNo.Text = "Res No :"
        '
        'fraCondition
        '
        Me.fraCondition.Controls.Add(Me.GroupBox3)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(232, 46)
        Me.GroupBox3.TabIndex = 29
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
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "S&ummary"
        Me.RadioButton2.UseVisualStyleBackColor = True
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
        Me.optSummary.TabIndex = 2
        Me.optSummary.TabStop = True
        Me.optSummary.Text = "S&ummary"
        Me.optSummary.UseVisualStyleBackColor = True
        '
        'lblMp
        '
        Me.lblMp.AutoSize = True
        Me.lblMp.Location = New System.Drawing.Point(21, 130)
        Me.lblMp.Name = "lblMp"
        Me.lblMp.Size = New System.Drawing.Size(60, 13)
        Me.lblMp.TabIndex = 26
        Me.lblMp.Text = "Meal Plan :"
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
        Me.lblToName.Location = New System.Drawing.Point(3, 81)
        Me.lblToName.Name = "lblToName"
        Me.lblToName.Size = New System.Drawing.Size(79, 13)
        Me.lblToName.TabIndex = 14
        Me.lblToName.Text = "Tour Operator :"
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
        'fraCriteria
        '
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraCriteria.ContentAreaAppearance = Appearance4
        Me.fraCriteria.Controls.Add(Me.optAll)
        Me.fraCriteria.Controls.Add(Me.optPayment)
        Me.fraCriteria.Controls.Add(Me.optMpwise)
        Me.fraCriteria.Controls.Add(Me.optResort)
        Me.fraCriteria.Controls.Add(Me.optTO)
        Me.fraCriteria.Controls.Add(Me.optFlight)
        Me.fraCriteria.Location = New System.Drawing.Point(5, 161)
        Me.fraCriteria.Name = "fraCriteria"
        Me.fraCriteria.Size = New System.Drawing.Size(400, 40)
        Me.fraCriteria.TabIndex = 16
        Me.fraCriteria.ViewStyle = CType(1, Infragistics.Win.Misc.GroupBoxViewStyle)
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
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(7, 207)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(398, 62)
        Me.txtMessage.TabIndex = 29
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
        'lstRoomcategory
        '
        Me.lstRoomcategory.AutoArrange = False
        Me.lstRoomcategory.CheckBoxes = True
        Me.lstRoomcategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lstRoomcategory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstRoomcategory.LabelWrap = False
        Me.lstRoomcategory.Location = New System.Drawing.Point(10, 40)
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
        'cboMp
        '
        Me.cboMp.FormattingEnabled = True
        Me.cboMp.Location = New System.Drawing.Point(83, 126)
        Me.cboMp.Name = "cboMp"
        Me.cboMp.Size = New System.Drawing.Size(302, 21)
        Me.cboMp.TabIndex = 25
        '
        'ChkOneResort
        '
        Me.ChkOneResort.AutoSize = True
        Me.ChkOneResort.Location = New System.Drawing.Point(9, 366)
        Me.ChkOneResort.Name = "ChkOneResort"
        Me.ChkOneResort.Size = New System.Drawing.Size(100, 17)
        Me.ChkOneResort.TabIndex = 59
        Me.ChkOneResort.Text = "Single Category"
        Me.ChkOneResort.UseVisualStyleBackColor = True
        Me.ChkOneResort.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(330, 366)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 42)
        Me.BtnCancel.TabIndex = 57
        Me.BtnCancel.Text = "         &Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(231, 366)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 42)
        Me.btnOK.TabIndex = 56
        Me.btnOK.Text = "  &Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'fratorates
        '
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fratorates.ContentAreaAppearance = Appearance5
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
        Me.fratorates.TabIndex = 54
        Me.fratorates.Text = "fratorates"
        Me.fratorates.ViewStyle = CType(2, Infragistics.Win.Misc.GroupBoxViewStyle)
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
        Me.lbltoratetodate.Location = New System.Drawing.Point(237, 71)
        Me.lbltoratetodate.Name = "lbltoratetodate"
        Me.lbltoratetodate.Size = New System.Drawing.Size(52, 13)
        Me.lbltoratetodate.TabIndex = 19
        Me.lbltoratetodate.Text = "To Date :"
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
        Me.lbltorateto.Size = New System.Drawing.Size(79, 13)
        Me.lbltorateto.TabIndex = 15
        Me.lbltorateto.Text = "Tour Operator :"
        '
        'cbotoratesto
        '
        Me.cbotoratesto.FormattingEnabled = True
        Me.cbotoratesto.Location = New System.Drawing.Point(82, 34)
        Me.cbotoratesto.Name = "cbotoratesto"
        Me.cbotoratesto.Size = New System.Drawing.Size(302, 21)
        Me.cbotoratesto.TabIndex = 0
        '
        'fraGraph
        '
        Me.fraGraph.Controls.Add(Me.chkSelectAllTO)
        Me.fraGraph.Controls.Add(Me.lstOperators)
        Me.fraGraph.Controls.Add(Me.fraTimeSpan)
        Me.fraGraph.Controls.Add(Me.fraQuick)
        Me.fraGraph.Controls.Add(Me.dtpGTO)
        Me.fraGraph.Controls.Add(Me.dtpGfrom)
        Me.fraGraph.Controls.Add(Me.lblGTO)
        Me.fraGraph.Controls.Add(Me.lblGfrom)
        Me.fraGraph.Location = New System.Drawing.Point(23, 11)
        Me.fraGraph.Name = "fraGraph"
        Me.fraGraph.Size = New System.Drawing.Size(373, 339)
        Me.fraGraph.TabIndex = 55
        Me.fraGraph.TabStop = False
        '
        'chkSelectAllTO
        '
        Me.chkSelectAllTO.AutoSize = True
        Me.chkSelectAllTO.Location = New System.Drawing.Point(8, 190)
        Me.chkSelectAllTO.Name = "chkSelectAllTO"
        Me.chkSelectAllTO.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllTO.TabIndex = 55
        Me.chkSelectAllTO.Text = "Select All"
        Me.chkSelectAllTO.UseVisualStyleBackColor = True
        '
        'lstOperators
        '
        Me.lstOperators.AutoArrange = False
        Me.lstOperators.CheckBoxes = True
        Me.lstOperators.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstOperators.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstOperators.LabelWrap = False
        Me.lstOperators.Location = New System.Drawing.Point(8, 211)
        Me.lstOperators.Name = "lstOperators"
        Me.lstOperators.RightToLeftLayout = True
        Me.lstOperators.Size = New System.Drawing.Size(361, 134)
        Me.lstOperators.TabIndex = 54
        Me.lstOperators.UseCompatibleStateImageBehavior = False
        Me.lstOperators.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 355
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 0
        '
        'fraTimeSpan
        '
        Me.fraTimeSpan.Controls.Add(Me.optDayWise)
        Me.fraTimeSpan.Controls.Add(Me.optWeekWise)
        Me.fraTimeSpan.Controls.Add(Me.optMonthWise)
        Me.fraTimeSpan.Location = New System.Drawing.Point(46, 42)
        Me.fraTimeSpan.Name = "fraTimeSpan"
        Me.fraTimeSpan.Size = New System.Drawing.Size(296, 44)
        Me.fraTimeSpan.TabIndex = 7
        Me.fraTimeSpan.TabStop = False
        '
        'optDayWise
        '
        Me.optDayWise.AutoSize = True
        Me.optDayWise.Location = New System.Drawing.Point(193, 20)
        Me.optDayWise.Name = "optDayWise"
        Me.optDayWise.Size = New System.Drawing.Size(71, 17)
        Me.optDayWise.TabIndex = 2
        Me.optDayWise.Text = "Day Wise"
        Me.optDayWise.UseVisualStyleBackColor = True
        '
        'optWeekWise
        '
        Me.optWeekWise.AutoSize = True
        Me.optWeekWise.Location = New System.Drawing.Point(96, 20)
        Me.optWeekWise.Name = "optWeekWise"
        Me.optWeekWise.Size = New System.Drawing.Size(81, 17)
        Me.optWeekWise.TabIndex = 1
        Me.optWeekWise.Text = "Week Wise"
        Me.optWeekWise.UseVisualStyleBackColor = True
        '
        'optMonthWise
        '
        Me.optMonthWise.AutoSize = True
        Me.optMonthWise.Checked = True
        Me.optMonthWise.Location = New System.Drawing.Point(8, 19)
        Me.optMonthWise.Name = "optMonthWise"
        Me.optMonthWise.Size = New System.Drawing.Size(82, 17)
        Me.optMonthWise.TabIndex = 0
        Me.optMonthWise.TabStop = True
        Me.optMonthWise.Text = "Month Wise"
        Me.optMonthWise.UseVisualStyleBackColor = True
        '
        'fraQuick
        '
        Me.fraQuick.Controls.Add(Me.optTomorrow)
        Me.fraQuick.Controls.Add(Me.optToday)
        Me.fraQuick.Controls.Add(Me.optNextWeek)
        Me.fraQuick.Controls.Add(Me.optThisWeek)
        Me.fraQuick.Controls.Add(Me.optNxtMonth)
        Me.fraQuick.Controls.Add(Me.optThisMonth)
        Me.fraQuick.Location = New System.Drawing.Point(48, 92)
        Me.fraQuick.Name = "fraQuick"
        Me.fraQuick.Size = New System.Drawing.Size(173, 92)
        Me.fraQuick.TabIndex = 5
        Me.fraQuick.TabStop = False
        Me.fraQuick.Text = "Quick Select"
        '
        'optTomorrow
        '
        Me.optTomorrow.AutoSize = True
        Me.optTomorrow.Location = New System.Drawing.Point(86, 65)
        Me.optTomorrow.Name = "optTomorrow"
        Me.optTomorrow.Size = New System.Drawing.Size(72, 17)
        Me.optTomorrow.TabIndex = 5
        Me.optTomorrow.Text = "Tomorrow"
        Me.optTomorrow.UseVisualStyleBackColor = True
        '
        'optToday
        '
        Me.optToday.AutoSize = True
        Me.optToday.Location = New System.Drawing.Point(6, 63)
        Me.optToday.Name = "optToday"
        Me.optToday.Size = New System.Drawing.Size(55, 17)
        Me.optToday.TabIndex = 4
        Me.optToday.Text = "Today"
        Me.optToday.UseVisualStyleBackColor = True
        '
        'optNextWeek
        '
        Me.optNextWeek.AutoSize = True
        Me.optNextWeek.Location = New System.Drawing.Point(86, 42)
        Me.optNextWeek.Name = "optNextWeek"
        Me.optNextWeek.Size = New System.Drawing.Size(79, 17)
        Me.optNextWeek.TabIndex = 3
        Me.optNextWeek.Text = "Next Week"
        Me.optNextWeek.UseVisualStyleBackColor = True
        '
        'optThisWeek
        '
        Me.optThisWeek.AutoSize = True
        Me.optThisWeek.Location = New System.Drawing.Point(6, 42)
        Me.optThisWeek.Name = "optThisWeek"
        Me.optThisWeek.Size = New System.Drawing.Size(77, 17)
        Me.optThisWeek.TabIndex = 2
        Me.optThisWeek.Text = "This Week"
        Me.optThisWeek.UseVisualStyleBackColor = True
        '
        'optNxtMonth
        '
        Me.optNxtMonth.AutoSize = True
        Me.optNxtMonth.Location = New System.Drawing.Point(87, 19)
        Me.optNxtMonth.Name = "optNxtMonth"
        Me.optNxtMonth.Size = New System.Drawing.Size(80, 17)
        Me.optNxtMonth.TabIndex = 1
        Me.optNxtMonth.Text = "Next Month"
        Me.optNxtMonth.UseVisualStyleBackColor = True
        '
        'optThisMonth
        '
        Me.optThisMonth.AutoSize = True
        Me.optThisMonth.Checked = True
        Me.optThisMonth.Location = New System.Drawing.Point(6, 19)
        Me.optThisMonth.Name = "optThisMonth"
        Me.optThisMonth.Size = New System.Drawing.Size(78, 17)
        Me.optThisMonth.TabIndex = 0
        Me.optThisMonth.TabStop = True
        Me.optThisMonth.Text = "This Month"
        Me.optThisMonth.UseVisualStyleBackColor = True
        '
        'dtpGTO
        '
        Me.dtpGTO.Location = New System.Drawing.Point(214, 19)
        Me.dtpGTO.Name = "dtpGTO"
        Me.dtpGTO.Size = New System.Drawing.Size(128, 20)
        Me.dtpGTO.TabIndex = 3
        '
        'dtpGfrom
        '
        Me.dtpGfrom.Location = New System.Drawing.Point(49, 19)
        Me.dtpGfrom.Name = "dtpGfrom"
        Me.dtpGfrom.Size = New System.Drawing.Size(128, 20)
        Me.dtpGfrom.TabIndex = 2
        '
        'lblGTO
        '
        Me.lblGTO.AutoSize = True
        Me.lblGTO.Location = New System.Drawing.Point(183, 22)
        Me.lblGTO.Name = "lblGTO"
        Me.lblGTO.Size = New System.Drawing.Size(26, 13)
        Me.lblGTO.TabIndex = 1
        Me.lblGTO.Text = "To :"
        '
        'lblGfrom
        '
        Me.lblGfrom.AutoSize = True
        Me.lblGfrom.Location = New System.Drawing.Point(13, 22)
        Me.lblGfrom.Name = "lblGfrom"
        Me.lblGfrom.Size = New System.Drawing.Size(36, 13)
        Me.lblGfrom.TabIndex = 0
        Me.lblGfrom.Text = "From :"
        '
        'fraNewReports
        '
        Me.fraNewReports.Controls.Add(Me.cboInterface)
        Me.fraNewReports.Controls.Add(Me.lblInterface)
        Me.fraNewReports.Controls.Add(Me.lblSalesPerson)
        Me.fraNewReports.Controls.Add(Me.cboSalesPerson)
        Me.fraNewReports.Controls.Add(Me.Label10)
        Me.fraNewReports.Controls.Add(Me.lblfrm)
        Me.fraNewReports.Controls.Add(Me.dtpFromdate)
        Me.fraNewReports.Controls.Add(Me.dtpTodate)
        Me.fraNewReports.Controls.Add(Me.fraOpt)
        Me.fraNewReports.Location = New System.Drawing.Point(22, 14)
        Me.fraNewReports.Name = "fraNewReports"
        Me.fraNewReports.Size = New System.Drawing.Size(359, 128)
        Me.fraNewReports.TabIndex = 55
        Me.fraNewReports.TabStop = False
        Me.fraNewReports.Text = "Others"
        '
        'cboInterface
        '
        Me.cboInterface.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboInterface.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInterface.FormattingEnabled = True
        Me.cboInterface.Location = New System.Drawing.Point(91, 83)
        Me.cboInterface.Name = "cboInterface"
        Me.cboInterface.Size = New System.Drawing.Size(246, 21)
        Me.cboInterface.TabIndex = 17
        '
        'lblInterface
        '
        Me.lblInterface.AutoSize = True
        Me.lblInterface.Location = New System.Drawing.Point(4, 86)
        Me.lblInterface.Name = "lblInterface"
        Me.lblInterface.Size = New System.Drawing.Size(86, 13)
        Me.lblInterface.TabIndex = 16
        Me.lblInterface.Text = "Interface Name :"
        '
        'lblSalesPerson
        '
        Me.lblSalesPerson.AutoSize = True
        Me.lblSalesPerson.Location = New System.Drawing.Point(4, 56)
        Me.lblSalesPerson.Name = "lblSalesPerson"
        Me.lblSalesPerson.Size = New System.Drawing.Size(75, 13)
        Me.lblSalesPerson.TabIndex = 15
        Me.lblSalesPerson.Text = "Sales Person :"
        '
        'cboSalesPerson
        '
        Me.cboSalesPerson.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSalesPerson.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSalesPerson.FormattingEnabled = True
        Me.cboSalesPerson.Location = New System.Drawing.Point(91, 52)
        Me.cboSalesPerson.Name = "cboSalesPerson"
        Me.cboSalesPerson.Size = New System.Drawing.Size(246, 21)
        Me.cboSalesPerson.TabIndex = 14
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
        Me.lblfrm.Location = New System.Drawing.Point(7, 29)
        Me.lblfrm.Name = "lblfrm"
        Me.lblfrm.Size = New System.Drawing.Size(36, 13)
        Me.lblfrm.TabIndex = 11
        Me.lblfrm.Text = "From :"
        '
        'dtpFromdate
        '
        Me.dtpFromdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFromdate.Location = New System.Drawing.Point(90, 25)
        Me.dtpFromdate.Name = "dtpFromdate"
        Me.dtpFromdate.Size = New System.Drawing.Size(90, 20)
        Me.dtpFromdate.TabIndex = 10
        '
        'dtpTodate
        '
        Me.dtpTodate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTodate.Location = New System.Drawing.Point(245, 25)
        Me.dtpTodate.Name = "dtpTodate"
        Me.dtpTodate.Size = New System.Drawing.Size(90, 20)
        Me.dtpTodate.TabIndex = 9
        '
        'fraOpt
        '
        Me.fraOpt.Controls.Add(Me.optWait)
        Me.fraOpt.Controls.Add(Me.optReq)
        Me.fraOpt.Controls.Add(Me.optConfirm)
        Me.fraOpt.Location = New System.Drawing.Point(24, 66)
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
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(611, 381)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(92, 42)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "       &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(513, 381)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(92, 42)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "   &Ok"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ShowRpt)
        Me.GroupBox1.Controls.Add(Me.UltraGroupBox1)
        Me.GroupBox1.Controls.Add(Me.CboResort1)
        Me.GroupBox1.Controls.Add(Me.cboTO1)
        Me.GroupBox1.Controls.Add(Me.lblResort1)
        Me.GroupBox1.Controls.Add(Me.lblTour1)
        Me.GroupBox1.Controls.Add(Me.lblto1)
        Me.GroupBox1.Controls.Add(Me.dtpTo1)
        Me.GroupBox1.Controls.Add(Me.lblfrom1)
        Me.GroupBox1.Controls.Add(Me.dtpfrom1)
        Me.GroupBox1.Location = New System.Drawing.Point(869, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(698, 100)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Booking Arrival Forecast"
        Me.GroupBox1.Visible = False
        '
        'ShowRpt
        '
        Me.ShowRpt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowRpt.Location = New System.Drawing.Point(649, 65)
        Me.ShowRpt.Name = "ShowRpt"
        Me.ShowRpt.Size = New System.Drawing.Size(43, 23)
        Me.ShowRpt.TabIndex = 18
        Me.ShowRpt.Text = "&Ok"
        Me.ShowRpt.UseVisualStyleBackColor = True
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance6
        Me.UltraGroupBox1.Controls.Add(Me.optAll1)
        Me.UltraGroupBox1.Controls.Add(Me.optPayment1)
        Me.UltraGroupBox1.Controls.Add(Me.optMpWise1)
        Me.UltraGroupBox1.Controls.Add(Me.optResort1)
        Me.UltraGroupBox1.Controls.Add(Me.optTo1)
        Me.UltraGroupBox1.Controls.Add(Me.optFlt1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(410, 19)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(238, 69)
        Me.UltraGroupBox1.TabIndex = 17
        Me.UltraGroupBox1.ViewStyle = CType(1, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'optAll1
        '
        Me.optAll1.AutoSize = True
        Me.optAll1.Checked = True
        Me.optAll1.Location = New System.Drawing.Point(77, 41)
        Me.optAll1.Name = "optAll1"
        Me.optAll1.Size = New System.Drawing.Size(36, 17)
        Me.optAll1.TabIndex = 5
        Me.optAll1.TabStop = True
        Me.optAll1.Text = "&All"
        Me.optAll1.UseVisualStyleBackColor = True
        '
        'optPayment1
        '
        Me.optPayment1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.optPayment1.AutoSize = True
        Me.optPayment1.Location = New System.Drawing.Point(151, 41)
        Me.optPayment1.Name = "optPayment1"
        Me.optPayment1.Size = New System.Drawing.Size(66, 17)
        Me.optPayment1.TabIndex = 4
        Me.optPayment1.Text = "&Payment"
        Me.optPayment1.UseVisualStyleBackColor = True
        '
        'optMpWise1
        '
        Me.optMpWise1.AutoSize = True
        Me.optMpWise1.Location = New System.Drawing.Point(6, 41)
        Me.optMpWise1.Name = "optMpWise1"
        Me.optMpWise1.Size = New System.Drawing.Size(68, 17)
        Me.optMpWise1.TabIndex = 3
        Me.optMpWise1.Text = "&MP Wise"
        Me.optMpWise1.UseVisualStyleBackColor = True
        '
        'optResort1
        '
        Me.optResort1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.optResort1.AutoSize = True
        Me.optResort1.Location = New System.Drawing.Point(151, 12)
        Me.optResort1.Name = "optResort1"
        Me.optResort1.Size = New System.Drawing.Size(83, 17)
        Me.optResort1.TabIndex = 2
        Me.optResort1.Text = "&Resort Wise"
        Me.optResort1.UseVisualStyleBackColor = True
        '
        'optTo1
        '
        Me.optTo1.AutoSize = True
        Me.optTo1.Location = New System.Drawing.Point(77, 12)
        Me.optTo1.Name = "optTo1"
        Me.optTo1.Size = New System.Drawing.Size(72, 17)
        Me.optTo1.TabIndex = 1
        Me.optTo1.Text = "&T/O Wise"
        Me.optTo1.UseVisualStyleBackColor = True
        '
        'optFlt1
        '
        Me.optFlt1.AutoSize = True
        Me.optFlt1.Location = New System.Drawing.Point(6, 12)
        Me.optFlt1.Name = "optFlt1"
        Me.optFlt1.Size = New System.Drawing.Size(74, 17)
        Me.optFlt1.TabIndex = 0
        Me.optFlt1.Text = "&Flight wise"
        Me.optFlt1.UseVisualStyleBackColor = True
        '
        'CboResort1
        '
        Me.CboResort1.FormattingEnabled = True
        Me.CboResort1.Location = New System.Drawing.Point(101, 72)
        Me.CboResort1.Name = "CboResort1"
        Me.CboResort1.Size = New System.Drawing.Size(303, 21)
        Me.CboResort1.TabIndex = 7
        '
        'cboTO1
        '
        Me.cboTO1.FormattingEnabled = True
        Me.cboTO1.Location = New System.Drawing.Point(101, 45)
        Me.cboTO1.Name = "cboTO1"
        Me.cboTO1.Size = New System.Drawing.Size(303, 21)
        Me.cboTO1.TabIndex = 6
        '
        'lblResort1
        '
        Me.lblResort1.AutoSize = True
        Me.lblResort1.Location = New System.Drawing.Point(18, 75)
        Me.lblResort1.Name = "lblResort1"
        Me.lblResort1.Size = New System.Drawing.Size(41, 13)
        Me.lblResort1.TabIndex = 5
        Me.lblResort1.Text = "Resort "
        '
        'lblTour1
        '
        Me.lblTour1.AutoSize = True
        Me.lblTour1.Location = New System.Drawing.Point(16, 48)
        Me.lblTour1.Name = "lblTour1"
        Me.lblTour1.Size = New System.Drawing.Size(76, 13)
        Me.lblTour1.TabIndex = 4
        Me.lblTour1.Text = "Tour Operator "
        '
        'lblto1
        '
        Me.lblto1.AutoSize = True
        Me.lblto1.Location = New System.Drawing.Point(279, 22)
        Me.lblto1.Name = "lblto1"
        Me.lblto1.Size = New System.Drawing.Size(26, 13)
        Me.lblto1.TabIndex = 3
        Me.lblto1.Text = "To :"
        '
        'dtpTo1
        '
        Me.dtpTo1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo1.Location = New System.Drawing.Point(314, 18)
        Me.dtpTo1.Name = "dtpTo1"
        Me.dtpTo1.Size = New System.Drawing.Size(90, 20)
        Me.dtpTo1.TabIndex = 2
        '
        'lblfrom1
        '
        Me.lblfrom1.AutoSize = True
        Me.lblfrom1.Location = New System.Drawing.Point(18, 22)
        Me.lblfrom1.Name = "lblfrom1"
        Me.lblfrom1.Size = New System.Drawing.Size(42, 13)
        Me.lblfrom1.TabIndex = 1
        Me.lblfrom1.Text = "From    "
        '
        'dtpfrom1
        '
        Me.dtpfrom1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpfrom1.Location = New System.Drawing.Point(101, 19)
        Me.dtpfrom1.Name = "dtpfrom1"
        Me.dtpfrom1.Size = New System.Drawing.Size(92, 20)
        Me.dtpfrom1.TabIndex = 0
        '
        'UtabReportViewer
        '
        Me.UtabReportViewer.AutoSelect = True
        Me.UtabReportViewer.AutoSelectDelay = 50
        Me.UtabReportViewer.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UtabReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UtabReportViewer.Location = New System.Drawing.Point(653, 0)
        Me.UtabReportViewer.Name = "UtabReportViewer"
        Me.UtabReportViewer.NavigationStyle = CType(1, Infragistics.Win.UltraWinTabControl.NavigationStyle)
        Me.UtabReportViewer.ScrollButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.UtabReportViewer.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UtabReportViewer.Size = New System.Drawing.Size(234, 502)
        Me.UtabReportViewer.TabIndex = 9
        Me.UtabReportViewer.UseHotTracking = Infragistics.Win.DefaultableBoolean.[True]
        Me.UtabReportViewer.ViewStyle = CType(1, Infragistics.Win.UltraWinTabControl.ViewStyle)
        Me.UtabReportViewer.Visible = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(230, 479)
        '
        'TabMenu
        '
        Me.TabMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSClose, Me.TSCloseOthers, Me.TSCloseAll})
        Me.TabMenu.Name = "ContextMenuStrip1"
        Me.TabMenu.Size = New System.Drawing.Size(169, 70)
        '
        'TSClose
        '
        Me.TSClose.Name = "TSClose"
        Me.TSClose.Size = New System.Drawing.Size(168, 22)
        Me.TSClose.Text = "Close"
        '
        'TSCloseOthers
        '
        Me.TSCloseOthers.Name = "TSCloseOthers"
        Me.TSCloseOthers.Size = New System.Drawing.Size(168, 22)
        Me.TSCloseOthers.Text = "Close Other Tabs"
        '
        'TSCloseAll
        '
        Me.TSCloseAll.Name = "TSCloseAll"
        Me.TSCloseAll.Size = New System.Drawing.Size(168, 22)
        Me.TSCloseAll.Text = "Close All"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(694, 385)
        '
        'UDockManager
        '
        Me.UDockManager.AnimationEnabled = False
        DockAreaPane1.DockedBefore = New System.Guid("3b356bec-2870-47a8-ae65-0df84d9c8fc9")
        DockableControlPane1.Control = Me.UReports
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(200, -1)
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(0, 0, 177, 511)
        DockableControlPane1.Size = New System.Drawing.Size(100, 100)
        DockableControlPane1.Text = "Reports"
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane1.Size = New System.Drawing.Size(220, 502)
        DockableControlPane2.Control = Me.GroupBox2
        DockableControlPane2.FlyoutSize = New System.Drawing.Size(95, -1)
        DockableControlPane2.OriginalControlBounds = New System.Drawing.Rectangle(430, 107, 669, 363)
        DockableControlPane2.Settings.AllowPin = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane2.Size = New System.Drawing.Size(100, 100)
        DockableControlPane2.Text = "View Report"
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane2})
        DockAreaPane2.Size = New System.Drawing.Size(423, 502)
        Me.UDockManager.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1, DockAreaPane2})
        Me.UDockManager.HostControl = Me
        Me.UDockManager.ShowCloseButton = False
        Me.UDockManager.UnpinnedTabStyle = CType(9, Infragistics.Win.UltraWinTabs.TabStyle)
        Me.UDockManager.WindowStyle = CType(3, Infragistics.Win.UltraWinDock.WindowStyle)
        '
        '_frmReportUnpinnedTabAreaLeft
        '
        Me._frmReportUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._frmReportUnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmReportUnpinnedTabAreaLeft.Location = New System.Drawing.Point(0, 0)
        Me._frmReportUnpinnedTabAreaLeft.Name = "_frmReportUnpinnedTabAreaLeft"
        Me._frmReportUnpinnedTabAreaLeft.Owner = Me.UDockManager
        Me._frmReportUnpinnedTabAreaLeft.Size = New System.Drawing.Size(0, 502)
        Me._frmReportUnpinnedTabAreaLeft.TabIndex = 10
        '
        '_frmReportUnpinnedTabAreaRight
        '
        Me._frmReportUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._frmReportUnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmReportUnpinnedTabAreaRight.Location = New System.Drawing.Point(887, 0)
        Me._frmReportUnpinnedTabAreaRight.Name = "_frmReportUnpinnedTabAreaRight"
        Me._frmReportUnpinnedTabAreaRight.Owner = Me.UDockManager
        Me._frmReportUnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 502)
        Me._frmReportUnpinnedTabAreaRight.TabIndex = 11
        '
        '_frmReportUnpinnedTabAreaTop
        '
        Me._frmReportUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._frmReportUnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmReportUnpinnedTabAreaTop.Location = New System.Drawing.Point(0, 0)
        Me._frmReportUnpinnedTabAreaTop.Name = "_frmReportUnpinnedTabAreaTop"
        Me._frmReportUnpinnedTabAreaTop.Owner = Me.UDockManager
        Me._frmReportUnpinnedTabAreaTop.Size = New System.Drawing.Size(887, 0)
        Me._frmReportUnpinnedTabAreaTop.TabIndex = 12
        '
        '_frmReportUnpinnedTabAreaBottom
        '
        Me._frmReportUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._frmReportUnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmReportUnpinnedTabAreaBottom.Location = New System.Drawing.Point(0, 502)
        Me._frmReportUnpinnedTabAreaBottom.Name = "_frmReportUnpinnedTabAreaBottom"
        Me._frmReportUnpinnedTabAreaBottom.Owner = Me.UDockManager
        Me._frmReportUnpinnedTabAreaBottom.Size = New System.Drawing.Size(887, 0)
        Me._frmReportUnpinnedTabAreaBottom.TabIndex = 13
        '
        '_frmReportAutoHideControl
        '
        Me._frmReportAutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmReportAutoHideControl.Location = New System.Drawing.Point(22, 0)
        Me._frmReportAutoHideControl.Name = "_frmReportAutoHideControl"
        Me._frmReportAutoHideControl.Owner = Me.UDockManager
        Me._frmReportAutoHideControl.Size = New System.Drawing.Size(205, 502)
        Me._frmReportAutoHideControl.TabIndex = 14
        '
        'DockableWindow2
        '
        Me.DockableWindow2.Controls.Add(Me.UReports)
        Me.DockableWindow2.Location = New System.Drawing.Point(0, 0)
        Me.DockableWindow2.Name = "DockableWindow2"
        Me.DockableWindow2.Owner = Me.UDockManager
        Me.DockableWindow2.Size = New System.Drawing.Size(220, 502)
        Me.DockableWindow2.TabIndex = 17
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.GroupBox2)
        Me.DockableWindow1.Location = New System.Drawing.Point(0, 0)
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.UDockManager
        Me.DockableWindow1.Size = New System.Drawing.Size(423, 502)
        Me.DockableWindow1.TabIndex = 18
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Controls.Add(Me.DockableWindow2)
        Me.WindowDockingArea1.Dock = System.Windows.Forms.DockStyle.Left
        Me.WindowDockingArea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea1.Location = New System.Drawing.Point(0, 0)
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.UDockManager
        Me.WindowDockingArea1.Size = New System.Drawing.Size(225, 502)
        Me.WindowDockingArea1.TabIndex = 15
        '
        'WindowDockingArea2
        '
        Me.WindowDockingArea2.Controls.Add(Me.DockableWindow1)
        Me.WindowDockingArea2.Dock = System.Windows.Forms.DockStyle.Left
        Me.WindowDockingArea2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea2.Location = New System.Drawing.Point(225, 0)
        Me.WindowDockingArea2.Name = "WindowDockingArea2"
        Me.WindowDockingArea2.Owner = Me.UDockManager
        Me.WindowDockingArea2.Size = New System.Drawing.Size(428, 502)
        Me.WindowDockingArea2.TabIndex = 16
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(887, 502)
        Me.Controls.Add(Me._frmReportAutoHideControl)
        Me.Controls.Add(Me.UtabReportViewer)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.WindowDockingArea2)
        Me.Controls.Add(Me.WindowDockingArea1)
        Me.Controls.Add(Me._frmReportUnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmReportUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmReportUnpinnedTabAreaRight)
        Me.Controls.Add(Me._frmReportUnpinnedTabAreaLeft)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reports"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.fraResOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraResOccupancy.ResumeLayout(False)
        Me.fraResOccupancy.PerformLayout()
        Me.GrpType.ResumeLayout(False)
        Me.GrpType.PerformLayout()
        Me.fraCondition.ResumeLayout(False)
        Me.fraCondition.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.fraOption.ResumeLayout(False)
        Me.fraOption.PerformLayout()
        CType(Me.fraCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCriteria.ResumeLayout(False)
        Me.fraCriteria.PerformLayout()
        CType(Me.fratorates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fratorates.ResumeLayout(False)
        Me.fratorates.PerformLayout()
        Me.fraGraph.ResumeLayout(False)
        Me.fraGraph.PerformLayout()
        Me.fraTimeSpan.ResumeLayout(False)
        Me.fraTimeSpan.PerformLayout()
        Me.fraQuick.ResumeLayout(False)
        Me.fraQuick.PerformLayout()
        Me.fraNewReports.ResumeLayout(False)
        Me.fraNewReports.PerformLayout()
        Me.fraOpt.ResumeLayout(False)
        Me.fraOpt.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UtabReportViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UtabReportViewer.ResumeLayout(False)
        Me.TabMenu.ResumeLayout(False)
        CType(Me.UDockManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockableWindow2.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        Me.WindowDockingArea1.ResumeLayout(False)
        Me.WindowDockingArea2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
