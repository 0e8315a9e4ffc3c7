<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcompany1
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
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 1")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcompany1))
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Me.ugcompany = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.chkregister = New System.Windows.Forms.CheckBox
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.frareg = New System.Windows.Forms.GroupBox
        Me.txtkey6 = New System.Windows.Forms.TextBox
        Me.txtkey5 = New System.Windows.Forms.TextBox
        Me.txtkey4 = New System.Windows.Forms.TextBox
        Me.txtkey3 = New System.Windows.Forms.TextBox
        Me.txtkey2 = New System.Windows.Forms.TextBox
        Me.txtkey1 = New System.Windows.Forms.TextBox
        Me.lblkey = New System.Windows.Forms.Label
        Me.Ugexp = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGExcel = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkRegisterCompany = New System.Windows.Forms.CheckBox
        Me.cmdConfigServer = New System.Windows.Forms.Button
        Me.cmdprint = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdOpen = New System.Windows.Forms.Button
        CType(Me.ugcompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frareg.SuspendLayout()
        CType(Me.Ugexp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugcompany
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugcompany.DisplayLayout.Appearance = Appearance1
        Me.ugcompany.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugcompany.DisplayLayout.InterBandSpacing = 10
        Me.ugcompany.DisplayLayout.MaxColScrollRegions = 1
        Me.ugcompany.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugcompany.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugcompany.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugcompany.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugcompany.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugcompany.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugcompany.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Me.ugcompany.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.ForeColor = System.Drawing.Color.Black
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugcompany.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.ugcompany.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugcompany.DisplayLayout.Override.RowAppearance = Appearance5
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugcompany.DisplayLayout.Override.RowSelectorAppearance = Appearance2
        Me.ugcompany.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugcompany.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugcompany.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugcompany.DisplayLayout.Override.SelectedRowAppearance = Appearance3
        Me.ugcompany.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugcompany.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugcompany.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugcompany.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugcompany.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugcompany.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.ugcompany.Location = New System.Drawing.Point(1, 2)
        Me.ugcompany.Name = "ugcompany"
        Me.ugcompany.Size = New System.Drawing.Size(483, 304)
        Me.ugcompany.TabIndex = 0
        '
        'chkregister
        '
        Me.chkregister.AutoSize = True
        Me.chkregister.Location = New System.Drawing.Point(367, 313)
        Me.chkregister.Name = "chkregister"
        Me.chkregister.Size = New System.Drawing.Size(100, 17)
        Me.chkregister.TabIndex = 6
        Me.chkregister.Text = "Renew Product"
        Me.chkregister.UseVisualStyleBackColor = True
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 433)
        Me.stsBar.Name = "stsBar"
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Appearance6.ForeColor = System.Drawing.Color.Gray
        Me.stsBar.PanelAppearance = Appearance6
        UltraStatusPanel1.MarqueeInfo.Delay = 40
        UltraStatusPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Right
        UltraStatusPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.MarqueeAnimation
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Marquee
        UltraStatusPanel1.Text = "Example Systems Pvt. Ltd(Software wing of Example Group)"
        Appearance7.TextHAlignAsString = "Center"
        UltraStatusPanel2.Appearance = Appearance7
        UltraStatusPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        UltraStatusPanel2.MinWidth = 0
        UltraStatusPanel2.ProgressBarInfo.Minimum = 20
        UltraStatusPanel2.ProgressBarInfo.Value = 20
        UltraStatusPanel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.SlideShow
        UltraStatusPanel2.Width = 70
        Me.stsBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.stsBar.Size = New System.Drawing.Size(595, 24)
        Me.stsBar.TabIndex = 15
        Me.stsBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.stsBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.XP
        '
        'frareg
        '
        Me.frareg.Controls.Add(Me.txtkey6)
        Me.frareg.Controls.Add(Me.txtkey5)
        Me.frareg.Controls.Add(Me.txtkey4)
        Me.frareg.Controls.Add(Me.txtkey3)
        Me.frareg.Controls.Add(Me.txtkey2)
        Me.frareg.Controls.Add(Me.txtkey1)
        Me.frareg.Controls.Add(Me.lblkey)
        Me.frareg.Location = New System.Drawing.Point(3, 335)
        Me.frareg.Name = "frareg"
        Me.frareg.Size = New System.Drawing.Size(581, 43)
        Me.frareg.TabIndex = 0
        Me.frareg.TabStop = False
        Me.frareg.Text = "Register"
        '
        'txtkey6
        '
        Me.txtkey6.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey6.Location = New System.Drawing.Point(516, 14)
        Me.txtkey6.MaxLength = 4
        Me.txtkey6.Name = "txtkey6"
        Me.txtkey6.Size = New System.Drawing.Size(59, 22)
        Me.txtkey6.TabIndex = 13
        Me.txtkey6.TabStop = False
        '
        'txtkey5
        '
        Me.txtkey5.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey5.Location = New System.Drawing.Point(429, 14)
        Me.txtkey5.MaxLength = 4
        Me.txtkey5.Name = "txtkey5"
        Me.txtkey5.Size = New System.Drawing.Size(59, 22)
        Me.txtkey5.TabIndex = 12
        Me.txtkey5.TabStop = False
        '
        'txtkey4
        '
        Me.txtkey4.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey4.Location = New System.Drawing.Point(341, 14)
        Me.txtkey4.MaxLength = 4
        Me.txtkey4.Name = "txtkey4"
        Me.txtkey4.Size = New System.Drawing.Size(59, 22)
        Me.txtkey4.TabIndex = 11
        Me.txtkey4.TabStop = False
        '
        'txtkey3
        '
        Me.txtkey3.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey3.Location = New System.Drawing.Point(261, 14)
        Me.txtkey3.MaxLength = 4
        Me.txtkey3.Name = "txtkey3"
        Me.txtkey3.Size = New System.Drawing.Size(59, 22)
        Me.txtkey3.TabIndex = 10
        Me.txtkey3.TabStop = False
        '
        'txtkey2
        '
        Me.txtkey2.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey2.Location = New System.Drawing.Point(180, 14)
        Me.txtkey2.MaxLength = 4
        Me.txtkey2.Name = "txtkey2"
        Me.txtkey2.Size = New System.Drawing.Size(59, 22)
        Me.txtkey2.TabIndex = 9
        Me.txtkey2.TabStop = False
        '
        'txtkey1
        '
        Me.txtkey1.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtkey1.Location = New System.Drawing.Point(96, 14)
        Me.txtkey1.MaxLength = 4
        Me.txtkey1.Name = "txtkey1"
        Me.txtkey1.Size = New System.Drawing.Size(59, 22)
        Me.txtkey1.TabIndex = 8
        Me.txtkey1.TabStop = False
        '
        'lblkey
        '
        Me.lblkey.AutoSize = True
        Me.lblkey.Location = New System.Drawing.Point(9, 17)
        Me.lblkey.Name = "lblkey"
        Me.lblkey.Size = New System.Drawing.Size(68, 13)
        Me.lblkey.TabIndex = 0
        Me.lblkey.Text = "&Product Key:"
        '
        'Ugexp
        '
        Me.Ugexp.DataSource = Me.UltraDataSource2
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.Ugexp.DisplayLayout.Appearance = Appearance12
        Me.Ugexp.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.Ugexp.DisplayLayout.InterBandSpacing = 10
        Me.Ugexp.DisplayLayout.MaxColScrollRegions = 1
        Me.Ugexp.DisplayLayout.MaxRowScrollRegions = 1
        Me.Ugexp.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.Ugexp.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.Ugexp.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugexp.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.Ugexp.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.Ugexp.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Me.Ugexp.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.Ugexp.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.Ugexp.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugexp.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.Ugexp.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.Ugexp.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugexp.DisplayLayout.Override.RowSelectorWidth = 12
        Me.Ugexp.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Ugexp.DisplayLayout.Override.SelectedRowAppearance = Appearance14
        Me.Ugexp.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.Ugexp.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugexp.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.Ugexp.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Ugexp.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Ugexp.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.Ugexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ugexp.Location = New System.Drawing.Point(632, 6)
        Me.Ugexp.Name = "Ugexp"
        Me.Ugexp.Size = New System.Drawing.Size(324, 222)
        Me.Ugexp.TabIndex = 27
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3})
        '
        'UGExcel
        '
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(632, 250)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkRegisterCompany
        '
        Me.chkRegisterCompany.AutoSize = True
        Me.chkRegisterCompany.Location = New System.Drawing.Point(478, 312)
        Me.chkRegisterCompany.Name = "chkRegisterCompany"
        Me.chkRegisterCompany.Size = New System.Drawing.Size(112, 17)
        Me.chkRegisterCompany.TabIndex = 30
        Me.chkRegisterCompany.Text = "Register Company"
        Me.chkRegisterCompany.UseVisualStyleBackColor = True
        '
        'cmdConfigServer
        '
        Me.cmdConfigServer.Image = My.Resources.Resources.edit2
        Me.cmdConfigServer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConfigServer.Location = New System.Drawing.Point(490, 210)
        Me.cmdConfigServer.Name = "cmdConfigServer"
        Me.cmdConfigServer.Size = New System.Drawing.Size(100, 45)
        Me.cmdConfigServer.TabIndex = 29
        Me.cmdConfigServer.Text = "        &Server and Mail Config"
        Me.cmdConfigServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdConfigServer.UseVisualStyleBackColor = True
        '
        'cmdprint
        '
        Me.cmdprint.Image = My.Resources.Resources.ok
        Me.cmdprint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdprint.Location = New System.Drawing.Point(256, 387)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(118, 41)
        Me.cmdprint.TabIndex = 14
        Me.cmdprint.TabStop = False
        Me.cmdprint.Text = "             &Print Product Renewal Form"
        Me.cmdprint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdprint.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Image = My.Resources.Resources.ok
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(380, 387)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 41)
        Me.cmdOk.TabIndex = 15
        Me.cmdOk.TabStop = False
        Me.cmdOk.Text = "      &Register"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.close
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(486, 387)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 41)
        Me.cmdCancel.TabIndex = 16
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "  Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(490, 261)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 45)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "  &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.delete
        Me.cmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDelete.Location = New System.Drawing.Point(490, 159)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(100, 45)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "          &Deactivate"
        Me.cmdDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.edit2
        Me.cmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEdit.Location = New System.Drawing.Point(490, 108)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(100, 45)
        Me.cmdEdit.TabIndex = 3
        Me.cmdEdit.Text = "&Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdNew.Image = My.Resources.Resources._new
        Me.cmdNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNew.Location = New System.Drawing.Point(490, 57)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 45)
        Me.cmdNew.TabIndex = 2
        Me.cmdNew.Text = " &New"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'cmdOpen
        '
        Me.cmdOpen.Image = My.Resources.Resources.ok
        Me.cmdOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOpen.Location = New System.Drawing.Point(490, 6)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(100, 45)
        Me.cmdOpen.TabIndex = 1
        Me.cmdOpen.Text = "  &Open"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'frmcompany1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(595, 457)
        Me.Controls.Add(Me.chkRegisterCompany)
        Me.Controls.Add(Me.cmdConfigServer)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Ugexp)
        Me.Controls.Add(Me.stsBar)
        Me.Controls.Add(Me.frareg)
        Me.Controls.Add(Me.cmdprint)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.chkregister)
        Me.Controls.Add(Me.ugcompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmcompany1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company"
        CType(Me.ugcompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frareg.ResumeLayout(False)
        Me.frareg.PerformLayout()
        CType(Me.Ugexp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugcompany As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents chkregister As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdprint As System.Windows.Forms.Button
    Friend WithEvents frareg As System.Windows.Forms.GroupBox
    Friend WithEvents txtkey6 As System.Windows.Forms.TextBox
    Friend WithEvents txtkey5 As System.Windows.Forms.TextBox
    Friend WithEvents txtkey4 As System.Windows.Forms.TextBox
    Friend WithEvents txtkey3 As System.Windows.Forms.TextBox
    Friend WithEvents txtkey2 As System.Windows.Forms.TextBox
    Friend WithEvents txtkey1 As System.Windows.Forms.TextBox
    Friend WithEvents lblkey As System.Windows.Forms.Label
    Friend WithEvents Ugexp As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UGExcel As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdConfigServer As System.Windows.Forms.Button
    Friend WithEvents chkRegisterCompany As System.Windows.Forms.CheckBox
End Class
