Partial Class frmRoomAllocationChart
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
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoomAllocationChart))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugResortStatus = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugTourOperator = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.GroupDetails = New System.Windows.Forms.GroupBox
        Me.cmdGo = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optTo = New System.Windows.Forms.RadioButton
        Me.optResort = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.cboResort = New System.Windows.Forms.ComboBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTouroperator = New System.Windows.Forms.ComboBox
        Me.fraAllotment = New System.Windows.Forms.GroupBox
        Me.optAltOut = New System.Windows.Forms.RadioButton
        Me.optAlltIN = New System.Windows.Forms.RadioButton
        Me.optAllotAll = New System.Windows.Forms.RadioButton
        Me.lblRoomcat = New System.Windows.Forms.Label
        Me.ugTxtRoomCategory = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.GroupRoomStatus = New System.Windows.Forms.GroupBox
        Me.cmdFullScreen = New System.Windows.Forms.Button
        Me.ChkRC = New System.Windows.Forms.CheckBox
        Me.lstRoomcategory = New System.Windows.Forms.ListView
        Me._lvwRoomCategory_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lvwRoomCategory_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ugStatusTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.cmdShowAll = New System.Windows.Forms.Button
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupDetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraAllotment.SuspendLayout()
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupRoomStatus.SuspendLayout()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugStatusTab.SuspendLayout()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.ugResortStatus)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(750, 363)
        '
        'ugResortStatus
        '
        Me.ugResortStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugResortStatus.DataSource = Me.UltraDataSource3
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugResortStatus.DisplayLayout.Appearance = Appearance1
        Me.ugResortStatus.DisplayLayout.InterBandSpacing = 10
        Me.ugResortStatus.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResortStatus.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugResortStatus.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugResortStatus.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResortStatus.DisplayLayout.Override.HeaderAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResortStatus.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResortStatus.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.ugResortStatus.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugResortStatus.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugResortStatus.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.ugResortStatus.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResortStatus.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResortStatus.Location = New System.Drawing.Point(2, 2)
        Me.ugResortStatus.Name = "ugResortStatus"
        Me.ugResortStatus.Size = New System.Drawing.Size(746, 360)
        Me.ugResortStatus.TabIndex = 0
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.ugTourOperator)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(750, 363)
        '
        'ugTourOperator
        '
        Me.ugTourOperator.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugTourOperator.DataSource = Me.UltraDataSource1
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugTourOperator.DisplayLayout.Appearance = Appearance7
        Me.ugTourOperator.DisplayLayout.InterBandSpacing = 10
        Me.ugTourOperator.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugTourOperator.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugTourOperator.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugTourOperator.DisplayLayout.Override.HeaderAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourOperator.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugTourOperator.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.ugTourOperator.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTourOperator.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.ForeColor = System.Drawing.Color.Black
        Me.ugTourOperator.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ugTourOperator.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourOperator.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTourOperator.Location = New System.Drawing.Point(2, 2)
        Me.ugTourOperator.Name = "ugTourOperator"
        Me.ugTourOperator.Size = New System.Drawing.Size(746, 360)
        Me.ugTourOperator.TabIndex = 1
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        '
        'GroupDetails
        '
        Me.GroupDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupDetails.Controls.Add(Me.cmdGo)
        Me.GroupDetails.Controls.Add(Me.GroupBox1)
        Me.GroupDetails.Controls.Add(Me.cboResort)
        Me.GroupDetails.Controls.Add(Me.lblTo)
        Me.GroupDetails.Controls.Add(Me.lblFrom)
        Me.GroupDetails.Controls.Add(Me.dtpFromDate)
        Me.GroupDetails.Controls.Add(Me.dtpToDate)
        Me.GroupDetails.Controls.Add(Me.Label3)
        Me.GroupDetails.Controls.Add(Me.Label4)
        Me.GroupDetails.Controls.Add(Me.cboTouroperator)
        Me.GroupDetails.Location = New System.Drawing.Point(4, 0)
        Me.GroupDetails.Name = "GroupDetails"
        Me.GroupDetails.Size = New System.Drawing.Size(1020, 48)
        Me.GroupDetails.TabIndex = 0
        Me.GroupDetails.TabStop = False
        '
        'cmdGo
        '
        Me.cmdGo.Location = New System.Drawing.Point(545, 17)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(85, 21)
        Me.cmdGo.TabIndex = 40
        Me.cmdGo.Text = "&Show"
        Me.cmdGo.UseVisualStyleBackColor = True
        Me.cmdGo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.optTo)
        Me.GroupBox1.Controls.Add(Me.optResort)
        Me.GroupBox1.Controls.Add(Me.optAll)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(137, 30)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        '
        'optTo
        '
        Me.optTo.AutoSize = True
        Me.optTo.Location = New System.Drawing.Point(122, 11)
        Me.optTo.Name = "optTo"
        Me.optTo.Size = New System.Drawing.Size(72, 17)
        Me.optTo.TabIndex = 2
        Me.optTo.Text = "T/O Wise"
        Me.optTo.UseVisualStyleBackColor = True
        Me.optTo.Visible = False
        '
        'optResort
        '
        Me.optResort.AutoSize = True
        Me.optResort.Location = New System.Drawing.Point(42, 11)
        Me.optResort.Name = "optResort"
        Me.optResort.Size = New System.Drawing.Size(83, 17)
        Me.optResort.TabIndex = 1
        Me.optResort.Text = "Resort Wise"
        Me.optResort.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.Checked = True
        Me.optAll.Location = New System.Drawing.Point(6, 11)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(36, 17)
        Me.optAll.TabIndex = 0
        Me.optAll.TabStop = True
        Me.optAll.Text = "All"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'cboResort
        '
        Me.cboResort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboResort.FormattingEnabled = True
        Me.cboResort.Location = New System.Drawing.Point(508, 17)
        Me.cboResort.Name = "cboResort"
        Me.cboResort.Size = New System.Drawing.Size(210, 21)
        Me.cboResort.TabIndex = 6
        '
        'lblTo
        '
        Me.lblTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.Transparent
        Me.lblTo.Location = New System.Drawing.Point(353, 21)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 13)
        Me.lblTo.TabIndex = 3
        Me.lblTo.Text = "&To :"
        '
        'lblFrom
        '
        Me.lblFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblFrom.AutoSize = True
        Me.lblFrom.BackColor = System.Drawing.Color.Transparent
        Me.lblFrom.Location = New System.Drawing.Point(226, 20)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(36, 13)
        Me.lblFrom.TabIndex = 1
        Me.lblFrom.Text = "&From :"
        '
        'dtpFromDate
        '
        Me.dtpFromDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtpFromDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDate.Location = New System.Drawing.Point(267, 17)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(83, 20)
        Me.dtpFromDate.TabIndex = 2
        Me.dtpFromDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
        '
        'dtpToDate
        '
        Me.dtpToDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtpToDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDate.Location = New System.Drawing.Point(380, 17)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(83, 20)
        Me.dtpToDate.TabIndex = 4
        Me.dtpToDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(466, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "&Resort:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(720, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "&Operator:  "
        '
        'cboTouroperator
        '
        Me.cboTouroperator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTouroperator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTouroperator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTouroperator.FormattingEnabled = True
        Me.cboTouroperator.Location = New System.Drawing.Point(794, 16)
        Me.cboTouroperator.Name = "cboTouroperator"
        Me.cboTouroperator.Size = New System.Drawing.Size(219, 21)
        Me.cboTouroperator.TabIndex = 8
        '
        'fraAllotment
        '
        Me.fraAllotment.Controls.Add(Me.optAltOut)
        Me.fraAllotment.Controls.Add(Me.optAlltIN)
        Me.fraAllotment.Controls.Add(Me.optAllotAll)
        Me.fraAllotment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAllotment.Location = New System.Drawing.Point(50, 438)
        Me.fraAllotment.Name = "fraAllotment"
        Me.fraAllotment.Size = New System.Drawing.Size(171, 36)
        Me.fraAllotment.TabIndex = 41
        Me.fraAllotment.TabStop = False
        Me.fraAllotment.Text = "Allotment"
        Me.fraAllotment.Visible = False
        '
        'optAltOut
        '
        Me.optAltOut.AutoSize = True
        Me.optAltOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAltOut.Location = New System.Drawing.Point(62, 14)
        Me.optAltOut.Name = "optAltOut"
        Me.optAltOut.Size = New System.Drawing.Size(48, 17)
        Me.optAltOut.TabIndex = 2
        Me.optAltOut.Text = "OUT"
        Me.optAltOut.UseVisualStyleBackColor = True
        '
        'optAlltIN
        '
        Me.optAlltIN.AutoSize = True
        Me.optAlltIN.Checked = True
        Me.optAlltIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAlltIN.Location = New System.Drawing.Point(15, 14)
        Me.optAlltIN.Name = "optAlltIN"
        Me.optAlltIN.Size = New System.Drawing.Size(36, 17)
        Me.optAlltIN.TabIndex = 1
        Me.optAlltIN.TabStop = True
        Me.optAlltIN.Text = "IN"
        Me.optAlltIN.UseVisualStyleBackColor = True
        '
        'optAllotAll
        '
        Me.optAllotAll.AutoSize = True
        Me.optAllotAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllotAll.Location = New System.Drawing.Point(118, 14)
        Me.optAllotAll.Name = "optAllotAll"
        Me.optAllotAll.Size = New System.Drawing.Size(44, 17)
        Me.optAllotAll.TabIndex = 0
        Me.optAllotAll.Text = "ALL"
        Me.optAllotAll.UseVisualStyleBackColor = True
        '
        'lblRoomcat
        '
        Me.lblRoomcat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRoomcat.AutoSize = True
        Me.lblRoomcat.BackColor = System.Drawing.Color.Transparent
        Me.lblRoomcat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomcat.Location = New System.Drawing.Point(10, 57)
        Me.lblRoomcat.Name = "lblRoomcat"
        Me.lblRoomcat.Size = New System.Drawing.Size(86, 13)
        Me.lblRoomcat.TabIndex = 35
        Me.lblRoomcat.Text = "Room Category :"
        '
        'ugTxtRoomCategory
        '
        Me.ugTxtRoomCategory.Location = New System.Drawing.Point(0, 0)
        Me.ugTxtRoomCategory.Name = "ugTxtRoomCategory"
        Me.ugTxtRoomCategory.Size = New System.Drawing.Size(100, 21)
        Me.ugTxtRoomCategory.TabIndex = 0
        '
        'UltraTextEditor1
        '
        Me.UltraTextEditor1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraTextEditor1.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraTextEditor1.Location = New System.Drawing.Point(101, 59)
        Me.UltraTextEditor1.Multiline = True
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.ReadOnly = True
        Me.UltraTextEditor1.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.UltraTextEditor1.Size = New System.Drawing.Size(915, 35)
        Me.UltraTextEditor1.TabIndex = 36
        '
        'GroupRoomStatus
        '
        Me.GroupRoomStatus.Controls.Add(Me.cmdFullScreen)
        Me.GroupRoomStatus.Controls.Add(Me.ChkRC)
        Me.GroupRoomStatus.Controls.Add(Me.lstRoomcategory)
        Me.GroupRoomStatus.Controls.Add(Me.cmdOK)
        Me.GroupRoomStatus.Controls.Add(Me.cmdCancel)
        Me.GroupRoomStatus.Location = New System.Drawing.Point(7, 100)
        Me.GroupRoomStatus.Name = "GroupRoomStatus"
        Me.GroupRoomStatus.Size = New System.Drawing.Size(237, 237)
        Me.GroupRoomStatus.TabIndex = 9
        Me.GroupRoomStatus.TabStop = False
        '
        'cmdFullScreen
        '
        Me.cmdFullScreen.Location = New System.Drawing.Point(140, 13)
        Me.cmdFullScreen.Name = "cmdFullScreen"
        Me.cmdFullScreen.Size = New System.Drawing.Size(87, 20)
        Me.cmdFullScreen.TabIndex = 14
        Me.cmdFullScreen.Text = "&Full View"
        Me.cmdFullScreen.UseVisualStyleBackColor = True
        Me.cmdFullScreen.Visible = False
        '
        'ChkRC
        '
        Me.ChkRC.AutoSize = True
        Me.ChkRC.BackColor = System.Drawing.Color.Transparent
        Me.ChkRC.Location = New System.Drawing.Point(12, 14)
        Me.ChkRC.Name = "ChkRC"
        Me.ChkRC.Size = New System.Drawing.Size(126, 17)
        Me.ChkRC.TabIndex = 10
        Me.ChkRC.Text = "Room Category &Wise"
        Me.ChkRC.UseVisualStyleBackColor = False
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
        Me.lstRoomcategory.TabIndex = 11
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
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(50, 208)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(85, 21)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "&Show"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(141, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 21)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(101, 363)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(61, 21)
        Me.cmdClose.TabIndex = 15
        Me.cmdClose.Text = "C&lose"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'ugStatusTab
        '
        Me.ugStatusTab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugStatusTab.Controls.Add(Me.UltraTabPageControl1)
        Me.ugStatusTab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.ugStatusTab.Controls.Add(Me.UltraTabPageControl2)
        Me.ugStatusTab.Location = New System.Drawing.Point(258, 105)
        Me.ugStatusTab.Name = "ugStatusTab"
        Me.ugStatusTab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.ugStatusTab.Size = New System.Drawing.Size(754, 389)
        Me.ugStatusTab.TabIndex = 39
        UltraTab3.TabPage = Me.UltraTabPageControl1
        UltraTab3.Text = "&Resort Status"
        UltraTab4.TabPage = Me.UltraTabPageControl2
        UltraTab4.Text = "&T/O Status"
        Me.ugStatusTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(750, 363)
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        '
        'cmdShowAll
        '
        Me.cmdShowAll.Location = New System.Drawing.Point(50, 412)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(87, 20)
        Me.cmdShowAll.TabIndex = 40
        Me.cmdShowAll.Text = "&View in Detail"
        Me.cmdShowAll.UseVisualStyleBackColor = True
        Me.cmdShowAll.Visible = False
        '
        'frmRoomAllocationChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(1028, 526)
        Me.Controls.Add(Me.fraAllotment)
        Me.Controls.Add(Me.cmdShowAll)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.ugStatusTab)
        Me.Controls.Add(Me.GroupRoomStatus)
        Me.Controls.Add(Me.UltraTextEditor1)
        Me.Controls.Add(Me.lblRoomcat)
        Me.Controls.Add(Me.GroupDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(12, 12)
        Me.Name = "frmRoomAllocationChart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Room Status"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupDetails.ResumeLayout(False)
        Me.GroupDetails.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraAllotment.ResumeLayout(False)
        Me.fraAllotment.PerformLayout()
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupRoomStatus.ResumeLayout(False)
        Me.GroupRoomStatus.PerformLayout()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugStatusTab.ResumeLayout(False)
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
