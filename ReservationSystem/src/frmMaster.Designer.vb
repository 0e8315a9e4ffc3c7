Partial Class frmMaster
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.fraBrowse = New System.Windows.Forms.GroupBox
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.lblsearch = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TpNew = New System.Windows.Forms.ToolStripMenuItem
        Me.TEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtndelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.btnticketEdit = New System.Windows.Forms.Button
        Me.tickerGroup = New System.Windows.Forms.GroupBox
        Me.mskArr1 = New System.Windows.Forms.MaskedTextBox
        Me.mskArr2 = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraBrowse.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tickerGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ball.ico")
        Me.ImageList1.Images.SetKeyName(1, "binocular.ico")
        Me.ImageList1.Images.SetKeyName(2, "Download.ico")
        Me.ImageList1.Images.SetKeyName(3, "exit.ico")
        Me.ImageList1.Images.SetKeyName(4, "Leonardo da Vinci My Computer.ico")
        Me.ImageList1.Images.SetKeyName(5, "newEdit1.ico")
        Me.ImageList1.Images.SetKeyName(6, "Printer 2.ico")
        Me.ImageList1.Images.SetKeyName(7, "Rainbow My Computer.ico")
        Me.ImageList1.Images.SetKeyName(8, "ReportBook.ico")
        Me.ImageList1.Images.SetKeyName(9, "save.ico")
        Me.ImageList1.Images.SetKeyName(10, "Search.ico")
        Me.ImageList1.Images.SetKeyName(11, "search1.ico")
        '
        'fraBrowse
        '
        Me.fraBrowse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBrowse.Controls.Add(Me.cboSearch)
        Me.fraBrowse.Controls.Add(Me.txtsearch)
        Me.fraBrowse.Controls.Add(Me.lblsearch)
        Me.fraBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBrowse.Location = New System.Drawing.Point(12, 426)
        Me.fraBrowse.Name = "fraBrowse"
        Me.fraBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBrowse.Size = New System.Drawing.Size(1006, 50)
        Me.fraBrowse.TabIndex = 5
        Me.fraBrowse.TabStop = False
        Me.fraBrowse.Text = "Browse"
        '
        'cboSearch
        '
        Me.cboSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSearch.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearch.Location = New System.Drawing.Point(71, 18)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearch.Size = New System.Drawing.Size(461, 22)
        Me.cboSearch.TabIndex = 6
        '
        'txtsearch
        '
        Me.txtsearch.AcceptsReturn = True
        Me.txtsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtsearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsearch.Location = New System.Drawing.Point(540, 19)
        Me.txtsearch.MaxLength = 50
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsearch.Size = New System.Drawing.Size(460, 20)
        Me.txtsearch.TabIndex = 7
        '
        'lblsearch
        '
        Me.lblsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblsearch.AutoSize = True
        Me.lblsearch.BackColor = System.Drawing.Color.Transparent
        Me.lblsearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsearch.Location = New System.Drawing.Point(5, 22)
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsearch.Size = New System.Drawing.Size(62, 14)
        Me.lblsearch.TabIndex = 6
        Me.lblsearch.Text = "&Search On:"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TpNew, Me.TEdit, Me.ToolStripSeparator5, Me.TDelete, Me.ToolStripSeparator6, Me.ToolStripExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 104)
        '
        'TpNew
        '
        Me.TpNew.Image = My.Resources.Resources._new
        Me.TpNew.Name = "TpNew"
        Me.TpNew.Size = New System.Drawing.Size(116, 22)
        Me.TpNew.Text = "New"
        '
        'TEdit
        '
        Me.TEdit.Image = My.Resources.Resources.edit
        Me.TEdit.Name = "TEdit"
        Me.TEdit.Size = New System.Drawing.Size(116, 22)
        Me.TEdit.Text = "Edit"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(113, 6)
        '
        'TDelete
        '
        Me.TDelete.Image = My.Resources.Resources.delete
        Me.TDelete.Name = "TDelete"
        Me.TDelete.Size = New System.Drawing.Size(116, 22)
        Me.TDelete.Text = "Delete"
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
        Me.ToolStripExit.Text = "Close"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnNew, Me.ToolStripBtnEdit, Me.ToolStripSeparator1, Me.ToolStripBtndelete, Me.ToolStripBtnClose, Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(868, 10)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Mark"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripBtnNew
        '
        Me.ToolStripBtnNew.AutoSize = False
        Me.ToolStripBtnNew.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnNew.BackgroundImage = My.Resources.Resources._new
        Me.ToolStripBtnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtnNew.DoubleClickEnabled = True
        Me.ToolStripBtnNew.Image = My.Resources.Resources._new
        Me.ToolStripBtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNew.Name = "ToolStripBtnNew"
        Me.ToolStripBtnNew.Size = New System.Drawing.Size(47, 58)
        Me.ToolStripBtnNew.Tag = "new"
        Me.ToolStripBtnNew.Text = "New"
        Me.ToolStripBtnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnNew.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripBtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnEdit
        '
        Me.ToolStripBtnEdit.AutoSize = False
        Me.ToolStripBtnEdit.Image = My.Resources.Resources.edit
        Me.ToolStripBtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEdit.Name = "ToolStripBtnEdit"
        Me.ToolStripBtnEdit.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtnEdit.Tag = "edit"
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
        Me.ToolStripBtndelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtndelete.BackgroundImage = My.Resources.Resources.delete
        Me.ToolStripBtndelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtndelete.Image = My.Resources.Resources.delete
        Me.ToolStripBtndelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtndelete.Name = "ToolStripBtndelete"
        Me.ToolStripBtndelete.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtndelete.Tag = "delete"
        Me.ToolStripBtndelete.Text = "Delete"
        Me.ToolStripBtndelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtndelete.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripBtnClose
        '
        Me.ToolStripBtnClose.AutoSize = False
        Me.ToolStripBtnClose.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnClose.BackgroundImage = My.Resources.Resources.close
        Me.ToolStripBtnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripBtnClose.Image = My.Resources.Resources.close
        Me.ToolStripBtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnClose.Name = "ToolStripBtnClose"
        Me.ToolStripBtnClose.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripBtnClose.Tag = "close"
        Me.ToolStripBtnClose.Text = "Close"
        Me.ToolStripBtnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = My.Resources.Resources.caldanix_logo
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(520, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(100, 58)
        Me.ToolStripButton1.Text = "" & Module1.GStrMsgBoxCaption & ""
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNew.Location = New System.Drawing.Point(520, 482)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(120, 40)
        Me.cmdNew.TabIndex = 0
        Me.cmdNew.Text = "     &New"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(898, 483)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(120, 40)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "        &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDelete.Location = New System.Drawing.Point(772, 482)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(120, 40)
        Me.cmdDelete.TabIndex = 2
        Me.cmdDelete.Text = "          &Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEdit.Location = New System.Drawing.Point(646, 482)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(120, 40)
        Me.cmdEdit.TabIndex = 1
        Me.cmdEdit.Text = "     &Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'ugMasterGrid
        '
        Me.ugMasterGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugMasterGrid.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugMasterGrid.DisplayLayout.Appearance = Appearance1
        Appearance2.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.GroupByBox.Appearance = Appearance2
        Me.ugMasterGrid.DisplayLayout.GroupByBox.ButtonConnectorColor = System.Drawing.Color.DarkBlue
        Appearance3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugMasterGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ugMasterGrid.DisplayLayout.InterBandSpacing = 10
        Me.ugMasterGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugMasterGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMasterGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugMasterGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ugMasterGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance9.BackColor = System.Drawing.Color.RoyalBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance9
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
        Me.ugMasterGrid.Location = New System.Drawing.Point(12, 9)
        Me.ugMasterGrid.Name = "ugMasterGrid"
        Me.ugMasterGrid.Size = New System.Drawing.Size(1006, 416)
        Me.ugMasterGrid.TabIndex = 4
        '
        'btnticketEdit
        '
        Me.btnticketEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnticketEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnticketEdit.Image = CType(resources.GetObject("btnticketEdit.Image"), System.Drawing.Image)
        Me.btnticketEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnticketEdit.Location = New System.Drawing.Point(772, 482)
        Me.btnticketEdit.Name = "btnticketEdit"
        Me.btnticketEdit.Size = New System.Drawing.Size(120, 40)
        Me.btnticketEdit.TabIndex = 2
        Me.btnticketEdit.Text = "     &Edit"
        Me.btnticketEdit.UseVisualStyleBackColor = True
        Me.btnticketEdit.Visible = False
        '
        'tickerGroup
        '
        Me.tickerGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tickerGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tickerGroup.Controls.Add(Me.mskArr1)
        Me.tickerGroup.Controls.Add(Me.mskArr2)
        Me.tickerGroup.Controls.Add(Me.Label2)
        Me.tickerGroup.Controls.Add(Me.Label1)
        Me.tickerGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tickerGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tickerGroup.Location = New System.Drawing.Point(486, 479)
        Me.tickerGroup.Name = "tickerGroup"
        Me.tickerGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tickerGroup.Size = New System.Drawing.Size(258, 42)
        Me.tickerGroup.TabIndex = 6
        Me.tickerGroup.TabStop = False
        Me.tickerGroup.Text = "Arrival date"
        Me.tickerGroup.Visible = False
        '
        'mskArr1
        '
        Me.mskArr1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskArr1.Location = New System.Drawing.Point(42, 16)
        Me.mskArr1.Mask = "##/##/####"
        Me.mskArr1.Name = "mskArr1"
        Me.mskArr1.Size = New System.Drawing.Size(71, 20)
        Me.mskArr1.TabIndex = 5
        '
        'mskArr2
        '
        Me.mskArr2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskArr2.Location = New System.Drawing.Point(137, 17)
        Me.mskArr2.Mask = "##/##/####"
        Me.mskArr2.Name = "mskArr2"
        Me.mskArr2.Size = New System.Drawing.Size(71, 20)
        Me.mskArr2.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(119, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(25, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = " to :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(37, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "&From :"
        '
        'frmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1030, 528)
        Me.Controls.Add(Me.tickerGroup)
        Me.Controls.Add(Me.btnticketEdit)
        Me.Controls.Add(Me.ugMasterGrid)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.fraBrowse)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMaster"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.fraBrowse.ResumeLayout(False)
        Me.fraBrowse.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tickerGroup.ResumeLayout(False)
        Me.tickerGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
