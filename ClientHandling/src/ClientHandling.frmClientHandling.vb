#Region "Imports"

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinGrid.ClipboardProvider
Imports Infragistics.Win.UltraWinGrid

#End Region

Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Appearance1 = New Infragistics.Win.Appearance
        Appearance3 = New Infragistics.Win.Appearance
        Appearance22 = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim StatusBarPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusBarPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusBarPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Appearance14 = New Infragistics.Win.Appearance
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmClientHandling))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstTicket = New System.Windows.Forms.ComboBox
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.fraPT = New System.Windows.Forms.GroupBox
        Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpSystemDate = New System.Windows.Forms.DateTimePicker
        Me.CmdOk = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbResortName = New System.Windows.Forms.ComboBox
        Me.txtPAXNo = New System.Windows.Forms.TextBox
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.dtpDepDate = New System.Windows.Forms.DateTimePicker
        Me.dtpArrDate = New System.Windows.Forms.DateTimePicker
        Me.cmbTOName1 = New System.Windows.Forms.ComboBox
        Me.cboTOCode = New System.Windows.Forms.ComboBox
        Me.lblTOCode = New System.Windows.Forms.Label
        Me.fraPT.SuspendLayout()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstTicket
        '
        Me.lstTicket.BackColor = System.Drawing.SystemColors.Window
        Me.lstTicket.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstTicket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTicket.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTicket.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstTicket.Items.AddRange(New Object() {"False", "True"})
        Me.lstTicket.Location = New System.Drawing.Point(839, 33)
        Me.lstTicket.Name = "lstTicket"
        Me.lstTicket.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstTicket.Size = New System.Drawing.Size(85, 22)
        Me.lstTicket.Sorted = True
        Me.lstTicket.TabIndex = 9
        '
        'txtNo
        '
        Me.txtNo.AcceptsReturn = True
        Me.txtNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNo.Location = New System.Drawing.Point(81, 6)
        Me.txtNo.MaxLength = 25
        Me.txtNo.Name = "txtNo"
        Me.txtNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNo.Size = New System.Drawing.Size(103, 20)
        Me.txtNo.TabIndex = 1
        '
        'fraPT
        '
        Me.fraPT.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraPT.Controls.Add(Me.ugMasterGrid)
        Me.fraPT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPT.Location = New System.Drawing.Point(6, 90)
        Me.fraPT.Name = "fraPT"
        Me.fraPT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPT.Size = New System.Drawing.Size(916, 343)
        Me.fraPT.TabIndex = 12
        Me.fraPT.TabStop = False
        Me.fraPT.Text = "&PAX Details"
        '
        'ugMasterGrid
        '
        Me.ugMasterGrid.DataSource = Me.UltraDataSource2
        Appearance18.BackColor = System.Drawing.Color.White
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugMasterGrid.DisplayLayout.Appearance = Appearance18
        Me.ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance8.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.GroupByBox.Appearance = Appearance8
        Appearance23.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugMasterGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance23
        Me.ugMasterGrid.DisplayLayout.InterBandSpacing = 10
        Me.ugMasterGrid.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugMasterGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugMasterGrid.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugMasterGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMasterGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugMasterGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugMasterGrid.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.ugMasterGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance19
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.Override.RowAppearance = Appearance1
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance3
        Me.ugMasterGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance22.BackColor = System.Drawing.Color.RoyalBlue
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.ugMasterGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance22
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugMasterGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugMasterGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugMasterGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugMasterGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugMasterGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugMasterGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugMasterGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugMasterGrid.Location = New System.Drawing.Point(6, 17)
        Me.ugMasterGrid.Name = "ugMasterGrid"
        Me.ugMasterGrid.Size = New System.Drawing.Size(903, 314)
        Me.ugMasterGrid.TabIndex = 13
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource2.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource1.Band.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemarks.Location = New System.Drawing.Point(81, 64)
        Me.txtRemarks.MaxLength = 99
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.Size = New System.Drawing.Size(843, 20)
        Me.txtRemarks.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(758, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(82, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Ticket &Handling:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(52, 14)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "&Remarks:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(43, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Ref No:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(63, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "&T/O  Name: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(758, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Booking Date:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(382, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(63, 14)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Dep.  Date :"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(499, 113)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(79, 14)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Total # of PAX:"
        Me.Label12.Visible = False
        '
        'dtpSystemDate
        '
        Me.dtpSystemDate.Enabled = False
        Me.dtpSystemDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpSystemDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSystemDate.Location = New System.Drawing.Point(838, 6)
        Me.dtpSystemDate.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dtpSystemDate.MinDate = New Date(1999, 1, 1, 0, 0, 0, 0)
        Me.dtpSystemDate.Name = "dtpSystemDate"
        Me.dtpSystemDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpSystemDate.TabIndex = 3
        Me.dtpSystemDate.Value = New Date(2007, 6, 12, 0, 0, 0, 0)
        '
        'CmdOk
        '
        Me.CmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOk.Image = Global.ClientHandling.My.Resources.Resources.ok
        Me.CmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOk.Location = New System.Drawing.Point(709, 437)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(100, 40)
        Me.CmdOk.TabIndex = 14
        Me.CmdOk.Text = "&OK"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancel.Image = Global.ClientHandling.My.Resources.Resources.close
        Me.CmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdCancel.Location = New System.Drawing.Point(815, 437)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.CmdCancel.TabIndex = 15
        Me.CmdCancel.Text = "    &Close"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(75, 14)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Resort Name: "
        Me.Label3.Visible = False
        '
        'cmbResortName
        '
        Me.cmbResortName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResortName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResortName.Location = New System.Drawing.Point(81, 92)
        Me.cmbResortName.Name = "cmbResortName"
        Me.cmbResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResortName.Size = New System.Drawing.Size(362, 22)
        Me.cmbResortName.Sorted = True
        Me.cmbResortName.TabIndex = 13
        Me.cmbResortName.Visible = False
        '
        'txtPAXNo
        '
        Me.txtPAXNo.AcceptsReturn = True
        Me.txtPAXNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAXNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAXNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPAXNo.Enabled = False
        Me.txtPAXNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAXNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPAXNo.Location = New System.Drawing.Point(12, 120)
        Me.txtPAXNo.MaxLength = 3
        Me.txtPAXNo.Name = "txtPAXNo"
        Me.txtPAXNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPAXNo.Size = New System.Drawing.Size(84, 20)
        Me.txtPAXNo.TabIndex = 12
        Me.txtPAXNo.TabStop = False
        Me.txtPAXNo.Text = " "
        Me.txtPAXNo.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.InterPanelSpacing = 1
        Me.StatusBar.Location = New System.Drawing.Point(0, 486)
        Me.StatusBar.Name = "StatusBar"
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.FontData.Name = "Tahoma"
        Appearance17.ForeColor = System.Drawing.Color.Gray
        Me.StatusBar.PanelAppearance = Appearance17
        StatusBarPanel1.MarqueeInfo.Delay = 40
        StatusBarPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        StatusBarPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.DiagonalStripes
        StatusBarPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        StatusBarPanel1.Width = 500
        StatusBarPanel2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        StatusBarPanel2.Width = 50
        Appearance14.TextHAlignAsString = "Center"
        StatusBarPanel3.Appearance = Appearance14
        StatusBarPanel3.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        StatusBarPanel3.MinWidth = 0
        StatusBarPanel3.ProgressBarInfo.Minimum = 20
        StatusBarPanel3.ProgressBarInfo.Value = 20
        StatusBarPanel3.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.TimeOfDay
        StatusBarPanel3.Width = 70
        Me.StatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {StatusBarPanel1, StatusBarPanel2, StatusBarPanel3})
        Me.StatusBar.Size = New System.Drawing.Size(927, 24)
        Me.StatusBar.TabIndex = 22
        Me.StatusBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.StatusBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.StatusBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2003
        '
        'dtpDepDate
        '
        Me.dtpDepDate.Location = New System.Drawing.Point(576, 130)
        Me.dtpDepDate.Name = "dtpDepDate"
        Me.dtpDepDate.Size = New System.Drawing.Size(145, 20)
        Me.dtpDepDate.TabIndex = 23
        '
        'dtpArrDate
        '
        Me.dtpArrDate.Location = New System.Drawing.Point(352, 130)
        Me.dtpArrDate.Name = "dtpArrDate"
        Me.dtpArrDate.Size = New System.Drawing.Size(200, 20)
        Me.dtpArrDate.TabIndex = 24
        '
        'cmbTOName1
        '
        Me.cmbTOName1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTOName1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTOName1.BackColor = System.Drawing.Color.LemonChiffon
        Me.cmbTOName1.FormattingEnabled = True
        Me.cmbTOName1.Location = New System.Drawing.Point(81, 33)
        Me.cmbTOName1.Name = "cmbTOName1"
        Me.cmbTOName1.Size = New System.Drawing.Size(343, 22)
        Me.cmbTOName1.TabIndex = 5
        '
        'cboTOCode
        '
        Me.cboTOCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTOCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTOCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboTOCode.FormattingEnabled = True
        Me.cboTOCode.Location = New System.Drawing.Point(489, 33)
        Me.cboTOCode.Name = "cboTOCode"
        Me.cboTOCode.Size = New System.Drawing.Size(121, 22)
        Me.cboTOCode.TabIndex = 7
        '
        'lblTOCode
        '
        Me.lblTOCode.AutoSize = True
        Me.lblTOCode.Location = New System.Drawing.Point(425, 37)
        Me.lblTOCode.Name = "lblTOCode"
        Me.lblTOCode.Size = New System.Drawing.Size(58, 14)
        Me.lblTOCode.TabIndex = 6
        Me.lblTOCode.Text = "T/O Code :"
        '
        'frmClientHandling
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(927, 510)
        Me.Controls.Add(Me.lblTOCode)
        Me.Controls.Add(Me.cboTOCode)
        Me.Controls.Add(Me.cmbTOName1)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.dtpSystemDate)
        Me.Controls.Add(Me.lstTicket)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.fraPT)
        Me.Controls.Add(Me.cmbResortName)
        Me.Controls.Add(Me.txtPAXNo)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dtpArrDate)
        Me.Controls.Add(Me.dtpDepDate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClientHandling"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client Services"
        Me.fraPT.ResumeLayout(False)
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
