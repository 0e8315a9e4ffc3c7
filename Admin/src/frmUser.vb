Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "New", "", "", "", ""}, -1)
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUser))
        Dim UltraDataColumn57 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim UltraDataColumn58 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 1")
        Dim UltraGridBand53 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn1", 0)
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn2", 1)
        Dim UltraGridColumn81 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn3", 2)
        Dim UltraGridColumn82 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn4", 3)
        Dim UltraGridColumn83 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn5", 4)
        Dim UltraGridBand54 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn84 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn85 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn86 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn1", 0)
        Dim UltraGridBand55 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn91 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn92 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn93 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn1", 0)
        Dim UltraGridColumn94 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn2", 1)
        Dim UltraGridColumn95 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn3", 2)
        Dim UltraGridColumn96 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn4", 3)
        Dim UltraGridColumn97 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn5", 4)
        Dim UltraGridBand56 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn98 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn99 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn100 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn1", 0)
        Dim UltraGridBand57 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn101 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn102 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn103 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn1", 0)
        Dim UltraGridColumn104 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn2", 1)
        Dim UltraGridColumn105 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn3", 2)
        Dim UltraGridColumn106 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn4", 3)
        Dim UltraGridColumn107 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnboundColumn5", 4)
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UgResRights = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugResReport = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UgAcc = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugAccRep = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UgBud = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkToolsandDoc = New System.Windows.Forms.CheckBox
        Me.chkOccupancy = New System.Windows.Forms.CheckBox
        Me.chkChangeExRate = New System.Windows.Forms.CheckBox
        Me.ChkAccountsTrans = New System.Windows.Forms.CheckBox
        Me.chkWebSettings = New System.Windows.Forms.CheckBox
        Me.chkProcessDate = New System.Windows.Forms.CheckBox
        Me.chkAuditReports = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkEditRes = New System.Windows.Forms.CheckBox
        Me.chkResProfit = New System.Windows.Forms.CheckBox
        Me.chkChequePrinting = New System.Windows.Forms.CheckBox
        Me.chkBlockResort = New System.Windows.Forms.CheckBox
        Me.chkBlockRes = New System.Windows.Forms.CheckBox
        Me.chkCustStopSales = New System.Windows.Forms.CheckBox
        Me.chkSettings = New System.Windows.Forms.CheckBox
        Me.ChkShowAlert = New System.Windows.Forms.CheckBox
        Me.ChkStopSalesAmend = New System.Windows.Forms.CheckBox
        Me.Chkrateament = New System.Windows.Forms.CheckBox
        Me.chkToinvNo = New System.Windows.Forms.CheckBox
        Me.Chkrateverify = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabInterfaceRights1 = New System.Windows.Forms.TabControl
        Me._tabInterfaceRights_TabPage0 = New System.Windows.Forms.TabPage
        Me._tabInterfaceRights_TabPage5 = New System.Windows.Forms.TabPage
        Me._tabInterfaceRights_TabPage2 = New System.Windows.Forms.TabPage
        Me._tabInterfaceRights_TabPage1 = New System.Windows.Forms.TabPage
        Me._tabInterfaceRights_TabPage3 = New System.Windows.Forms.TabPage
        Me._tabInterfaceRights_TabPage4 = New System.Windows.Forms.TabPage
        Me.lvwAccountsReports = New System.Windows.Forms.ListView
        Me._lvwAccountsReports_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwAccountsReports_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me.lvwReservationReports = New System.Windows.Forms.ListView
        Me._lvwReservationReports_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservationReports_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
        Me._lvwReservation_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
        Me.lvwReservation = New System.Windows.Forms.ListView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tabInterfaceRights = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraRights = New System.Windows.Forms.GroupBox
        Me.chkFullReservationReports = New System.Windows.Forms.CheckBox
        Me.chkAccReports = New System.Windows.Forms.CheckBox
        Me.chkfullbudrights = New System.Windows.Forms.CheckBox
        Me.chkAccRights = New System.Windows.Forms.CheckBox
        Me.chkFullReservationRights = New System.Windows.Forms.CheckBox
        Me.fraUser = New System.Windows.Forms.GroupBox
        Me.txtConfirmPwd = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblconfirmPwd = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.chkDelete = New System.Windows.Forms.CheckBox
        Me.chkEdit = New System.Windows.Forms.CheckBox
        Me.chkNew = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtFname = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.lblDesignation = New System.Windows.Forms.Label
        Me.chkActiveUser = New System.Windows.Forms.CheckBox
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UgResRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.ugResReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UgAcc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.ugAccRep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UgBud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabInterfaceRights1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        CType(Me.tabInterfaceRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInterfaceRights.SuspendLayout()
        Me.fraRights.SuspendLayout()
        Me.fraUser.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UgResRights)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(612, 339)
        '
        'UgResRights
        '
        Me.UgResRights.DataSource = Me.UltraDataSource1
        appearance75.BackColor = System.Drawing.Color.White
        appearance75.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgResRights.DisplayLayout.Appearance = appearance75
        Me.UgResRights.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn77.Header.VisiblePosition = 0
        UltraGridColumn77.Width = 21
        UltraGridColumn78.Header.VisiblePosition = 1
        UltraGridColumn78.Width = 284
        UltraGridColumn79.DataType = GetType(Boolean)
        UltraGridColumn79.Header.Caption = "New "
        UltraGridColumn79.Header.VisiblePosition = 2
        UltraGridColumn79.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn79.Width = 75
        UltraGridColumn80.DataType = GetType(Boolean)
        UltraGridColumn80.Header.Caption = "Edit"
        UltraGridColumn80.Header.VisiblePosition = 3
        UltraGridColumn80.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn80.Width = 63
        UltraGridColumn81.DataType = GetType(Boolean)
        UltraGridColumn81.Header.Caption = "Update led"
        UltraGridColumn81.Header.VisiblePosition = 4
        UltraGridColumn81.Hidden = True
        UltraGridColumn82.DataType = GetType(Boolean)
        UltraGridColumn82.Header.Caption = "Delete"
        UltraGridColumn82.Header.VisiblePosition = 5
        UltraGridColumn82.Width = 83
        UltraGridColumn83.DataType = GetType(Boolean)
        UltraGridColumn83.Header.Caption = "Print"
        UltraGridColumn83.Header.VisiblePosition = 6
        UltraGridColumn83.Width = 67
        UltraGridBand53.Columns.AddRange(New Object() {UltraGridColumn77, UltraGridColumn78, UltraGridColumn79, UltraGridColumn80, UltraGridColumn81, UltraGridColumn82, UltraGridColumn83})
        Me.UgResRights.DisplayLayout.BandsSerializer.Add(UltraGridBand53)
        appearance76.BackColor = System.Drawing.Color.CornflowerBlue
        appearance76.ForeColor = System.Drawing.Color.White
        Me.UgResRights.DisplayLayout.GroupByBox.Appearance = appearance76
        appearance81.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgResRights.DisplayLayout.GroupByBox.PromptAppearance = appearance81
        Me.UgResRights.DisplayLayout.InterBandSpacing = 10
        Me.UgResRights.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.UgResRights.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgResRights.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance94.BackColor = System.Drawing.Color.Transparent
        Me.UgResRights.DisplayLayout.Override.CardAreaAppearance = appearance94
        appearance95.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance95.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance95.ForeColor = System.Drawing.Color.Black
        appearance95.TextHAlignAsString = "Left"
        appearance95.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgResRights.DisplayLayout.Override.HeaderAppearance = appearance95
        appearance68.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgResRights.DisplayLayout.Override.RowAlternateAppearance = appearance68
        appearance77.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgResRights.DisplayLayout.Override.RowAppearance = appearance77
        appearance78.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance78.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance78.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgResRights.DisplayLayout.Override.RowSelectorAppearance = appearance78
        Me.UgResRights.DisplayLayout.Override.RowSelectorWidth = 12
        appearance79.BackColor = System.Drawing.Color.RoyalBlue
        appearance79.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance79.FontData.BoldAsString = "True"
        appearance79.ForeColor = System.Drawing.Color.White
        Me.UgResRights.DisplayLayout.Override.SelectedRowAppearance = appearance79
        Me.UgResRights.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgResRights.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgResRights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UgResRights.Location = New System.Drawing.Point(2, 3)
        Me.UgResRights.Name = "UgResRights"
        Me.UgResRights.Size = New System.Drawing.Size(607, 332)
        Me.UgResRights.TabIndex = 12
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn57, UltraDataColumn58})
        Me.UltraDataSource1.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.ugResReport)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(612, 339)
        '
        'ugResReport
        '
        appearance82.BackColor = System.Drawing.Color.White
        appearance82.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance82.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugResReport.DisplayLayout.Appearance = appearance82
        Me.ugResReport.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn84.Header.VisiblePosition = 1
        UltraGridColumn84.Width = 294
        UltraGridColumn85.Header.VisiblePosition = 2
        UltraGridColumn85.Width = 278
        UltraGridColumn86.DataType = GetType(Boolean)
        UltraGridColumn86.Header.Caption = ""
        UltraGridColumn86.Header.VisiblePosition = 0
        UltraGridColumn86.MinWidth = 2
        UltraGridColumn86.Width = 4
        UltraGridBand54.Columns.AddRange(New Object() {UltraGridColumn84, UltraGridColumn85, UltraGridColumn86})
        Me.ugResReport.DisplayLayout.BandsSerializer.Add(UltraGridBand54)
        appearance83.BackColor = System.Drawing.Color.CornflowerBlue
        appearance83.ForeColor = System.Drawing.Color.White
        Me.ugResReport.DisplayLayout.GroupByBox.Appearance = appearance83
        appearance18.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugResReport.DisplayLayout.GroupByBox.PromptAppearance = appearance18
        Me.ugResReport.DisplayLayout.InterBandSpacing = 10
        Me.ugResReport.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugResReport.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResReport.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance19.BackColor = System.Drawing.Color.Transparent
        Me.ugResReport.DisplayLayout.Override.CardAreaAppearance = appearance19
        appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance24.ForeColor = System.Drawing.Color.Black
        appearance24.TextHAlignAsString = "Left"
        appearance24.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResReport.DisplayLayout.Override.HeaderAppearance = appearance24
        appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResReport.DisplayLayout.Override.RowAlternateAppearance = appearance20
        appearance25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResReport.DisplayLayout.Override.RowAppearance = appearance25
        appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance42.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResReport.DisplayLayout.Override.RowSelectorAppearance = appearance42
        Me.ugResReport.DisplayLayout.Override.RowSelectorWidth = 12
        appearance43.BackColor = System.Drawing.Color.RoyalBlue
        appearance43.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance43.FontData.BoldAsString = "True"
        appearance43.ForeColor = System.Drawing.Color.White
        Me.ugResReport.DisplayLayout.Override.SelectedRowAppearance = appearance43
        Me.ugResReport.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResReport.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResReport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugResReport.Location = New System.Drawing.Point(3, 3)
        Me.ugResReport.Name = "ugResReport"
        Me.ugResReport.Size = New System.Drawing.Size(607, 332)
        Me.ugResReport.TabIndex = 12
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UgAcc)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(612, 339)
        '
        'UgAcc
        '
        appearance44.BackColor = System.Drawing.Color.White
        appearance44.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgAcc.DisplayLayout.Appearance = appearance44
        Me.UgAcc.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn91.Header.VisiblePosition = 0
        UltraGridColumn91.Width = 115
        UltraGridColumn92.Header.VisiblePosition = 1
        UltraGridColumn92.Width = 196
        UltraGridColumn93.DataType = GetType(Boolean)
        UltraGridColumn93.Header.Caption = "New "
        UltraGridColumn93.Header.VisiblePosition = 2
        UltraGridColumn93.Width = 66
        UltraGridColumn94.DataType = GetType(Boolean)
        UltraGridColumn94.Header.Caption = "Edit"
        UltraGridColumn94.Header.VisiblePosition = 3
        UltraGridColumn94.Width = 59
        UltraGridColumn95.DataType = GetType(Boolean)
        UltraGridColumn95.Header.Caption = "Update led"
        UltraGridColumn95.Header.VisiblePosition = 4
        UltraGridColumn95.Hidden = True
        UltraGridColumn96.DataType = GetType(Boolean)
        UltraGridColumn96.Header.Caption = "Delete"
        UltraGridColumn96.Header.VisiblePosition = 5
        UltraGridColumn96.Width = 78
        UltraGridColumn97.DataType = GetType(Boolean)
        UltraGridColumn97.Header.Caption = "Print"
        UltraGridColumn97.Header.VisiblePosition = 6
        UltraGridColumn97.Width = 62
        UltraGridBand55.Columns.AddRange(New Object() {UltraGridColumn91, UltraGridColumn92, UltraGridColumn93, UltraGridColumn94, UltraGridColumn95, UltraGridColumn96, UltraGridColumn97})
        Me.UgAcc.DisplayLayout.BandsSerializer.Add(UltraGridBand55)
        appearance45.BackColor = System.Drawing.Color.CornflowerBlue
        appearance45.ForeColor = System.Drawing.Color.White
        Me.UgAcc.DisplayLayout.GroupByBox.Appearance = appearance45
        appearance46.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgAcc.DisplayLayout.GroupByBox.PromptAppearance = appearance46
        Me.UgAcc.DisplayLayout.InterBandSpacing = 10
        Me.UgAcc.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.UgAcc.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgAcc.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance47.BackColor = System.Drawing.Color.Transparent
        Me.UgAcc.DisplayLayout.Override.CardAreaAppearance = appearance47
        appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance48.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance48.ForeColor = System.Drawing.Color.Black
        appearance48.TextHAlignAsString = "Left"
        appearance48.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgAcc.DisplayLayout.Override.HeaderAppearance = appearance48
        appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgAcc.DisplayLayout.Override.RowAlternateAppearance = appearance49
        appearance50.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgAcc.DisplayLayout.Override.RowAppearance = appearance50
        appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgAcc.DisplayLayout.Override.RowSelectorAppearance = appearance1
        Me.UgAcc.DisplayLayout.Override.RowSelectorWidth = 12
        appearance2.BackColor = System.Drawing.Color.RoyalBlue
        appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance2.FontData.BoldAsString = "True"
        appearance2.ForeColor = System.Drawing.Color.White
        Me.UgAcc.DisplayLayout.Override.SelectedRowAppearance = appearance2
        Me.UgAcc.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgAcc.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgAcc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UgAcc.Location = New System.Drawing.Point(2, 3)
        Me.UgAcc.Name = "UgAcc"
        Me.UgAcc.Size = New System.Drawing.Size(607, 332)
        Me.UgAcc.TabIndex = 12
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ugAccRep)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(612, 339)
        '
        'ugAccRep
        '
        appearance3.BackColor = System.Drawing.Color.White
        appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugAccRep.DisplayLayout.Appearance = appearance3
        Me.ugAccRep.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn98.Header.VisiblePosition = 1
        UltraGridColumn98.Width = 292
        UltraGridColumn99.Header.VisiblePosition = 2
        UltraGridColumn99.Width = 281
        UltraGridColumn100.DataType = GetType(Boolean)
        UltraGridColumn100.Header.Caption = ""
        UltraGridColumn100.Header.VisiblePosition = 0
        UltraGridColumn100.MinWidth = 2
        UltraGridColumn100.Width = 3
        UltraGridBand56.Columns.AddRange(New Object() {UltraGridColumn98, UltraGridColumn99, UltraGridColumn100})
        Me.ugAccRep.DisplayLayout.BandsSerializer.Add(UltraGridBand56)
        appearance4.BackColor = System.Drawing.Color.CornflowerBlue
        appearance4.ForeColor = System.Drawing.Color.White
        Me.ugAccRep.DisplayLayout.GroupByBox.Appearance = appearance4
        appearance5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugAccRep.DisplayLayout.GroupByBox.PromptAppearance = appearance5
        Me.ugAccRep.DisplayLayout.InterBandSpacing = 10
        Me.ugAccRep.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugAccRep.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugAccRep.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance6.BackColor = System.Drawing.Color.Transparent
        Me.ugAccRep.DisplayLayout.Override.CardAreaAppearance = appearance6
        appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance7.ForeColor = System.Drawing.Color.Black
        appearance7.TextHAlignAsString = "Left"
        appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugAccRep.DisplayLayout.Override.HeaderAppearance = appearance7
        appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugAccRep.DisplayLayout.Override.RowAlternateAppearance = appearance8
        appearance9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugAccRep.DisplayLayout.Override.RowAppearance = appearance9
        appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugAccRep.DisplayLayout.Override.RowSelectorAppearance = appearance26
        Me.ugAccRep.DisplayLayout.Override.RowSelectorWidth = 12
        appearance27.BackColor = System.Drawing.Color.RoyalBlue
        appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance27.FontData.BoldAsString = "True"
        appearance27.ForeColor = System.Drawing.Color.White
        Me.ugAccRep.DisplayLayout.Override.SelectedRowAppearance = appearance27
        Me.ugAccRep.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugAccRep.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugAccRep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugAccRep.Location = New System.Drawing.Point(3, 3)
        Me.ugAccRep.Name = "ugAccRep"
        Me.ugAccRep.Size = New System.Drawing.Size(607, 332)
        Me.ugAccRep.TabIndex = 12
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UgBud)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(612, 339)
        '
        'UgBud
        '
        appearance28.BackColor = System.Drawing.Color.White
        appearance28.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgBud.DisplayLayout.Appearance = appearance28
        Me.UgBud.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn101.Header.VisiblePosition = 0
        UltraGridColumn101.Width = 123
        UltraGridColumn102.Header.VisiblePosition = 1
        UltraGridColumn102.Width = 188
        UltraGridColumn103.DataType = GetType(Boolean)
        UltraGridColumn103.Header.Caption = "New "
        UltraGridColumn103.Header.VisiblePosition = 2
        UltraGridColumn103.Width = 66
        UltraGridColumn104.DataType = GetType(Boolean)
        UltraGridColumn104.Header.Caption = "Edit"
        UltraGridColumn104.Header.VisiblePosition = 3
        UltraGridColumn104.Width = 59
        UltraGridColumn105.DataType = GetType(Boolean)
        UltraGridColumn105.Header.Caption = "Update led"
        UltraGridColumn105.Header.VisiblePosition = 4
        UltraGridColumn105.Hidden = True
        UltraGridColumn106.DataType = GetType(Boolean)
        UltraGridColumn106.Header.Caption = "Delete"
        UltraGridColumn106.Header.VisiblePosition = 5
        UltraGridColumn106.Width = 78
        UltraGridColumn107.DataType = GetType(Boolean)
        UltraGridColumn107.Header.Caption = "Print"
        UltraGridColumn107.Header.VisiblePosition = 6
        UltraGridColumn107.Width = 62
        UltraGridBand57.Columns.AddRange(New Object() {UltraGridColumn101, UltraGridColumn102, UltraGridColumn103, UltraGridColumn104, UltraGridColumn105, UltraGridColumn106, UltraGridColumn107})
        Me.UgBud.DisplayLayout.BandsSerializer.Add(UltraGridBand57)
        appearance29.BackColor = System.Drawing.Color.CornflowerBlue
        appearance29.ForeColor = System.Drawing.Color.White
        Me.UgBud.DisplayLayout.GroupByBox.Appearance = appearance29
        appearance30.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgBud.DisplayLayout.GroupByBox.PromptAppearance = appearance30
        Me.UgBud.DisplayLayout.InterBandSpacing = 10
        Me.UgBud.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.UgBud.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgBud.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance31.BackColor = System.Drawing.Color.Transparent
        Me.UgBud.DisplayLayout.Override.CardAreaAppearance = appearance31
        appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance32.ForeColor = System.Drawing.Color.Black
        appearance32.TextHAlignAsString = "Left"
        appearance32.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgBud.DisplayLayout.Override.HeaderAppearance = appearance32
        appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgBud.DisplayLayout.Override.RowAlternateAppearance = appearance33
        appearance34.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgBud.DisplayLayout.Override.RowAppearance = appearance34
        appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgBud.DisplayLayout.Override.RowSelectorAppearance = appearance35
        Me.UgBud.DisplayLayout.Override.RowSelectorWidth = 12
        appearance36.BackColor = System.Drawing.Color.RoyalBlue
        appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance36.FontData.BoldAsString = "True"
        appearance36.ForeColor = System.Drawing.Color.White
        Me.UgBud.DisplayLayout.Override.SelectedRowAppearance = appearance36
        Me.UgBud.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgBud.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgBud.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UgBud.Location = New System.Drawing.Point(3, 3)
        Me.UgBud.Name = "UgBud"
        Me.UgBud.Size = New System.Drawing.Size(607, 332)
        Me.UgBud.TabIndex = 12
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.GroupBox4)
        Me.UltraTabPageControl6.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(612, 339)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkToolsandDoc)
        Me.GroupBox4.Controls.Add(Me.chkOccupancy)
        Me.GroupBox4.Controls.Add(Me.chkChangeExRate)
        Me.GroupBox4.Controls.Add(Me.ChkAccountsTrans)
        Me.GroupBox4.Controls.Add(Me.chkWebSettings)
        Me.GroupBox4.Controls.Add(Me.chkProcessDate)
        Me.GroupBox4.Controls.Add(Me.chkAuditReports)
        Me.GroupBox4.Location = New System.Drawing.Point(298, -3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(313, 342)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        '
        'chkToolsandDoc
        '
        Me.chkToolsandDoc.AutoSize = True
        Me.chkToolsandDoc.BackColor = System.Drawing.Color.Transparent
        Me.chkToolsandDoc.Location = New System.Drawing.Point(6, 109)
        Me.chkToolsandDoc.Name = "chkToolsandDoc"
        Me.chkToolsandDoc.Size = New System.Drawing.Size(130, 18)
        Me.chkToolsandDoc.TabIndex = 42
        Me.chkToolsandDoc.Text = "Tools and Documents"
        Me.chkToolsandDoc.UseVisualStyleBackColor = False
        '
        'chkOccupancy
        '
        Me.chkOccupancy.AutoSize = True
        Me.chkOccupancy.Location = New System.Drawing.Point(6, 85)
        Me.chkOccupancy.Name = "chkOccupancy"
        Me.chkOccupancy.Size = New System.Drawing.Size(140, 18)
        Me.chkOccupancy.TabIndex = 41
        Me.chkOccupancy.Text = "Resort Occupany Chart"
        Me.chkOccupancy.UseVisualStyleBackColor = True
        '
        'chkChangeExRate
        '
        Me.chkChangeExRate.AutoSize = True
        Me.chkChangeExRate.BackColor = System.Drawing.Color.Transparent
        Me.chkChangeExRate.Location = New System.Drawing.Point(6, 61)
        Me.chkChangeExRate.Name = "chkChangeExRate"
        Me.chkChangeExRate.Size = New System.Drawing.Size(136, 18)
        Me.chkChangeExRate.TabIndex = 40
        Me.chkChangeExRate.Text = "Change Exchange rate"
        Me.chkChangeExRate.UseVisualStyleBackColor = False
        '
        'ChkAccountsTrans
        '
        Me.ChkAccountsTrans.AutoSize = True
        Me.ChkAccountsTrans.Location = New System.Drawing.Point(6, 133)
        Me.ChkAccountsTrans.Name = "ChkAccountsTrans"
        Me.ChkAccountsTrans.Size = New System.Drawing.Size(181, 18)
        Me.ChkAccountsTrans.TabIndex = 39
        Me.ChkAccountsTrans.Text = "Reinstate Accounts Transaction"
        Me.ChkAccountsTrans.UseVisualStyleBackColor = True
        Me.ChkAccountsTrans.Visible = False
        '
        'chkWebSettings
        '
        Me.chkWebSettings.AutoSize = True
        Me.chkWebSettings.BackColor = System.Drawing.Color.Transparent
        Me.chkWebSettings.Location = New System.Drawing.Point(6, 37)
        Me.chkWebSettings.Name = "chkWebSettings"
        Me.chkWebSettings.Size = New System.Drawing.Size(90, 18)
        Me.chkWebSettings.TabIndex = 38
        Me.chkWebSettings.Text = "Web Settings"
        Me.chkWebSettings.UseVisualStyleBackColor = False
        '
        'chkProcessDate
        '
        Me.chkProcessDate.AutoSize = True
        Me.chkProcessDate.BackColor = System.Drawing.Color.Transparent
        Me.chkProcessDate.Location = New System.Drawing.Point(6, 13)
        Me.chkProcessDate.Name = "chkProcessDate"
        Me.chkProcessDate.Size = New System.Drawing.Size(130, 18)
        Me.chkProcessDate.TabIndex = 37
        Me.chkProcessDate.Text = "Change Process date"
        Me.chkProcessDate.UseVisualStyleBackColor = False
        '
        'chkAuditReports
        '
        Me.chkAuditReports.AutoSize = True
        Me.chkAuditReports.BackColor = System.Drawing.Color.Transparent
        Me.chkAuditReports.Location = New System.Drawing.Point(26, 308)
        Me.chkAuditReports.Name = "chkAuditReports"
        Me.chkAuditReports.Size = New System.Drawing.Size(121, 18)
        Me.chkAuditReports.TabIndex = 30
        Me.chkAuditReports.Text = "View Audit Reports"
        Me.chkAuditReports.UseVisualStyleBackColor = False
        Me.chkAuditReports.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkEditRes)
        Me.GroupBox3.Controls.Add(Me.chkResProfit)
        Me.GroupBox3.Controls.Add(Me.chkChequePrinting)
        Me.GroupBox3.Controls.Add(Me.chkBlockResort)
        Me.GroupBox3.Controls.Add(Me.chkBlockRes)
        Me.GroupBox3.Controls.Add(Me.chkCustStopSales)
        Me.GroupBox3.Controls.Add(Me.chkSettings)
        Me.GroupBox3.Controls.Add(Me.ChkShowAlert)
        Me.GroupBox3.Controls.Add(Me.ChkStopSalesAmend)
        Me.GroupBox3.Controls.Add(Me.Chkrateament)
        Me.GroupBox3.Controls.Add(Me.chkToinvNo)
        Me.GroupBox3.Controls.Add(Me.Chkrateverify)
        Me.GroupBox3.Location = New System.Drawing.Point(0, -3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(298, 342)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        '
        'chkEditRes
        '
        Me.chkEditRes.AutoSize = True
        Me.chkEditRes.BackColor = System.Drawing.Color.Transparent
        Me.chkEditRes.Location = New System.Drawing.Point(10, 284)
        Me.chkEditRes.Name = "chkEditRes"
        Me.chkEditRes.Size = New System.Drawing.Size(125, 18)
        Me.chkEditRes.TabIndex = 36
        Me.chkEditRes.Text = "Edit All Reservations"
        Me.chkEditRes.UseVisualStyleBackColor = False
        '
        'chkResProfit
        '
        Me.chkResProfit.AutoSize = True
        Me.chkResProfit.BackColor = System.Drawing.Color.Transparent
        Me.chkResProfit.Location = New System.Drawing.Point(10, 259)
        Me.chkResProfit.Name = "chkResProfit"
        Me.chkResProfit.Size = New System.Drawing.Size(222, 18)
        Me.chkResProfit.TabIndex = 35
        Me.chkResProfit.Text = "Reservation Profit Report-Proforma wise"
        Me.chkResProfit.UseVisualStyleBackColor = False
        '
        'chkChequePrinting
        '
        Me.chkChequePrinting.AutoSize = True
        Me.chkChequePrinting.BackColor = System.Drawing.Color.Transparent
        Me.chkChequePrinting.Location = New System.Drawing.Point(10, 235)
        Me.chkChequePrinting.Name = "chkChequePrinting"
        Me.chkChequePrinting.Size = New System.Drawing.Size(101, 18)
        Me.chkChequePrinting.TabIndex = 34
        Me.chkChequePrinting.Text = "Cheque Printing"
        Me.chkChequePrinting.UseVisualStyleBackColor = False
        '
        'chkBlockResort
        '
        Me.chkBlockResort.AutoSize = True
        Me.chkBlockResort.BackColor = System.Drawing.Color.Transparent
        Me.chkBlockResort.Location = New System.Drawing.Point(10, 210)
        Me.chkBlockResort.Name = "chkBlockResort"
        Me.chkBlockResort.Size = New System.Drawing.Size(87, 18)
        Me.chkBlockResort.TabIndex = 33
        Me.chkBlockResort.Text = "Block Resort"
        Me.chkBlockResort.UseVisualStyleBackColor = False
        '
        'chkBlockRes
        '
        Me.chkBlockRes.AutoSize = True
        Me.chkBlockRes.BackColor = System.Drawing.Color.Transparent
        Me.chkBlockRes.Location = New System.Drawing.Point(10, 183)
        Me.chkBlockRes.Name = "chkBlockRes"
        Me.chkBlockRes.Size = New System.Drawing.Size(281, 18)
        Me.chkBlockRes.TabIndex = 32
        Me.chkBlockRes.Text = "Block Reservation from Proforma level Reseration Bill"
        Me.chkBlockRes.UseVisualStyleBackColor = False
        '
        'chkCustStopSales
        '
        Me.chkCustStopSales.AutoSize = True
        Me.chkCustStopSales.BackColor = System.Drawing.Color.Transparent
        Me.chkCustStopSales.Location = New System.Drawing.Point(10, 159)
        Me.chkCustStopSales.Name = "chkCustStopSales"
        Me.chkCustStopSales.Size = New System.Drawing.Size(127, 18)
        Me.chkCustStopSales.TabIndex = 31
        Me.chkCustStopSales.Text = "Customer Stop Sales"
        Me.chkCustStopSales.UseVisualStyleBackColor = False
        '
        'chkSettings
        '
        Me.chkSettings.AutoSize = True
        Me.chkSettings.BackColor = System.Drawing.Color.Transparent
        Me.chkSettings.Location = New System.Drawing.Point(10, 133)
        Me.chkSettings.Name = "chkSettings"
        Me.chkSettings.Size = New System.Drawing.Size(153, 18)
        Me.chkSettings.TabIndex = 30
        Me.chkSettings.Text = "Reservation Settings Right"
        Me.chkSettings.UseVisualStyleBackColor = False
        '
        'ChkShowAlert
        '
        Me.ChkShowAlert.AutoSize = True
        Me.ChkShowAlert.BackColor = System.Drawing.Color.Transparent
        Me.ChkShowAlert.Location = New System.Drawing.Point(10, 106)
        Me.ChkShowAlert.Name = "ChkShowAlert"
        Me.ChkShowAlert.Size = New System.Drawing.Size(87, 18)
        Me.ChkShowAlert.TabIndex = 28
        Me.ChkShowAlert.Text = "Show Alerts"
        Me.ChkShowAlert.UseVisualStyleBackColor = False
        '
        'ChkStopSalesAmend
        '
        Me.ChkStopSalesAmend.AutoSize = True
        Me.ChkStopSalesAmend.BackColor = System.Drawing.Color.Transparent
        Me.ChkStopSalesAmend.Location = New System.Drawing.Point(10, 82)
        Me.ChkStopSalesAmend.Name = "ChkStopSalesAmend"
        Me.ChkStopSalesAmend.Size = New System.Drawing.Size(109, 18)
        Me.ChkStopSalesAmend.TabIndex = 27
        Me.ChkStopSalesAmend.Text = "StopSales Ament"
        Me.ChkStopSalesAmend.UseVisualStyleBackColor = False
        '
        'Chkrateament
        '
        Me.Chkrateament.AutoSize = True
        Me.Chkrateament.BackColor = System.Drawing.Color.Transparent
        Me.Chkrateament.Location = New System.Drawing.Point(10, 35)
        Me.Chkrateament.Name = "Chkrateament"
        Me.Chkrateament.Size = New System.Drawing.Size(219, 18)
        Me.Chkrateament.TabIndex = 25
        Me.Chkrateament.Text = "Rate Sheet a&mendment after verification"
        Me.Chkrateament.UseVisualStyleBackColor = False
        '
        'chkToinvNo
        '
        Me.chkToinvNo.AutoSize = True
        Me.chkToinvNo.BackColor = System.Drawing.Color.Transparent
        Me.chkToinvNo.Location = New System.Drawing.Point(10, 59)
        Me.chkToinvNo.Name = "chkToinvNo"
        Me.chkToinvNo.Size = New System.Drawing.Size(179, 18)
        Me.chkToinvNo.TabIndex = 26
        Me.chkToinvNo.Text = "Reset T/O invoice serial number"
        Me.chkToinvNo.UseVisualStyleBackColor = False
        '
        'Chkrateverify
        '
        Me.Chkrateverify.AutoSize = True
        Me.Chkrateverify.BackColor = System.Drawing.Color.Transparent
        Me.Chkrateverify.Location = New System.Drawing.Point(10, 11)
        Me.Chkrateverify.Name = "Chkrateverify"
        Me.Chkrateverify.Size = New System.Drawing.Size(137, 18)
        Me.Chkrateverify.TabIndex = 24
        Me.Chkrateverify.Text = "Rate Sheet Verification"
        Me.Chkrateverify.UseVisualStyleBackColor = False
        '
        'tabInterfaceRights1
        '
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage0)
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage5)
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage2)
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage1)
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage3)
        Me.tabInterfaceRights1.Controls.Add(Me._tabInterfaceRights_TabPage4)
        Me.tabInterfaceRights1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabInterfaceRights1.ItemSize = New System.Drawing.Size(42, 18)
        Me.tabInterfaceRights1.Location = New System.Drawing.Point(640, 26)
        Me.tabInterfaceRights1.Name = "tabInterfaceRights1"
        Me.tabInterfaceRights1.SelectedIndex = 0
        Me.tabInterfaceRights1.Size = New System.Drawing.Size(411, 259)
        Me.tabInterfaceRights1.TabIndex = 12
        '
        '_tabInterfaceRights_TabPage0
        '
        Me._tabInterfaceRights_TabPage0.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage0.Name = "_tabInterfaceRights_TabPage0"
        Me._tabInterfaceRights_TabPage0.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage0.TabIndex = 0
        Me._tabInterfaceRights_TabPage0.Text = "&Reservation"
        '
        '_tabInterfaceRights_TabPage5
        '
        Me._tabInterfaceRights_TabPage5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage5.Name = "_tabInterfaceRights_TabPage5"
        Me._tabInterfaceRights_TabPage5.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage5.TabIndex = 5
        Me._tabInterfaceRights_TabPage5.Text = "&Special Rights"
        '
        '_tabInterfaceRights_TabPage2
        '
        Me._tabInterfaceRights_TabPage2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage2.Name = "_tabInterfaceRights_TabPage2"
        Me._tabInterfaceRights_TabPage2.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage2.TabIndex = 2
        Me._tabInterfaceRights_TabPage2.Text = "&Accounts"
        '
        '_tabInterfaceRights_TabPage1
        '
        Me._tabInterfaceRights_TabPage1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage1.Name = "_tabInterfaceRights_TabPage1"
        Me._tabInterfaceRights_TabPage1.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage1.TabIndex = 1
        Me._tabInterfaceRights_TabPage1.Text = "Reser&vation Reports"
        '
        '_tabInterfaceRights_TabPage3
        '
        Me._tabInterfaceRights_TabPage3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage3.Name = "_tabInterfaceRights_TabPage3"
        Me._tabInterfaceRights_TabPage3.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage3.TabIndex = 3
        Me._tabInterfaceRights_TabPage3.Text = "Accounts Rep&orts"
        '
        '_tabInterfaceRights_TabPage4
        '
        Me._tabInterfaceRights_TabPage4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me._tabInterfaceRights_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._tabInterfaceRights_TabPage4.Name = "_tabInterfaceRights_TabPage4"
        Me._tabInterfaceRights_TabPage4.Size = New System.Drawing.Size(403, 233)
        Me._tabInterfaceRights_TabPage4.TabIndex = 4
        Me._tabInterfaceRights_TabPage4.Text = "&Budgeting"
        '
        'lvwAccountsReports
        '
        Me.lvwAccountsReports.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwAccountsReports.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwAccountsReports.AllowColumnReorder = True
        Me.lvwAccountsReports.BackColor = System.Drawing.SystemColors.Window
        Me.lvwAccountsReports.CheckBoxes = True
        Me.lvwAccountsReports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwAccountsReports_ColumnHeader_1, Me._lvwAccountsReports_ColumnHeader_2})
        Me.lvwAccountsReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwAccountsReports.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwAccountsReports.FullRowSelect = True
        Me.lvwAccountsReports.GridLines = True
        Me.lvwAccountsReports.HideSelection = False
        Me.lvwAccountsReports.HotTracking = True
        Me.lvwAccountsReports.HoverSelection = True
        Me.lvwAccountsReports.Location = New System.Drawing.Point(644, 83)
        Me.lvwAccountsReports.Name = "lvwAccountsReports"
        Me.lvwAccountsReports.Size = New System.Drawing.Size(133, 83)
        Me.lvwAccountsReports.TabIndex = 16
        Me.lvwAccountsReports.UseCompatibleStateImageBehavior = False
        Me.lvwAccountsReports.View = System.Windows.Forms.View.Details
        '
        '_lvwAccountsReports_ColumnHeader_1
        '
        Me._lvwAccountsReports_ColumnHeader_1.Text = "Interface Name"
        Me._lvwAccountsReports_ColumnHeader_1.Width = 1000
        '
        '_lvwAccountsReports_ColumnHeader_2
        '
        Me._lvwAccountsReports_ColumnHeader_2.Text = "Interface ID"
        Me._lvwAccountsReports_ColumnHeader_2.Width = 0
        '
        'lvwReservationReports
        '
        Me.lvwReservationReports.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwReservationReports.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwReservationReports.AllowColumnReorder = True
        Me.lvwReservationReports.BackColor = System.Drawing.SystemColors.Window
        Me.lvwReservationReports.CheckBoxes = True
        Me.lvwReservationReports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwReservationReports_ColumnHeader_1, Me._lvwReservationReports_ColumnHeader_2})
        Me.lvwReservationReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwReservationReports.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwReservationReports.FullRowSelect = True
        Me.lvwReservationReports.GridLines = True
        Me.lvwReservationReports.HideSelection = False
        Me.lvwReservationReports.HotTracking = True
        Me.lvwReservationReports.HoverSelection = True
        Me.lvwReservationReports.Location = New System.Drawing.Point(644, 309)
        Me.lvwReservationReports.Name = "lvwReservationReports"
        Me.lvwReservationReports.Size = New System.Drawing.Size(166, 78)
        Me.lvwReservationReports.TabIndex = 14
        Me.lvwReservationReports.UseCompatibleStateImageBehavior = False
        Me.lvwReservationReports.View = System.Windows.Forms.View.Details
        '
        '_lvwReservationReports_ColumnHeader_1
        '
        Me._lvwReservationReports_ColumnHeader_1.Text = "Interface Name"
        Me._lvwReservationReports_ColumnHeader_1.Width = 1000
        '
        '_lvwReservationReports_ColumnHeader_2
        '
        Me._lvwReservationReports_ColumnHeader_2.Text = "Interface ID"
        Me._lvwReservationReports_ColumnHeader_2.Width = 0
        '
        '_lvwReservation_ColumnHeader_1
        '
        Me._lvwReservation_ColumnHeader_1.Text = "Interface Name"
        Me._lvwReservation_ColumnHeader_1.Width = 200
        '
        '_lvwReservation_ColumnHeader_2
        '
        Me._lvwReservation_ColumnHeader_2.Text = "New"
        Me._lvwReservation_ColumnHeader_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._lvwReservation_ColumnHeader_2.Width = 89
        '
        '_lvwReservation_ColumnHeader_3
        '
        Me._lvwReservation_ColumnHeader_3.Text = "Edit"
        Me._lvwReservation_ColumnHeader_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._lvwReservation_ColumnHeader_3.Width = 89
        '
        '_lvwReservation_ColumnHeader_4
        '
        Me._lvwReservation_ColumnHeader_4.Text = "Delete"
        Me._lvwReservation_ColumnHeader_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._lvwReservation_ColumnHeader_4.Width = 89
        '
        '_lvwReservation_ColumnHeader_5
        '
        Me._lvwReservation_ColumnHeader_5.Text = "Update Ledger"
        Me._lvwReservation_ColumnHeader_5.Width = 0
        '
        '_lvwReservation_ColumnHeader_6
        '
        Me._lvwReservation_ColumnHeader_6.Text = "Print"
        Me._lvwReservation_ColumnHeader_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._lvwReservation_ColumnHeader_6.Width = 133
        '
        '_lvwReservation_ColumnHeader_7
        '
        Me._lvwReservation_ColumnHeader_7.Text = "Interface ID"
        Me._lvwReservation_ColumnHeader_7.Width = 0
        '
        'lvwReservation
        '
        Me.lvwReservation.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwReservation.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.lvwReservation.AllowColumnReorder = True
        Me.lvwReservation.BackColor = System.Drawing.SystemColors.Window
        Me.lvwReservation.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwReservation_ColumnHeader_1, Me._lvwReservation_ColumnHeader_2, Me._lvwReservation_ColumnHeader_3, Me._lvwReservation_ColumnHeader_4, Me._lvwReservation_ColumnHeader_5, Me._lvwReservation_ColumnHeader_6, Me._lvwReservation_ColumnHeader_7})
        Me.lvwReservation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwReservation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwReservation.FullRowSelect = True
        Me.lvwReservation.GridLines = True
        Me.lvwReservation.HideSelection = False
        Me.lvwReservation.HotTracking = True
        Me.lvwReservation.HoverSelection = True
        Me.lvwReservation.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3})
        Me.lvwReservation.Location = New System.Drawing.Point(640, 105)
        Me.lvwReservation.MultiSelect = False
        Me.lvwReservation.Name = "lvwReservation"
        Me.lvwReservation.Size = New System.Drawing.Size(221, 179)
        Me.lvwReservation.TabIndex = 13
        Me.lvwReservation.UseCompatibleStateImageBehavior = False
        Me.lvwReservation.View = System.Windows.Forms.View.Details
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(788, 205)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(616, 365)
        Me.TabControl1.TabIndex = 28
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(608, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Reservation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(608, 338)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Reservation Reports"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(608, 338)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Accounts"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(608, 338)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Accounts Reports"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(608, 338)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Budjeting"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(608, 338)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Special Rights"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tabInterfaceRights
        '
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl1)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl2)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl3)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl4)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl5)
        Me.tabInterfaceRights.Controls.Add(Me.UltraTabPageControl6)
        Me.tabInterfaceRights.Location = New System.Drawing.Point(10, 195)
        Me.tabInterfaceRights.Name = "tabInterfaceRights"
        Me.tabInterfaceRights.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabInterfaceRights.Size = New System.Drawing.Size(616, 365)
        Me.tabInterfaceRights.TabIndex = 15
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Reservation"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Reservation Reports"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Accounts"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Accounts Reports"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Budgeting"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Special Rights"
        Me.tabInterfaceRights.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(612, 339)
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = My.Resources.Resources.cancel
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(526, 572)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "           &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources._new
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(420, 572)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "   &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'fraRights
        '
        Me.fraRights.Controls.Add(Me.chkFullReservationReports)
        Me.fraRights.Controls.Add(Me.chkAccReports)
        Me.fraRights.Controls.Add(Me.chkfullbudrights)
        Me.fraRights.Controls.Add(Me.chkAccRights)
        Me.fraRights.Controls.Add(Me.chkFullReservationRights)
        Me.fraRights.Location = New System.Drawing.Point(327, 9)
        Me.fraRights.Name = "fraRights"
        Me.fraRights.Size = New System.Drawing.Size(290, 103)
        Me.fraRights.TabIndex = 9
        Me.fraRights.TabStop = False
        Me.fraRights.Text = "Rights"
        '
        'chkFullReservationReports
        '
        Me.chkFullReservationReports.BackColor = System.Drawing.Color.Transparent
        Me.chkFullReservationReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFullReservationReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFullReservationReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFullReservationReports.Location = New System.Drawing.Point(149, 19)
        Me.chkFullReservationReports.Name = "chkFullReservationReports"
        Me.chkFullReservationReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFullReservationReports.Size = New System.Drawing.Size(144, 21)
        Me.chkFullReservationReports.TabIndex = 13
        Me.chkFullReservationReports.Text = "Full Reservation Reports"
        Me.chkFullReservationReports.UseVisualStyleBackColor = False
        '
        'chkAccReports
        '
        Me.chkAccReports.BackColor = System.Drawing.Color.Transparent
        Me.chkAccReports.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAccReports.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAccReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAccReports.Location = New System.Drawing.Point(149, 49)
        Me.chkAccReports.Name = "chkAccReports"
        Me.chkAccReports.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAccReports.Size = New System.Drawing.Size(141, 21)
        Me.chkAccReports.TabIndex = 14
        Me.chkAccReports.Text = "Full Accounts Reports"
        Me.chkAccReports.UseVisualStyleBackColor = False
        '
        'chkfullbudrights
        '
        Me.chkfullbudrights.BackColor = System.Drawing.Color.Transparent
        Me.chkfullbudrights.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkfullbudrights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfullbudrights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkfullbudrights.Location = New System.Drawing.Point(10, 76)
        Me.chkfullbudrights.Name = "chkfullbudrights"
        Me.chkfullbudrights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkfullbudrights.Size = New System.Drawing.Size(277, 21)
        Me.chkfullbudrights.TabIndex = 12
        Me.chkfullbudrights.Text = "Full Budgeting Rights"
        Me.chkfullbudrights.UseVisualStyleBackColor = False
        '
        'chkAccRights
        '
        Me.chkAccRights.BackColor = System.Drawing.Color.Transparent
        Me.chkAccRights.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAccRights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAccRights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAccRights.Location = New System.Drawing.Point(10, 47)
        Me.chkAccRights.Name = "chkAccRights"
        Me.chkAccRights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAccRights.Size = New System.Drawing.Size(133, 21)
        Me.chkAccRights.TabIndex = 11
        Me.chkAccRights.Text = "Full Accounts Rights"
        Me.chkAccRights.UseVisualStyleBackColor = False
        '
        'chkFullReservationRights
        '
        Me.chkFullReservationRights.BackColor = System.Drawing.Color.Transparent
        Me.chkFullReservationRights.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFullReservationRights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFullReservationRights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFullReservationRights.Location = New System.Drawing.Point(10, 19)
        Me.chkFullReservationRights.Name = "chkFullReservationRights"
        Me.chkFullReservationRights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFullReservationRights.Size = New System.Drawing.Size(144, 21)
        Me.chkFullReservationRights.TabIndex = 10
        Me.chkFullReservationRights.Text = "Full Reservation Rights"
        Me.chkFullReservationRights.UseVisualStyleBackColor = False
        '
        'fraUser
        '
        Me.fraUser.Controls.Add(Me.txtConfirmPwd)
        Me.fraUser.Controls.Add(Me.txtUserName)
        Me.fraUser.Controls.Add(Me.txtPassword)
        Me.fraUser.Controls.Add(Me.lblconfirmPwd)
        Me.fraUser.Controls.Add(Me.lblUser)
        Me.fraUser.Controls.Add(Me.lblPassword)
        Me.fraUser.Location = New System.Drawing.Point(13, 9)
        Me.fraUser.Name = "fraUser"
        Me.fraUser.Size = New System.Drawing.Size(308, 95)
        Me.fraUser.TabIndex = 0
        Me.fraUser.TabStop = False
        Me.fraUser.Text = "Users"
        '
        'txtConfirmPwd
        '
        Me.txtConfirmPwd.AcceptsReturn = True
        Me.txtConfirmPwd.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfirmPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConfirmPwd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConfirmPwd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmPwd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConfirmPwd.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtConfirmPwd.Location = New System.Drawing.Point(107, 70)
        Me.txtConfirmPwd.MaxLength = 15
        Me.txtConfirmPwd.Name = "txtConfirmPwd"
        Me.txtConfirmPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConfirmPwd.Size = New System.Drawing.Size(190, 20)
        Me.txtConfirmPwd.TabIndex = 4
        '
        'txtUserName
        '
        Me.txtUserName.AcceptsReturn = True
        Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserName.Enabled = False
        Me.txtUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserName.Location = New System.Drawing.Point(107, 14)
        Me.txtUserName.MaxLength = 50
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserName.Size = New System.Drawing.Size(190, 20)
        Me.txtUserName.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(107, 42)
        Me.txtPassword.MaxLength = 15
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(190, 20)
        Me.txtPassword.TabIndex = 3
        '
        'lblconfirmPwd
        '
        Me.lblconfirmPwd.BackColor = System.Drawing.Color.Transparent
        Me.lblconfirmPwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblconfirmPwd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconfirmPwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblconfirmPwd.Location = New System.Drawing.Point(5, 73)
        Me.lblconfirmPwd.Name = "lblconfirmPwd"
        Me.lblconfirmPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblconfirmPwd.Size = New System.Drawing.Size(114, 13)
        Me.lblconfirmPwd.TabIndex = 5
        Me.lblconfirmPwd.Text = "&Confirm Password :"
        '
        'lblUser
        '
        Me.lblUser.BackColor = System.Drawing.Color.Transparent
        Me.lblUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUser.Location = New System.Drawing.Point(5, 18)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUser.Size = New System.Drawing.Size(70, 13)
        Me.lblUser.TabIndex = 1
        Me.lblUser.Text = "&User Name :"
        '
        'lblPassword
        '
        Me.lblPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPassword.Location = New System.Drawing.Point(5, 46)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPassword.Size = New System.Drawing.Size(70, 13)
        Me.lblPassword.TabIndex = 3
        Me.lblPassword.Text = "&Password :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPrint)
        Me.GroupBox1.Controls.Add(Me.chkDelete)
        Me.GroupBox1.Controls.Add(Me.chkEdit)
        Me.GroupBox1.Controls.Add(Me.chkNew)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 566)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 46)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Rights"
        '
        'chkPrint
        '
        Me.chkPrint.AutoSize = True
        Me.chkPrint.Location = New System.Drawing.Point(238, 19)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(62, 18)
        Me.chkPrint.TabIndex = 3
        Me.chkPrint.Text = "All Print"
        Me.chkPrint.UseVisualStyleBackColor = True
        '
        'chkDelete
        '
        Me.chkDelete.AutoSize = True
        Me.chkDelete.Location = New System.Drawing.Point(163, 19)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(71, 18)
        Me.chkDelete.TabIndex = 2
        Me.chkDelete.Text = "All Delete"
        Me.chkDelete.UseVisualStyleBackColor = True
        '
        'chkEdit
        '
        Me.chkEdit.AutoSize = True
        Me.chkEdit.Location = New System.Drawing.Point(96, 19)
        Me.chkEdit.Name = "chkEdit"
        Me.chkEdit.Size = New System.Drawing.Size(58, 18)
        Me.chkEdit.TabIndex = 1
        Me.chkEdit.Text = "All Edit"
        Me.chkEdit.UseVisualStyleBackColor = True
        '
        'chkNew
        '
        Me.chkNew.AutoSize = True
        Me.chkNew.Location = New System.Drawing.Point(26, 19)
        Me.chkNew.Name = "chkNew"
        Me.chkNew.Size = New System.Drawing.Size(64, 18)
        Me.chkNew.TabIndex = 0
        Me.chkNew.Tag = ""
        Me.chkNew.Text = "All New"
        Me.chkNew.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkActiveUser)
        Me.GroupBox2.Controls.Add(Me.txtFname)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtLname)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtDesignation)
        Me.GroupBox2.Controls.Add(Me.lblDesignation)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 107)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(607, 73)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'txtFname
        '
        Me.txtFname.AcceptsReturn = True
        Me.txtFname.BackColor = System.Drawing.SystemColors.Window
        Me.txtFname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFname.Location = New System.Drawing.Point(107, 11)
        Me.txtFname.MaxLength = 250
        Me.txtFname.Multiline = True
        Me.txtFname.Name = "txtFname"
        Me.txtFname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFname.Size = New System.Drawing.Size(190, 20)
        Me.txtFname.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "&First name :"
        '
        'txtLname
        '
        Me.txtLname.AcceptsReturn = True
        Me.txtLname.BackColor = System.Drawing.SystemColors.Window
        Me.txtLname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLname.Location = New System.Drawing.Point(392, 13)
        Me.txtLname.MaxLength = 250
        Me.txtLname.Multiline = True
        Me.txtLname.Name = "txtLname"
        Me.txtLname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLname.Size = New System.Drawing.Size(190, 20)
        Me.txtLname.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(319, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "&Last Name :"
        '
        'txtDesignation
        '
        Me.txtDesignation.AcceptsReturn = True
        Me.txtDesignation.BackColor = System.Drawing.SystemColors.Window
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesignation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesignation.Location = New System.Drawing.Point(107, 39)
        Me.txtDesignation.MaxLength = 250
        Me.txtDesignation.Multiline = True
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesignation.Size = New System.Drawing.Size(190, 20)
        Me.txtDesignation.TabIndex = 8
        '
        'lblDesignation
        '
        Me.lblDesignation.BackColor = System.Drawing.Color.Transparent
        Me.lblDesignation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDesignation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesignation.Location = New System.Drawing.Point(6, 39)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesignation.Size = New System.Drawing.Size(99, 13)
        Me.lblDesignation.TabIndex = 32
        Me.lblDesignation.Text = "&Designation :"
        '
        'chkActiveUser
        '
        Me.chkActiveUser.AutoSize = True
        Me.chkActiveUser.Location = New System.Drawing.Point(392, 38)
        Me.chkActiveUser.Name = "chkActiveUser"
        Me.chkActiveUser.Size = New System.Drawing.Size(57, 18)
        Me.chkActiveUser.TabIndex = 37
        Me.chkActiveUser.Text = "Active"
        Me.chkActiveUser.UseVisualStyleBackColor = True
        '
        'frmUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(633, 624)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.fraUser)
        Me.Controls.Add(Me.fraRights)
        Me.Controls.Add(Me.tabInterfaceRights)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tabInterfaceRights1)
        Me.Controls.Add(Me.lvwReservationReports)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lvwReservation)
        Me.Controls.Add(Me.lvwAccountsReports)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmUser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Users"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UgResRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.ugResReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UgAcc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.ugAccRep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UgBud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabInterfaceRights1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        CType(Me.tabInterfaceRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInterfaceRights.ResumeLayout(False)
        Me.fraRights.ResumeLayout(False)
        Me.fraUser.ResumeLayout(False)
        Me.fraUser.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
