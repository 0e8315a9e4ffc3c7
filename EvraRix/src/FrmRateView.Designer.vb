<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmRateView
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
	Public WithEvents chkSpecialRate As System.Windows.Forms.CheckBox
	Public WithEvents _lstMarket_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lstMarket_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lstMarket_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lstMarket_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lstMarket_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents lstMarket As System.Windows.Forms.ListView
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRateView))
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSpecialRate = New System.Windows.Forms.CheckBox
        Me.lstMarket = New System.Windows.Forms.ListView
        Me._lstMarket_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._lstMarket_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._lstMarket_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._lstMarket_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._lstMarket_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.ugRate = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.DTPArr = New System.Windows.Forms.DateTimePicker
        Me.DTPDep = New System.Windows.Forms.DateTimePicker
        CType(Me.ugRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSpecialRate
        '
        Me.chkSpecialRate.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.chkSpecialRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecialRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecialRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecialRate.Location = New System.Drawing.Point(9, 536)
        Me.chkSpecialRate.Name = "chkSpecialRate"
        Me.chkSpecialRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecialRate.Size = New System.Drawing.Size(201, 19)
        Me.chkSpecialRate.TabIndex = 6
        Me.chkSpecialRate.Text = "Apply Special Rate If Available"
        Me.chkSpecialRate.UseVisualStyleBackColor = False
        '
        'lstMarket
        '
        Me.lstMarket.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstMarket.BackColor = System.Drawing.SystemColors.Window
        Me.lstMarket.CheckBoxes = True
        Me.lstMarket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lstMarket_ColumnHeader_1, Me._lstMarket_ColumnHeader_2, Me._lstMarket_ColumnHeader_3, Me._lstMarket_ColumnHeader_4, Me._lstMarket_ColumnHeader_5})
        Me.lstMarket.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMarket.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMarket.FullRowSelect = True
        Me.lstMarket.GridLines = True
        Me.lstMarket.HideSelection = False
        Me.lstMarket.Location = New System.Drawing.Point(5, 35)
        Me.lstMarket.MultiSelect = False
        Me.lstMarket.Name = "lstMarket"
        Me.lstMarket.ShowItemToolTips = True
        Me.lstMarket.Size = New System.Drawing.Size(899, 248)
        Me.lstMarket.TabIndex = 4
        Me.lstMarket.UseCompatibleStateImageBehavior = False
        Me.lstMarket.View = System.Windows.Forms.View.Details
        '
        '_lstMarket_ColumnHeader_1
        '
        Me._lstMarket_ColumnHeader_1.Text = "Market  Name"
        Me._lstMarket_ColumnHeader_1.Width = 595
        '
        '_lstMarket_ColumnHeader_2
        '
        Me._lstMarket_ColumnHeader_2.Text = "Market ID"
        Me._lstMarket_ColumnHeader_2.Width = 0
        '
        '_lstMarket_ColumnHeader_3
        '
        Me._lstMarket_ColumnHeader_3.Text = "Res"
        Me._lstMarket_ColumnHeader_3.Width = 100
        '
        '_lstMarket_ColumnHeader_4
        '
        Me._lstMarket_ColumnHeader_4.Text = "Invoice"
        Me._lstMarket_ColumnHeader_4.Width = 100
        '
        '_lstMarket_ColumnHeader_5
        '
        Me._lstMarket_ColumnHeader_5.Text = "Bill"
        Me._lstMarket_ColumnHeader_5.Width = 100
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(288, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(86, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Departure Date :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Arrival Date :"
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
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "ball.ico")
        Me.ImageList2.Images.SetKeyName(1, "binocular.ico")
        Me.ImageList2.Images.SetKeyName(2, "Download.ico")
        Me.ImageList2.Images.SetKeyName(3, "exit.ico")
        Me.ImageList2.Images.SetKeyName(4, "Leonardo da Vinci My Computer.ico")
        Me.ImageList2.Images.SetKeyName(5, "newEdit1.ico")
        Me.ImageList2.Images.SetKeyName(6, "Printer 2.ico")
        Me.ImageList2.Images.SetKeyName(7, "Rainbow My Computer.ico")
        Me.ImageList2.Images.SetKeyName(8, "ReportBook.ico")
        Me.ImageList2.Images.SetKeyName(9, "save.ico")
        Me.ImageList2.Images.SetKeyName(10, "Search.ico")
        Me.ImageList2.Images.SetKeyName(11, "search1.ico")
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(802, 527)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "          &Cancel"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(696, 527)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "        &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'ugRate
        '
        Appearance17.BackColor = System.Drawing.Color.White
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugRate.DisplayLayout.Appearance = Appearance17
        Me.ugRate.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugRate.DisplayLayout.InterBandSpacing = 10
        Me.ugRate.DisplayLayout.MaxColScrollRegions = 1
        Me.ugRate.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugRate.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugRate.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugRate.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
        Me.ugRate.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugRate.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.ugRate.DisplayLayout.Override.CardAreaAppearance = Appearance18
        Me.ugRate.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugRate.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.ForeColor = System.Drawing.Color.Black
        Appearance19.TextHAlignAsString = "Left"
        Appearance19.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugRate.DisplayLayout.Override.HeaderAppearance = Appearance19
        Me.ugRate.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance20.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance20.FontData.SizeInPoints = 8.0!
        Me.ugRate.DisplayLayout.Override.RowAppearance = Appearance20
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance21.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugRate.DisplayLayout.Override.RowSelectorAppearance = Appearance21
        Me.ugRate.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugRate.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Appearance22.BackColor = System.Drawing.SystemColors.Highlight
        Appearance22.BackColor2 = System.Drawing.Color.White
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.ugRate.DisplayLayout.Override.SelectedRowAppearance = Appearance22
        Me.ugRate.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRate.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugRate.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugRate.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugRate.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugRate.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugRate.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugRate.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugRate.Location = New System.Drawing.Point(6, 287)
        Me.ugRate.Name = "ugRate"
        Me.ugRate.Size = New System.Drawing.Size(899, 234)
        Me.ugRate.TabIndex = 5
        '
        'DTPArr
        '
        Me.DTPArr.Enabled = False
        Me.DTPArr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPArr.Location = New System.Drawing.Point(82, 9)
        Me.DTPArr.Name = "DTPArr"
        Me.DTPArr.Size = New System.Drawing.Size(81, 20)
        Me.DTPArr.TabIndex = 1
        '
        'DTPDep
        '
        Me.DTPDep.Enabled = False
        Me.DTPDep.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPDep.Location = New System.Drawing.Point(377, 9)
        Me.DTPDep.Name = "DTPDep"
        Me.DTPDep.Size = New System.Drawing.Size(80, 20)
        Me.DTPDep.TabIndex = 3
        '
        'FrmRateView
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(910, 572)
        Me.Controls.Add(Me.DTPDep)
        Me.Controls.Add(Me.DTPArr)
        Me.Controls.Add(Me.ugRate)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkSpecialRate)
        Me.Controls.Add(Me.lstMarket)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRateView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T/O Rates "
        CType(Me.ugRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents ugRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DTPArr As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPDep As System.Windows.Forms.DateTimePicker
#End Region
End Class
