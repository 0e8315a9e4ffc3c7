Partial Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Tab0 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowRoomStatus))
        Me.ugResortStatus = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        Me.ugTourOperator = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.cboTouroperator = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboResort = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.ChkRC = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lstRoomcategory = New System.Windows.Forms.ListView()
        Me._lvwRoomCategory_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader()
        Me._lvwRoomCategory_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.ugStatusTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.lblRoomcat = New System.Windows.Forms.Label()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.lblResort = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblToDate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblFromdate = New System.Windows.Forms.Label()
        Me.ugTxtRoomCategory = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdFullScreen = New System.Windows.Forms.Button()
        Me.GroupDetails = New System.Windows.Forms.GroupBox()
        Me.GroupRoomStatus = New System.Windows.Forms.GroupBox()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugStatusTab.SuspendLayout()
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupDetails.SuspendLayout()
        Me.GroupRoomStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugResortStatus
        '
        Me.ugResortStatus.DataSource = Me.UltraDataSource1
        Me.ugResortStatus.DisplayLayout.InterBandSpacing = 10
        Me.ugResortStatus.DisplayLayout.MaxColScrollRegions = 1
        Me.ugResortStatus.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResortStatus.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugResortStatus.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugResortStatus.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResortStatus.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResortStatus.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugResortStatus.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResortStatus.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResortStatus.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugResortStatus.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResortStatus.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugResortStatus.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugResortStatus.DisplayLayout.Override.RowSpacingBefore = 2
        Me.ugResortStatus.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResortStatus.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResortStatus.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResortStatus.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResortStatus.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugResortStatus.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred
        Me.ugResortStatus.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResortStatus.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResortStatus.Location = New System.Drawing.Point(2, 1)
        Me.ugResortStatus.Name = "ugResortStatus"
        Me.ugResortStatus.Size = New System.Drawing.Size(746, 585)
        Me.ugResortStatus.TabIndex = 34
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'ugTourOperator
        '
        Me.ugTourOperator.DataSource = Me.UltraDataSource2
        Me.ugTourOperator.DisplayLayout.InterBandSpacing = 10
        Me.ugTourOperator.DisplayLayout.MaxColScrollRegions = 1
        Me.ugTourOperator.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTourOperator.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourOperator.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugTourOperator.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOperator.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOperator.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugTourOperator.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugTourOperator.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugTourOperator.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugTourOperator.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOperator.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTourOperator.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugTourOperator.DisplayLayout.Override.RowSpacingBefore = 2
        Me.ugTourOperator.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourOperator.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourOperator.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourOperator.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTourOperator.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugTourOperator.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred
        Me.ugTourOperator.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTourOperator.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTourOperator.Location = New System.Drawing.Point(2, 1)
        Me.ugTourOperator.Name = "ugTourOperator"
        Me.ugTourOperator.Size = New System.Drawing.Size(746, 585)
        Me.ugTourOperator.TabIndex = 35
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(23, 360)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(61, 21)
        Me.cmdClose.TabIndex = 37
        Me.cmdClose.Text = "C&lose"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Location = New System.Drawing.Point(8, 19)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 13)
        Me.lblFrom.TabIndex = 18
        Me.lblFrom.Text = "From :"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Location = New System.Drawing.Point(157, 19)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 13)
        Me.lblTo.TabIndex = 19
        Me.lblTo.Text = "To :"
        '
        'cboTouroperator
        '
        Me.cboTouroperator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTouroperator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTouroperator.FormattingEnabled = True
        Me.cboTouroperator.Location = New System.Drawing.Point(705, 16)
        Me.cboTouroperator.Name = "cboTouroperator"
        Me.cboTouroperator.Size = New System.Drawing.Size(271, 21)
        Me.cboTouroperator.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(638, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Operator:  "
        '
        'cboResort
        '
        Me.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboResort.FormattingEnabled = True
        Me.cboResort.Location = New System.Drawing.Point(355, 15)
        Me.cboResort.Name = "cboResort"
        Me.cboResort.Size = New System.Drawing.Size(272, 21)
        Me.cboResort.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(308, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Resort:"
        '
        'dtpToDate
        '
        Me.dtpToDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDate.Location = New System.Drawing.Point(198, 16)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(88, 20)
        Me.dtpToDate.TabIndex = 2
        Me.dtpToDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
        '
        'dtpFromDate
        '
        Me.dtpFromDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDate.Location = New System.Drawing.Point(51, 15)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(89, 20)
        Me.dtpFromDate.TabIndex = 1
        Me.dtpFromDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
        '
        'ChkRC
        '
        Me.ChkRC.AutoSize = True
        Me.ChkRC.BackColor = System.Drawing.Color.Transparent
        Me.ChkRC.Location = New System.Drawing.Point(12, 14)
        Me.ChkRC.Name = "ChkRC"
        Me.ChkRC.Size = New System.Drawing.Size(126, 17)
        Me.ChkRC.TabIndex = 5
        Me.ChkRC.Text = "Room Category Wise"
        Me.ChkRC.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(141, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 21)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(50, 208)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 21)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&Show"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lstRoomcategory
        '
        Me.lstRoomcategory.BackColor = System.Drawing.SystemColors.Window
        Me.lstRoomcategory.CheckBoxes = True
        Me.lstRoomcategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwRoomCategory_ColumnHeader_3, Me._lvwRoomCategory_ColumnHeader_2})
        Me.lstRoomcategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRoomcategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstRoomcategory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstRoomcategory.Location = New System.Drawing.Point(9, 38)
        Me.lstRoomcategory.Name = "lstRoomcategory"
        Me.lstRoomcategory.Size = New System.Drawing.Size(216, 164)
        Me.lstRoomcategory.TabIndex = 6
        Me.lstRoomcategory.UseCompatibleStateImageBehavior = False
        Me.lstRoomcategory.View = System.Windows.Forms.View.Details
        '
        '_lvwRoomCategory_ColumnHeader_3
        '
        Me._lvwRoomCategory_ColumnHeader_3.Text = "Room Category"
        Me._lvwRoomCategory_ColumnHeader_3.Width = 212
        '
        '_lvwRoomCategory_ColumnHeader_2
        '
        Me._lvwRoomCategory_ColumnHeader_2.Text = "Room Category Code"
        Me._lvwRoomCategory_ColumnHeader_2.Width = 0
        '
        'ugStatusTab
        '
        Me.ugStatusTab.Controls.Add(Me.UltraTabPageControl3)
        Me.ugStatusTab.Controls.Add(Me.UltraTabPageControl4)
        Me.ugStatusTab.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.ugStatusTab.Location = New System.Drawing.Point(252, 115)
        Me.ugStatusTab.Name = "ugStatusTab"
        Me.ugStatusTab.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.ugStatusTab.Size = New System.Drawing.Size(754, 615)
        Me.ugStatusTab.TabIndex = 23
        Tab0.TabPage = Me.UltraTabPageControl3
        Tab1.TabPage = Me.UltraTabPageControl4
        Me.ugStatusTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {Tab0, Tab1})
        Me.ugStatusTab.Visible = False
        '
        'lblRoomcat
        '
        Me.lblRoomcat.AutoSize = True
        Me.lblRoomcat.BackColor = System.Drawing.Color.Transparent
        Me.lblRoomcat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomcat.Location = New System.Drawing.Point(10, 57)
        Me.lblRoomcat.Name = "lblRoomcat"
        Me.lblRoomcat.Size = New System.Drawing.Size(86, 13)
        Me.lblRoomcat.TabIndex = 27
        Me.lblRoomcat.Text = "Room Category :"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperator.Location = New System.Drawing.Point(116, 574)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(64, 13)
        Me.lblOperator.TabIndex = 26
        Me.lblOperator.Text = "Operator :"
        Me.lblOperator.Visible = False
        '
        'lblResort
        '
        Me.lblResort.AutoSize = True
        Me.lblResort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResort.Location = New System.Drawing.Point(12, 552)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.Size = New System.Drawing.Size(52, 13)
        Me.lblResort.TabIndex = 25
        Me.lblResort.Text = "Resort :"
        Me.lblResort.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(82, 552)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "From :"
        Me.Label1.Visible = False
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.Location = New System.Drawing.Point(18, 526)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(75, 13)
        Me.lblToDate.TabIndex = 31
        Me.lblToDate.Text = "01/01/2007"
        Me.lblToDate.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(90, 539)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "To "
        Me.Label2.Visible = False
        '
        'LblFromdate
        '
        Me.LblFromdate.AutoSize = True
        Me.LblFromdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFromdate.Location = New System.Drawing.Point(9, 539)
        Me.LblFromdate.Name = "LblFromdate"
        Me.LblFromdate.Size = New System.Drawing.Size(75, 13)
        Me.LblFromdate.TabIndex = 29
        Me.LblFromdate.Text = "01/01/2007"
        Me.LblFromdate.Visible = False
        '
        'ugTxtRoomCategory
        '
        Me.ugTxtRoomCategory.Location = New System.Drawing.Point(101, 59)
        Me.ugTxtRoomCategory.Multiline = True
        Me.ugTxtRoomCategory.Name = "ugTxtRoomCategory"
        Me.ugTxtRoomCategory.ReadOnly = True
        Me.ugTxtRoomCategory.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.ugTxtRoomCategory.Size = New System.Drawing.Size(902, 35)
        Me.ugTxtRoomCategory.TabIndex = 28
        '
        'cmdFullScreen
        '
        Me.cmdFullScreen.Location = New System.Drawing.Point(140, 13)
        Me.cmdFullScreen.Name = "cmdFullScreen"
        Me.cmdFullScreen.Size = New System.Drawing.Size(87, 20)
        Me.cmdFullScreen.TabIndex = 8
        Me.cmdFullScreen.Text = "&Full View"
        Me.cmdFullScreen.UseVisualStyleBackColor = True
        Me.cmdFullScreen.Visible = False
        '
        'GroupDetails
        '
        Me.GroupDetails.Controls.Add(Me.cboResort)
        Me.GroupDetails.Controls.Add(Me.lblTo)
        Me.GroupDetails.Controls.Add(Me.lblFrom)
        Me.GroupDetails.Controls.Add(Me.dtpFromDate)
        Me.GroupDetails.Controls.Add(Me.dtpToDate)
        Me.GroupDetails.Controls.Add(Me.Label3)
        Me.GroupDetails.Controls.Add(Me.Label4)
        Me.GroupDetails.Controls.Add(Me.cboTouroperator)
        Me.GroupDetails.Location = New System.Drawing.Point(-1, 0)
        Me.GroupDetails.Name = "GroupDetails"
        Me.GroupDetails.Size = New System.Drawing.Size(1007, 48)
        Me.GroupDetails.TabIndex = 33
        Me.GroupDetails.TabStop = False
        '
        'GroupRoomStatus
        '
        Me.GroupRoomStatus.Controls.Add(Me.cmdFullScreen)
        Me.GroupRoomStatus.Controls.Add(Me.ChkRC)
        Me.GroupRoomStatus.Controls.Add(Me.lstRoomcategory)
        Me.GroupRoomStatus.Controls.Add(Me.cmdOK)
        Me.GroupRoomStatus.Controls.Add(Me.cmdCancel)
        Me.GroupRoomStatus.Location = New System.Drawing.Point(7, 107)
        Me.GroupRoomStatus.Name = "GroupRoomStatus"
        Me.GroupRoomStatus.Size = New System.Drawing.Size(237, 237)
        Me.GroupRoomStatus.TabIndex = 34
        Me.GroupRoomStatus.TabStop = False
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.ugResortStatus)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(750, 589)
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ugTourOperator)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(750, 589)
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(750, 589)
        '
        'frmShowRoomStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1007, 619)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupDetails)
        Me.Controls.Add(Me.GroupRoomStatus)
        Me.Controls.Add(Me.ugStatusTab)
        Me.Controls.Add(Me.lblRoomcat)
        Me.Controls.Add(Me.lblToDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblFromdate)
        Me.Controls.Add(Me.ugTxtRoomCategory)
        Me.Controls.Add(Me.lblOperator)
        Me.Controls.Add(Me.lblResort)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowRoomStatus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Room Status"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugStatusTab.ResumeLayout(False)
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupDetails.ResumeLayout(False)
        Me.GroupDetails.PerformLayout()
        Me.GroupRoomStatus.ResumeLayout(False)
        Me.GroupRoomStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
