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
	Friend WithEvents CmdClose As System.Windows.Forms.Button
	Friend WithEvents CmdDelete As System.Windows.Forms.Button
	Friend WithEvents CmdEdit As System.Windows.Forms.Button
	Friend WithEvents cmdnew As System.Windows.Forms.Button
	Friend WithEvents ToolStripBtnNew As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripBtnEdit As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
	Friend WithEvents fraUsers As System.Windows.Forms.GroupBox
	Friend WithEvents ugMaster As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents ConMenu As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
	Friend WithEvents ToolStriptxtSearch As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
	Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents TS_new As System.Windows.Forms.ToolStripButton
	Friend WithEvents TS_Edit As System.Windows.Forms.ToolStripButton
	Friend WithEvents TS_Delete As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TS_del As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
	Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
	Friend WithEvents TS_search As System.Windows.Forms.ToolStripTextBox
	Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
	Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents optActiveUsers As System.Windows.Forms.RadioButton
    Friend WithEvents optOtherUsers As System.Windows.Forms.RadioButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaster))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdClose = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.cmdnew = New System.Windows.Forms.Button
        Me.ToolStripBtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.fraUsers = New System.Windows.Forms.GroupBox
        Me.ugMaster = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ConMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStriptxtSearch = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TS_new = New System.Windows.Forms.ToolStripButton
        Me.TS_Edit = New System.Windows.Forms.ToolStripButton
        Me.TS_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TS_del = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.TS_search = New System.Windows.Forms.ToolStripTextBox
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.optActiveUsers = New System.Windows.Forms.RadioButton
        Me.optOtherUsers = New System.Windows.Forms.RadioButton
        Me.fraUsers.SuspendLayout()
        CType(Me.ugMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConMenu.SuspendLayout()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = Global.Admin.My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(542, 385)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 40)
        Me.CmdClose.TabIndex = 6
        Me.CmdClose.Text = "       &Close"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = Global.Admin.My.Resources.Resources.delete
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(220, 385)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.CmdDelete.TabIndex = 5
        Me.CmdDelete.Text = "         &Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'CmdEdit
        '
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.Image = Global.Admin.My.Resources.Resources.edit2
        Me.CmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEdit.Location = New System.Drawing.Point(114, 385)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(100, 40)
        Me.CmdEdit.TabIndex = 4
        Me.CmdEdit.Text = "    &Edit"
        Me.CmdEdit.UseVisualStyleBackColor = True
        '
        'cmdnew
        '
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.Image = Global.Admin.My.Resources.Resources._new
        Me.cmdnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdnew.Location = New System.Drawing.Point(9, 385)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(100, 40)
        Me.cmdnew.TabIndex = 3
        Me.cmdnew.Text = "     &New"
        Me.cmdnew.UseVisualStyleBackColor = True
        '
        'ToolStripBtnNew
        '
        Me.ToolStripBtnNew.Image = Global.Admin.My.Resources.Resources._new
        Me.ToolStripBtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNew.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.ToolStripBtnNew.Name = "ToolStripBtnNew"
        Me.ToolStripBtnNew.Size = New System.Drawing.Size(39, 65)
        Me.ToolStripBtnNew.Text = "New"
        Me.ToolStripBtnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnEdit
        '
        Me.ToolStripBtnEdit.Image = Global.Admin.My.Resources.Resources.edit2
        Me.ToolStripBtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEdit.Name = "ToolStripBtnEdit"
        Me.ToolStripBtnEdit.Size = New System.Drawing.Size(39, 65)
        Me.ToolStripBtnEdit.Text = "Edit"
        Me.ToolStripBtnEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.Admin.My.Resources.Resources.delete
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(42, 65)
        Me.ToolStripButton4.Text = "Delete"
        Me.ToolStripButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 68)
        '
        'ToolStripBtnClose
        '
        Me.ToolStripBtnClose.Image = Global.Admin.My.Resources.Resources.close
        Me.ToolStripBtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnClose.Name = "ToolStripBtnClose"
        Me.ToolStripBtnClose.Size = New System.Drawing.Size(39, 65)
        Me.ToolStripBtnClose.Text = "Close"
        Me.ToolStripBtnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = Global.Admin.My.Resources.Resources.caldanix_logo1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(370, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(84, 65)
        '
        'fraUsers
        '
        Me.fraUsers.Controls.Add(Me.ugMaster)
        Me.fraUsers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.fraUsers.Location = New System.Drawing.Point(9, 93)
        Me.fraUsers.Name = "fraUsers"
        Me.fraUsers.Size = New System.Drawing.Size(633, 286)
        Me.fraUsers.TabIndex = 2
        Me.fraUsers.TabStop = False
        Me.fraUsers.Text = "Users"
        '
        'ugMaster
        '
        Me.ugMaster.ContextMenuStrip = Me.ConMenu
        Me.ugMaster.DataSource = Me.UltraDataSource3
        Appearance20.BackColor = System.Drawing.Color.White
        Appearance20.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugMaster.DisplayLayout.Appearance = Appearance20
        Me.ugMaster.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance22.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.ugMaster.DisplayLayout.GroupByBox.Appearance = Appearance22
        Appearance23.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugMaster.DisplayLayout.GroupByBox.PromptAppearance = Appearance23
        Me.ugMaster.DisplayLayout.InterBandSpacing = 10
        Me.ugMaster.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugMaster.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugMaster.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugMaster.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugMaster.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        Me.ugMaster.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.ugMaster.DisplayLayout.Override.CardAreaAppearance = Appearance1
        Me.ugMaster.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMaster.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugMaster.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.Color.Black
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugMaster.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.ugMaster.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugMaster.DisplayLayout.Override.RowAlternateAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMaster.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugMaster.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.ugMaster.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance6.BackColor = System.Drawing.Color.RoyalBlue
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.ugMaster.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.ugMaster.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMaster.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMaster.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugMaster.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMaster.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugMaster.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugMaster.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugMaster.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugMaster.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugMaster.Location = New System.Drawing.Point(7, 14)
        Me.ugMaster.Name = "ugMaster"
        Me.ugMaster.Size = New System.Drawing.Size(620, 266)
        Me.ugMaster.TabIndex = 2
        '
        'ConMenu
        '
        Me.ConMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator2, Me.CloseToolStripMenuItem})
        Me.ConMenu.Name = "ConMenu"
        Me.ConMenu.Size = New System.Drawing.Size(117, 98)
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = Global.Admin.My.Resources.Resources._new
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Image = Global.Admin.My.Resources.Resources.edit2
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = Global.Admin.My.Resources.Resources.delete
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(113, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = Global.Admin.My.Resources.Resources.cancel
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource3.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripLabel1.Text = "Search:"
        '
        'ToolStriptxtSearch
        '
        Me.ToolStriptxtSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStriptxtSearch.MaxLength = 20
        Me.ToolStriptxtSearch.Name = "ToolStriptxtSearch"
        Me.ToolStriptxtSearch.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_new, Me.TS_Edit, Me.TS_Delete, Me.ToolStripSeparator3, Me.TS_del, Me.ToolStripButton7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(651, 68)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TS_new
        '
        Me.TS_new.Image = Global.Admin.My.Resources.Resources._new
        Me.TS_new.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TS_new.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_new.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TS_new.Name = "TS_new"
        Me.TS_new.Size = New System.Drawing.Size(39, 65)
        Me.TS_new.Text = "New"
        Me.TS_new.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TS_new.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TS_Edit
        '
        Me.TS_Edit.Image = Global.Admin.My.Resources.Resources.edit2
        Me.TS_Edit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TS_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_Edit.Name = "TS_Edit"
        Me.TS_Edit.Size = New System.Drawing.Size(39, 65)
        Me.TS_Edit.Text = "Edit"
        Me.TS_Edit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TS_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TS_Delete
        '
        Me.TS_Delete.Image = Global.Admin.My.Resources.Resources.delete
        Me.TS_Delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TS_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_Delete.Name = "TS_Delete"
        Me.TS_Delete.Size = New System.Drawing.Size(42, 65)
        Me.TS_Delete.Text = "Delete"
        Me.TS_Delete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TS_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 68)
        '
        'TS_del
        '
        Me.TS_del.Image = Global.Admin.My.Resources.Resources.close
        Me.TS_del.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TS_del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TS_del.Name = "TS_del"
        Me.TS_del.Size = New System.Drawing.Size(39, 65)
        Me.TS_del.Text = "Close"
        Me.TS_del.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TS_del.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Enabled = False
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Margin = New System.Windows.Forms.Padding(370, 1, 0, 2)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 65)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.TS_search})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 68)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(651, 25)
        Me.ToolStrip2.TabIndex = 8
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripLabel2.Text = "Search:"
        '
        'TS_search
        '
        Me.TS_search.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TS_search.MaxLength = 20
        Me.TS_search.Name = "TS_search"
        Me.TS_search.Size = New System.Drawing.Size(100, 25)
        'Mono lays a tool strip text box out at its text's width (none while empty), not at its Size
        Me.TS_search.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.UltraDataSource2.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.False
        '
        'optActiveUsers
        '
        Me.optActiveUsers.AutoSize = True
        Me.optActiveUsers.Checked = True
        Me.optActiveUsers.Location = New System.Drawing.Point(182, 71)
        Me.optActiveUsers.Name = "optActiveUsers"
        Me.optActiveUsers.Size = New System.Drawing.Size(88, 18)
        Me.optActiveUsers.TabIndex = 9
        Me.optActiveUsers.TabStop = True
        Me.optActiveUsers.Text = "Active Users"
        Me.optActiveUsers.UseVisualStyleBackColor = True
        '
        'optOtherUsers
        '
        Me.optOtherUsers.AutoSize = True
        Me.optOtherUsers.Location = New System.Drawing.Point(271, 71)
        Me.optOtherUsers.Name = "optOtherUsers"
        Me.optOtherUsers.Size = New System.Drawing.Size(84, 18)
        Me.optOtherUsers.TabIndex = 10
        Me.optOtherUsers.Text = "Other Users"
        Me.optOtherUsers.UseVisualStyleBackColor = True
        Me.optOtherUsers.Visible = False
        '
        'FrmMaster
        '
        Me.AcceptButton = Me.cmdnew
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(651, 431)
        Me.Controls.Add(Me.optOtherUsers)
        Me.Controls.Add(Me.optActiveUsers)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fraUsers)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.cmdnew)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.CmdClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMaster"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Users"
        Me.fraUsers.ResumeLayout(False)
        CType(Me.ugMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConMenu.ResumeLayout(False)
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
