<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllotmentChart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllotmentChart))
        Me.ugResortStatus = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.ugTourOperator = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblOperatorName = New System.Windows.Forms.Label
        Me.lblResortName = New System.Windows.Forms.Label
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.LblFromdate = New System.Windows.Forms.Label
        Me.ugTxtRoomCategory = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblRoomcat = New System.Windows.Forms.Label
        Me.lblOperator = New System.Windows.Forms.Label
        Me.lblResort = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ugStatusTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugStatusTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugResortStatus
        '
        Me.ugResortStatus.DataSource = Me.UltraDataSource2
        Me.ugResortStatus.DisplayLayout.InterBandSpacing = 10
        Me.ugResortStatus.DisplayLayout.MaxColScrollRegions = 1
        Me.ugResortStatus.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResortStatus.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResortStatus.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugResortStatus.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResortStatus.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResortStatus.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugResortStatus.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResortStatus.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResortStatus.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugResortStatus.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugResortStatus.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugResortStatus.DisplayLayout.Override.RowSpacingBefore = 2
        Me.ugResortStatus.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResortStatus.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResortStatus.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResortStatus.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResortStatus.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResortStatus.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResortStatus.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResortStatus.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResortStatus.Location = New System.Drawing.Point(2, 1)
        Me.ugResortStatus.Name = "ugResortStatus"
        Me.ugResortStatus.Size = New System.Drawing.Size(961, 336)
        Me.ugResortStatus.TabIndex = 34
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'ugTourOperator
        '
        Me.ugTourOperator.DataSource = Me.UltraDataSource1
        Me.ugTourOperator.DisplayLayout.InterBandSpacing = 10
        Me.ugTourOperator.DisplayLayout.MaxColScrollRegions = 1
        Me.ugTourOperator.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugTourOperator.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugTourOperator.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugTourOperator.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOperator.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourOperator.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugTourOperator.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugTourOperator.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugTourOperator.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ugTourOperator.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugTourOperator.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugTourOperator.DisplayLayout.Override.RowSpacingBefore = 2
        Me.ugTourOperator.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourOperator.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugTourOperator.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugTourOperator.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugTourOperator.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugTourOperator.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugTourOperator.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugTourOperator.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugTourOperator.Location = New System.Drawing.Point(2, 1)
        Me.ugTourOperator.Name = "ugTourOperator"
        Me.ugTourOperator.Size = New System.Drawing.Size(961, 336)
        Me.ugTourOperator.TabIndex = 35
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblOperatorName)
        Me.GroupBox1.Controls.Add(Me.lblResortName)
        Me.GroupBox1.Controls.Add(Me.lblToDate)
        Me.GroupBox1.Controls.Add(Me.lblTo)
        Me.GroupBox1.Controls.Add(Me.LblFromdate)
        Me.GroupBox1.Controls.Add(Me.ugTxtRoomCategory)
        Me.GroupBox1.Controls.Add(Me.lblRoomcat)
        Me.GroupBox1.Controls.Add(Me.lblOperator)
        Me.GroupBox1.Controls.Add(Me.lblResort)
        Me.GroupBox1.Controls.Add(Me.lblFrom)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(980, 161)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblOperatorName
        '
        Me.lblOperatorName.AutoSize = True
        Me.lblOperatorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperatorName.Location = New System.Drawing.Point(109, 78)
        Me.lblOperatorName.Name = "lblOperatorName"
        Me.lblOperatorName.Size = New System.Drawing.Size(0, 13)
        Me.lblOperatorName.TabIndex = 8
        '
        'lblResortName
        '
        Me.lblResortName.AutoSize = True
        Me.lblResortName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResortName.Location = New System.Drawing.Point(109, 48)
        Me.lblResortName.Name = "lblResortName"
        Me.lblResortName.Size = New System.Drawing.Size(0, 13)
        Me.lblResortName.TabIndex = 7
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToDate.Location = New System.Drawing.Point(249, 21)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(75, 13)
        Me.lblToDate.TabIndex = 6
        Me.lblToDate.Text = "01/01/2007"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(199, 21)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(26, 13)
        Me.lblTo.TabIndex = 5
        Me.lblTo.Text = "To "
        '
        'LblFromdate
        '
        Me.LblFromdate.AutoSize = True
        Me.LblFromdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFromdate.Location = New System.Drawing.Point(109, 21)
        Me.LblFromdate.Name = "LblFromdate"
        Me.LblFromdate.Size = New System.Drawing.Size(75, 13)
        Me.LblFromdate.TabIndex = 4
        Me.LblFromdate.Text = "01/01/2007"
        '
        'ugTxtRoomCategory
        '
        Me.ugTxtRoomCategory.Location = New System.Drawing.Point(112, 105)
        Me.ugTxtRoomCategory.Multiline = True
        Me.ugTxtRoomCategory.Name = "ugTxtRoomCategory"
        Me.ugTxtRoomCategory.ReadOnly = True
        Me.ugTxtRoomCategory.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.ugTxtRoomCategory.Size = New System.Drawing.Size(599, 40)
        Me.ugTxtRoomCategory.TabIndex = 1
        '
        'lblRoomcat
        '
        Me.lblRoomcat.AutoSize = True
        Me.lblRoomcat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomcat.Location = New System.Drawing.Point(14, 105)
        Me.lblRoomcat.Name = "lblRoomcat"
        Me.lblRoomcat.Size = New System.Drawing.Size(101, 13)
        Me.lblRoomcat.TabIndex = 3
        Me.lblRoomcat.Text = "Room Category :"
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperator.Location = New System.Drawing.Point(14, 78)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(64, 13)
        Me.lblOperator.TabIndex = 2
        Me.lblOperator.Text = "Operator :"
        '
        'lblResort
        '
        Me.lblResort.AutoSize = True
        Me.lblResort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResort.Location = New System.Drawing.Point(14, 48)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.Size = New System.Drawing.Size(52, 13)
        Me.lblResort.TabIndex = 1
        Me.lblResort.Text = "Resort :"
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(14, 21)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(42, 13)
        Me.lblFrom.TabIndex = 0
        Me.lblFrom.Text = "From :"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdClose.Location = New System.Drawing.Point(889, 576)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 29
        Me.cmdClose.Text = "      &Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'ugStatusTab
        '
        Me.ugStatusTab.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.ugStatusTab.Location = New System.Drawing.Point(11, 19)
        Me.ugStatusTab.Name = "ugStatusTab"
        Me.ugStatusTab.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.ugStatusTab.Size = New System.Drawing.Size(966, 362)
        Me.ugStatusTab.TabIndex = 1
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(962, 339)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ugStatusTab)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(983, 394)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(962, 339)
        '
        'frmAllotmentChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(998, 619)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAllotmentChart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Allotment Chart"
        CType(Me.ugResortStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourOperator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ugTxtRoomCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugStatusTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugStatusTab.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblRoomcat As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents lblResort As System.Windows.Forms.Label
    Friend WithEvents LblFromdate As System.Windows.Forms.Label
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblOperatorName As System.Windows.Forms.Label
    Friend WithEvents lblResortName As System.Windows.Forms.Label
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugResortStatus As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ugTxtRoomCategory As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ugTourOperator As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ugStatusTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
