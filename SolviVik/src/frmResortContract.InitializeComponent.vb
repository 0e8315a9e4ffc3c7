#Region "Imports"
Imports System
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win

#End Region
''' <summary>
'''  This is a partial part (2 of 7) which contains mainly the variable declarations
'''  called while calling the Resort contract form.
''' </summary>
''' <remarks></remarks>
Partial Class frmResortContract
    Inherits System.Windows.Forms.Form
#Region "Form Designer Code"
    ''' <summary>
    ''' Builds the contract form's controls: resort, signer and date fields, tabbed period and rate
    ''' grids, payment options, remarks and buttons; ToolTip1 supplies the hover hints set on
    ''' remarks and terms.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResortContract))
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtRem = New System.Windows.Forms.TextBox()
        Me.frageneral1 = New System.Windows.Forms.GroupBox()
        Me.txtGeneralremarks = New System.Windows.Forms.TextBox()
        Me.fraRoomCategoryDetails1 = New System.Windows.Forms.GroupBox()
        Me.UgRCDetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugPeriodDetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fraRem = New System.Windows.Forms.GroupBox()
        Me.txtContractNo = New System.Windows.Forms.TextBox()
        Me.txtSignedBy = New System.Windows.Forms.TextBox()
        Me.CboResortList = New System.Windows.Forms.ComboBox()
        Me.lblContractNo = New System.Windows.Forms.Label()
        Me.lblContractSignedBy = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpdate = New System.Windows.Forms.DateTimePicker()
        Me.tabTOP = New System.Windows.Forms.TabControl()
        Me.TabPage0 = New System.Windows.Forms.TabPage()
        Me.fraRates1 = New System.Windows.Forms.GroupBox()
        Me.UgRates = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.fraPeriod1 = New System.Windows.Forms.GroupBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtCreditLimit = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.framodeofpayments1 = New System.Windows.Forms.GroupBox()
        Me.optDirect = New System.Windows.Forms.RadioButton()
        Me.optInvoice = New System.Windows.Forms.RadioButton()
        Me.optAdvance = New System.Windows.Forms.RadioButton()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me.frageneral1.SuspendLayout()
        Me.fraRoomCategoryDetails1.SuspendLayout()
        CType(Me.UgRCDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugPeriodDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.fraRem.SuspendLayout()
        Me.tabTOP.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.fraRates1.SuspendLayout()
        CType(Me.UgRates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPeriod1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.framodeofpayments1.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.txtRem.Location = New System.Drawing.Point(6, 13)
        Me.txtRem.MaxLength = 50
        Me.txtRem.Name = "txtRem"
        Me.txtRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRem.Size = New System.Drawing.Size(531, 20)
        Me.txtRem.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtRem, "Enter Remarks if any....")
        '
        'frageneral1
        '
        Me.frageneral1.Controls.Add(Me.txtGeneralremarks)
        Me.frageneral1.Controls.Add(Me.fraRoomCategoryDetails1)
        Me.frageneral1.Location = New System.Drawing.Point(0, 76)
        Me.frageneral1.Name = "frageneral1"
        Me.frageneral1.Size = New System.Drawing.Size(738, 262)
        Me.frageneral1.TabIndex = 4
        Me.frageneral1.TabStop = False
        Me.frageneral1.Text = "General Terms and Conditions"
        Me.ToolTip1.SetToolTip(Me.frageneral1, "Enter the Terms and Conditions  for the Resort contract")
        '
        'txtGeneralremarks
        '
        Me.txtGeneralremarks.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.txtGeneralremarks.Location = New System.Drawing.Point(6, 14)
        Me.txtGeneralremarks.Multiline = True
        Me.txtGeneralremarks.Name = "txtGeneralremarks"
        Me.txtGeneralremarks.Size = New System.Drawing.Size(726, 242)
        Me.txtGeneralremarks.TabIndex = 5
        '
        'fraRoomCategoryDetails1
        '
        Me.fraRoomCategoryDetails1.Controls.Add(Me.UgRCDetails)
        Me.fraRoomCategoryDetails1.Location = New System.Drawing.Point(10, 240)
        Me.fraRoomCategoryDetails1.Name = "fraRoomCategoryDetails1"
        Me.fraRoomCategoryDetails1.Size = New System.Drawing.Size(283, 100)
        Me.fraRoomCategoryDetails1.TabIndex = 2
        Me.fraRoomCategoryDetails1.TabStop = False
        Me.fraRoomCategoryDetails1.Text = "Available &Room Categories"
        Me.fraRoomCategoryDetails1.Visible = False
        '
        'UgRCDetails
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgRCDetails.DisplayLayout.Appearance = Appearance1
        Me.UgRCDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UgRCDetails.DisplayLayout.InterBandSpacing = 10
        Me.UgRCDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.UgRCDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.UgRCDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UgRCDetails.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UgRCDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgRCDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.UgRCDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UgRCDetails.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.UgRCDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgRCDetails.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgRCDetails.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.UgRCDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance4.FontData.SizeInPoints = 8.0!
        Me.UgRCDetails.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgRCDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.UgRCDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.UgRCDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.UgRCDetails.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.White
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.Color.Blue
        Me.UgRCDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.UgRCDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRCDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRCDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgRCDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgRCDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.UgRCDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgRCDetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UgRCDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgRCDetails.Location = New System.Drawing.Point(6, 12)
        Me.UgRCDetails.Name = "UgRCDetails"
        Me.UgRCDetails.Size = New System.Drawing.Size(271, 77)
        Me.UgRCDetails.TabIndex = 24
        '
        'ugPeriodDetails
        '
        Me.ugPeriodDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugPeriodDetails.DisplayLayout.Appearance = Appearance7
        Me.ugPeriodDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugPeriodDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugPeriodDetails.DisplayLayout.MaxColScrollRegions = 1
        Me.ugPeriodDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugPeriodDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugPeriodDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugPeriodDetails.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugPeriodDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugPeriodDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugPeriodDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugPeriodDetails.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Me.ugPeriodDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugPeriodDetails.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugPeriodDetails.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.ugPeriodDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.FontData.SizeInPoints = 8.0!
        Me.ugPeriodDetails.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugPeriodDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.ugPeriodDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugPeriodDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugPeriodDetails.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.White
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.ForeColor = System.Drawing.Color.Blue
        Me.ugPeriodDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ugPeriodDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugPeriodDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugPeriodDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugPeriodDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugPeriodDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.ugPeriodDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugPeriodDetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugPeriodDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugPeriodDetails.Location = New System.Drawing.Point(6, 19)
        Me.ugPeriodDetails.Name = "ugPeriodDetails"
        Me.ugPeriodDetails.Size = New System.Drawing.Size(725, 202)
        Me.ugPeriodDetails.TabIndex = 11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolStripSeparator4, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 126)
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Image = CType(resources.GetObject("EditToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(149, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitToolStripMenuItem.Visible = False
        '
        'fraRem
        '
        Me.fraRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraRem.Controls.Add(Me.txtRem)
        Me.fraRem.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRem.Location = New System.Drawing.Point(14, 439)
        Me.fraRem.Name = "fraRem"
        Me.fraRem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRem.Size = New System.Drawing.Size(543, 39)
        Me.fraRem.TabIndex = 21
        Me.fraRem.TabStop = False
        Me.fraRem.Text = "&Remarks"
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
        Me.txtContractNo.Location = New System.Drawing.Point(645, 7)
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
        Me.txtSignedBy.Location = New System.Drawing.Point(112, 36)
        Me.txtSignedBy.MaxLength = 50
        Me.txtSignedBy.Name = "txtSignedBy"
        Me.txtSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSignedBy.Size = New System.Drawing.Size(319, 20)
        Me.txtSignedBy.TabIndex = 5
        '
        'CboResortList
        '
        Me.CboResortList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboResortList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboResortList.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboResortList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboResortList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboResortList.Location = New System.Drawing.Point(113, 7)
        Me.CboResortList.Name = "CboResortList"
        Me.CboResortList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboResortList.Size = New System.Drawing.Size(319, 22)
        Me.CboResortList.Sorted = True
        Me.CboResortList.TabIndex = 1
        '
        'lblContractNo
        '
        Me.lblContractNo.AutoSize = True
        Me.lblContractNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblContractNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractNo.Location = New System.Drawing.Point(577, 11)
        Me.lblContractNo.Name = "lblContractNo"
        Me.lblContractNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractNo.Size = New System.Drawing.Size(70, 14)
        Me.lblContractNo.TabIndex = 2
        Me.lblContractNo.Text = "Contract No :"
        '
        'lblContractSignedBy
        '
        Me.lblContractSignedBy.AutoSize = True
        Me.lblContractSignedBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblContractSignedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractSignedBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractSignedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractSignedBy.Location = New System.Drawing.Point(7, 39)
        Me.lblContractSignedBy.Name = "lblContractSignedBy"
        Me.lblContractSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractSignedBy.Size = New System.Drawing.Size(106, 14)
        Me.lblContractSignedBy.TabIndex = 4
        Me.lblContractSignedBy.Text = "Contract &Signed By :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(579, -12)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(46, 14)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Deposit:"
        Me.Label17.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(78, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Resort &Name : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(579, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Date :"
        '
        'dtpdate
        '
        Me.dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpdate.Location = New System.Drawing.Point(645, 35)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.Size = New System.Drawing.Size(112, 20)
        Me.dtpdate.TabIndex = 7
        '
        'tabTOP
        '
        Me.tabTOP.Controls.Add(Me.TabPage0)
        Me.tabTOP.Controls.Add(Me.TabPage1)
        Me.tabTOP.Location = New System.Drawing.Point(12, 61)
        Me.tabTOP.Name = "tabTOP"
        Me.tabTOP.SelectedIndex = 0
        Me.tabTOP.Size = New System.Drawing.Size(752, 372)
        Me.tabTOP.TabIndex = 12
        '
        'TabPage0
        '
        Me.TabPage0.Controls.Add(Me.fraRates1)
        Me.TabPage0.Controls.Add(Me.fraPeriod1)
        Me.TabPage0.Location = New System.Drawing.Point(4, 23)
        Me.TabPage0.Name = "TabPage0"
        Me.TabPage0.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage0.Size = New System.Drawing.Size(744, 345)
        Me.TabPage0.TabIndex = 0
        Me.TabPage0.Text = "Contract Details"
        Me.TabPage0.UseVisualStyleBackColor = True
        '
        'fraRates1
        '
        Me.fraRates1.Controls.Add(Me.UgRates)
        Me.fraRates1.Location = New System.Drawing.Point(6, 240)
        Me.fraRates1.Name = "fraRates1"
        Me.fraRates1.Size = New System.Drawing.Size(732, 97)
        Me.fraRates1.TabIndex = 5
        Me.fraRates1.TabStop = False
        Me.fraRates1.Text = "Rates"
        '
        'UgRates
        '
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgRates.DisplayLayout.Appearance = Appearance13
        Me.UgRates.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance14.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance14.ForeColor = System.Drawing.Color.White
        Me.UgRates.DisplayLayout.GroupByBox.Appearance = Appearance14
        Me.UgRates.DisplayLayout.GroupByBox.Hidden = True
        Appearance15.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgRates.DisplayLayout.GroupByBox.PromptAppearance = Appearance15
        Me.UgRates.DisplayLayout.InterBandSpacing = 10
        Me.UgRates.DisplayLayout.MaxRowScrollRegions = 1
        Me.UgRates.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UgRates.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UgRates.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgRates.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgRates.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.UgRates.DisplayLayout.Override.CardAreaAppearance = Appearance16
        Me.UgRates.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgRates.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.UgRates.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.ForeColor = System.Drawing.Color.Black
        Appearance17.TextHAlignAsString = "Left"
        Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgRates.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.UgRates.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgRates.DisplayLayout.Override.RowAlternateAppearance = Appearance18
        Appearance19.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgRates.DisplayLayout.Override.RowAppearance = Appearance19
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance20.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgRates.DisplayLayout.Override.RowSelectorAppearance = Appearance20
        Me.UgRates.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance21.BackColor = System.Drawing.Color.RoyalBlue
        Appearance21.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance21.FontData.BoldAsString = "True"
        Appearance21.ForeColor = System.Drawing.Color.White
        Me.UgRates.DisplayLayout.Override.SelectedRowAppearance = Appearance21
        Me.UgRates.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRates.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgRates.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.UgRates.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgRates.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgRates.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.UgRates.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgRates.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UgRates.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgRates.Location = New System.Drawing.Point(6, 15)
        Me.UgRates.Name = "UgRates"
        Me.UgRates.Size = New System.Drawing.Size(720, 77)
        Me.UgRates.TabIndex = 5
        '
        'fraPeriod1
        '
        Me.fraPeriod1.Controls.Add(Me.ugPeriodDetails)
        Me.fraPeriod1.Location = New System.Drawing.Point(6, 6)
        Me.fraPeriod1.Name = "fraPeriod1"
        Me.fraPeriod1.Size = New System.Drawing.Size(734, 227)
        Me.fraPeriod1.TabIndex = 10
        Me.fraPeriod1.TabStop = False
        Me.fraPeriod1.Text = "Periods"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtCreditLimit)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.frageneral1)
        Me.TabPage1.Controls.Add(Me.framodeofpayments1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(744, 345)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Terms and Conditions"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtCreditLimit
        '
        Me.txtCreditLimit.Location = New System.Drawing.Point(469, 44)
        Me.txtCreditLimit.MaxLength = 8
        Me.txtCreditLimit.Name = "txtCreditLimit"
        Me.txtCreditLimit.Size = New System.Drawing.Size(100, 20)
        Me.txtCreditLimit.TabIndex = 18
        Me.txtCreditLimit.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(404, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 14)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "&Credit Limit :"
        Me.Label1.Visible = False
        '
        'framodeofpayments1
        '
        Me.framodeofpayments1.Controls.Add(Me.optDirect)
        Me.framodeofpayments1.Controls.Add(Me.optInvoice)
        Me.framodeofpayments1.Controls.Add(Me.optAdvance)
        Me.framodeofpayments1.Location = New System.Drawing.Point(0, 26)
        Me.framodeofpayments1.Name = "framodeofpayments1"
        Me.framodeofpayments1.Size = New System.Drawing.Size(387, 44)
        Me.framodeofpayments1.TabIndex = 0
        Me.framodeofpayments1.TabStop = False
        Me.framodeofpayments1.Text = "Mode of Payment"
        '
        'optDirect
        '
        Me.optDirect.AutoSize = True
        Me.optDirect.Location = New System.Drawing.Point(313, 18)
        Me.optDirect.Name = "optDirect"
        Me.optDirect.Size = New System.Drawing.Size(69, 18)
        Me.optDirect.TabIndex = 3
        Me.optDirect.Text = "By &Direct"
        Me.optDirect.UseVisualStyleBackColor = True
        '
        'optInvoice
        '
        Me.optInvoice.AutoSize = True
        Me.optInvoice.Checked = True
        Me.optInvoice.Location = New System.Drawing.Point(170, 18)
        Me.optInvoice.Name = "optInvoice"
        Me.optInvoice.Size = New System.Drawing.Size(75, 18)
        Me.optInvoice.TabIndex = 2
        Me.optInvoice.TabStop = True
        Me.optInvoice.Text = "By &Invoice"
        Me.optInvoice.UseVisualStyleBackColor = True
        '
        'optAdvance
        '
        Me.optAdvance.AutoSize = True
        Me.optAdvance.Location = New System.Drawing.Point(10, 18)
        Me.optAdvance.Name = "optAdvance"
        Me.optAdvance.Size = New System.Drawing.Size(85, 18)
        Me.optAdvance.TabIndex = 1
        Me.optAdvance.Text = "By &Advance"
        Me.optAdvance.UseVisualStyleBackColor = True
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraGrid1
        '
        Appearance22.BackColor = System.Drawing.Color.White
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance22
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGrid1.DisplayLayout.InterBandSpacing = 10
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UltraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance23
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid1.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance24.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.ForeColor = System.Drawing.Color.Black
        Appearance24.TextHAlignAsString = "Left"
        Appearance24.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance24
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance25.FontData.SizeInPoints = 8.0!
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorAppearance = Appearance26
        Me.UltraGrid1.DisplayLayout.Override.RowSelectorWidth = 12
        Me.UltraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.UltraGrid1.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance27.BackColor = System.Drawing.Color.White
        Appearance27.BackColor2 = System.Drawing.Color.White
        Appearance27.FontData.BoldAsString = "True"
        Appearance27.ForeColor = System.Drawing.Color.Blue
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance27
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UltraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UltraGrid1.Location = New System.Drawing.Point(31, 12)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(717, 190)
        Me.UltraGrid1.TabIndex = 20
        '
        'CmdOK
        '
        Me.CmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOK.Image = My.Resources.ok
        Me.CmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOK.Location = New System.Drawing.Point(566, 439)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(95, 40)
        Me.CmdOK.TabIndex = 22
        Me.CmdOK.Text = " &OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(667, 439)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(93, 40)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "       &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'StatusBar
        '
        Me.StatusBar.InterPanelSpacing = 1
        Me.StatusBar.Location = New System.Drawing.Point(0, 481)
        Me.StatusBar.Name = "StatusBar"
        Appearance28.FontData.BoldAsString = "True"
        Appearance28.FontData.Name = "Tahoma"
        Appearance28.ForeColor = System.Drawing.Color.Gray
        Me.StatusBar.PanelAppearance = Appearance28
        UltraStatusPanel1.MarqueeInfo.Delay = 40
        UltraStatusPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.LeftToRight
        UltraStatusPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Slide
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Adjustable
        UltraStatusPanel1.Width = 500
        UltraStatusPanel2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel2.Width = 50
        Appearance29.TextHAlignAsString = "Center"
        UltraStatusPanel3.Appearance = Appearance29
        UltraStatusPanel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraStatusPanel3.MinWidth = 0
        UltraStatusPanel3.ProgressBarInfo.Minimum = 20
        UltraStatusPanel3.ProgressBarInfo.Value = 20
        UltraStatusPanel3.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Progress
        UltraStatusPanel3.Width = 70
        Me.StatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3})
        Me.StatusBar.Size = New System.Drawing.Size(765, 24)
        Me.StatusBar.TabIndex = 23
        Me.StatusBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.StatusBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.StatusBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2003
        '
        'frmResortContract
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(765, 505)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.tabTOP)
        Me.Controls.Add(Me.dtpdate)
        Me.Controls.Add(Me.fraRem)
        Me.Controls.Add(Me.txtContractNo)
        Me.Controls.Add(Me.txtSignedBy)
        Me.Controls.Add(Me.CboResortList)
        Me.Controls.Add(Me.lblContractNo)
        Me.Controls.Add(Me.lblContractSignedBy)
        Me.Controls.Add(Me.Label17)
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
        Me.Name = "frmResortContract"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contract With Resort"
        Me.frageneral1.ResumeLayout(False)
        Me.frageneral1.PerformLayout()
        Me.fraRoomCategoryDetails1.ResumeLayout(False)
        CType(Me.UgRCDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugPeriodDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.fraRem.ResumeLayout(False)
        Me.fraRem.PerformLayout()
        Me.tabTOP.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.fraRates1.ResumeLayout(False)
        CType(Me.UgRates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPeriod1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.framodeofpayments1.ResumeLayout(False)
        Me.framodeofpayments1.PerformLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
