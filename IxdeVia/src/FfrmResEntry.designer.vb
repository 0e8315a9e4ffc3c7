Partial Class FfrmResEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance2 As Infragistics.Win.Appearance
        Dim appearance4 As Infragistics.Win.Appearance
        Dim appearance3 As Infragistics.Win.Appearance
        Dim appearance7 As Infragistics.Win.Appearance
        Dim appearance9 As Infragistics.Win.Appearance
        Dim appearance10 As Infragistics.Win.Appearance
        Dim appearance8 As Infragistics.Win.Appearance
        Dim appearance5 As Infragistics.Win.Appearance
        Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance6 As Infragistics.Win.Appearance
        Dim appearance25 As Infragistics.Win.Appearance
        Dim appearance24 As Infragistics.Win.Appearance
        Dim appearance26 As Infragistics.Win.Appearance
        Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FfrmResEntry))
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Appearance3 = New Infragistics.Win.Appearance
        Appearance2 = New Infragistics.Win.Appearance
        Appearance4 = New Infragistics.Win.Appearance
        Appearance7 = New Infragistics.Win.Appearance
        Appearance9 = New Infragistics.Win.Appearance
        Appearance10 = New Infragistics.Win.Appearance
        Appearance8 = New Infragistics.Win.Appearance
        Appearance5 = New Infragistics.Win.Appearance
        Appearance24 = New Infragistics.Win.Appearance
        Appearance26 = New Infragistics.Win.Appearance
        Appearance25 = New Infragistics.Win.Appearance
        Appearance6 = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbRoomCategory = New System.Windows.Forms.ComboBox
        Me.TxtOffDays = New System.Windows.Forms.TextBox
        Me.cboDayuse = New System.Windows.Forms.ComboBox
        Me.txtTotalPax = New System.Windows.Forms.TextBox
        Me.txtTotalchild = New System.Windows.Forms.TextBox
        Me.txtTotalInfant = New System.Windows.Forms.TextBox
        Me.InactiveCaptionText = New System.Windows.Forms.GroupBox
        Me.lblTotalInfant = New System.Windows.Forms.Label
        Me.lblTotalchild = New System.Windows.Forms.Label
        Me.lblTotalPax = New System.Windows.Forms.Label
        Me.DTPDepDate = New System.Windows.Forms.DateTimePicker
        Me.DTPArrDate = New System.Windows.Forms.DateTimePicker
        Me.ugItemDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TpDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.toooltipdelete = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblBedNights = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtleader = New System.Windows.Forms.TextBox
        Me.lbltourleader = New System.Windows.Forms.Label
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Check2 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Msgs = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ugdummy = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.InactiveCaptionText.SuspendLayout()
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugdummy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbRoomCategory
        '
        Me.CmbRoomCategory.BackColor = System.Drawing.SystemColors.Info
        Me.CmbRoomCategory.FormattingEnabled = True
        Me.CmbRoomCategory.Location = New System.Drawing.Point(443, 329)
        Me.CmbRoomCategory.Name = "CmbRoomCategory"
        Me.CmbRoomCategory.Size = New System.Drawing.Size(149, 22)
        Me.CmbRoomCategory.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.CmbRoomCategory, "Room Category")
        Me.CmbRoomCategory.Visible = False
        '
        'TxtOffDays
        '
        Me.TxtOffDays.AcceptsReturn = True
        Me.TxtOffDays.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOffDays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOffDays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtOffDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOffDays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtOffDays.Location = New System.Drawing.Point(517, 306)
        Me.TxtOffDays.MaxLength = 0
        Me.TxtOffDays.Name = "TxtOffDays"
        Me.TxtOffDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtOffDays.Size = New System.Drawing.Size(59, 20)
        Me.TxtOffDays.TabIndex = 5
        Me.TxtOffDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtOffDays, "Off Days ")
        Me.TxtOffDays.Visible = False
        '
        'cboDayuse
        '
        Me.cboDayuse.BackColor = System.Drawing.SystemColors.Window
        Me.cboDayuse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDayuse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDayuse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDayuse.Location = New System.Drawing.Point(282, 17)
        Me.cboDayuse.Name = "cboDayuse"
        Me.cboDayuse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDayuse.Size = New System.Drawing.Size(246, 22)
        Me.cboDayuse.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cboDayuse, "Day Use")
        '
        'txtTotalPax
        '
        Me.txtTotalPax.AcceptsReturn = True
        Me.txtTotalPax.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalPax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalPax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalPax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalPax.Location = New System.Drawing.Point(477, 48)
        Me.txtTotalPax.MaxLength = 10
        Me.txtTotalPax.Name = "txtTotalPax"
        Me.txtTotalPax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalPax.Size = New System.Drawing.Size(73, 20)
        Me.txtTotalPax.TabIndex = 7
        Me.txtTotalPax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTotalPax, "Off Days ")
        '
        'txtTotalchild
        '
        Me.txtTotalchild.AcceptsReturn = True
        Me.txtTotalchild.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalchild.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalchild.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalchild.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalchild.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalchild.Location = New System.Drawing.Point(624, 48)
        Me.txtTotalchild.MaxLength = 10
        Me.txtTotalchild.Name = "txtTotalchild"
        Me.txtTotalchild.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalchild.Size = New System.Drawing.Size(73, 20)
        Me.txtTotalchild.TabIndex = 28
        Me.txtTotalchild.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTotalchild, "Off Days ")
        '
        'txtTotalInfant
        '
        Me.txtTotalInfant.AcceptsReturn = True
        Me.txtTotalInfant.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalInfant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalInfant.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalInfant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalInfant.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalInfant.Location = New System.Drawing.Point(767, 47)
        Me.txtTotalInfant.MaxLength = 10
        Me.txtTotalInfant.Name = "txtTotalInfant"
        Me.txtTotalInfant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalInfant.Size = New System.Drawing.Size(73, 20)
        Me.txtTotalInfant.TabIndex = 30
        Me.txtTotalInfant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtTotalInfant, "Off Days ")
        '
        'InactiveCaptionText
        '
        Me.InactiveCaptionText.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.InactiveCaptionText.Controls.Add(Me.txtTotalInfant)
        Me.InactiveCaptionText.Controls.Add(Me.lblTotalInfant)
        Me.InactiveCaptionText.Controls.Add(Me.txtTotalchild)
        Me.InactiveCaptionText.Controls.Add(Me.lblTotalchild)
        Me.InactiveCaptionText.Controls.Add(Me.txtTotalPax)
        Me.InactiveCaptionText.Controls.Add(Me.lblTotalPax)
        Me.InactiveCaptionText.Controls.Add(Me.cboDayuse)
        Me.InactiveCaptionText.Controls.Add(Me.DTPDepDate)
        Me.InactiveCaptionText.Controls.Add(Me.DTPArrDate)
        Me.InactiveCaptionText.Controls.Add(Me.ugItemDetails)
        Me.InactiveCaptionText.Controls.Add(Me.Label2)
        Me.InactiveCaptionText.Controls.Add(Me.LblBedNights)
        Me.InactiveCaptionText.Controls.Add(Me.Label11)
        Me.InactiveCaptionText.Controls.Add(Me.Label4)
        Me.InactiveCaptionText.Controls.Add(Me.Label5)
        Me.InactiveCaptionText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InactiveCaptionText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InactiveCaptionText.Location = New System.Drawing.Point(9, 0)
        Me.InactiveCaptionText.Name = "InactiveCaptionText"
        Me.InactiveCaptionText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InactiveCaptionText.Size = New System.Drawing.Size(855, 304)
        Me.InactiveCaptionText.TabIndex = 11
        Me.InactiveCaptionText.TabStop = False
        '
        'lblTotalInfant
        '
        Me.lblTotalInfant.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTotalInfant.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalInfant.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalInfant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalInfant.Location = New System.Drawing.Point(702, 50)
        Me.lblTotalInfant.Name = "lblTotalInfant"
        Me.lblTotalInfant.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalInfant.Size = New System.Drawing.Size(66, 18)
        Me.lblTotalInfant.TabIndex = 29
        Me.lblTotalInfant.Text = "Total &Infant :"
        '
        'lblTotalchild
        '
        Me.lblTotalchild.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTotalchild.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalchild.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalchild.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalchild.Location = New System.Drawing.Point(553, 50)
        Me.lblTotalchild.Name = "lblTotalchild"
        Me.lblTotalchild.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalchild.Size = New System.Drawing.Size(69, 18)
        Me.lblTotalchild.TabIndex = 27
        Me.lblTotalchild.Text = "Total &Child :"
        '
        'lblTotalPax
        '
        Me.lblTotalPax.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTotalPax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPax.Location = New System.Drawing.Point(407, 50)
        Me.lblTotalPax.Name = "lblTotalPax"
        Me.lblTotalPax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPax.Size = New System.Drawing.Size(64, 18)
        Me.lblTotalPax.TabIndex = 6
        Me.lblTotalPax.Text = "&Total Adult :"
        '
        'DTPDepDate
        '
        Me.DTPDepDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPDepDate.Location = New System.Drawing.Point(109, 44)
        Me.DTPDepDate.Name = "DTPDepDate"
        Me.DTPDepDate.Size = New System.Drawing.Size(95, 20)
        Me.DTPDepDate.TabIndex = 3
        '
        'DTPArrDate
        '
        Me.DTPArrDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPArrDate.Location = New System.Drawing.Point(109, 18)
        Me.DTPArrDate.Name = "DTPArrDate"
        Me.DTPArrDate.Size = New System.Drawing.Size(95, 20)
        Me.DTPArrDate.TabIndex = 1
        '
        'ugItemDetails
        '
        Me.ugItemDetails.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Me.ugItemDetails.DisplayLayout.Appearance = Appearance1
        Me.ugItemDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugItemDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugItemDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugItemDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.ugItemDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugItemDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugItemDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugItemDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Me.ugItemDetails.DisplayLayout.Override.CardAreaAppearance = Appearance23
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance27.ForeColor = System.Drawing.Color.Black
        Appearance27.TextHAlignAsString = "Left"
        Appearance27.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugItemDetails.DisplayLayout.Override.HeaderAppearance = Appearance27
        Me.ugItemDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance28.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.Override.RowAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance29.ImageAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance29
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugItemDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugItemDetails.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance30.ForeColor = System.Drawing.Color.Black
        Me.ugItemDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance30
        Me.ugItemDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugItemDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugItemDetails.Location = New System.Drawing.Point(14, 74)
        Me.ugItemDetails.Name = "ugItemDetails"
        Me.ugItemDetails.Size = New System.Drawing.Size(826, 224)
        Me.ugItemDetails.TabIndex = 26
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TpDelete, Me.toooltipdelete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 70)
        '
        'TpDelete
        '
        Me.TpDelete.Image = My.Resources.Resources.delete
        Me.TpDelete.Name = "TpDelete"
        Me.TpDelete.Size = New System.Drawing.Size(152, 22)
        Me.TpDelete.Text = "Delete"
        '
        'toooltipdelete
        '
        Me.toooltipdelete.Image = My.Resources.Resources.close
        Me.toooltipdelete.Name = "toooltipdelete"
        Me.toooltipdelete.Size = New System.Drawing.Size(152, 22)
        Me.toooltipdelete.Text = "Close"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(221, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(54, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Day &Use :"
        '
        'LblBedNights
        '
        Me.LblBedNights.AutoSize = True
        Me.LblBedNights.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.LblBedNights.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblBedNights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBedNights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblBedNights.Location = New System.Drawing.Point(283, 49)
        Me.LblBedNights.Name = "LblBedNights"
        Me.LblBedNights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblBedNights.Size = New System.Drawing.Size(13, 14)
        Me.LblBedNights.TabIndex = 25
        Me.LblBedNights.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(221, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(73, 14)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Room Nights :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(15, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "&Arrival Date :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 18)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "&Departure Date :"
        '
        'txtleader
        '
        Me.txtleader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtleader.Location = New System.Drawing.Point(340, 311)
        Me.txtleader.Name = "txtleader"
        Me.txtleader.Size = New System.Drawing.Size(110, 20)
        Me.txtleader.TabIndex = 30
        Me.txtleader.Visible = False
        '
        'lbltourleader
        '
        Me.lbltourleader.AutoSize = True
        Me.lbltourleader.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lbltourleader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltourleader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltourleader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltourleader.Location = New System.Drawing.Point(262, 312)
        Me.lbltourleader.Name = "lbltourleader"
        Me.lbltourleader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltourleader.Size = New System.Drawing.Size(72, 14)
        Me.lbltourleader.TabIndex = 29
        Me.lbltourleader.Text = "Tour Leader :"
        Me.lbltourleader.Visible = False
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(302, 336)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(86, 12)
        Me.Check1.TabIndex = 21
        Me.Check1.Text = "Arrival   Change"
        Me.Check1.UseVisualStyleBackColor = False
        Me.Check1.Visible = False
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.Location = New System.Drawing.Point(364, 332)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(73, 20)
        Me.Check2.TabIndex = 22
        Me.Check2.Text = "Departure change"
        Me.Check2.UseVisualStyleBackColor = False
        Me.Check2.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(463, 312)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(54, 14)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Off Da&ys:"
        Me.Label10.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(523, 329)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(84, 14)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "&Room Category:"
        Me.Label1.Visible = False
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Msgs
        '
        Me.Msgs.AutoSize = True
        Me.Msgs.BackColor = System.Drawing.Color.Transparent
        Me.Msgs.Cursor = System.Windows.Forms.Cursors.Default
        Me.Msgs.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msgs.ForeColor = System.Drawing.Color.Blue
        Me.Msgs.Location = New System.Drawing.Point(10, 313)
        Me.Msgs.Name = "Msgs"
        Me.Msgs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Msgs.Size = New System.Drawing.Size(163, 13)
        Me.Msgs.TabIndex = 26
        Me.Msgs.Text = "Press Tab to focus on OK button"
        Me.Msgs.Visible = False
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
        'StatusBar1
        '
        Me.StatusBar1.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 354)
        Me.StatusBar1.Name = "StatusBar1"
        UltraStatusPanel1.Width = 1000
        UltraStatusPanel2.Width = 150
        Me.StatusBar1.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.StatusBar1.Size = New System.Drawing.Size(874, 21)
        Me.StatusBar1.TabIndex = 27
        Me.StatusBar1.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources.ok1
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(658, 315)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 28
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(764, 315)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 29
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'ugdummy
        '
        Me.ugdummy.DataSource = Me.UltraDataSource3
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ugdummy.DisplayLayout.Appearance = Appearance3
        Me.ugdummy.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugdummy.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.ugdummy.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugdummy.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.ugdummy.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ugdummy.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.ugdummy.DisplayLayout.MaxColScrollRegions = 1
        Me.ugdummy.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugdummy.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ugdummy.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.ugdummy.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugdummy.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugdummy.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ugdummy.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.ugdummy.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance5.BorderColor = System.Drawing.Color.Silver
        Appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ugdummy.DisplayLayout.Override.CellAppearance = Appearance5
        Me.ugdummy.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugdummy.DisplayLayout.Override.CellPadding = 0
        Appearance24.BackColor = System.Drawing.SystemColors.Control
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.ugdummy.DisplayLayout.Override.GroupByRowAppearance = Appearance24
        Appearance26.TextHAlignAsString = "Left"
        Me.ugdummy.DisplayLayout.Override.HeaderAppearance = Appearance26
        Me.ugdummy.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.ugdummy.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.Color.Silver
        Me.ugdummy.DisplayLayout.Override.RowAppearance = Appearance25
        Me.ugdummy.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ugdummy.DisplayLayout.Override.TemplateAddRowAppearance = Appearance6
        Me.ugdummy.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugdummy.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugdummy.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ugdummy.Location = New System.Drawing.Point(385, 377)
        Me.ugdummy.Name = "ugdummy"
        Me.ugdummy.Size = New System.Drawing.Size(550, 80)
        Me.ugdummy.TabIndex = 30
        Me.ugdummy.Text = "UltraGrid1"
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(9, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(187, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Press F9 to get the occupancy details"
        '
        'FfrmResEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(874, 375)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtleader)
        Me.Controls.Add(Me.lbltourleader)
        Me.Controls.Add(Me.ugdummy)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.CmbRoomCategory)
        Me.Controls.Add(Me.InactiveCaptionText)
        Me.Controls.Add(Me.Msgs)
        Me.Controls.Add(Me.Check2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.TxtOffDays)
        Me.Controls.Add(Me.Label10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FfrmResEntry"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation Entry"
        Me.InactiveCaptionText.ResumeLayout(False)
        Me.InactiveCaptionText.PerformLayout()
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugdummy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
