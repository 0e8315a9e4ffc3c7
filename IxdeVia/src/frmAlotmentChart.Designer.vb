<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAlotmentChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlotmentChart))
        Me.SSTB = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.mfgress = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.mfgTo = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblresortname = New System.Windows.Forms.Label
        Me.lblto = New System.Windows.Forms.Label
        Me.lblarrdate = New System.Windows.Forms.Label
        Me.lbldepdate = New System.Windows.Forms.Label
        Me.lblroomcategory = New System.Windows.Forms.Label
        Me.lblroomtype = New System.Windows.Forms.Label
        Me.SSTab1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.mfgres = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SSTB.SuspendLayout()
        CType(Me.mfgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.mfgTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTB
        '
        Me.SSTB.Controls.Add(Me.mfgress)
        Me.SSTB.Location = New System.Drawing.Point(-10000, -10000)
        Me.SSTB.Name = "SSTB"
        Me.SSTB.Size = New System.Drawing.Size(599, 287)
        '
        'mfgress
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.mfgress.DisplayLayout.Appearance = Appearance5
        Me.mfgress.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.mfgress.DisplayLayout.InterBandSpacing = 10
        Me.mfgress.DisplayLayout.MaxColScrollRegions = 1
        Me.mfgress.DisplayLayout.MaxRowScrollRegions = 1
        Me.mfgress.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.mfgress.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.mfgress.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.mfgress.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
        Me.mfgress.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance91.BackColor = System.Drawing.Color.Transparent
        Me.mfgress.DisplayLayout.Override.CardAreaAppearance = Appearance91
        Me.mfgress.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.mfgress.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance94.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance94.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance94.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance94.ForeColor = System.Drawing.Color.Black
        Appearance94.TextHAlignAsString = "Left"
        Appearance94.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.mfgress.DisplayLayout.Override.HeaderAppearance = Appearance94
        Me.mfgress.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance95.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance95.FontData.SizeInPoints = 8.0!
        Me.mfgress.DisplayLayout.Override.RowAppearance = Appearance95
        Appearance96.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance96.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance96.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.mfgress.DisplayLayout.Override.RowSelectorAppearance = Appearance96
        Me.mfgress.DisplayLayout.Override.RowSelectorWidth = 12
        Me.mfgress.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.mfgress.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance97.BackColor = System.Drawing.Color.White
        Appearance97.BackColor2 = System.Drawing.Color.White
        Appearance97.FontData.BoldAsString = "True"
        Appearance97.ForeColor = System.Drawing.Color.Blue
        Me.mfgress.DisplayLayout.Override.SelectedRowAppearance = Appearance97
        Me.mfgress.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.mfgress.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.mfgress.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.mfgress.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.mfgress.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.mfgress.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.mfgress.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.mfgress.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.mfgress.Location = New System.Drawing.Point(0, 0)
        Me.mfgress.Name = "mfgress"
        Me.mfgress.Size = New System.Drawing.Size(599, 284)
        Me.mfgress.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.mfgress, "Resort Status")
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.mfgTo)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(599, 287)
        '
        'mfgTo
        '
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.mfgTo.DisplayLayout.Appearance = Appearance6
        Me.mfgTo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.mfgTo.DisplayLayout.InterBandSpacing = 10
        Me.mfgTo.DisplayLayout.MaxColScrollRegions = 1
        Me.mfgTo.DisplayLayout.MaxRowScrollRegions = 1
        Me.mfgTo.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.mfgTo.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.mfgTo.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.mfgTo.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
        Me.mfgTo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance65.BackColor = System.Drawing.Color.Transparent
        Me.mfgTo.DisplayLayout.Override.CardAreaAppearance = Appearance65
        Me.mfgTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.mfgTo.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance68.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance68.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance68.ForeColor = System.Drawing.Color.Black
        Appearance68.TextHAlignAsString = "Left"
        Appearance68.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.mfgTo.DisplayLayout.Override.HeaderAppearance = Appearance68
        Me.mfgTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance66.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance66.FontData.SizeInPoints = 8.0!
        Me.mfgTo.DisplayLayout.Override.RowAppearance = Appearance66
        Appearance67.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance67.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.mfgTo.DisplayLayout.Override.RowSelectorAppearance = Appearance67
        Me.mfgTo.DisplayLayout.Override.RowSelectorWidth = 12
        Me.mfgTo.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.mfgTo.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance69.BackColor = System.Drawing.Color.White
        Appearance69.BackColor2 = System.Drawing.Color.White
        Appearance69.FontData.BoldAsString = "True"
        Appearance69.ForeColor = System.Drawing.Color.Blue
        Me.mfgTo.DisplayLayout.Override.SelectedRowAppearance = Appearance69
        Me.mfgTo.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.mfgTo.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.mfgTo.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.mfgTo.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.mfgTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.mfgTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.mfgTo.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.mfgTo.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.mfgTo.Location = New System.Drawing.Point(0, 0)
        Me.mfgTo.Name = "mfgTo"
        Me.mfgTo.Size = New System.Drawing.Size(599, 284)
        Me.mfgTo.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.mfgTo, "To Status")
        '
        'lblresortname
        '
        Me.lblresortname.AutoSize = True
        Me.lblresortname.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblresortname.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblresortname.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresortname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresortname.Location = New System.Drawing.Point(7, 16)
        Me.lblresortname.Name = "lblresortname"
        Me.lblresortname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblresortname.Size = New System.Drawing.Size(84, 14)
        Me.lblresortname.TabIndex = 1
        Me.lblresortname.Text = "Resort Name :"
        '
        'lblto
        '
        Me.lblto.AutoSize = True
        Me.lblto.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblto.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblto.Location = New System.Drawing.Point(8, 40)
        Me.lblto.Name = "lblto"
        Me.lblto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblto.Size = New System.Drawing.Size(83, 14)
        Me.lblto.TabIndex = 2
        Me.lblto.Text = "T/O Name     :  "
        '
        'lblarrdate
        '
        Me.lblarrdate.AutoSize = True
        Me.lblarrdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblarrdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblarrdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblarrdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblarrdate.Location = New System.Drawing.Point(317, 16)
        Me.lblarrdate.Name = "lblarrdate"
        Me.lblarrdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblarrdate.Size = New System.Drawing.Size(118, 14)
        Me.lblarrdate.TabIndex = 3
        Me.lblarrdate.Text = "Arr Date   :10/01/2001"
        '
        'lbldepdate
        '
        Me.lbldepdate.AutoSize = True
        Me.lbldepdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lbldepdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldepdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldepdate.Location = New System.Drawing.Point(317, 40)
        Me.lbldepdate.Name = "lbldepdate"
        Me.lbldepdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldepdate.Size = New System.Drawing.Size(115, 14)
        Me.lbldepdate.TabIndex = 4
        Me.lbldepdate.Text = "Dep Date :01/01/2001"
        '
        'lblroomcategory
        '
        Me.lblroomcategory.AutoSize = True
        Me.lblroomcategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblroomcategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblroomcategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroomcategory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblroomcategory.Location = New System.Drawing.Point(446, 16)
        Me.lblroomcategory.Name = "lblroomcategory"
        Me.lblroomcategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblroomcategory.Size = New System.Drawing.Size(98, 14)
        Me.lblroomcategory.TabIndex = 5
        Me.lblroomcategory.Text = "Room Category  "
        '
        'lblroomtype
        '
        Me.lblroomtype.AutoSize = True
        Me.lblroomtype.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblroomtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblroomtype.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroomtype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblroomtype.Location = New System.Drawing.Point(447, 40)
        Me.lblroomtype.Name = "lblroomtype"
        Me.lblroomtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblroomtype.Size = New System.Drawing.Size(81, 14)
        Me.lblroomtype.TabIndex = 6
        Me.lblroomtype.Text = "Room Type    "
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.mfgres)
        Me.SSTab1.Controls.Add(Me.SSTB)
        Me.SSTab1.Controls.Add(Me.UltraTabPageControl2)
        Me.SSTab1.Location = New System.Drawing.Point(5, 78)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SharedControlsPage = Me.mfgres
        Me.SSTab1.Size = New System.Drawing.Size(603, 313)
        Me.SSTab1.TabIndex = 7
        UltraTab7.TabPage = Me.SSTB
        UltraTab7.Text = "Resort Status"
        UltraTab6.TabPage = Me.UltraTabPageControl2
        UltraTab6.Text = "T/OStatus"
        Me.SSTab1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab6})
        '
        'mfgres
        '
        Me.mfgres.Location = New System.Drawing.Point(-10000, -10000)
        Me.mfgres.Name = "mfgres"
        Me.mfgres.Size = New System.Drawing.Size(599, 287)
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = Global.IxdeVia.My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(505, 398)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 33
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblresortname)
        Me.GroupBox1.Controls.Add(Me.lblarrdate)
        Me.GroupBox1.Controls.Add(Me.lblroomcategory)
        Me.GroupBox1.Controls.Add(Me.lblroomtype)
        Me.GroupBox1.Controls.Add(Me.lblto)
        Me.GroupBox1.Controls.Add(Me.lbldepdate)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(603, 72)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'frmAlotmentChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(614, 450)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.SSTab1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlotmentChart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allotment Chart"
        Me.SSTB.ResumeLayout(False)
        CType(Me.mfgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.mfgTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblresortname As System.Windows.Forms.Label
    Public WithEvents lblto As System.Windows.Forms.Label
    Public WithEvents lblarrdate As System.Windows.Forms.Label
    Public WithEvents lbldepdate As System.Windows.Forms.Label
    Public WithEvents lblroomcategory As System.Windows.Forms.Label
    Public WithEvents lblroomtype As System.Windows.Forms.Label
    Friend WithEvents SSTab1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents mfgres As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents SSTB As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents mfgress As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents mfgTo As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
