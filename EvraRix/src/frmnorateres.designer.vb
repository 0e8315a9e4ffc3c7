<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmnorateres
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		intselectrow = 0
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmnorateres))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
Me.ToolStripRate = New System.Windows.Forms.ToolStripMenuItem()
Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
Me.ToolStripExit = New System.Windows.Forms.ToolStripMenuItem()
Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
Me.cmdSearch = New System.Windows.Forms.Button()
Me.cmdrate = New System.Windows.Forms.Button()
Me.CmdClose = New System.Windows.Forms.Button()
Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
Me.ToolStripBtnsearch = New System.Windows.Forms.ToolStripButton()
Me.ToolStripBtnView = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
Me.ToolStripBtnClose = New System.Windows.Forms.ToolStripButton()
Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
Me.Ugreservationdetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
Me.Frame1 = New System.Windows.Forms.GroupBox()
Me.MskDepDate = New System.Windows.Forms.TextBox()
Me.MskArrDate = New System.Windows.Forms.TextBox()
Me.MskResDate = New System.Windows.Forms.TextBox()
Me.txtResvID = New System.Windows.Forms.TextBox()
Me.txtResortName = New System.Windows.Forms.TextBox()
Me.txtAgentName = New System.Windows.Forms.TextBox()
Me.txtPAXName = New System.Windows.Forms.TextBox()
Me.Label7 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.Label6 = New System.Windows.Forms.Label()
Me.chkPartialMatch = New System.Windows.Forms.CheckBox()
Me.cmdclea = New System.Windows.Forms.Button()
Me.ContextMenuStrip1.SuspendLayout()
Me.ToolStrip1.SuspendLayout()
CType(Me.Ugreservationdetails, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Frame1.SuspendLayout()
Me.SuspendLayout()
'
'ContextMenuStrip1
'
Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripRate, Me.ToolStripSeparator5, Me.ToolStripExit})
Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
Me.ContextMenuStrip1.Size = New System.Drawing.Size(134, 54)
'
'ToolStripRate
'
Me.ToolStripRate.Image = My.Resources.Resources.view1
Me.ToolStripRate.Name = "ToolStripRate"
Me.ToolStripRate.Size = New System.Drawing.Size(133, 22)
Me.ToolStripRate.Text = "View Rate"
'
'ToolStripSeparator5
'
Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
Me.ToolStripSeparator5.Size = New System.Drawing.Size(130, 6)
'
'ToolStripExit
'
Me.ToolStripExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
Me.ToolStripExit.Image = My.Resources.Resources.close1
Me.ToolStripExit.Name = "ToolStripExit"
Me.ToolStripExit.Size = New System.Drawing.Size(133, 22)
Me.ToolStripExit.Text = "Close"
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
'cmdSearch
'
Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
Me.cmdSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmdSearch.Location = New System.Drawing.Point(602, 480)
Me.cmdSearch.Name = "cmdSearch"
Me.cmdSearch.Size = New System.Drawing.Size(100, 40)
Me.cmdSearch.TabIndex = 11
Me.cmdSearch.Text = "         &Search"
Me.cmdSearch.UseVisualStyleBackColor = True
Me.cmdSearch.Visible = False
'
'cmdrate
'
Me.cmdrate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmdrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdrate.Image = CType(resources.GetObject("cmdrate.Image"), System.Drawing.Image)
Me.cmdrate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmdrate.Location = New System.Drawing.Point(707, 480)
Me.cmdrate.Name = "cmdrate"
Me.cmdrate.Size = New System.Drawing.Size(100, 40)
Me.cmdrate.TabIndex = 7
Me.cmdrate.Text = "      &View"
Me.cmdrate.UseVisualStyleBackColor = True
'
'CmdClose
'
Me.CmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CmdClose.Image = CType(resources.GetObject("CmdClose.Image"), System.Drawing.Image)
Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.CmdClose.Location = New System.Drawing.Point(915, 479)
Me.CmdClose.Name = "CmdClose"
Me.CmdClose.Size = New System.Drawing.Size(100, 40)
Me.CmdClose.TabIndex = 9
Me.CmdClose.Text = "      &Close"
Me.CmdClose.UseVisualStyleBackColor = True
'
'ToolStrip1
'
Me.ToolStrip1.AutoSize = False
Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnsearch, Me.ToolStripBtnView, Me.ToolStripSeparator1, Me.ToolStripBtnClose, Me.ToolStripSeparator2, Me.ToolStripButton6})
Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
Me.ToolStrip1.Name = "ToolStrip1"
Me.ToolStrip1.Size = New System.Drawing.Size(1028, 10)
Me.ToolStrip1.TabIndex = 0
Me.ToolStrip1.Text = "Mark"
Me.ToolStrip1.Visible = False
'
'ToolStripBtnsearch
'
Me.ToolStripBtnsearch.AutoSize = False
Me.ToolStripBtnsearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
Me.ToolStripBtnsearch.DoubleClickEnabled = True
Me.ToolStripBtnsearch.Image = My.Resources.Resources.remarks
Me.ToolStripBtnsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.ToolStripBtnsearch.ImageTransparentColor = System.Drawing.Color.Magenta
Me.ToolStripBtnsearch.Name = "ToolStripBtnsearch"
Me.ToolStripBtnsearch.Size = New System.Drawing.Size(47, 58)
Me.ToolStripBtnsearch.Text = "Search"
Me.ToolStripBtnsearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.ToolStripBtnsearch.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
Me.ToolStripBtnsearch.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
'
'ToolStripBtnView
'
Me.ToolStripBtnView.AutoSize = False
Me.ToolStripBtnView.Image = My.Resources.Resources.view1
Me.ToolStripBtnView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.ToolStripBtnView.ImageTransparentColor = System.Drawing.Color.Magenta
Me.ToolStripBtnView.Name = "ToolStripBtnView"
Me.ToolStripBtnView.Size = New System.Drawing.Size(55, 58)
Me.ToolStripBtnView.Text = "View Rate"
Me.ToolStripBtnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.ToolStripBtnView.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
'
'ToolStripSeparator1
'
Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 10)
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
Me.ToolStripButton6.AutoSize = False
Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.ToolStripButton6.Enabled = False
Me.ToolStripButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ToolStripButton6.Image = My.Resources.Resources.caldanix_logo
Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(670, 1, 0, 2)
Me.ToolStripButton6.Name = "ToolStripButton6"
Me.ToolStripButton6.Size = New System.Drawing.Size(100, 58)
Me.ToolStripButton6.Text = "Albatross-2008"
Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
'
'Ugreservationdetails
'
Me.Ugreservationdetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Ugreservationdetails.ContextMenuStrip = Me.ContextMenuStrip1
Appearance28.BackColor = System.Drawing.Color.White
Appearance28.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
Me.Ugreservationdetails.DisplayLayout.Appearance = Appearance28
Appearance29.BackColor = System.Drawing.Color.CornflowerBlue
Appearance29.ForeColor = System.Drawing.Color.White
Me.Ugreservationdetails.DisplayLayout.GroupByBox.Appearance = Appearance29
Appearance30.BackColor = System.Drawing.Color.CornflowerBlue
Me.Ugreservationdetails.DisplayLayout.GroupByBox.PromptAppearance = Appearance30
Me.Ugreservationdetails.DisplayLayout.InterBandSpacing = 10
Me.Ugreservationdetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
Me.Ugreservationdetails.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
Me.Ugreservationdetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
Me.Ugreservationdetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
Me.Ugreservationdetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
Appearance31.BackColor = System.Drawing.Color.Transparent
Me.Ugreservationdetails.DisplayLayout.Override.CardAreaAppearance = Appearance31
Me.Ugreservationdetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
Me.Ugreservationdetails.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
Me.Ugreservationdetails.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
Appearance32.ForeColor = System.Drawing.Color.Black
Appearance32.TextHAlignAsString = "Left"
Appearance32.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
Me.Ugreservationdetails.DisplayLayout.Override.HeaderAppearance = Appearance32
Me.Ugreservationdetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
Me.Ugreservationdetails.DisplayLayout.Override.RowAlternateAppearance = Appearance33
Appearance34.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
Me.Ugreservationdetails.DisplayLayout.Override.RowAppearance = Appearance34
Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
Me.Ugreservationdetails.DisplayLayout.Override.RowSelectorAppearance = Appearance35
Me.Ugreservationdetails.DisplayLayout.Override.RowSelectorWidth = 12
Appearance36.BackColor = System.Drawing.Color.RoyalBlue
Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
Appearance36.FontData.BoldAsString = "True"
Appearance36.ForeColor = System.Drawing.Color.White
Me.Ugreservationdetails.DisplayLayout.Override.SelectedRowAppearance = Appearance36
Me.Ugreservationdetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
Me.Ugreservationdetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
Me.Ugreservationdetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
Me.Ugreservationdetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
Me.Ugreservationdetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
Me.Ugreservationdetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
Me.Ugreservationdetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
Me.Ugreservationdetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
Me.Ugreservationdetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
Me.Ugreservationdetails.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
Me.Ugreservationdetails.Location = New System.Drawing.Point(12, 12)
Me.Ugreservationdetails.Name = "Ugreservationdetails"
Me.Ugreservationdetails.Size = New System.Drawing.Size(1007, 355)
Me.Ugreservationdetails.TabIndex = 10
'
'Frame1
'
Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Frame1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Frame1.Controls.Add(Me.MskDepDate)
Me.Frame1.Controls.Add(Me.MskArrDate)
Me.Frame1.Controls.Add(Me.MskResDate)
Me.Frame1.Controls.Add(Me.txtResvID)
Me.Frame1.Controls.Add(Me.txtResortName)
Me.Frame1.Controls.Add(Me.txtAgentName)
Me.Frame1.Controls.Add(Me.txtPAXName)
Me.Frame1.Controls.Add(Me.Label7)
Me.Frame1.Controls.Add(Me.Label1)
Me.Frame1.Controls.Add(Me.Label2)
Me.Frame1.Controls.Add(Me.Label3)
Me.Frame1.Controls.Add(Me.Label4)
Me.Frame1.Controls.Add(Me.Label5)
Me.Frame1.Controls.Add(Me.Label6)
Me.Frame1.Controls.Add(Me.chkPartialMatch)
Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(11, 373)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(1007, 93)
Me.Frame1.TabIndex = 14
Me.Frame1.TabStop = False
'
'MskDepDate
'
Me.MskDepDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.MskDepDate.Location = New System.Drawing.Point(770, 14)
Me.MskDepDate.Name = "MskDepDate"
Me.MskDepDate.Size = New System.Drawing.Size(66, 20)
Me.MskDepDate.TabIndex = 21
'
'MskArrDate
'
Me.MskArrDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.MskArrDate.Location = New System.Drawing.Point(599, 14)
Me.MskArrDate.Name = "MskArrDate"
Me.MskArrDate.Size = New System.Drawing.Size(66, 20)
Me.MskArrDate.TabIndex = 20
'
'MskResDate
'
Me.MskResDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.MskResDate.Location = New System.Drawing.Point(453, 14)
Me.MskResDate.Name = "MskResDate"
Me.MskResDate.Size = New System.Drawing.Size(66, 20)
Me.MskResDate.TabIndex = 19
'
'txtResvID
'
Me.txtResvID.AcceptsReturn = True
Me.txtResvID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.txtResvID.BackColor = System.Drawing.SystemColors.Window
Me.txtResvID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.txtResvID.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtResvID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtResvID.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtResvID.Location = New System.Drawing.Point(116, 14)
Me.txtResvID.MaxLength = 20
Me.txtResvID.Name = "txtResvID"
Me.txtResvID.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtResvID.Size = New System.Drawing.Size(227, 20)
Me.txtResvID.TabIndex = 0
'
'txtResortName
'
Me.txtResortName.AcceptsReturn = True
Me.txtResortName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.txtResortName.BackColor = System.Drawing.SystemColors.Window
Me.txtResortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.txtResortName.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtResortName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtResortName.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtResortName.Location = New System.Drawing.Point(770, 48)
Me.txtResortName.MaxLength = 25
Me.txtResortName.Name = "txtResortName"
Me.txtResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtResortName.Size = New System.Drawing.Size(220, 20)
Me.txtResortName.TabIndex = 6
'
'txtAgentName
'
Me.txtAgentName.AcceptsReturn = True
Me.txtAgentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.txtAgentName.BackColor = System.Drawing.SystemColors.Window
Me.txtAgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.txtAgentName.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtAgentName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtAgentName.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtAgentName.Location = New System.Drawing.Point(453, 48)
Me.txtAgentName.MaxLength = 25
Me.txtAgentName.Name = "txtAgentName"
Me.txtAgentName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtAgentName.Size = New System.Drawing.Size(212, 20)
Me.txtAgentName.TabIndex = 5
'
'txtPAXName
'
Me.txtPAXName.AcceptsReturn = True
Me.txtPAXName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtPAXName.Location = New System.Drawing.Point(116, 46)
Me.txtPAXName.MaxLength = 25
Me.txtPAXName.Name = "txtPAXName"
Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtPAXName.Size = New System.Drawing.Size(227, 20)
Me.txtPAXName.TabIndex = 4
'
'Label7
'
Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(686, 17)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(78, 14)
Me.Label7.TabIndex = 18
Me.Label7.Text = "Dep. Date       :"
'
'Label1
'
Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(11, 17)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(99, 14)
Me.Label1.TabIndex = 15
Me.Label1.Text = "Reservation No     :"
'
'Label2
'
Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(352, 17)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(99, 14)
Me.Label2.TabIndex = 16
Me.Label2.Text = "Reservation Date  :"
'
'Label3
'
Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(686, 49)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(79, 14)
Me.Label3.TabIndex = 15
Me.Label3.Text = "Resort Code   :"
'
'Label4
'
Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(352, 50)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(100, 14)
Me.Label4.TabIndex = 14
Me.Label4.Text = "T/O  Code              :"
'
'Label5
'
Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(11, 49)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(97, 14)
Me.Label5.TabIndex = 13
Me.Label5.Text = "PAX Name            :"
'
'Label6
'
Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Label6.AutoSize = True
Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(528, 17)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(70, 14)
Me.Label6.TabIndex = 12
Me.Label6.Text = "Arrival Date :"
'
'chkPartialMatch
'
Me.chkPartialMatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.chkPartialMatch.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.chkPartialMatch.Cursor = System.Windows.Forms.Cursors.Default
Me.chkPartialMatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.chkPartialMatch.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkPartialMatch.Location = New System.Drawing.Point(13, 70)
Me.chkPartialMatch.Name = "chkPartialMatch"
Me.chkPartialMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkPartialMatch.Size = New System.Drawing.Size(624, 19)
Me.chkPartialMatch.TabIndex = 11
Me.chkPartialMatch.Text = "&Paxname Sounds like "
Me.chkPartialMatch.UseVisualStyleBackColor = False
Me.chkPartialMatch.Visible = False
'
'cmdclea
'
Me.cmdclea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmdclea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdclea.Image = CType(resources.GetObject("cmdclea.Image"), System.Drawing.Image)
Me.cmdclea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmdclea.Location = New System.Drawing.Point(811, 479)
Me.cmdclea.Name = "cmdclea"
Me.cmdclea.Size = New System.Drawing.Size(100, 40)
Me.cmdclea.TabIndex = 8
Me.cmdclea.Text = "        C&lear"
Me.cmdclea.UseVisualStyleBackColor = True
'
'frmnorateres
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
Me.CancelButton = Me.CmdClose
Me.ClientSize = New System.Drawing.Size(1028, 528)
Me.Controls.Add(Me.cmdclea)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Ugreservationdetails)
Me.Controls.Add(Me.ToolStrip1)
Me.Controls.Add(Me.CmdClose)
Me.Controls.Add(Me.cmdrate)
Me.Controls.Add(Me.cmdSearch)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.KeyPreview = True
Me.Location = New System.Drawing.Point(2, 21)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmnorateres"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Reservations Without  Rates"
Me.ContextMenuStrip1.ResumeLayout(False)
Me.ToolStrip1.ResumeLayout(False)
Me.ToolStrip1.PerformLayout()
CType(Me.Ugreservationdetails, System.ComponentModel.ISupportInitialize).EndInit()
Me.Frame1.ResumeLayout(False)
Me.Frame1.PerformLayout()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdrate As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtnsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripRate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ugreservationdetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtResvID As System.Windows.Forms.TextBox
    Public WithEvents txtResortName As System.Windows.Forms.TextBox
    Public WithEvents txtAgentName As System.Windows.Forms.TextBox
    Public WithEvents txtPAXName As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents chkPartialMatch As System.Windows.Forms.CheckBox
    Friend WithEvents cmdclea As System.Windows.Forms.Button
    Friend WithEvents MskDepDate As TextBox
    Friend WithEvents MskArrDate As TextBox
    Friend WithEvents MskResDate As TextBox
#End Region
End Class
