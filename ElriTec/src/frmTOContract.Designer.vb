<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTOContract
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
	Public WithEvents txtContractNo As System.Windows.Forms.TextBox
	Public WithEvents txtSignedBy As System.Windows.Forms.TextBox
	Public WithEvents CboTOList As System.Windows.Forms.ComboBox
	Public WithEvents lblContractNo As System.Windows.Forms.Label
	Public WithEvents lblContractSignedBy As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StatusPanel4 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusPanel5 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusPanel6 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTOContract))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtRem = New System.Windows.Forms.TextBox
        Me.txtContractNo = New System.Windows.Forms.TextBox
        Me.txtSignedBy = New System.Windows.Forms.TextBox
        Me.CboTOList = New System.Windows.Forms.ComboBox
        Me.lblContractNo = New System.Windows.Forms.Label
        Me.lblContractSignedBy = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpdate = New System.Windows.Forms.DateTimePicker
        Me.tabTOP = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.fraTOContract = New System.Windows.Forms.GroupBox
        Me.UgRates = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.fraPeriod = New System.Windows.Forms.GroupBox
        Me.Ugperiod = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.frageneral = New System.Windows.Forms.GroupBox
        Me.txtGeneralremarks = New System.Windows.Forms.TextBox
        Me.framodeofpayments = New System.Windows.Forms.GroupBox
        Me.optDirect = New System.Windows.Forms.RadioButton
        Me.optInvoice = New System.Windows.Forms.RadioButton
        Me.optAdvance = New System.Windows.Forms.RadioButton
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.fraRem = New System.Windows.Forms.GroupBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.CmdOK = New System.Windows.Forms.Button
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.lblCreditLimit = New System.Windows.Forms.Label
        Me.txtCreditLimit = New System.Windows.Forms.TextBox
        Me.tabTOP.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.fraTOContract.SuspendLayout()
        CType(Me.UgRates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPeriod.SuspendLayout()
        CType(Me.Ugperiod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.frageneral.SuspendLayout()
        Me.framodeofpayments.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRem.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtRem
        '
        Me.txtRem.AcceptsReturn = True
        Me.txtRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRem.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRem.Location = New System.Drawing.Point(6, 12)
        Me.txtRem.MaxLength = 50
        Me.txtRem.Multiline = True
        Me.txtRem.Name = "txtRem"
        Me.txtRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRem.Size = New System.Drawing.Size(521, 60)
        Me.txtRem.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtRem, "Enter Remarks if any....")
        '
        'txtContractNo
        '
        Me.txtContractNo.AcceptsReturn = True
        Me.txtContractNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtContractNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContractNo.Enabled = False
        Me.txtContractNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContractNo.Location = New System.Drawing.Point(644, 6)
        Me.txtContractNo.MaxLength = 0
        Me.txtContractNo.Name = "txtContractNo"
        Me.txtContractNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContractNo.Size = New System.Drawing.Size(112, 20)
        Me.txtContractNo.TabIndex = 3
        Me.txtContractNo.TabStop = False
        '
        'txtSignedBy
        '
        Me.txtSignedBy.AcceptsReturn = True
        Me.txtSignedBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSignedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSignedBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignedBy.Location = New System.Drawing.Point(114, 35)
        Me.txtSignedBy.MaxLength = 50
        Me.txtSignedBy.Name = "txtSignedBy"
        Me.txtSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSignedBy.Size = New System.Drawing.Size(319, 20)
        Me.txtSignedBy.TabIndex = 5
        '
        'CboTOList
        '
        Me.CboTOList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboTOList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboTOList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboTOList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTOList.Enabled = False
        Me.CboTOList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTOList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTOList.Location = New System.Drawing.Point(114, 7)
        Me.CboTOList.Name = "CboTOList"
        Me.CboTOList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTOList.Size = New System.Drawing.Size(319, 22)
        Me.CboTOList.Sorted = True
        Me.CboTOList.TabIndex = 1
        '
        'lblContractNo
        '
        Me.lblContractNo.AutoSize = True
        Me.lblContractNo.BackColor = System.Drawing.Color.Transparent
        Me.lblContractNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractNo.Location = New System.Drawing.Point(578, 9)
        Me.lblContractNo.Name = "lblContractNo"
        Me.lblContractNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractNo.Size = New System.Drawing.Size(70, 14)
        Me.lblContractNo.TabIndex = 2
        Me.lblContractNo.Text = "Contract No :"
        '
        'lblContractSignedBy
        '
        Me.lblContractSignedBy.AutoSize = True
        Me.lblContractSignedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblContractSignedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractSignedBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractSignedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractSignedBy.Location = New System.Drawing.Point(8, 39)
        Me.lblContractSignedBy.Name = "lblContractSignedBy"
        Me.lblContractSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractSignedBy.Size = New System.Drawing.Size(106, 14)
        Me.lblContractSignedBy.TabIndex = 3
        Me.lblContractSignedBy.Text = "Contract &Signed By :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "T/O Operator &Name :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(587, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Date :"
        '
        'dtpdate
        '
        Me.dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpdate.Location = New System.Drawing.Point(644, 34)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.Size = New System.Drawing.Size(112, 20)
        Me.dtpdate.TabIndex = 7
        '
        'tabTOP
        '
        Me.tabTOP.Controls.Add(Me.TabPage1)
        Me.tabTOP.Controls.Add(Me.TabPage2)
        Me.tabTOP.Location = New System.Drawing.Point(5, 60)
        Me.tabTOP.Name = "tabTOP"
        Me.tabTOP.SelectedIndex = 0
        Me.tabTOP.Size = New System.Drawing.Size(751, 330)
        Me.tabTOP.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.fraTOContract)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(743, 303)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Contract Details"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'fraTOContract
        '
        Me.fraTOContract.Controls.Add(Me.UgRates)
        Me.fraTOContract.Controls.Add(Me.fraPeriod)
        Me.fraTOContract.Location = New System.Drawing.Point(6, 6)
        Me.fraTOContract.Name = "fraTOContract"
        Me.fraTOContract.Size = New System.Drawing.Size(731, 288)
        Me.fraTOContract.TabIndex = 11
        Me.fraTOContract.TabStop = False
        Me.fraTOContract.Text = "&Resort Contract Details"
        '
        'UgRates
        '
        Appearance9.BackColor = System.Drawing.Color.White
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Me.UgRates.DisplayLayout.Appearance = Appearance9
        Me.UgRates.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance10.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.UgRates.DisplayLayout.GroupByBox.Appearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgRates.DisplayLayout.GroupByBox.PromptAppearance = Appearance11
        Me.UgRates.DisplayLayout.InterBandSpacing = 10
        Me.UgRates.DisplayLayout.MaxRowScrollRegions = 1
        Me.UgRates.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.UgRates.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UgRates.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgRates.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgRates.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.UgRates.DisplayLayout.Override.CardAreaAppearance = Appearance1
        Me.UgRates.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgRates.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.UgRates.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgRates.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.UgRates.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgRates.DisplayLayout.Override.RowAlternateAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgRates.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgRates.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.UgRates.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance6.BackColor = System.Drawing.Color.RoyalBlue
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.UgRates.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.UgRates.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRates.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRates.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.UgRates.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgRates.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgRates.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UgRates.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgRates.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UgRates.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgRates.Location = New System.Drawing.Point(12, 193)
        Me.UgRates.Name = "UgRates"
        Me.UgRates.Size = New System.Drawing.Size(707, 89)
        Me.UgRates.TabIndex = 14
        '
        'fraPeriod
        '
        Me.fraPeriod.Controls.Add(Me.Ugperiod)
        Me.fraPeriod.Location = New System.Drawing.Point(6, 19)
        Me.fraPeriod.Name = "fraPeriod"
        Me.fraPeriod.Size = New System.Drawing.Size(719, 164)
        Me.fraPeriod.TabIndex = 12
        Me.fraPeriod.TabStop = False
        Me.fraPeriod.Text = "Periods"
        '
        'Ugperiod
        '
        Me.Ugperiod.DataSource = Me.UltraDataSource2
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Me.Ugperiod.DisplayLayout.Appearance = Appearance12
        Me.Ugperiod.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance14.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance14.ForeColor = System.Drawing.Color.White
        Me.Ugperiod.DisplayLayout.GroupByBox.Appearance = Appearance14
        Me.Ugperiod.DisplayLayout.GroupByBox.Hidden = True
        Appearance13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Ugperiod.DisplayLayout.GroupByBox.PromptAppearance = Appearance13
        Me.Ugperiod.DisplayLayout.InterBandSpacing = 10
        Me.Ugperiod.DisplayLayout.MaxRowScrollRegions = 1
        Me.Ugperiod.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.Ugperiod.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.Ugperiod.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugperiod.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugperiod.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.Ugperiod.DisplayLayout.Override.CardAreaAppearance = Appearance15
        Me.Ugperiod.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.Ugperiod.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.Ugperiod.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.ForeColor = System.Drawing.Color.Black
        Appearance16.TextHAlignAsString = "Left"
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.Ugperiod.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.Ugperiod.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Ugperiod.DisplayLayout.Override.RowAlternateAppearance = Appearance17
        Appearance18.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugperiod.DisplayLayout.Override.RowAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.Ugperiod.DisplayLayout.Override.RowSelectorAppearance = Appearance19
        Me.Ugperiod.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance7.BackColor = System.Drawing.Color.RoyalBlue
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.Ugperiod.DisplayLayout.Override.SelectedRowAppearance = Appearance7
        Me.Ugperiod.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugperiod.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugperiod.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.Ugperiod.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugperiod.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.Ugperiod.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Ugperiod.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Ugperiod.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.Ugperiod.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.Ugperiod.Location = New System.Drawing.Point(6, 13)
        Me.Ugperiod.Name = "Ugperiod"
        Me.Ugperiod.Size = New System.Drawing.Size(707, 145)
        Me.Ugperiod.TabIndex = 13
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.frageneral)
        Me.TabPage2.Controls.Add(Me.framodeofpayments)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(743, 303)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Terms and Conditions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frageneral
        '
        Me.frageneral.Controls.Add(Me.txtGeneralremarks)
        Me.frageneral.Location = New System.Drawing.Point(6, 85)
        Me.frageneral.Name = "frageneral"
        Me.frageneral.Size = New System.Drawing.Size(709, 211)
        Me.frageneral.TabIndex = 12
        Me.frageneral.TabStop = False
        Me.frageneral.Text = "General Terms and Conditions"
        '
        'txtGeneralremarks
        '
        Me.txtGeneralremarks.Location = New System.Drawing.Point(16, 19)
        Me.txtGeneralremarks.MaxLength = 250
        Me.txtGeneralremarks.Multiline = True
        Me.txtGeneralremarks.Name = "txtGeneralremarks"
        Me.txtGeneralremarks.Size = New System.Drawing.Size(687, 186)
        Me.txtGeneralremarks.TabIndex = 13
        '
        'framodeofpayments
        '
        Me.framodeofpayments.Controls.Add(Me.optDirect)
        Me.framodeofpayments.Controls.Add(Me.optInvoice)
        Me.framodeofpayments.Controls.Add(Me.optAdvance)
        Me.framodeofpayments.Location = New System.Drawing.Point(6, 25)
        Me.framodeofpayments.Name = "framodeofpayments"
        Me.framodeofpayments.Size = New System.Drawing.Size(400, 49)
        Me.framodeofpayments.TabIndex = 8
        Me.framodeofpayments.TabStop = False
        Me.framodeofpayments.Text = "Mode of &Payments"
        '
        'optDirect
        '
        Me.optDirect.AutoSize = True
        Me.optDirect.Location = New System.Drawing.Point(309, 19)
        Me.optDirect.Name = "optDirect"
        Me.optDirect.Size = New System.Drawing.Size(69, 18)
        Me.optDirect.TabIndex = 11
        Me.optDirect.Text = "By &Direct"
        Me.optDirect.UseVisualStyleBackColor = True
        '
        'optInvoice
        '
        Me.optInvoice.AutoSize = True
        Me.optInvoice.Checked = True
        Me.optInvoice.Location = New System.Drawing.Point(172, 19)
        Me.optInvoice.Name = "optInvoice"
        Me.optInvoice.Size = New System.Drawing.Size(75, 18)
        Me.optInvoice.TabIndex = 10
        Me.optInvoice.TabStop = True
        Me.optInvoice.Text = "By &Invoice"
        Me.optInvoice.UseVisualStyleBackColor = True
        '
        'optAdvance
        '
        Me.optAdvance.AutoSize = True
        Me.optAdvance.Location = New System.Drawing.Point(27, 19)
        Me.optAdvance.Name = "optAdvance"
        Me.optAdvance.Size = New System.Drawing.Size(85, 18)
        Me.optAdvance.TabIndex = 9
        Me.optAdvance.Text = "By &Advance"
        Me.optAdvance.UseVisualStyleBackColor = True
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'fraRem
        '
        Me.fraRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraRem.Controls.Add(Me.txtRem)
        Me.fraRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRem.Location = New System.Drawing.Point(9, 393)
        Me.fraRem.Name = "fraRem"
        Me.fraRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRem.Size = New System.Drawing.Size(533, 76)
        Me.fraRem.TabIndex = 14
        Me.fraRem.TabStop = False
        Me.fraRem.Text = "Remarks"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(659, 429)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(93, 40)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "        &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'CmdOK
        '
        Me.CmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOK.Image = My.Resources.ok
        Me.CmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOK.Location = New System.Drawing.Point(558, 429)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(95, 40)
        Me.CmdOK.TabIndex = 16
        Me.CmdOK.Text = "  &OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        Me.StatusBar.InterPanelSpacing = 1
        Me.StatusBar.Location = New System.Drawing.Point(0, 483)
        Me.StatusBar.Name = "StatusBar"
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Tahoma"
        Appearance8.ForeColor = System.Drawing.Color.Gray
        Me.StatusBar.PanelAppearance = Appearance8
        StatusPanel4.MarqueeInfo.Delay = 40
        StatusPanel4.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        StatusPanel4.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Continuous
        StatusPanel4.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        StatusPanel4.Width = 500
        StatusPanel5.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        StatusPanel5.Width = 50
        Appearance20.TextHAlignAsString = "Center"
        StatusPanel6.Appearance = Appearance20
        StatusPanel6.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        StatusPanel6.MinWidth = 0
        StatusPanel6.ProgressBarInfo.Minimum = 20
        StatusPanel6.ProgressBarInfo.Value = 20
        StatusPanel6.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar
        StatusPanel6.Width = 70
        Me.StatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {StatusPanel4, StatusPanel5, StatusPanel6})
        Me.StatusBar.Size = New System.Drawing.Size(764, 24)
        Me.StatusBar.TabIndex = 30
        Me.StatusBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.StatusBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.StatusBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.XP
        '
        'lblCreditLimit
        '
        Me.lblCreditLimit.AutoSize = True
        Me.lblCreditLimit.Location = New System.Drawing.Point(440, 10)
        Me.lblCreditLimit.Name = "lblCreditLimit"
        Me.lblCreditLimit.Size = New System.Drawing.Size(65, 14)
        Me.lblCreditLimit.TabIndex = 31
        Me.lblCreditLimit.Text = "Credit Limit :"
        Me.lblCreditLimit.Visible = False
        '
        'txtCreditLimit
        '
        Me.txtCreditLimit.BackColor = System.Drawing.Color.White
        Me.txtCreditLimit.Location = New System.Drawing.Point(506, 6)
        Me.txtCreditLimit.Name = "txtCreditLimit"
        Me.txtCreditLimit.ReadOnly = True
        Me.txtCreditLimit.Size = New System.Drawing.Size(66, 20)
        Me.txtCreditLimit.TabIndex = 32
        Me.txtCreditLimit.Visible = False
        '
        'frmTOContract
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(764, 507)
        Me.Controls.Add(Me.txtCreditLimit)
        Me.Controls.Add(Me.lblCreditLimit)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.tabTOP)
        Me.Controls.Add(Me.dtpdate)
        Me.Controls.Add(Me.fraRem)
        Me.Controls.Add(Me.txtContractNo)
        Me.Controls.Add(Me.txtSignedBy)
        Me.Controls.Add(Me.CboTOList)
        Me.Controls.Add(Me.lblContractNo)
        Me.Controls.Add(Me.lblContractSignedBy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTOContract"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tour Operator Contracts"
        Me.tabTOP.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.fraTOContract.ResumeLayout(False)
        CType(Me.UgRates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPeriod.ResumeLayout(False)
        CType(Me.Ugperiod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.frageneral.ResumeLayout(False)
        Me.frageneral.PerformLayout()
        Me.framodeofpayments.ResumeLayout(False)
        Me.framodeofpayments.PerformLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRem.ResumeLayout(False)
        Me.fraRem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
	Friend WithEvents tabTOP As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents fraTOContract As System.Windows.Forms.GroupBox
	Friend WithEvents fraPeriod As System.Windows.Forms.GroupBox
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents Ugperiod As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents UgRates As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents frageneral As System.Windows.Forms.GroupBox
	Friend WithEvents txtGeneralremarks As System.Windows.Forms.TextBox
	Friend WithEvents framodeofpayments As System.Windows.Forms.GroupBox
	Friend WithEvents optDirect As System.Windows.Forms.RadioButton
	Friend WithEvents optInvoice As System.Windows.Forms.RadioButton
	Friend WithEvents optAdvance As System.Windows.Forms.RadioButton
    Public WithEvents fraRem As System.Windows.Forms.GroupBox
    Public WithEvents txtRem As System.Windows.Forms.TextBox
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents CmdOK As System.Windows.Forms.Button
	Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents lblCreditLimit As System.Windows.Forms.Label
    Friend WithEvents txtCreditLimit As System.Windows.Forms.TextBox
#End Region
End Class
