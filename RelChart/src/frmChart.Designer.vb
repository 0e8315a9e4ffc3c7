<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChart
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
            Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
            Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
            Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChart))
            Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
            Me.mfgress = New Infragistics.Win.UltraWinGrid.UltraGrid
            Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
            Me.mfgTo = New Infragistics.Win.UltraWinGrid.UltraGrid
            Me.GroupDetails = New System.Windows.Forms.GroupBox
            Me.cmdCancel = New System.Windows.Forms.Button
            Me.cmdOK = New System.Windows.Forms.Button
            Me.cboResort = New System.Windows.Forms.ComboBox
            Me.lblTo = New System.Windows.Forms.Label
            Me.dtpbkdate = New System.Windows.Forms.DateTimePicker
            Me.lblFrom = New System.Windows.Forms.Label
            Me.Label2 = New System.Windows.Forms.Label
            Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
            Me.dtpToDate = New System.Windows.Forms.DateTimePicker
            Me.cboCategory = New System.Windows.Forms.ComboBox
            Me.Label3 = New System.Windows.Forms.Label
            Me.cboTouroperator = New System.Windows.Forms.ComboBox
            Me.Label4 = New System.Windows.Forms.Label
            Me.Label1 = New System.Windows.Forms.Label
            Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
            Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
            Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
            Me.UltraTabPageControl1.SuspendLayout()
            CType(Me.mfgress, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.UltraTabPageControl2.SuspendLayout()
            CType(Me.mfgTo, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupDetails.SuspendLayout()
            CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.UltraTabControl1.SuspendLayout()
            Me.SuspendLayout()
            '
            'UltraTabPageControl1
            '
            Me.UltraTabPageControl1.Controls.Add(Me.mfgress)
            Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
            Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
            Me.UltraTabPageControl1.Size = New System.Drawing.Size(1014, 427)
            '
            'mfgress
            '
            Appearance1.BackColor = System.Drawing.Color.White
            Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
            Me.mfgress.DisplayLayout.Appearance = Appearance1
            Me.mfgress.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Me.mfgress.DisplayLayout.InterBandSpacing = 10
            Me.mfgress.DisplayLayout.MaxColScrollRegions = 1
            Me.mfgress.DisplayLayout.MaxRowScrollRegions = 1
            Me.mfgress.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
            Me.mfgress.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
            Me.mfgress.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
            Me.mfgress.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
            Me.mfgress.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
            Appearance8.BackColor = System.Drawing.Color.Transparent
            Me.mfgress.DisplayLayout.Override.CardAreaAppearance = Appearance8
            Me.mfgress.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            Me.mfgress.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
            Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
            Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            Appearance9.ForeColor = System.Drawing.Color.Black
            Appearance9.TextHAlignAsString = "Left"
            Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
            Me.mfgress.DisplayLayout.Override.HeaderAppearance = Appearance9
            Me.mfgress.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
            Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance10.FontData.SizeInPoints = 8.0!
            Me.mfgress.DisplayLayout.Override.RowAppearance = Appearance10
            Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
            Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            Me.mfgress.DisplayLayout.Override.RowSelectorAppearance = Appearance11
            Me.mfgress.DisplayLayout.Override.RowSelectorWidth = 12
            Me.mfgress.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
            Me.mfgress.DisplayLayout.Override.RowSpacingBefore = 2
            Appearance3.BackColor = System.Drawing.Color.White
            Appearance3.BackColor2 = System.Drawing.Color.White
            Appearance3.FontData.BoldAsString = "True"
            Appearance3.ForeColor = System.Drawing.Color.Blue
            Me.mfgress.DisplayLayout.Override.SelectedRowAppearance = Appearance3
            Me.mfgress.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.mfgress.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.mfgress.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Me.mfgress.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
            Me.mfgress.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
            Me.mfgress.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
            Me.mfgress.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.mfgress.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
            Me.mfgress.Location = New System.Drawing.Point(3, 3)
            Me.mfgress.Name = "mfgress"
            Me.mfgress.Size = New System.Drawing.Size(1008, 421)
            Me.mfgress.TabIndex = 15
            '
            'UltraTabPageControl2
            '
            Me.UltraTabPageControl2.Controls.Add(Me.mfgTo)
            Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
            Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
            Me.UltraTabPageControl2.Size = New System.Drawing.Size(1014, 427)
            '
            'mfgTo
            '
            Appearance2.BackColor = System.Drawing.Color.White
            Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
            Me.mfgTo.DisplayLayout.Appearance = Appearance2
            Me.mfgTo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
            Me.mfgTo.DisplayLayout.InterBandSpacing = 10
            Me.mfgTo.DisplayLayout.MaxColScrollRegions = 1
            Me.mfgTo.DisplayLayout.MaxRowScrollRegions = 1
            Me.mfgTo.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
            Me.mfgTo.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
            Me.mfgTo.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
            Me.mfgTo.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
            Me.mfgTo.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
            Appearance4.BackColor = System.Drawing.Color.Transparent
            Me.mfgTo.DisplayLayout.Override.CardAreaAppearance = Appearance4
            Me.mfgTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            Me.mfgTo.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
            Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
            Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            Appearance5.ForeColor = System.Drawing.Color.Black
            Appearance5.TextHAlignAsString = "Left"
            Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
            Me.mfgTo.DisplayLayout.Override.HeaderAppearance = Appearance5
            Me.mfgTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
            Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance6.FontData.SizeInPoints = 8.0!
            Me.mfgTo.DisplayLayout.Override.RowAppearance = Appearance6
            Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
            Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            Me.mfgTo.DisplayLayout.Override.RowSelectorAppearance = Appearance7
            Me.mfgTo.DisplayLayout.Override.RowSelectorWidth = 12
            Me.mfgTo.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
            Me.mfgTo.DisplayLayout.Override.RowSpacingBefore = 2
            Appearance12.BackColor = System.Drawing.Color.White
            Appearance12.BackColor2 = System.Drawing.Color.White
            Appearance12.FontData.BoldAsString = "True"
            Appearance12.ForeColor = System.Drawing.Color.Blue
            Me.mfgTo.DisplayLayout.Override.SelectedRowAppearance = Appearance12
            Me.mfgTo.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.mfgTo.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.mfgTo.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
            Me.mfgTo.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
            Me.mfgTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
            Me.mfgTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
            Me.mfgTo.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.mfgTo.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
            Me.mfgTo.Location = New System.Drawing.Point(3, 3)
            Me.mfgTo.Name = "mfgTo"
            Me.mfgTo.Size = New System.Drawing.Size(1008, 421)
            Me.mfgTo.TabIndex = 25
            '
            'GroupDetails
            '
            Me.GroupDetails.Controls.Add(Me.cmdCancel)
            Me.GroupDetails.Controls.Add(Me.cmdOK)
            Me.GroupDetails.Controls.Add(Me.cboResort)
            Me.GroupDetails.Controls.Add(Me.lblTo)
            Me.GroupDetails.Controls.Add(Me.dtpbkdate)
            Me.GroupDetails.Controls.Add(Me.lblFrom)
            Me.GroupDetails.Controls.Add(Me.Label2)
            Me.GroupDetails.Controls.Add(Me.dtpFromDate)
            Me.GroupDetails.Controls.Add(Me.dtpToDate)
            Me.GroupDetails.Controls.Add(Me.cboCategory)
            Me.GroupDetails.Controls.Add(Me.Label3)
            Me.GroupDetails.Controls.Add(Me.cboTouroperator)
            Me.GroupDetails.Controls.Add(Me.Label4)
            Me.GroupDetails.Controls.Add(Me.Label1)
            Me.GroupDetails.Location = New System.Drawing.Point(4, -1)
            Me.GroupDetails.Name = "GroupDetails"
            Me.GroupDetails.Size = New System.Drawing.Size(1018, 84)
            Me.GroupDetails.TabIndex = 0
            Me.GroupDetails.TabStop = False
            '
            'cmdCancel
            '
            Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.cmdCancel.Location = New System.Drawing.Point(583, 49)
            Me.cmdCancel.Name = "cmdCancel"
            Me.cmdCancel.Size = New System.Drawing.Size(85, 21)
            Me.cmdCancel.TabIndex = 14
            Me.cmdCancel.Text = "&Cancel"
            Me.cmdCancel.UseVisualStyleBackColor = True
            '
            'cmdOK
            '
            Me.cmdOK.Location = New System.Drawing.Point(492, 49)
            Me.cmdOK.Name = "cmdOK"
            Me.cmdOK.Size = New System.Drawing.Size(85, 21)
            Me.cmdOK.TabIndex = 13
            Me.cmdOK.Text = "&Show"
            Me.cmdOK.UseVisualStyleBackColor = True
            '
            'cboResort
            '
            Me.cboResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
            Me.cboResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboResort.FormattingEnabled = True
            Me.cboResort.Location = New System.Drawing.Point(394, 15)
            Me.cboResort.Name = "cboResort"
            Me.cboResort.Size = New System.Drawing.Size(274, 21)
            Me.cboResort.TabIndex = 6
            '
            'lblTo
            '
            Me.lblTo.AutoSize = True
            Me.lblTo.BackColor = System.Drawing.Color.Transparent
            Me.lblTo.Location = New System.Drawing.Point(184, 19)
            Me.lblTo.Name = "lblTo"
            Me.lblTo.Size = New System.Drawing.Size(26, 13)
            Me.lblTo.TabIndex = 3
            Me.lblTo.Text = "To :"
            '
            'dtpbkdate
            '
            Me.dtpbkdate.CustomFormat = "dd/MM/yyyy"
            Me.dtpbkdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpbkdate.Location = New System.Drawing.Point(394, 49)
            Me.dtpbkdate.Name = "dtpbkdate"
            Me.dtpbkdate.Size = New System.Drawing.Size(89, 20)
            Me.dtpbkdate.TabIndex = 12
            Me.dtpbkdate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
            '
            'lblFrom
            '
            Me.lblFrom.AutoSize = True
            Me.lblFrom.BackColor = System.Drawing.Color.Transparent
            Me.lblFrom.Location = New System.Drawing.Point(8, 19)
            Me.lblFrom.Name = "lblFrom"
            Me.lblFrom.Size = New System.Drawing.Size(36, 13)
            Me.lblFrom.TabIndex = 1
            Me.lblFrom.Text = "From :"
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.BackColor = System.Drawing.Color.Transparent
            Me.Label2.Location = New System.Drawing.Point(310, 52)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(78, 13)
            Me.Label2.TabIndex = 11
            Me.Label2.Text = "Booking Date :"
            '
            'dtpFromDate
            '
            Me.dtpFromDate.CustomFormat = "dd/MM/yyyy"
            Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpFromDate.Location = New System.Drawing.Point(92, 15)
            Me.dtpFromDate.Name = "dtpFromDate"
            Me.dtpFromDate.Size = New System.Drawing.Size(89, 20)
            Me.dtpFromDate.TabIndex = 2
            Me.dtpFromDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
            '
            'dtpToDate
            '
            Me.dtpToDate.CustomFormat = "dd/MM/yyyy"
            Me.dtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
            Me.dtpToDate.Location = New System.Drawing.Point(216, 16)
            Me.dtpToDate.Name = "dtpToDate"
            Me.dtpToDate.Size = New System.Drawing.Size(88, 20)
            Me.dtpToDate.TabIndex = 4
            Me.dtpToDate.Value = New Date(2006, 12, 15, 0, 0, 0, 0)
            '
            'cboCategory
            '
            Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
            Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboCategory.FormattingEnabled = True
            Me.cboCategory.Location = New System.Drawing.Point(92, 48)
            Me.cboCategory.Name = "cboCategory"
            Me.cboCategory.Size = New System.Drawing.Size(212, 21)
            Me.cboCategory.TabIndex = 10
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.BackColor = System.Drawing.Color.Transparent
            Me.Label3.Location = New System.Drawing.Point(311, 19)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(44, 13)
            Me.Label3.TabIndex = 5
            Me.Label3.Text = "Resort :"
            '
            'cboTouroperator
            '
            Me.cboTouroperator.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
            Me.cboTouroperator.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
            Me.cboTouroperator.FormattingEnabled = True
            Me.cboTouroperator.Location = New System.Drawing.Point(739, 16)
            Me.cboTouroperator.Name = "cboTouroperator"
            Me.cboTouroperator.Size = New System.Drawing.Size(273, 21)
            Me.cboTouroperator.TabIndex = 8
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.BackColor = System.Drawing.Color.Transparent
            Me.Label4.Location = New System.Drawing.Point(686, 20)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(54, 13)
            Me.Label4.TabIndex = 7
            Me.Label4.Text = "Operator :"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.BackColor = System.Drawing.Color.Transparent
            Me.Label1.Location = New System.Drawing.Point(8, 51)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(89, 13)
            Me.Label1.TabIndex = 9
            Me.Label1.Text = "Room Category : "
            '
            'UltraToolTipManager1
            '
            Me.UltraToolTipManager1.ContainingControl = Me
            '
            'UltraTabControl1
            '
            Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
            Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
            Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
            Me.UltraTabControl1.Location = New System.Drawing.Point(4, 89)
            Me.UltraTabControl1.Name = "UltraTabControl1"
            Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
            Me.UltraTabControl1.Size = New System.Drawing.Size(1018, 453)
            Me.UltraTabControl1.TabIndex = 382
            UltraTab1.TabPage = Me.UltraTabPageControl1
            UltraTab1.Text = "Resort Status"
            UltraTab2.TabPage = Me.UltraTabPageControl2
            UltraTab2.Text = "T/O Status"
            Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
            '
            'UltraTabSharedControlsPage1
            '
            Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
            Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
            Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1014, 427)
            '
            'frmChart
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
            Me.ClientSize = New System.Drawing.Size(1028, 554)
            Me.Controls.Add(Me.UltraTabControl1)
            Me.Controls.Add(Me.GroupDetails)
            Me.ForeColor = System.Drawing.Color.Black
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.Name = "frmChart"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Release Period Chart"
            Me.UltraTabPageControl1.ResumeLayout(False)
            CType(Me.mfgress, System.ComponentModel.ISupportInitialize).EndInit()
            Me.UltraTabPageControl2.ResumeLayout(False)
            CType(Me.mfgTo, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupDetails.ResumeLayout(False)
            Me.GroupDetails.PerformLayout()
            CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.UltraTabControl1.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub
    Friend WithEvents GroupDetails As System.Windows.Forms.GroupBox
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Private WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Private WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTouroperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents mfgress As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents mfgTo As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents dtpbkdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
