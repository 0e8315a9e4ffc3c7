Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAllTO = New System.Windows.Forms.CheckBox
        Me.lvwTourOp = New System.Windows.Forms.ListView
        Me._lvwTour_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lvwTour_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me.lstTo = New System.Windows.Forms.CheckedListBox
        Me.chkPerpax = New System.Windows.Forms.CheckBox
        Me.ugTourRoomRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugTourRoomRateChild = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugTourTransRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugTourTransChildRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugTourFacilityRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugTourSuppRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ugMealPlanMarkup = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource4 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource5 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource6 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource7 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource8 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource9 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.chkVerified = New System.Windows.Forms.CheckBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        CType(Me.ugTourRoomRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourRoomRateChild, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourTransRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourTransChildRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourFacilityRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugTourSuppRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugMealPlanMarkup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkAllTO
        '
        Me.chkAllTO.Location = New System.Drawing.Point(8, 16)
        Me.chkAllTO.Name = "chkAllTO"
        Me.chkAllTO.Size = New System.Drawing.Size(200, 20)
        Me.chkAllTO.TabIndex = 0
        Me.chkAllTO.Text = "All Tour Operators"
        Me.chkAllTO.UseVisualStyleBackColor = False
        '
        'lvwTourOp
        '
        Me.lvwTourOp.BackColor = System.Drawing.SystemColors.Window
        Me.lvwTourOp.CheckBoxes = True
        Me.lvwTourOp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwTour_ColumnHeader_1, Me._lvwTour_ColumnHeader_2})
        Me.lvwTourOp.FullRowSelect = True
        Me.lvwTourOp.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwTourOp.HideSelection = False
        Me.lvwTourOp.Location = New System.Drawing.Point(8, 46)
        Me.lvwTourOp.Name = "lvwTourOp"
        Me.lvwTourOp.Size = New System.Drawing.Size(440, 550)
        Me.lvwTourOp.TabIndex = 1
        Me.lvwTourOp.UseCompatibleStateImageBehavior = False
        Me.lvwTourOp.View = System.Windows.Forms.View.Details
        '
        '_lvwTour_ColumnHeader_1
        '
        Me._lvwTour_ColumnHeader_1.Text = "Tour Operator"
        Me._lvwTour_ColumnHeader_1.Width = 415
        '
        '_lvwTour_ColumnHeader_2
        '
        Me._lvwTour_ColumnHeader_2.Text = "Tour Operator ID"
        Me._lvwTour_ColumnHeader_2.Width = 0
        '
        'lstTo
        '
        Me.lstTo.Location = New System.Drawing.Point(8, 46)
        Me.lstTo.Name = "lstTo"
        Me.lstTo.Size = New System.Drawing.Size(440, 550)
        Me.lstTo.TabIndex = 2
        Me.lstTo.Visible = False
        '
        'chkPerpax
        '
        Me.chkPerpax.Location = New System.Drawing.Point(456, 16)
        Me.chkPerpax.Name = "chkPerpax"
        Me.chkPerpax.Size = New System.Drawing.Size(150, 20)
        Me.chkPerpax.TabIndex = 3
        Me.chkPerpax.Text = "Per Pax"
        Me.chkPerpax.UseVisualStyleBackColor = False
        '
        'ugTourRoomRate
        '
        Me.ugTourRoomRate.DataSource = Me.UltraDataSource1
        Me.ugTourRoomRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourRoomRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourRoomRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourRoomRate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourRoomRate.Location = New System.Drawing.Point(456, 46)
        Me.ugTourRoomRate.Name = "ugTourRoomRate"
        Me.ugTourRoomRate.Size = New System.Drawing.Size(150, 87)
        Me.ugTourRoomRate.TabIndex = 4
        '
        'ugTourRoomRateChild
        '
        Me.ugTourRoomRateChild.DataSource = Me.UltraDataSource2
        Me.ugTourRoomRateChild.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourRoomRateChild.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourRoomRateChild.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourRoomRateChild.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourRoomRateChild.Location = New System.Drawing.Point(456, 139)
        Me.ugTourRoomRateChild.Name = "ugTourRoomRateChild"
        Me.ugTourRoomRateChild.Size = New System.Drawing.Size(150, 87)
        Me.ugTourRoomRateChild.TabIndex = 5
        '
        'ugTourTransRate
        '
        Me.ugTourTransRate.DataSource = Me.UltraDataSource3
        Me.ugTourTransRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourTransRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourTransRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourTransRate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourTransRate.Location = New System.Drawing.Point(456, 233)
        Me.ugTourTransRate.Name = "ugTourTransRate"
        Me.ugTourTransRate.Size = New System.Drawing.Size(150, 87)
        Me.ugTourTransRate.TabIndex = 6
        '
        'ugTourTransChildRate
        '
        Me.ugTourTransChildRate.DataSource = Me.UltraDataSource4
        Me.ugTourTransChildRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourTransChildRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourTransChildRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourTransChildRate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourTransChildRate.Location = New System.Drawing.Point(456, 325)
        Me.ugTourTransChildRate.Name = "ugTourTransChildRate"
        Me.ugTourTransChildRate.Size = New System.Drawing.Size(150, 87)
        Me.ugTourTransChildRate.TabIndex = 7
        '
        'ugTourFacilityRate
        '
        Me.ugTourFacilityRate.DataSource = Me.UltraDataSource5
        Me.ugTourFacilityRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourFacilityRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourFacilityRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourFacilityRate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourFacilityRate.Location = New System.Drawing.Point(456, 417)
        Me.ugTourFacilityRate.Name = "ugTourFacilityRate"
        Me.ugTourFacilityRate.Size = New System.Drawing.Size(150, 87)
        Me.ugTourFacilityRate.TabIndex = 8
        '
        'ugTourSuppRate
        '
        Me.ugTourSuppRate.DataSource = Me.UltraDataSource6
        Me.ugTourSuppRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugTourSuppRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugTourSuppRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugTourSuppRate.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugTourSuppRate.Location = New System.Drawing.Point(456, 509)
        Me.ugTourSuppRate.Name = "ugTourSuppRate"
        Me.ugTourSuppRate.Size = New System.Drawing.Size(150, 87)
        Me.ugTourSuppRate.TabIndex = 9
        '
        'ugMealPlanMarkup
        '
        Me.ugMealPlanMarkup.DataSource = Me.UltraDataSource7
        Me.ugMealPlanMarkup.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugMealPlanMarkup.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugMealPlanMarkup.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Me.ugMealPlanMarkup.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMealPlanMarkup.Location = New System.Drawing.Point(612, 46)
        Me.ugMealPlanMarkup.Name = "ugMealPlanMarkup"
        Me.ugMealPlanMarkup.Size = New System.Drawing.Size(160, 550)
        Me.ugMealPlanMarkup.TabIndex = 10
        '
        'chkVerified
        '
        Me.chkVerified.Location = New System.Drawing.Point(8, 610)
        Me.chkVerified.Name = "chkVerified"
        Me.chkVerified.Size = New System.Drawing.Size(150, 20)
        Me.chkVerified.TabIndex = 11
        Me.chkVerified.Text = "Verified"
        Me.chkVerified.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = Global.SpecialRate.My.Resources.Resources.ok
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(566, 602)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 40)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = Global.SpecialRate.My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(672, 602)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "      &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmMarkup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(778, 648)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkVerified)
        Me.Controls.Add(Me.ugMealPlanMarkup)
        Me.Controls.Add(Me.ugTourSuppRate)
        Me.Controls.Add(Me.ugTourFacilityRate)
        Me.Controls.Add(Me.ugTourTransChildRate)
        Me.Controls.Add(Me.ugTourTransRate)
        Me.Controls.Add(Me.ugTourRoomRateChild)
        Me.Controls.Add(Me.ugTourRoomRate)
        Me.Controls.Add(Me.chkPerpax)
        Me.Controls.Add(Me.lstTo)
        Me.Controls.Add(Me.lvwTourOp)
        Me.Controls.Add(Me.chkAllTO)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMarkup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tour Operator Markup"
        CType(Me.ugTourRoomRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourRoomRateChild, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourTransRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourTransChildRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourFacilityRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugTourSuppRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugMealPlanMarkup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
