Partial Class FrmPaxEntry
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        resources = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaxEntry))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdFlightInsert = New System.Windows.Forms.Button
        Me.cmbDepFlightNo = New System.Windows.Forms.ComboBox
        Me.CmbArrTransfer = New System.Windows.Forms.ComboBox
        Me.CmbDepTransfer = New System.Windows.Forms.ComboBox
        Me.CmbDepResort = New System.Windows.Forms.ComboBox
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.cmbPAXType = New System.Windows.Forms.ComboBox
        Me.CmbArrResort = New System.Windows.Forms.ComboBox
        Me.TxtRoomSharing = New System.Windows.Forms.TextBox
        Me.TxtPaxName = New System.Windows.Forms.TextBox
        Me.cmbArrFlightNo = New System.Windows.Forms.ComboBox
        Me.txtPRemarks = New System.Windows.Forms.TextBox
        Me.UgPax = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblRoomDetails = New System.Windows.Forms.Label
        Me.lblRoomNo = New System.Windows.Forms.Label
        Me.Remakrs = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.btnnext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.chkTL = New System.Windows.Forms.CheckBox
        Me.CmbTitle = New System.Windows.Forms.ComboBox
        Me.lblTL = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdRemarks = New System.Windows.Forms.Button
        Me.statusbar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        CType(Me.UgPax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdFlightInsert
        '
        Me.cmdFlightInsert.Location = New System.Drawing.Point(214, 105)
        Me.cmdFlightInsert.Name = "cmdFlightInsert"
        Me.cmdFlightInsert.Size = New System.Drawing.Size(22, 19)
        Me.cmdFlightInsert.TabIndex = 99
        Me.cmdFlightInsert.Text = "     ....."
        Me.ToolTip1.SetToolTip(Me.cmdFlightInsert, "Click to Add new Flights")
        Me.cmdFlightInsert.UseVisualStyleBackColor = False
        '
        'cmbDepFlightNo
        '
        Me.cmbDepFlightNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbDepFlightNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDepFlightNo.BackColor = System.Drawing.SystemColors.Info
        Me.cmbDepFlightNo.FormattingEnabled = True
        Me.cmbDepFlightNo.Location = New System.Drawing.Point(398, 72)
        Me.cmbDepFlightNo.Name = "cmbDepFlightNo"
        Me.cmbDepFlightNo.Size = New System.Drawing.Size(125, 22)
        Me.cmbDepFlightNo.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbDepFlightNo, "Enter the Departure Flight ")
        '
        'CmbArrTransfer
        '
        Me.CmbArrTransfer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CmbArrTransfer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbArrTransfer.BackColor = System.Drawing.SystemColors.Info
        Me.CmbArrTransfer.FormattingEnabled = True
        Me.CmbArrTransfer.Location = New System.Drawing.Point(87, 129)
        Me.CmbArrTransfer.Name = "CmbArrTransfer"
        Me.CmbArrTransfer.Size = New System.Drawing.Size(125, 22)
        Me.CmbArrTransfer.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.CmbArrTransfer, "Enter the Arrival Tarnsfer")
        '
        'CmbDepTransfer
        '
        Me.CmbDepTransfer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CmbDepTransfer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDepTransfer.BackColor = System.Drawing.SystemColors.Info
        Me.CmbDepTransfer.FormattingEnabled = True
        Me.CmbDepTransfer.Location = New System.Drawing.Point(398, 102)
        Me.CmbDepTransfer.Name = "CmbDepTransfer"
        Me.CmbDepTransfer.Size = New System.Drawing.Size(125, 22)
        Me.CmbDepTransfer.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.CmbDepTransfer, "Enter the Departure  Transfer")
        '
        'CmbDepResort
        '
        Me.CmbDepResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CmbDepResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDepResort.BackColor = System.Drawing.SystemColors.Info
        Me.CmbDepResort.FormattingEnabled = True
        Me.CmbDepResort.Location = New System.Drawing.Point(398, 130)
        Me.CmbDepResort.Name = "CmbDepResort"
        Me.CmbDepResort.Size = New System.Drawing.Size(125, 22)
        Me.CmbDepResort.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.CmbDepResort, "Enter the Departure Resort")
        '
        'cmbCountry
        '
        Me.cmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCountry.BackColor = System.Drawing.SystemColors.Info
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(398, 158)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(125, 22)
        Me.cmbCountry.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cmbCountry, "Enter the Nationality")
        '
        'cmbPAXType
        '
        Me.cmbPAXType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbPAXType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPAXType.BackColor = System.Drawing.SystemColors.Info
        Me.cmbPAXType.CausesValidation = False
        Me.cmbPAXType.FormattingEnabled = True
        Me.cmbPAXType.Location = New System.Drawing.Point(87, 72)
        Me.cmbPAXType.Name = "cmbPAXType"
        Me.cmbPAXType.Size = New System.Drawing.Size(125, 22)
        Me.cmbPAXType.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmbPAXType, "Enter the person Type ")
        '
        'CmbArrResort
        '
        Me.CmbArrResort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CmbArrResort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbArrResort.BackColor = System.Drawing.SystemColors.Info
        Me.CmbArrResort.FormattingEnabled = True
        Me.CmbArrResort.Location = New System.Drawing.Point(87, 158)
        Me.CmbArrResort.Name = "CmbArrResort"
        Me.CmbArrResort.Size = New System.Drawing.Size(125, 22)
        Me.CmbArrResort.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.CmbArrResort, "Enter the Arrival Resort")
        '
        'TxtRoomSharing
        '
        Me.TxtRoomSharing.AcceptsReturn = True
        Me.TxtRoomSharing.BackColor = System.Drawing.SystemColors.Info
        Me.TxtRoomSharing.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtRoomSharing.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRoomSharing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtRoomSharing.Location = New System.Drawing.Point(87, 19)
        Me.TxtRoomSharing.MaxLength = 5
        Me.TxtRoomSharing.Name = "TxtRoomSharing"
        Me.TxtRoomSharing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtRoomSharing.Size = New System.Drawing.Size(90, 20)
        Me.TxtRoomSharing.TabIndex = 1
        Me.TxtRoomSharing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TxtRoomSharing, "Enter the Sharing Id")
        '
        'TxtPaxName
        '
        Me.TxtPaxName.AcceptsReturn = True
        Me.TxtPaxName.BackColor = System.Drawing.SystemColors.Info
        Me.TxtPaxName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPaxName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPaxName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPaxName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPaxName.Location = New System.Drawing.Point(87, 46)
        Me.TxtPaxName.MaxLength = 250
        Me.TxtPaxName.Name = "TxtPaxName"
        Me.TxtPaxName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPaxName.Size = New System.Drawing.Size(437, 20)
        Me.TxtPaxName.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TxtPaxName, "Enter the pax name ")
        '
        'cmbArrFlightNo
        '
        Me.cmbArrFlightNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbArrFlightNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbArrFlightNo.BackColor = System.Drawing.SystemColors.Info
        Me.cmbArrFlightNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbArrFlightNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbArrFlightNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbArrFlightNo.Location = New System.Drawing.Point(87, 101)
        Me.cmbArrFlightNo.Name = "cmbArrFlightNo"
        Me.cmbArrFlightNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbArrFlightNo.Size = New System.Drawing.Size(125, 22)
        Me.cmbArrFlightNo.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmbArrFlightNo, "Enter the Arrival Flight ")
        '
        'txtPRemarks
        '
        Me.txtPRemarks.AcceptsReturn = True
        Me.txtPRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRemarks.Location = New System.Drawing.Point(87, 192)
        Me.txtPRemarks.MaxLength = 100
        Me.txtPRemarks.Multiline = True
        Me.txtPRemarks.Name = "txtPRemarks"
        Me.txtPRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPRemarks.Size = New System.Drawing.Size(436, 98)
        Me.txtPRemarks.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtPRemarks, "Enter Remarks")
        Me.txtPRemarks.UseSystemPasswordChar = True
        '
        'UgPax
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UgPax.DisplayLayout.Appearance = Appearance7
        Me.UgPax.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UgPax.DisplayLayout.InterBandSpacing = 10
        Me.UgPax.DisplayLayout.MaxColScrollRegions = 1
        Me.UgPax.DisplayLayout.MaxRowScrollRegions = 1
        Me.UgPax.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UgPax.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UgPax.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgPax.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgPax.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.UgPax.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Me.UgPax.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgPax.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UgPax.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.UgPax.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.FontData.SizeInPoints = 8.0!
        Me.UgPax.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgPax.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.UgPax.DisplayLayout.Override.RowSelectorWidth = 12
        Me.UgPax.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.UgPax.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.White
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.ForeColor = System.Drawing.Color.Blue
        Me.UgPax.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.UgPax.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgPax.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgPax.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgPax.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgPax.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UgPax.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgPax.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UgPax.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgPax.Location = New System.Drawing.Point(562, 12)
        Me.UgPax.Name = "UgPax"
        Me.UgPax.Size = New System.Drawing.Size(343, 359)
        Me.UgPax.TabIndex = 76
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame1.Controls.Add(Me.lblRoomDetails)
        Me.Frame1.Controls.Add(Me.lblRoomNo)
        Me.Frame1.Controls.Add(Me.Remakrs)
        Me.Frame1.Controls.Add(Me.txtPRemarks)
        Me.Frame1.Controls.Add(Me.cmdFlightInsert)
        Me.Frame1.Controls.Add(Me.cmdClose)
        Me.Frame1.Controls.Add(Me.cmdOK)
        Me.Frame1.Controls.Add(Me.btnnext)
        Me.Frame1.Controls.Add(Me.btnPrevious)
        Me.Frame1.Controls.Add(Me.cmbDepFlightNo)
        Me.Frame1.Controls.Add(Me.CmbArrTransfer)
        Me.Frame1.Controls.Add(Me.CmbDepTransfer)
        Me.Frame1.Controls.Add(Me.CmbDepResort)
        Me.Frame1.Controls.Add(Me.cmbCountry)
        Me.Frame1.Controls.Add(Me.cmbPAXType)
        Me.Frame1.Controls.Add(Me.CmbArrResort)
        Me.Frame1.Controls.Add(Me.chkTL)
        Me.Frame1.Controls.Add(Me.TxtRoomSharing)
        Me.Frame1.Controls.Add(Me.TxtPaxName)
        Me.Frame1.Controls.Add(Me.cmbArrFlightNo)
        Me.Frame1.Controls.Add(Me.CmbTitle)
        Me.Frame1.Controls.Add(Me.lblTL)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(548, 367)
        Me.Frame1.TabIndex = 27
        Me.Frame1.TabStop = False
        '
        'lblRoomDetails
        '
        Me.lblRoomDetails.AutoSize = True
        Me.lblRoomDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomDetails.ForeColor = System.Drawing.Color.Red
        Me.lblRoomDetails.Location = New System.Drawing.Point(271, 345)
        Me.lblRoomDetails.Name = "lblRoomDetails"
        Me.lblRoomDetails.Size = New System.Drawing.Size(43, 14)
        Me.lblRoomDetails.TabIndex = 101
        Me.lblRoomDetails.Text = "Label8"
        '
        'lblRoomNo
        '
        Me.lblRoomNo.AutoSize = True
        Me.lblRoomNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoomNo.ForeColor = System.Drawing.Color.Red
        Me.lblRoomNo.Location = New System.Drawing.Point(84, 345)
        Me.lblRoomNo.Name = "lblRoomNo"
        Me.lblRoomNo.Size = New System.Drawing.Size(43, 14)
        Me.lblRoomNo.TabIndex = 100
        Me.lblRoomNo.Text = "Label8"
        '
        'Remakrs
        '
        Me.Remakrs.AutoSize = True
        Me.Remakrs.BackColor = System.Drawing.Color.Transparent
        Me.Remakrs.Cursor = System.Windows.Forms.Cursors.Default
        Me.Remakrs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Remakrs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Remakrs.Location = New System.Drawing.Point(14, 195)
        Me.Remakrs.Name = "Remakrs"
        Me.Remakrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Remakrs.Size = New System.Drawing.Size(55, 14)
        Me.Remakrs.TabIndex = 22
        Me.Remakrs.Text = "&Remarks :"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = Global.IxdeVia.My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(423, 302)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "      &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = Global.IxdeVia.My.Resources.Resources.ok1
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(311, 302)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 26
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'btnnext
        '
        Me.btnnext.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnext.Image = Global.IxdeVia.My.Resources.Resources._next
        Me.btnnext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnext.Location = New System.Drawing.Point(200, 302)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(100, 40)
        Me.btnnext.TabIndex = 25
        Me.btnnext.Text = "    &Next"
        Me.btnnext.UseVisualStyleBackColor = False
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = Global.IxdeVia.My.Resources.Resources.previous
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(87, 302)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(100, 40)
        Me.btnPrevious.TabIndex = 24
        Me.btnPrevious.Text = "    &Previous"
        Me.btnPrevious.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'chkTL
        '
        Me.chkTL.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTL.Enabled = False
        Me.chkTL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTL.Location = New System.Drawing.Point(505, 12)
        Me.chkTL.Name = "chkTL"
        Me.chkTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTL.Size = New System.Drawing.Size(24, 19)
        Me.chkTL.TabIndex = 3
        Me.chkTL.UseVisualStyleBackColor = False
        Me.chkTL.Visible = False
        '
        'CmbTitle
        '
        Me.CmbTitle.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTitle.Location = New System.Drawing.Point(585, -27)
        Me.CmbTitle.Name = "CmbTitle"
        Me.CmbTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTitle.Size = New System.Drawing.Size(114, 22)
        Me.CmbTitle.Sorted = True
        Me.CmbTitle.TabIndex = 16
        Me.CmbTitle.TabStop = False
        Me.CmbTitle.Visible = False
        '
        'lblTL
        '
        Me.lblTL.AutoSize = True
        Me.lblTL.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTL.Enabled = False
        Me.lblTL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTL.Location = New System.Drawing.Point(425, 12)
        Me.lblTL.Name = "lblTL"
        Me.lblTL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTL.Size = New System.Drawing.Size(75, 14)
        Me.lblTL.TabIndex = 2
        Me.lblTL.Text = "Tour Leader : "
        Me.lblTL.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(314, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(67, 14)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Dep R&esort :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 164)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(64, 14)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Arr Resor&t :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(314, 165)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(62, 14)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "National&ity :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(314, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(77, 14)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "&Dep Transfer :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(74, 14)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Arr Trans&fer :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(314, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(60, 14)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Dep F&light :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 14)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "&Arr Flight :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(14, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Pa&x Name :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(74, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Person T&ype :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(405, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(29, 14)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Title:"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(62, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Sharing ID :"
        '
        'cmdRemarks
        '
        Me.cmdRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemarks.Image = Global.IxdeVia.My.Resources.Resources.remarks
        Me.cmdRemarks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRemarks.Location = New System.Drawing.Point(8, 304)
        Me.cmdRemarks.Name = "cmdRemarks"
        Me.cmdRemarks.Size = New System.Drawing.Size(69, 40)
        Me.cmdRemarks.TabIndex = 132
        Me.cmdRemarks.Text = "         Remarks"
        Me.cmdRemarks.UseVisualStyleBackColor = True
        Me.cmdRemarks.Visible = False
        '
        'statusbar
        '
        Me.statusbar.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.statusbar.Location = New System.Drawing.Point(0, 375)
        Me.statusbar.Name = "statusbar"
        UltraStatusPanel1.Width = 1000
        Me.statusbar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1})
        Me.statusbar.Size = New System.Drawing.Size(917, 21)
        Me.statusbar.TabIndex = 75
        Me.statusbar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'FrmPaxEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(917, 396)
        Me.Controls.Add(Me.UgPax)
        Me.Controls.Add(Me.statusbar)
        Me.Controls.Add(Me.cmdRemarks)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPaxEntry"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pax Details Entry"
        CType(Me.UgPax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
