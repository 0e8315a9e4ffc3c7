Partial Class frmRates
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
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
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRates))
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugRoomRateMstr = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeGridPeriod = New System.Windows.Forms.ToolStripMenuItem
        Me.EditGridPeriod = New System.Windows.Forms.ToolStripMenuItem
        Me.DuplicateGridPeriod = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteGridPeriod = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugChildRateMstr = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource5 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugTourLeader = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource12 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugTransferDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource9 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugSuppleDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource10 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugFacilityDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource11 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugCancellationGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource16 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.txtCurrencyId = New System.Windows.Forms.TextBox
        Me.ugMstrTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.fraNewPeriod = New System.Windows.Forms.GroupBox
        Me.dtpRevisedDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpTariffDate = New System.Windows.Forms.DateTimePicker
        Me.lblTariffIssueDate = New System.Windows.Forms.Label
        Me.cboCrrency = New System.Windows.Forms.ComboBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.cboResort = New System.Windows.Forms.ComboBox
        Me.lbTo = New System.Windows.Forms.Label
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.lblrateperiod = New System.Windows.Forms.Label
        Me.txtResort = New System.Windows.Forms.TextBox
        Me.dtpToDt = New System.Windows.Forms.DateTimePicker
        Me.dtpFrmDt = New System.Windows.Forms.DateTimePicker
        Me.txtInfentRate = New System.Windows.Forms.TextBox
        Me.cmdPeriod = New System.Windows.Forms.Button
        Me.cbomarket = New System.Windows.Forms.ComboBox
        Me.txtRateCode = New System.Windows.Forms.TextBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblRtDesc = New System.Windows.Forms.Label
        Me.lblMarket = New System.Windows.Forms.Label
        Me.lblRtCode = New System.Windows.Forms.Label
        Me.lblresort = New System.Windows.Forms.Label
        Me.lblinfent = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.cmdAccomodation = New System.Windows.Forms.Button
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.lvwTOperator = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ugTourOprator = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource14 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.frato = New System.Windows.Forms.GroupBox
        Me.PanelRadioBTN3 = New System.Windows.Forms.Panel
        Me.optSeperate = New System.Windows.Forms.RadioButton
        Me.optSame = New System.Windows.Forms.RadioButton
        Me.cboToResort = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.optPercent = New System.Windows.Forms.RadioButton
        Me.optValue = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.opRound = New System.Windows.Forms.RadioButton
        Me.optNoround = New System.Windows.Forms.RadioButton
        Me.cmdToOk = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblToRes = New System.Windows.Forms.Label
        Me.UltraDataSource17 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.cboCancel = New System.Windows.Forms.ComboBox
        Me.lblCancelPolicy = New System.Windows.Forms.Label
        Me.UltraDataSource15 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource13 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource6 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.chkVerified = New System.Windows.Forms.CheckBox
        Me.UltraDataSource4 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.sstRorTo = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmdOk = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource7 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource8 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.lblBlockedCells = New System.Windows.Forms.Label
        Me.PictureBoxColor = New System.Windows.Forms.PictureBox
        Me.lblResortCurrency = New System.Windows.Forms.Label
        Me.lblTOCurrency = New System.Windows.Forms.Label
        Me.lblResortCurrencyValue = New System.Windows.Forms.Label
        Me.lblTOCurrencyValue = New System.Windows.Forms.Label
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.ugRoomRateMstr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.ugChildRateMstr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.ugTourLeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl9.SuspendLayout()
        CType(Me.ugTransferDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.ugSuppleDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        CType(Me.ugFacilityDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        CType(Me.ugCancellationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ugMstrTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugMstrTab.SuspendLayout()
        Me.fraNewPeriod.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.ugTourOprator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frato.SuspendLayout()
        Me.PanelRadioBTN3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraDataSource17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sstRorTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sstRorTo.SuspendLayout()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.ugRoomRateMstr)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(903, 279)
        '
        'ugRoomRateMstr
        '
        Me.ugRoomRateMstr.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugRoomRateMstr.ContextMenuStrip = Me.GridMenu
        Me.ugRoomRateMstr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ugRoomRateMstr.DataSource = Me.UltraDataSource2
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugRoomRateMstr.DisplayLayout.Appearance = Appearance1
        Me.ugRoomRateMstr.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugRoomRateMstr.DisplayLayout.InterBandSpacing = 10
        Me.ugRoomRateMstr.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRoomRateMstr.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugRoomRateMstr.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugRoomRateMstr.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugRoomRateMstr.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugRoomRateMstr.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRoomRateMstr.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugRoomRateMstr.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        Me.ugRoomRateMstr.DisplayLayout.Override.CellAppearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugRoomRateMstr.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.ugRoomRateMstr.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        Me.ugRoomRateMstr.DisplayLayout.Override.MergedCellAppearance = Appearance5
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugRoomRateMstr.DisplayLayout.Override.RowAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance7.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSelectorAppearance = Appearance7
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugRoomRateMstr.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BorderColor = System.Drawing.Color.White
        Appearance8.BorderColor3DBase = System.Drawing.Color.White
        Me.ugRoomRateMstr.DisplayLayout.Override.SelectedCellAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance9.ForeColor = System.Drawing.Color.Black
        Me.ugRoomRateMstr.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.ugRoomRateMstr.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugRoomRateMstr.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRoomRateMstr.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRoomRateMstr.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugRoomRateMstr.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugRoomRateMstr.Location = New System.Drawing.Point(0, 0)
        Me.ugRoomRateMstr.Name = "ugRoomRateMstr"
        Me.ugRoomRateMstr.Size = New System.Drawing.Size(904, 280)
        Me.ugRoomRateMstr.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.ugRoomRateMstr, "Right click to edit")
        '
        'GridMenu
        '
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeGridPeriod, Me.EditGridPeriod, Me.DuplicateGridPeriod, Me.DeleteGridPeriod})
        Me.GridMenu.Name = "GridMenu"
        Me.GridMenu.Size = New System.Drawing.Size(182, 92)
        '
        'ChangeGridPeriod
        '
        Me.ChangeGridPeriod.Image = My.Resources.Resources.edit
        Me.ChangeGridPeriod.Name = "ChangeGridPeriod"
        Me.ChangeGridPeriod.Size = New System.Drawing.Size(181, 22)
        Me.ChangeGridPeriod.Text = "Change Period"
        '
        'EditGridPeriod
        '
        Me.EditGridPeriod.Image = My.Resources.Resources.edit
        Me.EditGridPeriod.Name = "EditGridPeriod"
        Me.EditGridPeriod.Size = New System.Drawing.Size(181, 22)
        Me.EditGridPeriod.Text = "Edit Accommodation"
        '
        'DuplicateGridPeriod
        '
        Me.DuplicateGridPeriod.Image = My.Resources.Resources.Duplicate
        Me.DuplicateGridPeriod.Name = "DuplicateGridPeriod"
        Me.DuplicateGridPeriod.Size = New System.Drawing.Size(181, 22)
        Me.DuplicateGridPeriod.Text = "Duplicate"
        '
        'DeleteGridPeriod
        '
        Me.DeleteGridPeriod.Image = My.Resources.Resources.delete
        Me.DeleteGridPeriod.Name = "DeleteGridPeriod"
        Me.DeleteGridPeriod.Size = New System.Drawing.Size(181, 22)
        Me.DeleteGridPeriod.Text = "Delete"
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ugChildRateMstr)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(903, 279)
        '
        'ugChildRateMstr
        '
        Me.ugChildRateMstr.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugChildRateMstr.DataSource = Me.UltraDataSource5
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugChildRateMstr.DisplayLayout.Appearance = Appearance10
        Me.ugChildRateMstr.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugChildRateMstr.DisplayLayout.InterBandSpacing = 10
        Me.ugChildRateMstr.DisplayLayout.MaxColScrollRegions = 1
        Me.ugChildRateMstr.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugChildRateMstr.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugChildRateMstr.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugChildRateMstr.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugChildRateMstr.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugChildRateMstr.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ugChildRateMstr.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.TextHAlignAsString = "Center"
        Appearance12.TextVAlignAsString = "Middle"
        Me.ugChildRateMstr.DisplayLayout.Override.CellAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance13.ForeColor = System.Drawing.Color.Black
        Appearance13.TextHAlignAsString = "Center"
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugChildRateMstr.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.ugChildRateMstr.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance14.TextHAlignAsString = "Center"
        Appearance14.TextVAlignAsString = "Middle"
        Me.ugChildRateMstr.DisplayLayout.Override.MergedCellAppearance = Appearance14
        Appearance15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugChildRateMstr.DisplayLayout.Override.RowAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance16.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugChildRateMstr.DisplayLayout.Override.RowSelectorAppearance = Appearance16
        Me.ugChildRateMstr.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugChildRateMstr.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugChildRateMstr.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugChildRateMstr.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugChildRateMstr.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance17.BackColor = System.Drawing.Color.White
        Appearance17.BorderColor = System.Drawing.Color.White
        Me.ugChildRateMstr.DisplayLayout.Override.SelectedCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.ugChildRateMstr.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.ugChildRateMstr.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugChildRateMstr.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugChildRateMstr.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugChildRateMstr.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugChildRateMstr.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugChildRateMstr.Location = New System.Drawing.Point(0, 0)
        Me.ugChildRateMstr.Name = "ugChildRateMstr"
        Me.ugChildRateMstr.Size = New System.Drawing.Size(904, 280)
        Me.ugChildRateMstr.TabIndex = 28
        '
        'UltraDataSource5
        '
        Me.UltraDataSource5.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource5.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.ugTourLeader)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(903, 279)
        '
        'ugTourLeader
        '
        Me.ugTourLeader.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugTourLeader.DataSource = Me.UltraDataSource12
        Appearance19.BackColor = System.Drawing.Color.White
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugTourLeader.DisplayLayout.Appearance = Appearance19
        Me.ugTourLeader.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourLeader.DisplayLayout.InterBandSpacing = 10
        Me.ugTourLeader.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTourLeader.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugTourLeader.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugTourLeader.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourLeader.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourLeader.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.ugTourLeader.DisplayLayout.Override.CardAreaAppearance = Appearance20
        Appearance21.TextHAlignAsString = "Center"
        Appearance21.TextVAlignAsString = "Middle"
        Me.ugTourLeader.DisplayLayout.Override.CellAppearance = Appearance21
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance22.ForeColor = System.Drawing.Color.Black
        Appearance22.TextHAlignAsString = "Center"
        Appearance22.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTourLeader.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.ugTourLeader.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance23.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourLeader.DisplayLayout.Override.RowAppearance = Appearance23
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance24.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTourLeader.DisplayLayout.Override.RowSelectorAppearance = Appearance24
        Me.ugTourLeader.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourLeader.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTourLeader.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugTourLeader.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugTourLeader.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance25.BackColor = System.Drawing.Color.White
        Appearance25.BorderColor = System.Drawing.Color.White
        Me.ugTourLeader.DisplayLayout.Override.SelectedCellAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance26.ForeColor = System.Drawing.Color.Black
        Me.ugTourLeader.DisplayLayout.Override.SelectedRowAppearance = Appearance26
        Me.ugTourLeader.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTourLeader.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourLeader.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTourLeader.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourLeader.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTourLeader.Location = New System.Drawing.Point(0, 0)
        Me.ugTourLeader.Name = "ugTourLeader"
        Me.ugTourLeader.Size = New System.Drawing.Size(904, 280)
        Me.ugTourLeader.TabIndex = 28
        '
        'UltraDataSource12
        '
        Me.UltraDataSource12.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource12.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.ugTransferDetails)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(903, 279)
        '
        'ugTransferDetails
        '
        Me.ugTransferDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugTransferDetails.DataSource = Me.UltraDataSource9
        Appearance27.BackColor = System.Drawing.Color.White
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugTransferDetails.DisplayLayout.Appearance = Appearance27
        Me.ugTransferDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTransferDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugTransferDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugTransferDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTransferDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugTransferDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugTransferDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransferDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransferDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance28.BackColor = System.Drawing.Color.Transparent
        Me.ugTransferDetails.DisplayLayout.Override.CardAreaAppearance = Appearance28
        Appearance29.TextHAlignAsString = "Center"
        Appearance29.TextVAlignAsString = "Middle"
        Me.ugTransferDetails.DisplayLayout.Override.CellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance30.ForeColor = System.Drawing.Color.Black
        Appearance30.TextHAlignAsString = "Center"
        Appearance30.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTransferDetails.DisplayLayout.Override.HeaderAppearance = Appearance30
        Me.ugTransferDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance31.TextHAlignAsString = "Center"
        Appearance31.TextVAlignAsString = "Middle"
        Me.ugTransferDetails.DisplayLayout.Override.MergedCellAppearance = Appearance31
        Appearance32.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTransferDetails.DisplayLayout.Override.RowAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance33.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance33.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTransferDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance33
        Me.ugTransferDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTransferDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTransferDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugTransferDetails.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugTransferDetails.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance34.BackColor = System.Drawing.Color.White
        Appearance34.BorderColor = System.Drawing.Color.White
        Me.ugTransferDetails.DisplayLayout.Override.SelectedCellAppearance = Appearance34
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance35.ForeColor = System.Drawing.Color.Black
        Me.ugTransferDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance35
        Me.ugTransferDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTransferDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTransferDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTransferDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTransferDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTransferDetails.Location = New System.Drawing.Point(0, 0)
        Me.ugTransferDetails.Name = "ugTransferDetails"
        Me.ugTransferDetails.Size = New System.Drawing.Size(904, 280)
        Me.ugTransferDetails.TabIndex = 28
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.ugSuppleDetails)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(903, 279)
        '
        'ugSuppleDetails
        '
        Me.ugSuppleDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugSuppleDetails.DataSource = Me.UltraDataSource10
        Appearance36.BackColor = System.Drawing.Color.White
        Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugSuppleDetails.DisplayLayout.Appearance = Appearance36
        Me.ugSuppleDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugSuppleDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugSuppleDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugSuppleDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugSuppleDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugSuppleDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugSuppleDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugSuppleDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugSuppleDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance37.BackColor = System.Drawing.Color.Transparent
        Me.ugSuppleDetails.DisplayLayout.Override.CardAreaAppearance = Appearance37
        Appearance38.TextHAlignAsString = "Center"
        Appearance38.TextVAlignAsString = "Middle"
        Me.ugSuppleDetails.DisplayLayout.Override.CellAppearance = Appearance38
        Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance39.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance39.ForeColor = System.Drawing.Color.Black
        Appearance39.TextHAlignAsString = "Center"
        Appearance39.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugSuppleDetails.DisplayLayout.Override.HeaderAppearance = Appearance39
        Me.ugSuppleDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance40.TextHAlignAsString = "Center"
        Appearance40.TextVAlignAsString = "Middle"
        Me.ugSuppleDetails.DisplayLayout.Override.MergedCellAppearance = Appearance40
        Appearance41.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugSuppleDetails.DisplayLayout.Override.RowAppearance = Appearance41
        Appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance42.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance42.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugSuppleDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance42
        Me.ugSuppleDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugSuppleDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugSuppleDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugSuppleDetails.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugSuppleDetails.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance43.BackColor = System.Drawing.Color.White
        Appearance43.BorderColor = System.Drawing.Color.White
        Me.ugSuppleDetails.DisplayLayout.Override.SelectedCellAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance44.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance44.ForeColor = System.Drawing.Color.Black
        Me.ugSuppleDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance44
        Me.ugSuppleDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugSuppleDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugSuppleDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugSuppleDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugSuppleDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugSuppleDetails.Location = New System.Drawing.Point(0, 0)
        Me.ugSuppleDetails.Name = "ugSuppleDetails"
        Me.ugSuppleDetails.Size = New System.Drawing.Size(904, 280)
        Me.ugSuppleDetails.TabIndex = 28
        '
        'UltraDataSource10
        '
        Me.UltraDataSource10.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource10.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.ugFacilityDetails)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(903, 279)
        '
        'ugFacilityDetails
        '
        Me.ugFacilityDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugFacilityDetails.DataSource = Me.UltraDataSource11
        Appearance45.BackColor = System.Drawing.Color.White
        Appearance45.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugFacilityDetails.DisplayLayout.Appearance = Appearance45
        Me.ugFacilityDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugFacilityDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugFacilityDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugFacilityDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugFacilityDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugFacilityDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugFacilityDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugFacilityDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugFacilityDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance46.BackColor = System.Drawing.Color.Transparent
        Me.ugFacilityDetails.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance47.TextHAlignAsString = "Center"
        Appearance47.TextVAlignAsString = "Middle"
        Me.ugFacilityDetails.DisplayLayout.Override.CellAppearance = Appearance47
        Me.ugFacilityDetails.DisplayLayout.Override.FixedRowSortOrder = Infragistics.Win.UltraWinGrid.FixedRowSortOrder.Sorted
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance48.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance48.ForeColor = System.Drawing.Color.Black
        Appearance48.TextHAlignAsString = "Center"
        Appearance48.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugFacilityDetails.DisplayLayout.Override.HeaderAppearance = Appearance48
        Me.ugFacilityDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance49.TextHAlignAsString = "Center"
        Appearance49.TextVAlignAsString = "Middle"
        Me.ugFacilityDetails.DisplayLayout.Override.MergedCellAppearance = Appearance49
        Appearance50.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugFacilityDetails.DisplayLayout.Override.RowAppearance = Appearance50
        Appearance51.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance51.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance51.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugFacilityDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance51
        Me.ugFacilityDetails.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugFacilityDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugFacilityDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugFacilityDetails.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugFacilityDetails.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance52.BackColor = System.Drawing.Color.White
        Appearance52.BorderColor = System.Drawing.Color.White
        Me.ugFacilityDetails.DisplayLayout.Override.SelectedCellAppearance = Appearance52
        Appearance53.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance53.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance53.ForeColor = System.Drawing.Color.Black
        Me.ugFacilityDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance53
        Me.ugFacilityDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugFacilityDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugFacilityDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugFacilityDetails.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None
        Me.ugFacilityDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugFacilityDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugFacilityDetails.Location = New System.Drawing.Point(0, 0)
        Me.ugFacilityDetails.Name = "ugFacilityDetails"
        Me.ugFacilityDetails.Size = New System.Drawing.Size(904, 280)
        Me.ugFacilityDetails.TabIndex = 28
        '
        'UltraDataSource11
        '
        Me.UltraDataSource11.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource11.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.txtNotes)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(903, 279)
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtNotes.MaxLength = 0
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(904, 280)
        Me.txtNotes.TabIndex = 0
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.ugCancellationGrid)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(903, 279)
        '
        'ugCancellationGrid
        '
        Me.ugCancellationGrid.DataSource = Me.UltraDataSource16
        Appearance54.BackColor = System.Drawing.Color.White
        Appearance54.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugCancellationGrid.DisplayLayout.Appearance = Appearance54
        Me.ugCancellationGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugCancellationGrid.DisplayLayout.InterBandSpacing = 10
        Me.ugCancellationGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugCancellationGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Appearance55.BackColor = System.Drawing.Color.Transparent
        Me.ugCancellationGrid.DisplayLayout.Override.CardAreaAppearance = Appearance55
        Appearance56.TextHAlignAsString = "Center"
        Appearance56.TextVAlignAsString = "Middle"
        Me.ugCancellationGrid.DisplayLayout.Override.CellAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance57.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance57.ForeColor = System.Drawing.Color.Black
        Appearance57.TextHAlignAsString = "Center"
        Appearance57.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugCancellationGrid.DisplayLayout.Override.HeaderAppearance = Appearance57
        Appearance58.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCancellationGrid.DisplayLayout.Override.RowAppearance = Appearance58
        Appearance59.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance59.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ugCancellationGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance59
        Me.ugCancellationGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCancellationGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugCancellationGrid.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugCancellationGrid.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance60.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance60.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance60.ForeColor = System.Drawing.Color.Black
        Me.ugCancellationGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance60
        Me.ugCancellationGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugCancellationGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCancellationGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCancellationGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCancellationGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugCancellationGrid.Location = New System.Drawing.Point(0, 0)
        Me.ugCancellationGrid.Name = "ugCancellationGrid"
        Me.ugCancellationGrid.Size = New System.Drawing.Size(904, 280)
        Me.ugCancellationGrid.TabIndex = 6
        '
        'UltraDataSource16
        '
        Me.UltraDataSource16.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource16.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.txtCurrencyId)
        Me.UltraTabPageControl1.Controls.Add(Me.ugMstrTab)
        Me.UltraTabPageControl1.Controls.Add(Me.fraNewPeriod)
        Me.UltraTabPageControl1.Controls.Add(Me.cmdAccomodation)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(938, 466)
        '
        'txtCurrencyId
        '
        Me.txtCurrencyId.Location = New System.Drawing.Point(720, 140)
        Me.txtCurrencyId.Name = "txtCurrencyId"
        Me.txtCurrencyId.Size = New System.Drawing.Size(95, 20)
        Me.txtCurrencyId.TabIndex = 23
        Me.txtCurrencyId.Visible = False
        '
        'ugMstrTab
        '
        Me.ugMstrTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugMstrTab.BackColorInternal = System.Drawing.Color.Transparent
        Me.ugMstrTab.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.ugMstrTab.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl3)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl4)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl5)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl9)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl10)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl11)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl6)
        Me.ugMstrTab.Controls.Add(Me.UltraTabPageControl7)
        Me.ugMstrTab.Location = New System.Drawing.Point(19, 149)
        Me.ugMstrTab.Name = "ugMstrTab"
        Me.ugMstrTab.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.ugMstrTab.Size = New System.Drawing.Size(907, 305)
        Me.ugMstrTab.TabIndex = 22
        UltraTab1.TabPage = Me.UltraTabPageControl3
        UltraTab1.Text = "&Room Rate"
        UltraTab2.TabPage = Me.UltraTabPageControl4
        UltraTab2.Text = "C&hild Rate"
        UltraTab3.TabPage = Me.UltraTabPageControl5
        UltraTab3.Text = "Tour &Leader Rate"
        UltraTab4.TabPage = Me.UltraTabPageControl9
        UltraTab4.Text = "&Transfer Details"
        UltraTab5.TabPage = Me.UltraTabPageControl10
        UltraTab5.Text = "&Supplement Details"
        UltraTab6.TabPage = Me.UltraTabPageControl11
        UltraTab6.Text = "&Facility Details"
        UltraTab7.TabPage = Me.UltraTabPageControl6
        UltraTab7.Text = "&Notes"
        UltraTab8.TabPage = Me.UltraTabPageControl7
        UltraTab8.Text = "Cancellation Polic&y"
        Me.ugMstrTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8})
        Me.ugMstrTab.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(903, 279)
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(188, 30)
        '
        'fraNewPeriod
        '
        Me.fraNewPeriod.BackColor = System.Drawing.Color.Transparent
        Me.fraNewPeriod.Controls.Add(Me.dtpRevisedDate)
        Me.fraNewPeriod.Controls.Add(Me.Label1)
        Me.fraNewPeriod.Controls.Add(Me.dtpTariffDate)
        Me.fraNewPeriod.Controls.Add(Me.lblTariffIssueDate)
        Me.fraNewPeriod.Controls.Add(Me.cboCrrency)
        Me.fraNewPeriod.Controls.Add(Me.txtDesc)
        Me.fraNewPeriod.Controls.Add(Me.lblCurrency)
        Me.fraNewPeriod.Controls.Add(Me.cboResort)
        Me.fraNewPeriod.Controls.Add(Me.lbTo)
        Me.fraNewPeriod.Controls.Add(Me.lblToDate)
        Me.fraNewPeriod.Controls.Add(Me.lblFromDate)
        Me.fraNewPeriod.Controls.Add(Me.lblrateperiod)
        Me.fraNewPeriod.Controls.Add(Me.txtResort)
        Me.fraNewPeriod.Controls.Add(Me.dtpToDt)
        Me.fraNewPeriod.Controls.Add(Me.dtpFrmDt)
        Me.fraNewPeriod.Controls.Add(Me.txtInfentRate)
        Me.fraNewPeriod.Controls.Add(Me.cmdPeriod)
        Me.fraNewPeriod.Controls.Add(Me.cbomarket)
        Me.fraNewPeriod.Controls.Add(Me.txtRateCode)
        Me.fraNewPeriod.Controls.Add(Me.lblTo)
        Me.fraNewPeriod.Controls.Add(Me.lblRtDesc)
        Me.fraNewPeriod.Controls.Add(Me.lblMarket)
        Me.fraNewPeriod.Controls.Add(Me.lblRtCode)
        Me.fraNewPeriod.Controls.Add(Me.lblresort)
        Me.fraNewPeriod.Controls.Add(Me.lblinfent)
        Me.fraNewPeriod.Controls.Add(Me.lblFrom)
        Me.fraNewPeriod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNewPeriod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNewPeriod.Location = New System.Drawing.Point(19, 6)
        Me.fraNewPeriod.Name = "fraNewPeriod"
        Me.fraNewPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNewPeriod.Size = New System.Drawing.Size(901, 128)
        Me.fraNewPeriod.TabIndex = 0
        Me.fraNewPeriod.TabStop = False
        '
        'dtpRevisedDate
        '
        Me.dtpRevisedDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRevisedDate.Location = New System.Drawing.Point(392, 75)
        Me.dtpRevisedDate.Name = "dtpRevisedDate"
        Me.dtpRevisedDate.ShowCheckBox = True
        Me.dtpRevisedDate.Size = New System.Drawing.Size(184, 20)
        Me.dtpRevisedDate.TabIndex = 20
        Me.dtpRevisedDate.Value = New Date(2010, 3, 24, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(316, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Revised Date :"
        '
        'dtpTariffDate
        '
        Me.dtpTariffDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTariffDate.Location = New System.Drawing.Point(100, 75)
        Me.dtpTariffDate.Name = "dtpTariffDate"
        Me.dtpTariffDate.ShowCheckBox = True
        Me.dtpTariffDate.Size = New System.Drawing.Size(208, 20)
        Me.dtpTariffDate.TabIndex = 18
        Me.dtpTariffDate.Value = New Date(2010, 3, 24, 0, 0, 0, 0)
        '
        'lblTariffIssueDate
        '
        Me.lblTariffIssueDate.AutoSize = True
        Me.lblTariffIssueDate.BackColor = System.Drawing.Color.Transparent
        Me.lblTariffIssueDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTariffIssueDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTariffIssueDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTariffIssueDate.Location = New System.Drawing.Point(5, 78)
        Me.lblTariffIssueDate.Name = "lblTariffIssueDate"
        Me.lblTariffIssueDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTariffIssueDate.Size = New System.Drawing.Size(93, 14)
        Me.lblTariffIssueDate.TabIndex = 17
        Me.lblTariffIssueDate.Text = "Tariff Issue Date :"
        '
        'cboCrrency
        '
        Me.cboCrrency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCrrency.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCrrency.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboCrrency.FormattingEnabled = True
        Me.cboCrrency.Location = New System.Drawing.Point(796, 45)
        Me.cboCrrency.Name = "cboCrrency"
        Me.cboCrrency.Size = New System.Drawing.Size(94, 22)
        Me.cboCrrency.TabIndex = 16
        '
        'txtDesc
        '
        Me.txtDesc.AcceptsReturn = True
        Me.txtDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesc.Location = New System.Drawing.Point(392, 45)
        Me.txtDesc.MaxLength = 100
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesc.Size = New System.Drawing.Size(184, 20)
        Me.txtDesc.TabIndex = 12
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.BackColor = System.Drawing.Color.Transparent
        Me.lblCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrency.Location = New System.Drawing.Point(738, 48)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrency.Size = New System.Drawing.Size(58, 14)
        Me.lblCurrency.TabIndex = 15
        Me.lblCurrency.Text = "C&urrency :"
        '
        'cboResort
        '
        Me.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboResort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboResort.FormattingEnabled = True
        Me.cboResort.Location = New System.Drawing.Point(100, 13)
        Me.cboResort.Name = "cboResort"
        Me.cboResort.Size = New System.Drawing.Size(208, 22)
        Me.cboResort.TabIndex = 2
        '
        'lbTo
        '
        Me.lbTo.AutoSize = True
        Me.lbTo.Location = New System.Drawing.Point(505, 110)
        Me.lbTo.Name = "lbTo"
        Me.lbTo.Size = New System.Drawing.Size(19, 14)
        Me.lbTo.TabIndex = 41
        Me.lbTo.Text = "To"
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Location = New System.Drawing.Point(529, 110)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(61, 14)
        Me.lblToDate.TabIndex = 40
        Me.lblToDate.Text = "01/01/2001"
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Location = New System.Drawing.Point(443, 110)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(61, 14)
        Me.lblFromDate.TabIndex = 39
        Me.lblFromDate.Text = "01/01/2001"
        '
        'lblrateperiod
        '
        Me.lblrateperiod.AutoSize = True
        Me.lblrateperiod.Location = New System.Drawing.Point(353, 110)
        Me.lblrateperiod.Name = "lblrateperiod"
        Me.lblrateperiod.Size = New System.Drawing.Size(89, 14)
        Me.lblrateperiod.TabIndex = 18
        Me.lblrateperiod.Text = "Rate Period From"
        '
        'txtResort
        '
        Me.txtResort.AcceptsReturn = True
        Me.txtResort.BackColor = System.Drawing.SystemColors.Window
        Me.txtResort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResort.Location = New System.Drawing.Point(100, 15)
        Me.txtResort.MaxLength = 50
        Me.txtResort.Name = "txtResort"
        Me.txtResort.ReadOnly = True
        Me.txtResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResort.Size = New System.Drawing.Size(208, 20)
        Me.txtResort.TabIndex = 2
        Me.txtResort.Visible = False
        '
        'dtpToDt
        '
        Me.dtpToDt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpToDt.Location = New System.Drawing.Point(796, 14)
        Me.dtpToDt.Name = "dtpToDt"
        Me.dtpToDt.Size = New System.Drawing.Size(94, 20)
        Me.dtpToDt.TabIndex = 8
        Me.dtpToDt.Value = New Date(2001, 5, 6, 17, 9, 0, 0)
        '
        'dtpFrmDt
        '
        Me.dtpFrmDt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrmDt.Location = New System.Drawing.Point(647, 14)
        Me.dtpFrmDt.Name = "dtpFrmDt"
        Me.dtpFrmDt.Size = New System.Drawing.Size(88, 20)
        Me.dtpFrmDt.TabIndex = 6
        Me.dtpFrmDt.Value = New Date(2001, 4, 6, 17, 5, 0, 0)
        '
        'txtInfentRate
        '
        Me.txtInfentRate.AcceptsReturn = True
        Me.txtInfentRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtInfentRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInfentRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInfentRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfentRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInfentRate.Location = New System.Drawing.Point(647, 45)
        Me.txtInfentRate.MaxLength = 10
        Me.txtInfentRate.Name = "txtInfentRate"
        Me.txtInfentRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInfentRate.Size = New System.Drawing.Size(88, 20)
        Me.txtInfentRate.TabIndex = 14
        Me.txtInfentRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPeriod
        '
        Me.cmdPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPeriod.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPeriod.Location = New System.Drawing.Point(744, 83)
        Me.cmdPeriod.Name = "cmdPeriod"
        Me.cmdPeriod.Size = New System.Drawing.Size(146, 30)
        Me.cmdPeriod.TabIndex = 21
        Me.cmdPeriod.Text = "&Accommodation"
        Me.cmdPeriod.UseVisualStyleBackColor = True
        '
        'cbomarket
        '
        Me.cbomarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbomarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbomarket.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbomarket.FormattingEnabled = True
        Me.cbomarket.Location = New System.Drawing.Point(392, 12)
        Me.cbomarket.Name = "cbomarket"
        Me.cbomarket.Size = New System.Drawing.Size(184, 22)
        Me.cbomarket.TabIndex = 4
        '
        'txtRateCode
        '
        Me.txtRateCode.AcceptsReturn = True
        Me.txtRateCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRateCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateCode.Location = New System.Drawing.Point(100, 45)
        Me.txtRateCode.MaxLength = 50
        Me.txtRateCode.Name = "txtRateCode"
        Me.txtRateCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateCode.Size = New System.Drawing.Size(208, 20)
        Me.txtRateCode.TabIndex = 10
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(738, 18)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(58, 14)
        Me.lblTo.TabIndex = 7
        Me.lblTo.Text = "Period To :"
        '
        'lblRtDesc
        '
        Me.lblRtDesc.AutoSize = True
        Me.lblRtDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblRtDesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRtDesc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRtDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRtDesc.Location = New System.Drawing.Point(316, 49)
        Me.lblRtDesc.Name = "lblRtDesc"
        Me.lblRtDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRtDesc.Size = New System.Drawing.Size(67, 14)
        Me.lblRtDesc.TabIndex = 11
        Me.lblRtDesc.Text = "&Description :"
        '
        'lblMarket
        '
        Me.lblMarket.AutoSize = True
        Me.lblMarket.BackColor = System.Drawing.Color.Transparent
        Me.lblMarket.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarket.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarket.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarket.Location = New System.Drawing.Point(316, 16)
        Me.lblMarket.Name = "lblMarket"
        Me.lblMarket.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarket.Size = New System.Drawing.Size(45, 14)
        Me.lblMarket.TabIndex = 3
        Me.lblMarket.Text = "&Market :"
        '
        'lblRtCode
        '
        Me.lblRtCode.AutoSize = True
        Me.lblRtCode.BackColor = System.Drawing.Color.Transparent
        Me.lblRtCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRtCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRtCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRtCode.Location = New System.Drawing.Point(6, 48)
        Me.lblRtCode.Name = "lblRtCode"
        Me.lblRtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRtCode.Size = New System.Drawing.Size(63, 14)
        Me.lblRtCode.TabIndex = 9
        Me.lblRtCode.Text = "Rate Code :"
        '
        'lblresort
        '
        Me.lblresort.AutoSize = True
        Me.lblresort.BackColor = System.Drawing.Color.Transparent
        Me.lblresort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblresort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresort.Location = New System.Drawing.Point(6, 15)
        Me.lblresort.Name = "lblresort"
        Me.lblresort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblresort.Size = New System.Drawing.Size(45, 14)
        Me.lblresort.TabIndex = 1
        Me.lblresort.Text = "R&esort :"
        '
        'lblinfent
        '
        Me.lblinfent.AutoSize = True
        Me.lblinfent.BackColor = System.Drawing.Color.Transparent
        Me.lblinfent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblinfent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblinfent.Location = New System.Drawing.Point(581, 49)
        Me.lblinfent.Name = "lblinfent"
        Me.lblinfent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblinfent.Size = New System.Drawing.Size(65, 14)
        Me.lblinfent.TabIndex = 13
        Me.lblinfent.Text = "&Infant Rate :"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(581, 17)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(70, 14)
        Me.lblFrom.TabIndex = 5
        Me.lblFrom.Text = "Period From :"
        '
        'cmdAccomodation
        '
        Me.cmdAccomodation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccomodation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAccomodation.Location = New System.Drawing.Point(834, 138)
        Me.cmdAccomodation.Name = "cmdAccomodation"
        Me.cmdAccomodation.Size = New System.Drawing.Size(42, 23)
        Me.cmdAccomodation.TabIndex = 9
        Me.cmdAccomodation.Text = "Edit Accommodation"
        Me.cmdAccomodation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAccomodation.UseVisualStyleBackColor = True
        Me.cmdAccomodation.Visible = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.lvwTOperator)
        Me.UltraTabPageControl2.Controls.Add(Me.ugTourOprator)
        Me.UltraTabPageControl2.Controls.Add(Me.frato)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(938, 466)
        '
        'lvwTOperator
        '
        Me.lvwTOperator.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwTOperator.FullRowSelect = True
        Me.lvwTOperator.GridLines = True
        Me.lvwTOperator.Location = New System.Drawing.Point(722, 93)
        Me.lvwTOperator.MultiSelect = False
        Me.lvwTOperator.Name = "lvwTOperator"
        Me.lvwTOperator.Size = New System.Drawing.Size(205, 363)
        Me.lvwTOperator.TabIndex = 37
        Me.lvwTOperator.UseCompatibleStateImageBehavior = False
        Me.lvwTOperator.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Tour Operators"
        Me.ColumnHeader1.Width = 201
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "id"
        Me.ColumnHeader2.Width = 0
        '
        'ugTourOprator
        '
        Me.ugTourOprator.DataSource = Me.UltraDataSource14
        Appearance61.BackColor = System.Drawing.Color.White
        Appearance61.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance61.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.ugTourOprator.DisplayLayout.Appearance = Appearance61
        Me.ugTourOprator.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourOprator.DisplayLayout.InterBandSpacing = 10
        Me.ugTourOprator.DisplayLayout.MaxColScrollRegions = 1
        Me.ugTourOprator.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTourOprator.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugTourOprator.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugTourOprator.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourOprator.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOprator.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance62.BackColor = System.Drawing.Color.Transparent
        Me.ugTourOprator.DisplayLayout.Override.CardAreaAppearance = Appearance62
        Me.ugTourOprator.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugTourOprator.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugTourOprator.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance63.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance63.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance63.ForeColor = System.Drawing.Color.Black
        Appearance63.TextHAlignAsString = "Left"
        Appearance63.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugTourOprator.DisplayLayout.Override.HeaderAppearance = Appearance63
        Me.ugTourOprator.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance64.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugTourOprator.DisplayLayout.Override.RowAlternateAppearance = Appearance64
        Appearance65.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance65.FontData.SizeInPoints = 8.0!
        Me.ugTourOprator.DisplayLayout.Override.RowAppearance = Appearance65
        Appearance66.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance66.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance66.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.ugTourOprator.DisplayLayout.Override.RowSelectorAppearance = Appearance66
        Me.ugTourOprator.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOprator.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTourOprator.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugTourOprator.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugTourOprator.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance67.BackColor = System.Drawing.SystemColors.Highlight
        Appearance67.BackColor2 = System.Drawing.Color.White
        Appearance67.FontData.BoldAsString = "True"
        Appearance67.ForeColor = System.Drawing.Color.White
        Me.ugTourOprator.DisplayLayout.Override.SelectedRowAppearance = Appearance67
        Me.ugTourOprator.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTourOprator.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourOprator.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugTourOprator.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourOprator.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTourOprator.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugTourOprator.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTourOprator.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTourOprator.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTourOprator.Location = New System.Drawing.Point(15, 93)
        Me.ugTourOprator.Name = "ugTourOprator"
        Me.ugTourOprator.Size = New System.Drawing.Size(701, 363)
        Me.ugTourOprator.TabIndex = 2
        '
        'UltraDataSource14
        '
        Me.UltraDataSource14.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource14.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource14.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        '
        'frato
        '
        Me.frato.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frato.BackColor = System.Drawing.Color.Transparent
        Me.frato.Controls.Add(Me.PanelRadioBTN3)
        Me.frato.Controls.Add(Me.cboToResort)
        Me.frato.Controls.Add(Me.Panel2)
        Me.frato.Controls.Add(Me.Panel1)
        Me.frato.Controls.Add(Me.cmdToOk)
        Me.frato.Controls.Add(Me.Label6)
        Me.frato.Controls.Add(Me.Label7)
        Me.frato.Controls.Add(Me.lblToRes)
        Me.frato.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frato.Location = New System.Drawing.Point(11, 11)
        Me.frato.Name = "frato"
        Me.frato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frato.Size = New System.Drawing.Size(916, 75)
        Me.frato.TabIndex = 0
        Me.frato.TabStop = False
        '
        'PanelRadioBTN3
        '
        Me.PanelRadioBTN3.Controls.Add(Me.optSeperate)
        Me.PanelRadioBTN3.Controls.Add(Me.optSame)
        Me.PanelRadioBTN3.Location = New System.Drawing.Point(601, 16)
        Me.PanelRadioBTN3.Name = "PanelRadioBTN3"
        Me.PanelRadioBTN3.Size = New System.Drawing.Size(199, 53)
        Me.PanelRadioBTN3.TabIndex = 5
        '
        'optSeperate
        '
        Me.optSeperate.AutoSize = True
        Me.optSeperate.BackColor = System.Drawing.Color.Transparent
        Me.optSeperate.Location = New System.Drawing.Point(6, 26)
        Me.optSeperate.Name = "optSeperate"
        Me.optSeperate.Size = New System.Drawing.Size(184, 18)
        Me.optSeperate.TabIndex = 37
        Me.optSeperate.Text = "Seperate &Markup for Each Period"
        Me.optSeperate.UseVisualStyleBackColor = False
        '
        'optSame
        '
        Me.optSame.AutoSize = True
        Me.optSame.BackColor = System.Drawing.Color.Transparent
        Me.optSame.Checked = True
        Me.optSame.Location = New System.Drawing.Point(6, 5)
        Me.optSame.Name = "optSame"
        Me.optSame.Size = New System.Drawing.Size(188, 18)
        Me.optSame.TabIndex = 36
        Me.optSame.TabStop = True
        Me.optSame.Text = "&Same Markup for the Entire Period"
        Me.optSame.UseVisualStyleBackColor = False
        '
        'cboToResort
        '
        Me.cboToResort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboToResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboToResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboToResort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboToResort.FormattingEnabled = True
        Me.cboToResort.Location = New System.Drawing.Point(45, 30)
        Me.cboToResort.Name = "cboToResort"
        Me.cboToResort.Size = New System.Drawing.Size(341, 22)
        Me.cboToResort.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.optPercent)
        Me.Panel2.Controls.Add(Me.optValue)
        Me.Panel2.Location = New System.Drawing.Point(402, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(97, 48)
        Me.Panel2.TabIndex = 3
        '
        'optPercent
        '
        Me.optPercent.AutoSize = True
        Me.optPercent.BackColor = System.Drawing.Color.Transparent
        Me.optPercent.Location = New System.Drawing.Point(11, 5)
        Me.optPercent.Name = "optPercent"
        Me.optPercent.Size = New System.Drawing.Size(62, 18)
        Me.optPercent.TabIndex = 35
        Me.optPercent.TabStop = True
        Me.optPercent.Text = "&Percent"
        Me.optPercent.UseVisualStyleBackColor = False
        '
        'optValue
        '
        Me.optValue.BackColor = System.Drawing.Color.Transparent
        Me.optValue.Checked = True
        Me.optValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.optValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optValue.Location = New System.Drawing.Point(11, 23)
        Me.optValue.Name = "optValue"
        Me.optValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optValue.Size = New System.Drawing.Size(72, 22)
        Me.optValue.TabIndex = 1
        Me.optValue.TabStop = True
        Me.optValue.Tag = ""
        Me.optValue.Text = "Valu&e"
        Me.optValue.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.opRound)
        Me.Panel1.Controls.Add(Me.optNoround)
        Me.Panel1.Location = New System.Drawing.Point(502, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(93, 48)
        Me.Panel1.TabIndex = 4
        '
        'opRound
        '
        Me.opRound.BackColor = System.Drawing.Color.Transparent
        Me.opRound.Cursor = System.Windows.Forms.Cursors.Default
        Me.opRound.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRound.ImageKey = "(none)"
        Me.opRound.Location = New System.Drawing.Point(7, 2)
        Me.opRound.Name = "opRound"
        Me.opRound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opRound.Size = New System.Drawing.Size(72, 24)
        Me.opRound.TabIndex = 5
        Me.opRound.Tag = ""
        Me.opRound.Text = "Roun&d"
        Me.opRound.UseVisualStyleBackColor = False
        '
        'optNoround
        '
        Me.optNoround.BackColor = System.Drawing.Color.Transparent
        Me.optNoround.Checked = True
        Me.optNoround.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNoround.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNoround.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoround.ImageKey = "(none)"
        Me.optNoround.Location = New System.Drawing.Point(7, 23)
        Me.optNoround.Name = "optNoround"
        Me.optNoround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNoround.Size = New System.Drawing.Size(83, 22)
        Me.optNoround.TabIndex = 4
        Me.optNoround.TabStop = True
        Me.optNoround.Tag = ""
        Me.optNoround.Text = "No Ro&und"
        Me.optNoround.UseVisualStyleBackColor = False
        '
        'cmdToOk
        '
        Me.cmdToOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdToOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdToOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdToOk.Location = New System.Drawing.Point(817, 24)
        Me.cmdToOk.Name = "cmdToOk"
        Me.cmdToOk.Size = New System.Drawing.Size(80, 30)
        Me.cmdToOk.TabIndex = 6
        Me.cmdToOk.Text = "&Add Markup"
        Me.cmdToOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdToOk.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(390, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(22, 14)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "     "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(390, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(16, 14)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "   "
        '
        'lblToRes
        '
        Me.lblToRes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblToRes.AutoSize = True
        Me.lblToRes.BackColor = System.Drawing.Color.Transparent
        Me.lblToRes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblToRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToRes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblToRes.Location = New System.Drawing.Point(4, 34)
        Me.lblToRes.Name = "lblToRes"
        Me.lblToRes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblToRes.Size = New System.Drawing.Size(45, 14)
        Me.lblToRes.TabIndex = 32
        Me.lblToRes.Text = "Resort :"
        '
        'UltraDataSource17
        '
        Me.UltraDataSource17.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource17.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'cboCancel
        '
        Me.cboCancel.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCancel.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboCancel.FormattingEnabled = True
        Me.cboCancel.Items.AddRange(New Object() {"Room Nights Charges", "Invoice Amount in  Percentage", "Room Night Charges in  Percentage", "Detailed Cancellation Policy "})
        Me.cboCancel.Location = New System.Drawing.Point(553, 548)
        Me.cboCancel.Name = "cboCancel"
        Me.cboCancel.Size = New System.Drawing.Size(103, 22)
        Me.cboCancel.TabIndex = 7
        Me.cboCancel.Visible = False
        '
        'lblCancelPolicy
        '
        Me.lblCancelPolicy.AutoSize = True
        Me.lblCancelPolicy.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblCancelPolicy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCancelPolicy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelPolicy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCancelPolicy.Location = New System.Drawing.Point(449, 551)
        Me.lblCancelPolicy.Name = "lblCancelPolicy"
        Me.lblCancelPolicy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCancelPolicy.Size = New System.Drawing.Size(98, 14)
        Me.lblCancelPolicy.TabIndex = 42
        Me.lblCancelPolicy.Text = "Cancellation Type :"
        Me.lblCancelPolicy.Visible = False
        '
        'UltraDataSource15
        '
        Me.UltraDataSource15.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource15.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource13
        '
        Me.UltraDataSource13.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource13.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource6
        '
        Me.UltraDataSource6.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource6.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'chkVerified
        '
        Me.chkVerified.BackColor = System.Drawing.Color.Transparent
        Me.chkVerified.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVerified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVerified.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVerified.Location = New System.Drawing.Point(683, 525)
        Me.chkVerified.Name = "chkVerified"
        Me.chkVerified.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVerified.Size = New System.Drawing.Size(70, 29)
        Me.chkVerified.TabIndex = 7
        Me.chkVerified.Text = "&Verified"
        Me.chkVerified.UseVisualStyleBackColor = False
        '
        'UltraDataSource4
        '
        Me.UltraDataSource4.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource4.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource4.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'sstRorTo
        '
        Me.sstRorTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sstRorTo.BackColorInternal = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.sstRorTo.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.sstRorTo.Controls.Add(Me.UltraTabPageControl1)
        Me.sstRorTo.Controls.Add(Me.UltraTabPageControl2)
        Me.sstRorTo.Location = New System.Drawing.Point(16, 13)
        Me.sstRorTo.Name = "sstRorTo"
        Me.sstRorTo.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.sstRorTo.Size = New System.Drawing.Size(942, 492)
        Me.sstRorTo.TabIndex = 0
        UltraTab9.Key = "0"
        UltraTab9.TabPage = Me.UltraTabPageControl1
        UltraTab9.Text = "Buying Rate"
        UltraTab10.Key = "1"
        UltraTab10.TabPage = Me.UltraTabPageControl2
        UltraTab10.Text = "Selling Rate"
        Me.sstRorTo.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab9, UltraTab10})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(938, 466)
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = CType(resources.GetObject("cmdOk.Image"), System.Drawing.Image)
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(765, 518)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(95, 40)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = CType(resources.GetObject("CmdClose.Image"), System.Drawing.Image)
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(863, 518)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(95, 40)
        Me.CmdClose.TabIndex = 9
        Me.CmdClose.Text = "       &Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource7
        '
        Me.UltraDataSource7.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource7.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource8
        '
        Me.UltraDataSource8.Band.Columns.AddRange(New Object() {UltraDataColumn1})
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 571)
        Me.stsBar.Name = "stsBar"
        Appearance68.FontData.BoldAsString = "True"
        Appearance68.FontData.Name = "Tahoma"
        Appearance68.ForeColor = System.Drawing.Color.Gray
        Me.stsBar.PanelAppearance = Appearance68
        Appearance69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        UltraStatusPanel3.Appearance = Appearance69
        UltraStatusPanel3.Width = 250
        Appearance70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        UltraStatusPanel1.Appearance = Appearance70
        UltraStatusPanel1.MarqueeInfo.Delay = 40
        UltraStatusPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        UltraStatusPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.ScrollByAnimationTimer
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Marquee
        UltraStatusPanel2.Width = 250
        Me.stsBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel3, UltraStatusPanel1, UltraStatusPanel2})
        Me.stsBar.Size = New System.Drawing.Size(973, 24)
        Me.stsBar.TabIndex = 25
        Me.stsBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.stsBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'lblBlockedCells
        '
        Me.lblBlockedCells.AutoSize = True
        Me.lblBlockedCells.Location = New System.Drawing.Point(58, 511)
        Me.lblBlockedCells.Name = "lblBlockedCells"
        Me.lblBlockedCells.Size = New System.Drawing.Size(71, 14)
        Me.lblBlockedCells.TabIndex = 26
        Me.lblBlockedCells.Text = "Blocked Cells"
        '
        'PictureBoxColor
        '
        Me.PictureBoxColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.PictureBoxColor.Location = New System.Drawing.Point(17, 509)
        Me.PictureBoxColor.Name = "PictureBoxColor"
        Me.PictureBoxColor.Size = New System.Drawing.Size(36, 18)
        Me.PictureBoxColor.TabIndex = 27
        Me.PictureBoxColor.TabStop = False
        '
        'lblResortCurrency
        '
        Me.lblResortCurrency.AutoSize = True
        Me.lblResortCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResortCurrency.ForeColor = System.Drawing.Color.Navy
        Me.lblResortCurrency.Location = New System.Drawing.Point(14, 533)
        Me.lblResortCurrency.Name = "lblResortCurrency"
        Me.lblResortCurrency.Size = New System.Drawing.Size(101, 14)
        Me.lblResortCurrency.TabIndex = 43
        Me.lblResortCurrency.Text = "ResortCurrency :"
        '
        'lblTOCurrency
        '
        Me.lblTOCurrency.AutoSize = True
        Me.lblTOCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOCurrency.ForeColor = System.Drawing.Color.Navy
        Me.lblTOCurrency.Location = New System.Drawing.Point(14, 554)
        Me.lblTOCurrency.Name = "lblTOCurrency"
        Me.lblTOCurrency.Size = New System.Drawing.Size(85, 14)
        Me.lblTOCurrency.TabIndex = 44
        Me.lblTOCurrency.Text = "T/O Currency :"
        Me.lblTOCurrency.Visible = False
        '
        'lblResortCurrencyValue
        '
        Me.lblResortCurrencyValue.AutoSize = True
        Me.lblResortCurrencyValue.ForeColor = System.Drawing.Color.Red
        Me.lblResortCurrencyValue.Location = New System.Drawing.Point(118, 533)
        Me.lblResortCurrencyValue.Name = "lblResortCurrencyValue"
        Me.lblResortCurrencyValue.Size = New System.Drawing.Size(0, 14)
        Me.lblResortCurrencyValue.TabIndex = 45
        '
        'lblTOCurrencyValue
        '
        Me.lblTOCurrencyValue.AutoSize = True
        Me.lblTOCurrencyValue.ForeColor = System.Drawing.Color.Red
        Me.lblTOCurrencyValue.Location = New System.Drawing.Point(99, 554)
        Me.lblTOCurrencyValue.Name = "lblTOCurrencyValue"
        Me.lblTOCurrencyValue.Size = New System.Drawing.Size(39, 14)
        Me.lblTOCurrencyValue.TabIndex = 46
        Me.lblTOCurrencyValue.Text = "Label1"
        Me.lblTOCurrencyValue.Visible = False
        '
        'frmRates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(973, 595)
        Me.Controls.Add(Me.lblResortCurrencyValue)
        Me.Controls.Add(Me.lblTOCurrencyValue)
        Me.Controls.Add(Me.lblTOCurrency)
        Me.Controls.Add(Me.lblResortCurrency)
        Me.Controls.Add(Me.PictureBoxColor)
        Me.Controls.Add(Me.lblBlockedCells)
        Me.Controls.Add(Me.stsBar)
        Me.Controls.Add(Me.cboCancel)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.lblCancelPolicy)
        Me.Controls.Add(Me.chkVerified)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.sstRorTo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmRates"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Special Rate Details"
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.ugRoomRateMstr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.ugChildRateMstr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.ugTourLeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.ugTransferDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.ugSuppleDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        CType(Me.ugFacilityDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl6.PerformLayout()
        Me.UltraTabPageControl7.ResumeLayout(False)
        CType(Me.ugCancellationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.ugMstrTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugMstrTab.ResumeLayout(False)
        Me.fraNewPeriod.ResumeLayout(False)
        Me.fraNewPeriod.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.ugTourOprator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frato.ResumeLayout(False)
        Me.frato.PerformLayout()
        Me.PanelRadioBTN3.ResumeLayout(False)
        Me.PanelRadioBTN3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraDataSource17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sstRorTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sstRorTo.ResumeLayout(False)
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
