<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaster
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
	Public WithEvents cboSearch As System.Windows.Forms.ComboBox
	Public WithEvents txtsearch As System.Windows.Forms.TextBox
	Public WithEvents lblsearch As System.Windows.Forms.Label
	Public WithEvents fraBrowse As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaster))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.fraBrowse = New System.Windows.Forms.GroupBox
        Me.lblsearch = New System.Windows.Forms.Label
        Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdnew = New System.Windows.Forms.Button
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdClose = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtndelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLblCount1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLblCount2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.fraBrowse.SuspendLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboSearch
        '
        Me.cboSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearch.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearch.Items.AddRange(New Object() {"Arrival Day", "Arrival Flight", "Arrival Time", "Depature Day", "Depature Flight", "Depature Time", "Valid From", "Valid Till", "Arrival From", "Depature To", "Route"})
        Me.cboSearch.Location = New System.Drawing.Point(71, 19)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearch.Size = New System.Drawing.Size(439, 22)
        Me.cboSearch.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cboSearch, "Select any one for searching")
        '
        'txtsearch
        '
        Me.txtsearch.AcceptsReturn = True
        Me.txtsearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsearch.Location = New System.Drawing.Point(528, 20)
        Me.txtsearch.MaxLength = 50
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsearch.Size = New System.Drawing.Size(460, 20)
        Me.txtsearch.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtsearch, "Search Criteria")
        '
        'fraBrowse
        '
        Me.fraBrowse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBrowse.Controls.Add(Me.cboSearch)
        Me.fraBrowse.Controls.Add(Me.lblsearch)
        Me.fraBrowse.Controls.Add(Me.txtsearch)
        Me.fraBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBrowse.Location = New System.Drawing.Point(12, 425)
        Me.fraBrowse.Name = "fraBrowse"
        Me.fraBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBrowse.Size = New System.Drawing.Size(996, 52)
        Me.fraBrowse.TabIndex = 5
        Me.fraBrowse.TabStop = False
        Me.fraBrowse.Text = "Browse"
        '
        'lblsearch
        '
        Me.lblsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblsearch.AutoSize = True
        Me.lblsearch.BackColor = System.Drawing.Color.Transparent
        Me.lblsearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsearch.Location = New System.Drawing.Point(5, 23)
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsearch.Size = New System.Drawing.Size(65, 14)
        Me.lblsearch.TabIndex = 0
        Me.lblsearch.Text = "&Search On :"
        '
        'ugMasterGrid
        '
        Me.ugMasterGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugMasterGrid.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugMasterGrid.DisplayLayout.Appearance = Appearance1
        Me.ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance17.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance17.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.GroupByBox.Appearance = Appearance17
        Appearance18.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugMasterGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance18
        Me.ugMasterGrid.DisplayLayout.InterBandSpacing = 10
        Me.ugMasterGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugMasterGrid.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugMasterGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMasterGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugMasterGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.ForeColor = System.Drawing.Color.Black
        Appearance19.TextHAlignAsString = "Left"
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.HeaderAppearance = Appearance19
        Me.ugMasterGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance24
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAppearance = Appearance16
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance25
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance3.BackColor = System.Drawing.Color.RoyalBlue
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance3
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
        Me.ugMasterGrid.Location = New System.Drawing.Point(12, 8)
        Me.ugMasterGrid.Name = "ugMasterGrid"
        Me.ugMasterGrid.Size = New System.Drawing.Size(996, 416)
        Me.ugMasterGrid.TabIndex = 4
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripNew, Me.ToolStripEdit, Me.ToolStripSeparator5, Me.ToolStripDelete, Me.ToolStripSeparator6, Me.ToolStripExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 104)
        '
        'ToolStripNew
        '
        Me.ToolStripNew.Enabled = False
        Me.ToolStripNew.Image = My.Resources.Resources._new
        Me.ToolStripNew.Name = "ToolStripNew"
        Me.ToolStripNew.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripNew.Text = "New"
        '
        'ToolStripEdit
        '
        Me.ToolStripEdit.Enabled = False
        Me.ToolStripEdit.Image = My.Resources.Resources.edit
        Me.ToolStripEdit.Name = "ToolStripEdit"
        Me.ToolStripEdit.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripEdit.Text = "Edit"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(113, 6)
        '
        'ToolStripDelete
        '
        Me.ToolStripDelete.Enabled = False
        Me.ToolStripDelete.Image = My.Resources.Resources.delete
        Me.ToolStripDelete.Name = "ToolStripDelete"
        Me.ToolStripDelete.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripDelete.Text = "Delete"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(113, 6)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripExit.Image = My.Resources.Resources.close
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(116, 22)
        Me.ToolStripExit.Text = "Exit"
        '
        'cmdnew
        '
        Me.cmdnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdnew.Enabled = False
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.Image = My.Resources.Resources._new
        Me.cmdnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdnew.Location = New System.Drawing.Point(588, 483)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(100, 40)
        Me.cmdnew.TabIndex = 0
        Me.cmdnew.Text = "   &New"
        Me.cmdnew.UseVisualStyleBackColor = True
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEdit.Enabled = False
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.Image = My.Resources.Resources.edit
        Me.CmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEdit.Location = New System.Drawing.Point(694, 483)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(100, 40)
        Me.CmdEdit.TabIndex = 1
        Me.CmdEdit.Text = "  &Edit"
        Me.CmdEdit.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDelete.Enabled = False
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = My.Resources.Resources.delete
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(800, 483)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.CmdDelete.TabIndex = 2
        Me.CmdDelete.Text = "        &Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'CmdClose
        '
        Me.CmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(906, 483)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 40)
        Me.CmdClose.TabIndex = 3
        Me.CmdClose.Text = "      &Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnNew, Me.ToolStripBtnEdit, Me.ToolStripSeparator1, Me.ToolStripBtndelete, Me.ToolStripSeparator3, Me.ToolStripBtnClose, Me.ToolStripSeparator2, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(959, 10)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "Mark"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripBtnNew
        '
        Me.ToolStripBtnNew.AutoSize = False
        Me.ToolStripBtnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtnNew.DoubleClickEnabled = True
        Me.ToolStripBtnNew.Enabled = False
        Me.ToolStripBtnNew.Image = My.Resources.Resources._new
        Me.ToolStripBtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNew.Name = "ToolStripBtnNew"
        Me.ToolStripBtnNew.Size = New System.Drawing.Size(47, 58)
        Me.ToolStripBtnNew.Text = "New"
        Me.ToolStripBtnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnNew.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripBtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnEdit
        '
        Me.ToolStripBtnEdit.AutoSize = False
        Me.ToolStripBtnEdit.Enabled = False
        Me.ToolStripBtnEdit.Image = My.Resources.Resources.edit
        Me.ToolStripBtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEdit.Name = "ToolStripBtnEdit"
        Me.ToolStripBtnEdit.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtnEdit.Text = "Edit"
        Me.ToolStripBtnEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripBtndelete
        '
        Me.ToolStripBtndelete.AutoSize = False
        Me.ToolStripBtndelete.Enabled = False
        Me.ToolStripBtndelete.Image = My.Resources.Resources.delete
        Me.ToolStripBtndelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtndelete.Name = "ToolStripBtndelete"
        Me.ToolStripBtndelete.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtndelete.Text = "Delete"
        Me.ToolStripBtndelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtndelete.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripBtnClose
        '
        Me.ToolStripBtnClose.AutoSize = False
        Me.ToolStripBtnClose.Image = My.Resources.Resources.close
        Me.ToolStripBtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnClose.Name = "ToolStripBtnClose"
        Me.ToolStripBtnClose.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtnClose.Text = "Close"
        Me.ToolStripBtnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton6.AutoSize = False
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Enabled = False
        Me.ToolStripButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton6.Image = My.Resources.Resources.fies_logo
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(530, 1, 0, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(100, 58)
        Me.ToolStripButton6.Text = "Albatross-2008"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UltraGroupBox1.Controls.Add(Me.UltraLblCount1)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLblCount2)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(485, 483)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(91, 38)
        Me.UltraGroupBox1.TabIndex = 0
        '
        'UltraLblCount1
        '
        Appearance26.TextHAlignAsString = "Center"
        Appearance26.TextVAlignAsString = "Middle"
        Me.UltraLblCount1.Appearance = Appearance26
        Me.UltraLblCount1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLblCount1.Location = New System.Drawing.Point(3, 15)
        Me.UltraLblCount1.Name = "UltraLblCount1"
        Me.UltraLblCount1.Size = New System.Drawing.Size(34, 11)
        Me.UltraLblCount1.TabIndex = 38
        Me.UltraLblCount1.Text = "1"
        '
        'UltraLblCount2
        '
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLblCount2.Appearance = Appearance2
        Me.UltraLblCount2.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLblCount2.Location = New System.Drawing.Point(55, 15)
        Me.UltraLblCount2.Name = "UltraLblCount2"
        Me.UltraLblCount2.Size = New System.Drawing.Size(32, 12)
        Me.UltraLblCount2.TabIndex = 39
        Me.UltraLblCount2.Text = "1"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel3.Location = New System.Drawing.Point(38, 14)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(16, 12)
        Me.UltraLabel3.TabIndex = 40
        Me.UltraLabel3.Text = "of"
        '
        'FrmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 528)
        Me.Controls.Add(Me.ugMasterGrid)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.fraBrowse)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 15)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMaster"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Flight Schedule"
        Me.fraBrowse.ResumeLayout(False)
        Me.fraBrowse.PerformLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents cmdnew As System.Windows.Forms.Button
	Friend WithEvents CmdEdit As System.Windows.Forms.Button
	Friend WithEvents CmdDelete As System.Windows.Forms.Button
	Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLblCount1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLblCount2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
#End Region
End Class
