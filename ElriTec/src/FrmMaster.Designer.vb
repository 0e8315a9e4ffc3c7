<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaster))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPreView = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripbtnNew = New System.Windows.Forms.ToolStripButton
        Me.ToolStripbtnEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripbtndelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripbtnPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.Ugmastergrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.fraBrowse = New System.Windows.Forms.GroupBox
        Me.frmCount = New System.Windows.Forms.GroupBox
        Me.lblCount = New System.Windows.Forms.Label
        Me.cmdnew = New System.Windows.Forms.Button
        Me.cmdedit = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdclose = New System.Windows.Forms.Button
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Ugmastergrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBrowse.SuspendLayout()
        Me.frmCount.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNew, Me.MenuEdit, Me.ToolStripSeparator3, Me.MenuDelete, Me.MenuPreView, Me.ToolStripSeparator4, Me.MenuExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(124, 126)
        '
        'MenuNew
        '
        Me.MenuNew.Enabled = False
        Me.MenuNew.Image = My.Resources.Resources._new
        Me.MenuNew.Name = "MenuNew"
        Me.MenuNew.Size = New System.Drawing.Size(123, 22)
        Me.MenuNew.Text = "New"
        '
        'MenuEdit
        '
        Me.MenuEdit.BackColor = System.Drawing.SystemColors.Control
        Me.MenuEdit.Enabled = False
        Me.MenuEdit.Image = My.Resources.Resources.edit1
        Me.MenuEdit.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(123, 22)
        Me.MenuEdit.Text = "Edit"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(120, 6)
        '
        'MenuDelete
        '
        Me.MenuDelete.Enabled = False
        Me.MenuDelete.Image = My.Resources.Resources.delete
        Me.MenuDelete.Name = "MenuDelete"
        Me.MenuDelete.Size = New System.Drawing.Size(123, 22)
        Me.MenuDelete.Text = "Delete"
        '
        'MenuPreView
        '
        Me.MenuPreView.Enabled = False
        Me.MenuPreView.Image = My.Resources.Resources.print
        Me.MenuPreView.Name = "MenuPreView"
        Me.MenuPreView.Size = New System.Drawing.Size(123, 22)
        Me.MenuPreView.Text = "Preview"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(120, 6)
        '
        'MenuExit
        '
        Me.MenuExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuExit.Image = My.Resources.Resources.close
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(123, 22)
        Me.MenuExit.Text = "Exit"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripbtnNew, Me.ToolStripbtnEdit, Me.ToolStripSeparator1, Me.ToolStripbtndelete, Me.ToolStripbtnPreview, Me.ToolStripSeparator2, Me.ToolStripBtnClose, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(959, 10)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "Mark"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripbtnNew
        '
        Me.ToolStripbtnNew.AutoSize = False
        Me.ToolStripbtnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripbtnNew.DoubleClickEnabled = True
        Me.ToolStripbtnNew.Enabled = False
        Me.ToolStripbtnNew.Image = My.Resources.Resources._new
        Me.ToolStripbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripbtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtnNew.Name = "ToolStripbtnNew"
        Me.ToolStripbtnNew.Size = New System.Drawing.Size(47, 58)
        Me.ToolStripbtnNew.Text = "&New"
        Me.ToolStripbtnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripbtnNew.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripbtnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripbtnEdit
        '
        Me.ToolStripbtnEdit.AutoSize = False
        Me.ToolStripbtnEdit.Enabled = False
        Me.ToolStripbtnEdit.Image = My.Resources.Resources.edit1
        Me.ToolStripbtnEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripbtnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtnEdit.Name = "ToolStripbtnEdit"
        Me.ToolStripbtnEdit.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripbtnEdit.Text = "&Edit"
        Me.ToolStripbtnEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripbtnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripbtndelete
        '
        Me.ToolStripbtndelete.AutoSize = False
        Me.ToolStripbtndelete.Enabled = False
        Me.ToolStripbtndelete.Image = My.Resources.Resources.delete
        Me.ToolStripbtndelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripbtndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtndelete.Name = "ToolStripbtndelete"
        Me.ToolStripbtndelete.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripbtndelete.Text = "&Delete"
        Me.ToolStripbtndelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripbtndelete.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripbtnPreview
        '
        Me.ToolStripbtnPreview.AutoSize = False
        Me.ToolStripbtnPreview.Enabled = False
        Me.ToolStripbtnPreview.Image = My.Resources.Resources.print
        Me.ToolStripbtnPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripbtnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtnPreview.Name = "ToolStripbtnPreview"
        Me.ToolStripbtnPreview.Size = New System.Drawing.Size(50, 58)
        Me.ToolStripbtnPreview.Text = "&Preview"
        Me.ToolStripbtnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripbtnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 10)
        '
        'ToolStripBtnClose
        '
        Me.ToolStripBtnClose.Image = My.Resources.Resources.close
        Me.ToolStripBtnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnClose.Name = "ToolStripBtnClose"
        Me.ToolStripBtnClose.Size = New System.Drawing.Size(39, 7)
        Me.ToolStripBtnClose.Text = "&Close"
        Me.ToolStripBtnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripBtnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.AutoSize = False
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Enabled = False
        Me.ToolStripButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton6.Image = My.Resources.Resources.caldanix_logo
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(580, 1, 0, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(100, 58)
        Me.ToolStripButton6.Text = "Albatross-2008"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Ugmastergrid
        '
        Me.Ugmastergrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ugmastergrid.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.Ugmastergrid.DisplayLayout.Appearance = Appearance8
        Me.Ugmastergrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance9.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.Ugmastergrid.DisplayLayout.GroupByBox.Appearance = Appearance9
        Appearance1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Ugmastergrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
        Me.Ugmastergrid.DisplayLayout.InterBandSpacing = 10
        Me.Ugmastergrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.Ugmastergrid.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.Ugmastergrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugmastergrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.Ugmastergrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.Ugmastergrid.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.Ugmastergrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.Ugmastergrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.Ugmastergrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.Ugmastergrid.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.Ugmastergrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Ugmastergrid.DisplayLayout.Override.RowAlternateAppearance = Appearance4
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugmastergrid.DisplayLayout.Override.RowAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.Ugmastergrid.DisplayLayout.Override.RowSelectorAppearance = Appearance6
        Me.Ugmastergrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance7.BackColor = System.Drawing.Color.RoyalBlue
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.Ugmastergrid.DisplayLayout.Override.SelectedRowAppearance = Appearance7
        Me.Ugmastergrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugmastergrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugmastergrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.Ugmastergrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugmastergrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.Ugmastergrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Ugmastergrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Ugmastergrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.Ugmastergrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.Ugmastergrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.Ugmastergrid.Location = New System.Drawing.Point(8, 12)
        Me.Ugmastergrid.Name = "Ugmastergrid"
        Me.Ugmastergrid.Size = New System.Drawing.Size(993, 455)
        Me.Ugmastergrid.TabIndex = 5
        '
        'fraBrowse
        '
        Me.fraBrowse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraBrowse.Controls.Add(Me.frmCount)
        Me.fraBrowse.Controls.Add(Me.cmdnew)
        Me.fraBrowse.Controls.Add(Me.cmdedit)
        Me.fraBrowse.Controls.Add(Me.CmdDelete)
        Me.fraBrowse.Controls.Add(Me.cmdPrint)
        Me.fraBrowse.Controls.Add(Me.cmdclose)
        Me.fraBrowse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBrowse.Location = New System.Drawing.Point(8, 529)
        Me.fraBrowse.Name = "fraBrowse"
        Me.fraBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBrowse.Size = New System.Drawing.Size(993, 52)
        Me.fraBrowse.TabIndex = 0
        Me.fraBrowse.TabStop = False
        '
        'frmCount
        '
        Me.frmCount.BackColor = System.Drawing.SystemColors.Control
        Me.frmCount.Controls.Add(Me.lblCount)
        Me.frmCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.frmCount.Location = New System.Drawing.Point(1234, 8)
        Me.frmCount.Name = "frmCount"
        Me.frmCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmCount.Size = New System.Drawing.Size(93, 49)
        Me.frmCount.TabIndex = 8
        Me.frmCount.TabStop = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCount.Location = New System.Drawing.Point(7, 20)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(0, 14)
        Me.lblCount.TabIndex = 9
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdnew
        '
        Me.cmdnew.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdnew.Enabled = False
        Me.cmdnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnew.Image = My.Resources.Resources._new
        Me.cmdnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdnew.Location = New System.Drawing.Point(461, 8)
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(100, 40)
        Me.cmdnew.TabIndex = 0
        Me.cmdnew.Text = "  &New"
        Me.cmdnew.UseVisualStyleBackColor = True
        '
        'cmdedit
        '
        Me.cmdedit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdedit.Enabled = False
        Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdedit.Image = My.Resources.Resources.edit1
        Me.cmdedit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdedit.Location = New System.Drawing.Point(567, 8)
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(100, 40)
        Me.cmdedit.TabIndex = 1
        Me.cmdedit.Text = " &Edit"
        Me.cmdedit.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CmdDelete.Enabled = False
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = My.Resources.Resources.delete
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(673, 8)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.CmdDelete.TabIndex = 2
        Me.CmdDelete.Text = "      &Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Image = My.Resources.Resources.print
        Me.cmdPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(779, 8)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 40)
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.Text = "        &Preview"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdclose
        '
        Me.cmdclose.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.Image = My.Resources.Resources.close
        Me.cmdclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdclose.Location = New System.Drawing.Point(885, 8)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(100, 40)
        Me.cmdclose.TabIndex = 4
        Me.cmdclose.Text = "    &Close"
        Me.cmdclose.UseVisualStyleBackColor = True
        '
        'cboSearch
        '
        Me.cboSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSearch.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearch.DisplayMember = "ColID"
        Me.cboSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearch.Items.AddRange(New Object() {"Contract No", "T/O Name", "Resort", "Contract Date", "From Date", "To Date", "Cancelled", "Signed By"})
        Me.cboSearch.Location = New System.Drawing.Point(70, 20)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearch.Size = New System.Drawing.Size(456, 22)
        Me.cboSearch.TabIndex = 7
        Me.cboSearch.ValueMember = "ColID"
        '
        'txtsearch
        '
        Me.txtsearch.AcceptsReturn = True
        Me.txtsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.BackColor = System.Drawing.SystemColors.Window
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsearch.Location = New System.Drawing.Point(543, 20)
        Me.txtsearch.MaxLength = 50
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsearch.Size = New System.Drawing.Size(436, 20)
        Me.txtsearch.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtsearch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboSearch)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(8, 473)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(993, 52)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Browse"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.GroupBox2.Location = New System.Drawing.Point(1234, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(93, 49)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(62, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "&Search On:"
        '
        'FrmMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdclose
        Me.ClientSize = New System.Drawing.Size(1008, 588)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fraBrowse)
        Me.Controls.Add(Me.Ugmastergrid)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.Name = "FrmMaster"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tour Operator Contracts"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Ugmastergrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBrowse.ResumeLayout(False)
        Me.frmCount.ResumeLayout(False)
        Me.frmCount.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripbtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripbtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripbtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ugmastergrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents fraBrowse As System.Windows.Forms.GroupBox
    Public WithEvents frmCount As System.Windows.Forms.GroupBox
    Public WithEvents lblCount As System.Windows.Forms.Label
    Public WithEvents cboSearch As System.Windows.Forms.ComboBox
    Public WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdedit As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuPreView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
