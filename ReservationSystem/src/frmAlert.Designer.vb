Partial Class frmAlert
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlert))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.UltraExpandableGroupBoxPanel18 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel13 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel19 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel14 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraExpandableGroupBoxPanel4 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraGrid4 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel5 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraGrid5 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraExpandableGroupBox2 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel7 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraGrid7 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraExpandableGroupBox3 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel8 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel15 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel16 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel17 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel20 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel21 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UltraExpandableGroupBoxPanel22 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.FraReservation = New Infragistics.Win.Misc.UltraGroupBox
        Me.FraDepTommorow = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel10 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugResDepTommorow = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.FraArrTommorow = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel9 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugResArrTommorow = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.FraDepToday = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel6 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugResDepToday = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.fraRArrivalsToday = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugResArrToday = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraExpandableGroupBoxPanel3 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.FraClientHandling = New Infragistics.Win.Misc.UltraGroupBox
        Me.FraCArrTommorow = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel12 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugCArrTommorow = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.FraCDepTommorow = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel11 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugCDepTommorow = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.FraCDepToday = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel23 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugCDepToday = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.fraCArrivalsToday = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel24 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.ugCArrToday = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.tickerGroup = New System.Windows.Forms.GroupBox
        Me.LblStatusvalue = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBoxPanel4.SuspendLayout()
        CType(Me.UltraGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel5.SuspendLayout()
        CType(Me.UltraGrid5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox2.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel7.SuspendLayout()
        CType(Me.UltraGrid7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox3.SuspendLayout()
        CType(Me.FraReservation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraReservation.SuspendLayout()
        CType(Me.FraDepTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraDepTommorow.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel10.SuspendLayout()
        CType(Me.ugResDepTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FraArrTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraArrTommorow.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel9.SuspendLayout()
        CType(Me.ugResArrTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FraDepToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraDepToday.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel6.SuspendLayout()
        CType(Me.ugResDepToday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraRArrivalsToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRArrivalsToday.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.ugResArrToday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FraClientHandling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraClientHandling.SuspendLayout()
        CType(Me.FraCArrTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCArrTommorow.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel12.SuspendLayout()
        CType(Me.ugCArrTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FraCDepTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCDepTommorow.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel11.SuspendLayout()
        CType(Me.ugCDepTommorow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FraCDepToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FraCDepToday.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel23.SuspendLayout()
        CType(Me.ugCDepToday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraCArrivalsToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCArrivalsToday.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel24.SuspendLayout()
        CType(Me.ugCArrToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tickerGroup.SuspendLayout()
        Me.SuspendLayout()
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
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(856, 446)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(101, 40)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "    &Close"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'UltraExpandableGroupBoxPanel18
        '
        Me.UltraExpandableGroupBoxPanel18.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel18.Name = "UltraExpandableGroupBoxPanel18"
        Me.UltraExpandableGroupBoxPanel18.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel18.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel13
        '
        Me.UltraExpandableGroupBoxPanel13.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel13.Name = "UltraExpandableGroupBoxPanel13"
        Me.UltraExpandableGroupBoxPanel13.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel13.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel19
        '
        Me.UltraExpandableGroupBoxPanel19.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel19.Name = "UltraExpandableGroupBoxPanel19"
        Me.UltraExpandableGroupBoxPanel19.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel19.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel14
        '
        Me.UltraExpandableGroupBoxPanel14.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel14.Name = "UltraExpandableGroupBoxPanel14"
        Me.UltraExpandableGroupBoxPanel14.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel14.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraGrid2)
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(399, 128)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel2.Visible = False
        '
        'UltraGrid2
        '
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UltraGrid2.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid2.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid2.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.UltraGrid2.Location = New System.Drawing.Point(0, 1)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(398, 126)
        Me.UltraGrid2.TabIndex = 4
        '
        'UltraExpandableGroupBoxPanel4
        '
        Me.UltraExpandableGroupBoxPanel4.Controls.Add(Me.UltraGrid4)
        Me.UltraExpandableGroupBoxPanel4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel4.Name = "UltraExpandableGroupBoxPanel4"
        Me.UltraExpandableGroupBoxPanel4.Size = New System.Drawing.Size(399, 128)
        Me.UltraExpandableGroupBoxPanel4.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel4.Visible = False
        '
        'UltraGrid4
        '
        Me.UltraGrid4.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGrid4.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid4.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid4.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid4.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UltraGrid4.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid4.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid4.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid4.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid4.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid4.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid4.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid4.DisplayLayout.Override.CellPadding = 0
        Me.UltraGrid4.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid4.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid4.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid4.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid4.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid4.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid4.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UltraGrid4.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid4.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.UltraGrid4.Location = New System.Drawing.Point(0, 1)
        Me.UltraGrid4.Name = "UltraGrid4"
        Me.UltraGrid4.Size = New System.Drawing.Size(398, 126)
        Me.UltraGrid4.TabIndex = 4
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel5)
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(403, 152)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(6, 142)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(403, 24)
        Me.UltraExpandableGroupBox1.TabIndex = 1
        Me.UltraExpandableGroupBox1.Text = "Departures Today"
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel5
        '
        Me.UltraExpandableGroupBoxPanel5.Controls.Add(Me.UltraGrid5)
        Me.UltraExpandableGroupBoxPanel5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel5.Name = "UltraExpandableGroupBoxPanel5"
        Me.UltraExpandableGroupBoxPanel5.Size = New System.Drawing.Size(399, 128)
        Me.UltraExpandableGroupBoxPanel5.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel5.Visible = False
        '
        'UltraGrid5
        '
        Me.UltraGrid5.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGrid5.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid5.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid5.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid5.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UltraGrid5.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid5.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid5.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid5.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid5.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid5.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid5.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid5.DisplayLayout.Override.CellPadding = 0
        Me.UltraGrid5.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid5.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid5.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid5.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid5.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid5.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid5.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UltraGrid5.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid5.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.UltraGrid5.Location = New System.Drawing.Point(0, 1)
        Me.UltraGrid5.Name = "UltraGrid5"
        Me.UltraGrid5.Size = New System.Drawing.Size(398, 126)
        Me.UltraGrid5.TabIndex = 4
        '
        'UltraExpandableGroupBox2
        '
        Me.UltraExpandableGroupBox2.Controls.Add(Me.UltraExpandableGroupBoxPanel7)
        Me.UltraExpandableGroupBox2.ExpandedSize = New System.Drawing.Size(403, 152)
        Me.UltraExpandableGroupBox2.Location = New System.Drawing.Point(6, 293)
        Me.UltraExpandableGroupBox2.Name = "UltraExpandableGroupBox2"
        Me.UltraExpandableGroupBox2.Size = New System.Drawing.Size(403, 24)
        Me.UltraExpandableGroupBox2.TabIndex = 2
        Me.UltraExpandableGroupBox2.Text = "Arrivals Tommorow"
        Me.UltraExpandableGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel7
        '
        Me.UltraExpandableGroupBoxPanel7.Controls.Add(Me.UltraGrid7)
        Me.UltraExpandableGroupBoxPanel7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel7.Name = "UltraExpandableGroupBoxPanel7"
        Me.UltraExpandableGroupBoxPanel7.Size = New System.Drawing.Size(399, 128)
        Me.UltraExpandableGroupBoxPanel7.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel7.Visible = False
        '
        'UltraGrid7
        '
        Me.UltraGrid7.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGrid7.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid7.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid7.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid7.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.UltraGrid7.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid7.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid7.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid7.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid7.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid7.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid7.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid7.DisplayLayout.Override.CellPadding = 0
        Me.UltraGrid7.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid7.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid7.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid7.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid7.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid7.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid7.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UltraGrid7.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid7.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.UltraGrid7.Location = New System.Drawing.Point(0, 1)
        Me.UltraGrid7.Name = "UltraGrid7"
        Me.UltraGrid7.Size = New System.Drawing.Size(398, 126)
        Me.UltraGrid7.TabIndex = 4
        '
        'UltraExpandableGroupBox3
        '
        Me.UltraExpandableGroupBox3.Controls.Add(Me.UltraExpandableGroupBoxPanel8)
        Me.UltraExpandableGroupBox3.ExpandedSize = New System.Drawing.Size(200, 0)
        Me.UltraExpandableGroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBox3.Name = "UltraExpandableGroupBox3"
        Me.UltraExpandableGroupBox3.Size = New System.Drawing.Size(200, 0)
        Me.UltraExpandableGroupBox3.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel8
        '
        Me.UltraExpandableGroupBoxPanel8.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel8.Name = "UltraExpandableGroupBoxPanel8"
        Me.UltraExpandableGroupBoxPanel8.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel8.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel15
        '
        Me.UltraExpandableGroupBoxPanel15.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel15.Name = "UltraExpandableGroupBoxPanel15"
        Me.UltraExpandableGroupBoxPanel15.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel15.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel16
        '
        Me.UltraExpandableGroupBoxPanel16.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel16.Name = "UltraExpandableGroupBoxPanel16"
        Me.UltraExpandableGroupBoxPanel16.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel16.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel17
        '
        Me.UltraExpandableGroupBoxPanel17.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel17.Name = "UltraExpandableGroupBoxPanel17"
        Me.UltraExpandableGroupBoxPanel17.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel17.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel20
        '
        Me.UltraExpandableGroupBoxPanel20.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel20.Name = "UltraExpandableGroupBoxPanel20"
        Me.UltraExpandableGroupBoxPanel20.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel20.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel21
        '
        Me.UltraExpandableGroupBoxPanel21.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel21.Name = "UltraExpandableGroupBoxPanel21"
        Me.UltraExpandableGroupBoxPanel21.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel21.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel22
        '
        Me.UltraExpandableGroupBoxPanel22.Location = New System.Drawing.Point(0, 0)
        Me.UltraExpandableGroupBoxPanel22.Name = "UltraExpandableGroupBoxPanel22"
        Me.UltraExpandableGroupBoxPanel22.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel22.TabIndex = 0
        '
        'FraReservation
        '
        Me.FraReservation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraReservation.Controls.Add(Me.FraDepTommorow)
        Me.FraReservation.Controls.Add(Me.FraArrTommorow)
        Me.FraReservation.Controls.Add(Me.FraDepToday)
        Me.FraReservation.Controls.Add(Me.fraRArrivalsToday)
        Me.FraReservation.Location = New System.Drawing.Point(30, 12)
        Me.FraReservation.Name = "FraReservation"
        Me.FraReservation.Size = New System.Drawing.Size(485, 498)
        Me.FraReservation.TabIndex = 18
        Me.FraReservation.Text = "Reservation"
        '
        'FraDepTommorow
        '
        Me.FraDepTommorow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraDepTommorow.Controls.Add(Me.UltraExpandableGroupBoxPanel10)
        Me.FraDepTommorow.Expanded = False
        Me.FraDepTommorow.ExpandedSize = New System.Drawing.Size(473, 185)
        Me.FraDepTommorow.Location = New System.Drawing.Point(6, 461)
        Me.FraDepTommorow.Name = "FraDepTommorow"
        Me.FraDepTommorow.Size = New System.Drawing.Size(473, 24)
        Me.FraDepTommorow.TabIndex = 3
        Me.FraDepTommorow.Text = "Departures Tomorrow"
        Me.FraDepTommorow.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel10
        '
        Me.UltraExpandableGroupBoxPanel10.Controls.Add(Me.ugResDepTommorow)
        Me.UltraExpandableGroupBoxPanel10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel10.Name = "UltraExpandableGroupBoxPanel10"
        Me.UltraExpandableGroupBoxPanel10.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel10.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel10.Visible = False
        '
        'ugResDepTommorow
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugResDepTommorow.DisplayLayout.Appearance = Appearance1
        Me.ugResDepTommorow.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance2.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.ugResDepTommorow.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugResDepTommorow.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ugResDepTommorow.DisplayLayout.InterBandSpacing = 10
        Me.ugResDepTommorow.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResDepTommorow.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResDepTommorow.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResDepTommorow.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResDepTommorow.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.ugResDepTommorow.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Me.ugResDepTommorow.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResDepTommorow.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResDepTommorow.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResDepTommorow.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ugResDepTommorow.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResDepTommorow.DisplayLayout.Override.RowAlternateAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResDepTommorow.DisplayLayout.Override.RowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResDepTommorow.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Me.ugResDepTommorow.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance9.BackColor = System.Drawing.Color.RoyalBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.ugResDepTommorow.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.ugResDepTommorow.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResDepTommorow.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResDepTommorow.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugResDepTommorow.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResDepTommorow.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResDepTommorow.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResDepTommorow.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResDepTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResDepTommorow.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResDepTommorow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugResDepTommorow.Location = New System.Drawing.Point(0, 0)
        Me.ugResDepTommorow.Name = "ugResDepTommorow"
        Me.ugResDepTommorow.Size = New System.Drawing.Size(200, 100)
        Me.ugResDepTommorow.TabIndex = 1
        '
        'FraArrTommorow
        '
        Me.FraArrTommorow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraArrTommorow.Controls.Add(Me.UltraExpandableGroupBoxPanel9)
        Me.FraArrTommorow.Expanded = False
        Me.FraArrTommorow.ExpandedSize = New System.Drawing.Size(473, 185)
        Me.FraArrTommorow.Location = New System.Drawing.Point(6, 434)
        Me.FraArrTommorow.Name = "FraArrTommorow"
        Me.FraArrTommorow.Size = New System.Drawing.Size(473, 24)
        Me.FraArrTommorow.TabIndex = 2
        Me.FraArrTommorow.Text = "Arrivals Tomorrow"
        Me.FraArrTommorow.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel9
        '
        Me.UltraExpandableGroupBoxPanel9.Controls.Add(Me.ugResArrTommorow)
        Me.UltraExpandableGroupBoxPanel9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel9.Name = "UltraExpandableGroupBoxPanel9"
        Me.UltraExpandableGroupBoxPanel9.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel9.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel9.Visible = False
        '
        'ugResArrTommorow
        '
        Appearance10.BackColor = System.Drawing.Color.White
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugResArrTommorow.DisplayLayout.Appearance = Appearance10
        Me.ugResArrTommorow.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance11.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.ugResArrTommorow.DisplayLayout.GroupByBox.Appearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugResArrTommorow.DisplayLayout.GroupByBox.PromptAppearance = Appearance12
        Me.ugResArrTommorow.DisplayLayout.InterBandSpacing = 10
        Me.ugResArrTommorow.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResArrTommorow.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResArrTommorow.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResArrTommorow.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResArrTommorow.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.ugResArrTommorow.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Me.ugResArrTommorow.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResArrTommorow.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResArrTommorow.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.ForeColor = System.Drawing.Color.Black
        Appearance14.TextHAlignAsString = "Left"
        Appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResArrTommorow.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.ugResArrTommorow.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResArrTommorow.DisplayLayout.Override.RowAlternateAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResArrTommorow.DisplayLayout.Override.RowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResArrTommorow.DisplayLayout.Override.RowSelectorAppearance = Appearance17
        Me.ugResArrTommorow.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance18.BackColor = System.Drawing.Color.RoyalBlue
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.ForeColor = System.Drawing.Color.White
        Me.ugResArrTommorow.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.ugResArrTommorow.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResArrTommorow.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResArrTommorow.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugResArrTommorow.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResArrTommorow.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResArrTommorow.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResArrTommorow.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResArrTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResArrTommorow.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResArrTommorow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugResArrTommorow.Location = New System.Drawing.Point(0, 0)
        Me.ugResArrTommorow.Name = "ugResArrTommorow"
        Me.ugResArrTommorow.Size = New System.Drawing.Size(200, 100)
        Me.ugResArrTommorow.TabIndex = 1
        '
        'FraDepToday
        '
        Me.FraDepToday.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraDepToday.Controls.Add(Me.UltraExpandableGroupBoxPanel6)
        Me.FraDepToday.ExpandedSize = New System.Drawing.Size(473, 197)
        Me.FraDepToday.Location = New System.Drawing.Point(6, 231)
        Me.FraDepToday.Name = "FraDepToday"
        Me.FraDepToday.Size = New System.Drawing.Size(473, 197)
        Me.FraDepToday.TabIndex = 1
        Me.FraDepToday.Text = "Departures Today"
        Me.FraDepToday.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel6
        '
        Me.UltraExpandableGroupBoxPanel6.Controls.Add(Me.ugResDepToday)
        Me.UltraExpandableGroupBoxPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel6.Location = New System.Drawing.Point(2, 22)
        Me.UltraExpandableGroupBoxPanel6.Name = "UltraExpandableGroupBoxPanel6"
        Me.UltraExpandableGroupBoxPanel6.Size = New System.Drawing.Size(469, 173)
        Me.UltraExpandableGroupBoxPanel6.TabIndex = 0
        '
        'ugResDepToday
        '
        Appearance19.BackColor = System.Drawing.Color.White
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugResDepToday.DisplayLayout.Appearance = Appearance19
        Me.ugResDepToday.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance20.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance20.ForeColor = System.Drawing.Color.White
        Me.ugResDepToday.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance21.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugResDepToday.DisplayLayout.GroupByBox.PromptAppearance = Appearance21
        Me.ugResDepToday.DisplayLayout.InterBandSpacing = 10
        Me.ugResDepToday.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResDepToday.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResDepToday.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResDepToday.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResDepToday.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Me.ugResDepToday.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Me.ugResDepToday.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResDepToday.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResDepToday.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.ForeColor = System.Drawing.Color.Black
        Appearance23.TextHAlignAsString = "Left"
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResDepToday.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.ugResDepToday.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResDepToday.DisplayLayout.Override.RowAlternateAppearance = Appearance24
        Appearance25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResDepToday.DisplayLayout.Override.RowAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResDepToday.DisplayLayout.Override.RowSelectorAppearance = Appearance26
        Me.ugResDepToday.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance27.BackColor = System.Drawing.Color.RoyalBlue
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance27.FontData.BoldAsString = "True"
        Appearance27.ForeColor = System.Drawing.Color.White
        Me.ugResDepToday.DisplayLayout.Override.SelectedRowAppearance = Appearance27
        Me.ugResDepToday.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResDepToday.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResDepToday.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugResDepToday.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResDepToday.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResDepToday.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResDepToday.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResDepToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResDepToday.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResDepToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugResDepToday.Location = New System.Drawing.Point(0, 0)
        Me.ugResDepToday.Name = "ugResDepToday"
        Me.ugResDepToday.Size = New System.Drawing.Size(469, 173)
        Me.ugResDepToday.TabIndex = 1
        '
        'fraRArrivalsToday
        '
        Me.fraRArrivalsToday.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraRArrivalsToday.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.fraRArrivalsToday.ExpandedSize = New System.Drawing.Size(473, 205)
        Me.fraRArrivalsToday.Location = New System.Drawing.Point(6, 19)
        Me.fraRArrivalsToday.Name = "fraRArrivalsToday"
        Me.fraRArrivalsToday.Size = New System.Drawing.Size(473, 205)
        Me.fraRArrivalsToday.TabIndex = 0
        Me.fraRArrivalsToday.Text = "Arrivals Today"
        Me.fraRArrivalsToday.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ugResArrToday)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(2, 22)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(469, 181)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'ugResArrToday
        '
        Appearance28.BackColor = System.Drawing.Color.White
        Appearance28.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugResArrToday.DisplayLayout.Appearance = Appearance28
        Me.ugResArrToday.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance29.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance29.ForeColor = System.Drawing.Color.White
        Me.ugResArrToday.DisplayLayout.GroupByBox.Appearance = Appearance29
        Appearance30.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugResArrToday.DisplayLayout.GroupByBox.PromptAppearance = Appearance30
        Me.ugResArrToday.DisplayLayout.InterBandSpacing = 10
        Me.ugResArrToday.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugResArrToday.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugResArrToday.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResArrToday.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugResArrToday.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Me.ugResArrToday.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Me.ugResArrToday.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugResArrToday.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugResArrToday.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance32.ForeColor = System.Drawing.Color.Black
        Appearance32.TextHAlignAsString = "Left"
        Appearance32.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugResArrToday.DisplayLayout.Override.HeaderAppearance = Appearance32
        Me.ugResArrToday.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugResArrToday.DisplayLayout.Override.RowAlternateAppearance = Appearance33
        Appearance34.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResArrToday.DisplayLayout.Override.RowAppearance = Appearance34
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugResArrToday.DisplayLayout.Override.RowSelectorAppearance = Appearance35
        Me.ugResArrToday.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance36.BackColor = System.Drawing.Color.RoyalBlue
        Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance36.FontData.BoldAsString = "True"
        Appearance36.ForeColor = System.Drawing.Color.White
        Me.ugResArrToday.DisplayLayout.Override.SelectedRowAppearance = Appearance36
        Me.ugResArrToday.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResArrToday.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugResArrToday.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugResArrToday.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugResArrToday.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugResArrToday.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugResArrToday.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugResArrToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugResArrToday.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugResArrToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugResArrToday.Location = New System.Drawing.Point(0, 0)
        Me.ugResArrToday.Name = "ugResArrToday"
        Me.ugResArrToday.Size = New System.Drawing.Size(469, 181)
        Me.ugResArrToday.TabIndex = 0
        '
        'UltraExpandableGroupBoxPanel3
        '
        Me.UltraExpandableGroupBoxPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel3.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel3.Name = "UltraExpandableGroupBoxPanel3"
        Me.UltraExpandableGroupBoxPanel3.Size = New System.Drawing.Size(397, 162)
        Me.UltraExpandableGroupBoxPanel3.TabIndex = 0
        '
        'FraClientHandling
        '
        Me.FraClientHandling.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraClientHandling.Controls.Add(Me.FraCArrTommorow)
        Me.FraClientHandling.Controls.Add(Me.FraCDepTommorow)
        Me.FraClientHandling.Controls.Add(Me.FraCDepToday)
        Me.FraClientHandling.Controls.Add(Me.fraCArrivalsToday)
        Me.FraClientHandling.Location = New System.Drawing.Point(521, 12)
        Me.FraClientHandling.Name = "FraClientHandling"
        Me.FraClientHandling.Size = New System.Drawing.Size(485, 498)
        Me.FraClientHandling.TabIndex = 19
        Me.FraClientHandling.Text = "Client Handling"
        '
        'FraCArrTommorow
        '
        Me.FraCArrTommorow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraCArrTommorow.Controls.Add(Me.UltraExpandableGroupBoxPanel12)
        Me.FraCArrTommorow.Expanded = False
        Me.FraCArrTommorow.ExpandedSize = New System.Drawing.Size(473, 185)
        Me.FraCArrTommorow.Location = New System.Drawing.Point(6, 434)
        Me.FraCArrTommorow.Name = "FraCArrTommorow"
        Me.FraCArrTommorow.Size = New System.Drawing.Size(473, 24)
        Me.FraCArrTommorow.TabIndex = 2
        Me.FraCArrTommorow.Text = "Arrivals Tomorrow"
        Me.FraCArrTommorow.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel12
        '
        Me.UltraExpandableGroupBoxPanel12.Controls.Add(Me.ugCArrTommorow)
        Me.UltraExpandableGroupBoxPanel12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel12.Name = "UltraExpandableGroupBoxPanel12"
        Me.UltraExpandableGroupBoxPanel12.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel12.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel12.Visible = False
        '
        'ugCArrTommorow
        '
        Appearance37.BackColor = System.Drawing.Color.White
        Appearance37.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugCArrTommorow.DisplayLayout.Appearance = Appearance37
        Me.ugCArrTommorow.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance38.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance38.ForeColor = System.Drawing.Color.White
        Me.ugCArrTommorow.DisplayLayout.GroupByBox.Appearance = Appearance38
        Appearance39.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugCArrTommorow.DisplayLayout.GroupByBox.PromptAppearance = Appearance39
        Me.ugCArrTommorow.DisplayLayout.InterBandSpacing = 10
        Me.ugCArrTommorow.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugCArrTommorow.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugCArrTommorow.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCArrTommorow.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCArrTommorow.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance40.BackColor = System.Drawing.Color.Transparent
        Me.ugCArrTommorow.DisplayLayout.Override.CardAreaAppearance = Appearance40
        Me.ugCArrTommorow.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugCArrTommorow.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugCArrTommorow.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance41.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance41.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.ForeColor = System.Drawing.Color.Black
        Appearance41.TextHAlignAsString = "Left"
        Appearance41.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugCArrTommorow.DisplayLayout.Override.HeaderAppearance = Appearance41
        Me.ugCArrTommorow.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugCArrTommorow.DisplayLayout.Override.RowAlternateAppearance = Appearance42
        Appearance43.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCArrTommorow.DisplayLayout.Override.RowAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance44.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugCArrTommorow.DisplayLayout.Override.RowSelectorAppearance = Appearance44
        Me.ugCArrTommorow.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance45.BackColor = System.Drawing.Color.RoyalBlue
        Appearance45.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.ForeColor = System.Drawing.Color.White
        Me.ugCArrTommorow.DisplayLayout.Override.SelectedRowAppearance = Appearance45
        Me.ugCArrTommorow.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCArrTommorow.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCArrTommorow.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugCArrTommorow.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCArrTommorow.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugCArrTommorow.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugCArrTommorow.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugCArrTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugCArrTommorow.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugCArrTommorow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugCArrTommorow.Location = New System.Drawing.Point(0, 0)
        Me.ugCArrTommorow.Name = "ugCArrTommorow"
        Me.ugCArrTommorow.Size = New System.Drawing.Size(200, 100)
        Me.ugCArrTommorow.TabIndex = 1
        '
        'FraCDepTommorow
        '
        Me.FraCDepTommorow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraCDepTommorow.Controls.Add(Me.UltraExpandableGroupBoxPanel11)
        Me.FraCDepTommorow.Expanded = False
        Me.FraCDepTommorow.ExpandedSize = New System.Drawing.Size(473, 185)
        Me.FraCDepTommorow.Location = New System.Drawing.Point(6, 461)
        Me.FraCDepTommorow.Name = "FraCDepTommorow"
        Me.FraCDepTommorow.Size = New System.Drawing.Size(473, 24)
        Me.FraCDepTommorow.TabIndex = 3
        Me.FraCDepTommorow.Text = "Departures Tomorrow"
        Me.FraCDepTommorow.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel11
        '
        Me.UltraExpandableGroupBoxPanel11.Controls.Add(Me.ugCDepTommorow)
        Me.UltraExpandableGroupBoxPanel11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel11.Name = "UltraExpandableGroupBoxPanel11"
        Me.UltraExpandableGroupBoxPanel11.Size = New System.Drawing.Size(200, 100)
        Me.UltraExpandableGroupBoxPanel11.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel11.Visible = False
        '
        'ugCDepTommorow
        '
        Appearance46.BackColor = System.Drawing.Color.White
        Appearance46.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugCDepTommorow.DisplayLayout.Appearance = Appearance46
        Me.ugCDepTommorow.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance47.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance47.ForeColor = System.Drawing.Color.White
        Me.ugCDepTommorow.DisplayLayout.GroupByBox.Appearance = Appearance47
        Appearance48.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugCDepTommorow.DisplayLayout.GroupByBox.PromptAppearance = Appearance48
        Me.ugCDepTommorow.DisplayLayout.InterBandSpacing = 10
        Me.ugCDepTommorow.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugCDepTommorow.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugCDepTommorow.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCDepTommorow.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCDepTommorow.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance49.BackColor = System.Drawing.Color.Transparent
        Me.ugCDepTommorow.DisplayLayout.Override.CardAreaAppearance = Appearance49
        Me.ugCDepTommorow.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugCDepTommorow.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugCDepTommorow.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance50.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance50.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance50.ForeColor = System.Drawing.Color.Black
        Appearance50.TextHAlignAsString = "Left"
        Appearance50.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugCDepTommorow.DisplayLayout.Override.HeaderAppearance = Appearance50
        Me.ugCDepTommorow.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance51.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugCDepTommorow.DisplayLayout.Override.RowAlternateAppearance = Appearance51
        Appearance52.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCDepTommorow.DisplayLayout.Override.RowAppearance = Appearance52
        Appearance53.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance53.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugCDepTommorow.DisplayLayout.Override.RowSelectorAppearance = Appearance53
        Me.ugCDepTommorow.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance54.BackColor = System.Drawing.Color.RoyalBlue
        Appearance54.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance54.FontData.BoldAsString = "True"
        Appearance54.ForeColor = System.Drawing.Color.White
        Me.ugCDepTommorow.DisplayLayout.Override.SelectedRowAppearance = Appearance54
        Me.ugCDepTommorow.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCDepTommorow.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCDepTommorow.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugCDepTommorow.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCDepTommorow.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugCDepTommorow.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugCDepTommorow.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugCDepTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugCDepTommorow.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugCDepTommorow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugCDepTommorow.Location = New System.Drawing.Point(0, 0)
        Me.ugCDepTommorow.Name = "ugCDepTommorow"
        Me.ugCDepTommorow.Size = New System.Drawing.Size(200, 100)
        Me.ugCDepTommorow.TabIndex = 1
        '
        'FraCDepToday
        '
        Me.FraCDepToday.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FraCDepToday.Controls.Add(Me.UltraExpandableGroupBoxPanel23)
        Me.FraCDepToday.ExpandedSize = New System.Drawing.Size(403, 152)
        Me.FraCDepToday.Location = New System.Drawing.Point(6, 231)
        Me.FraCDepToday.Name = "FraCDepToday"
        Me.FraCDepToday.Size = New System.Drawing.Size(473, 197)
        Me.FraCDepToday.TabIndex = 1
        Me.FraCDepToday.Text = "Departures Today"
        Me.FraCDepToday.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel23
        '
        Me.UltraExpandableGroupBoxPanel23.Controls.Add(Me.ugCDepToday)
        Me.UltraExpandableGroupBoxPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel23.Location = New System.Drawing.Point(2, 22)
        Me.UltraExpandableGroupBoxPanel23.Name = "UltraExpandableGroupBoxPanel23"
        Me.UltraExpandableGroupBoxPanel23.Size = New System.Drawing.Size(469, 173)
        Me.UltraExpandableGroupBoxPanel23.TabIndex = 0
        '
        'ugCDepToday
        '
        Appearance55.BackColor = System.Drawing.Color.White
        Appearance55.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugCDepToday.DisplayLayout.Appearance = Appearance55
        Me.ugCDepToday.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance56.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance56.ForeColor = System.Drawing.Color.White
        Me.ugCDepToday.DisplayLayout.GroupByBox.Appearance = Appearance56
        Appearance57.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugCDepToday.DisplayLayout.GroupByBox.PromptAppearance = Appearance57
        Me.ugCDepToday.DisplayLayout.InterBandSpacing = 10
        Me.ugCDepToday.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugCDepToday.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugCDepToday.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCDepToday.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCDepToday.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance58.BackColor = System.Drawing.Color.Transparent
        Me.ugCDepToday.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Me.ugCDepToday.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugCDepToday.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugCDepToday.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance59.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance59.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance59.ForeColor = System.Drawing.Color.Black
        Appearance59.TextHAlignAsString = "Left"
        Appearance59.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugCDepToday.DisplayLayout.Override.HeaderAppearance = Appearance59
        Me.ugCDepToday.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance60.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugCDepToday.DisplayLayout.Override.RowAlternateAppearance = Appearance60
        Appearance61.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCDepToday.DisplayLayout.Override.RowAppearance = Appearance61
        Appearance62.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance62.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugCDepToday.DisplayLayout.Override.RowSelectorAppearance = Appearance62
        Me.ugCDepToday.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance63.BackColor = System.Drawing.Color.RoyalBlue
        Appearance63.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance63.FontData.BoldAsString = "True"
        Appearance63.ForeColor = System.Drawing.Color.White
        Me.ugCDepToday.DisplayLayout.Override.SelectedRowAppearance = Appearance63
        Me.ugCDepToday.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCDepToday.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCDepToday.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugCDepToday.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCDepToday.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugCDepToday.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugCDepToday.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugCDepToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugCDepToday.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugCDepToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugCDepToday.Location = New System.Drawing.Point(0, 0)
        Me.ugCDepToday.Name = "ugCDepToday"
        Me.ugCDepToday.Size = New System.Drawing.Size(469, 173)
        Me.ugCDepToday.TabIndex = 1
        '
        'fraCArrivalsToday
        '
        Me.fraCArrivalsToday.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraCArrivalsToday.Controls.Add(Me.UltraExpandableGroupBoxPanel24)
        Me.fraCArrivalsToday.ExpandedSize = New System.Drawing.Size(403, 152)
        Me.fraCArrivalsToday.Location = New System.Drawing.Point(6, 19)
        Me.fraCArrivalsToday.Name = "fraCArrivalsToday"
        Me.fraCArrivalsToday.Size = New System.Drawing.Size(473, 205)
        Me.fraCArrivalsToday.TabIndex = 0
        Me.fraCArrivalsToday.Text = "Arrivals Today"
        Me.fraCArrivalsToday.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel24
        '
        Me.UltraExpandableGroupBoxPanel24.Controls.Add(Me.ugCArrToday)
        Me.UltraExpandableGroupBoxPanel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel24.Location = New System.Drawing.Point(2, 22)
        Me.UltraExpandableGroupBoxPanel24.Name = "UltraExpandableGroupBoxPanel24"
        Me.UltraExpandableGroupBoxPanel24.Size = New System.Drawing.Size(469, 181)
        Me.UltraExpandableGroupBoxPanel24.TabIndex = 0
        '
        'ugCArrToday
        '
        Appearance64.BackColor = System.Drawing.Color.White
        Appearance64.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugCArrToday.DisplayLayout.Appearance = Appearance64
        Me.ugCArrToday.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance65.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance65.ForeColor = System.Drawing.Color.White
        Me.ugCArrToday.DisplayLayout.GroupByBox.Appearance = Appearance65
        Appearance66.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugCArrToday.DisplayLayout.GroupByBox.PromptAppearance = Appearance66
        Me.ugCArrToday.DisplayLayout.InterBandSpacing = 10
        Me.ugCArrToday.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugCArrToday.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugCArrToday.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCArrToday.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugCArrToday.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance67.BackColor = System.Drawing.Color.Transparent
        Me.ugCArrToday.DisplayLayout.Override.CardAreaAppearance = Appearance67
        Me.ugCArrToday.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugCArrToday.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugCArrToday.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance68.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance68.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance68.ForeColor = System.Drawing.Color.Black
        Appearance68.TextHAlignAsString = "Left"
        Appearance68.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugCArrToday.DisplayLayout.Override.HeaderAppearance = Appearance68
        Me.ugCArrToday.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance69.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugCArrToday.DisplayLayout.Override.RowAlternateAppearance = Appearance69
        Appearance70.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCArrToday.DisplayLayout.Override.RowAppearance = Appearance70
        Appearance71.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance71.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance71.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugCArrToday.DisplayLayout.Override.RowSelectorAppearance = Appearance71
        Me.ugCArrToday.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance72.BackColor = System.Drawing.Color.RoyalBlue
        Appearance72.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance72.FontData.BoldAsString = "True"
        Appearance72.ForeColor = System.Drawing.Color.White
        Me.ugCArrToday.DisplayLayout.Override.SelectedRowAppearance = Appearance72
        Me.ugCArrToday.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCArrToday.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugCArrToday.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugCArrToday.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugCArrToday.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugCArrToday.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugCArrToday.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugCArrToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugCArrToday.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugCArrToday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugCArrToday.Location = New System.Drawing.Point(0, 0)
        Me.ugCArrToday.Name = "ugCArrToday"
        Me.ugCArrToday.Size = New System.Drawing.Size(469, 181)
        Me.ugCArrToday.TabIndex = 0
        '
        'tickerGroup
        '
        Me.tickerGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tickerGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.tickerGroup.Controls.Add(Me.LblStatusvalue)
        Me.tickerGroup.Controls.Add(Me.Label1)
        Me.tickerGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tickerGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tickerGroup.Location = New System.Drawing.Point(30, 516)
        Me.tickerGroup.Name = "tickerGroup"
        Me.tickerGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tickerGroup.Size = New System.Drawing.Size(970, 38)
        Me.tickerGroup.TabIndex = 20
        Me.tickerGroup.TabStop = False
        Me.tickerGroup.Text = "Reservation Status"
        Me.tickerGroup.Visible = False
        '
        'LblStatusvalue
        '
        Me.LblStatusvalue.AutoSize = True
        Me.LblStatusvalue.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.LblStatusvalue.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStatusvalue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatusvalue.ForeColor = System.Drawing.Color.Red
        Me.LblStatusvalue.Location = New System.Drawing.Point(483, 21)
        Me.LblStatusvalue.Name = "LblStatusvalue"
        Me.LblStatusvalue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStatusvalue.Size = New System.Drawing.Size(19, 14)
        Me.LblStatusvalue.TabIndex = 6
        Me.LblStatusvalue.Text = "00"
        Me.LblStatusvalue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(271, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(206, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Reservation Status Expected Today :"
        '
        'frmAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1026, 566)
        Me.Controls.Add(Me.tickerGroup)
        Me.Controls.Add(Me.FraClientHandling)
        Me.Controls.Add(Me.FraReservation)
        Me.Controls.Add(Me.cmdOK)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alerts - Arrivals Today And Tomorrow"
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBoxPanel4.ResumeLayout(False)
        CType(Me.UltraGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel5.ResumeLayout(False)
        CType(Me.UltraGrid5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel7.ResumeLayout(False)
        CType(Me.UltraGrid7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox3.ResumeLayout(False)
        CType(Me.FraReservation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraReservation.ResumeLayout(False)
        CType(Me.FraDepTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraDepTommorow.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel10.ResumeLayout(False)
        CType(Me.ugResDepTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FraArrTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraArrTommorow.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel9.ResumeLayout(False)
        CType(Me.ugResArrTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FraDepToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraDepToday.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel6.ResumeLayout(False)
        CType(Me.ugResDepToday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraRArrivalsToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRArrivalsToday.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        CType(Me.ugResArrToday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FraClientHandling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraClientHandling.ResumeLayout(False)
        CType(Me.FraCArrTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCArrTommorow.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel12.ResumeLayout(False)
        CType(Me.ugCArrTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FraCDepTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCDepTommorow.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel11.ResumeLayout(False)
        CType(Me.ugCDepTommorow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FraCDepToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FraCDepToday.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel23.ResumeLayout(False)
        CType(Me.ugCDepToday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraCArrivalsToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCArrivalsToday.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel24.ResumeLayout(False)
        CType(Me.ugCArrToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tickerGroup.ResumeLayout(False)
        Me.tickerGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
