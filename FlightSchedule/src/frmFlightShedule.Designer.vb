<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlightShedule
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
    Public WithEvents _lvwDates_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvwDates As System.Windows.Forms.ListView
    Public WithEvents cboDeptDay As System.Windows.Forms.ComboBox
    Public WithEvents chkDate As System.Windows.Forms.CheckBox
    Public WithEvents txtRmark As System.Windows.Forms.TextBox
    Public WithEvents cboArrDay As System.Windows.Forms.ComboBox
    Public WithEvents txtArrFlt As System.Windows.Forms.TextBox
    Public WithEvents txtFrom As System.Windows.Forms.TextBox
    Public WithEvents txtDeptFlt As System.Windows.Forms.TextBox
    Public WithEvents txtTo As System.Windows.Forms.TextBox
    Public WithEvents txtActype As System.Windows.Forms.TextBox
    Public WithEvents txtRoute As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents fra1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlightShedule))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpValidTo = New System.Windows.Forms.DateTimePicker
        Me.dtpValidFrom = New System.Windows.Forms.DateTimePicker
        Me.dtArrTime = New System.Windows.Forms.DateTimePicker
        Me.dtDeptTime = New System.Windows.Forms.DateTimePicker
        Me.cboDeptDay = New System.Windows.Forms.ComboBox
        Me.txtRmark = New System.Windows.Forms.TextBox
        Me.cboArrDay = New System.Windows.Forms.ComboBox
        Me.txtArrFlt = New System.Windows.Forms.TextBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.txtDeptFlt = New System.Windows.Forms.TextBox
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.txtActype = New System.Windows.Forms.TextBox
        Me.txtRoute = New System.Windows.Forms.TextBox
        Me.lvwDates = New System.Windows.Forms.ListView
        Me._lvwDates_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me.fra1 = New System.Windows.Forms.GroupBox
        Me.chkDate = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CmdClose = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.fra1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpValidTo
        '
        Me.dtpValidTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpValidTo.Location = New System.Drawing.Point(307, 122)
        Me.dtpValidTo.Name = "dtpValidTo"
        Me.dtpValidTo.ShowCheckBox = True
        Me.dtpValidTo.Size = New System.Drawing.Size(131, 20)
        Me.dtpValidTo.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.dtpValidTo, "Valid Till")
        Me.dtpValidTo.Value = New Date(2001, 3, 16, 0, 0, 0, 0)
        '
        'dtpValidFrom
        '
        Me.dtpValidFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpValidFrom.Location = New System.Drawing.Point(85, 123)
        Me.dtpValidFrom.Name = "dtpValidFrom"
        Me.dtpValidFrom.ShowCheckBox = True
        Me.dtpValidFrom.Size = New System.Drawing.Size(131, 20)
        Me.dtpValidFrom.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.dtpValidFrom, "Valid from")
        Me.dtpValidFrom.Value = New Date(2001, 3, 16, 0, 0, 0, 0)
        '
        'dtArrTime
        '
        Me.dtArrTime.CustomFormat = "hh:mm:ss"
        Me.dtArrTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtArrTime.Location = New System.Drawing.Point(85, 70)
        Me.dtArrTime.Name = "dtArrTime"
        Me.dtArrTime.ShowCheckBox = True
        Me.dtArrTime.ShowUpDown = True
        Me.dtArrTime.Size = New System.Drawing.Size(131, 20)
        Me.dtArrTime.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.dtArrTime, "Flight arrival time")
        Me.dtArrTime.Value = New Date(2007, 6, 13, 0, 0, 0, 0)
        '
        'dtDeptTime
        '
        Me.dtDeptTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtDeptTime.Location = New System.Drawing.Point(308, 71)
        Me.dtDeptTime.Name = "dtDeptTime"
        Me.dtDeptTime.ShowCheckBox = True
        Me.dtDeptTime.ShowUpDown = True
        Me.dtDeptTime.Size = New System.Drawing.Size(130, 20)
        Me.dtDeptTime.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.dtDeptTime, "Flight departure time")
        Me.dtDeptTime.Value = New Date(2007, 6, 12, 0, 0, 0, 0)
        '
        'cboDeptDay
        '
        Me.cboDeptDay.BackColor = System.Drawing.Color.White
        Me.cboDeptDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDeptDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeptDay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeptDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDeptDay.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "  "})
        Me.cboDeptDay.Location = New System.Drawing.Point(308, 15)
        Me.cboDeptDay.Name = "cboDeptDay"
        Me.cboDeptDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDeptDay.Size = New System.Drawing.Size(130, 22)
        Me.cboDeptDay.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cboDeptDay, "Flight departure day")
        '
        'txtRmark
        '
        Me.txtRmark.AcceptsReturn = True
        Me.txtRmark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRmark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRmark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRmark.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRmark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRmark.Location = New System.Drawing.Point(86, 177)
        Me.txtRmark.MaxLength = 250
        Me.txtRmark.Multiline = True
        Me.txtRmark.Name = "txtRmark"
        Me.txtRmark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRmark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRmark.Size = New System.Drawing.Size(352, 34)
        Me.txtRmark.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.txtRmark, "Remarks")
        '
        'cboArrDay
        '
        Me.cboArrDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboArrDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArrDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrDay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrDay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboArrDay.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "  "})
        Me.cboArrDay.Location = New System.Drawing.Point(86, 15)
        Me.cboArrDay.Name = "cboArrDay"
        Me.cboArrDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArrDay.Size = New System.Drawing.Size(130, 22)
        Me.cboArrDay.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboArrDay, "Flight arrival day")
        '
        'txtArrFlt
        '
        Me.txtArrFlt.AcceptsReturn = True
        Me.txtArrFlt.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrFlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrFlt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrFlt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrFlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrFlt.Location = New System.Drawing.Point(86, 43)
        Me.txtArrFlt.MaxLength = 50
        Me.txtArrFlt.Name = "txtArrFlt"
        Me.txtArrFlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrFlt.Size = New System.Drawing.Size(130, 20)
        Me.txtArrFlt.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtArrFlt, "Arrival flight number")
        '
        'txtFrom
        '
        Me.txtFrom.AcceptsReturn = True
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom.Location = New System.Drawing.Point(86, 96)
        Me.txtFrom.MaxLength = 50
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom.Size = New System.Drawing.Size(130, 20)
        Me.txtFrom.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtFrom, "Arrival from")
        '
        'txtDeptFlt
        '
        Me.txtDeptFlt.AcceptsReturn = True
        Me.txtDeptFlt.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeptFlt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeptFlt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeptFlt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeptFlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeptFlt.Location = New System.Drawing.Point(308, 44)
        Me.txtDeptFlt.MaxLength = 50
        Me.txtDeptFlt.Name = "txtDeptFlt"
        Me.txtDeptFlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeptFlt.Size = New System.Drawing.Size(130, 20)
        Me.txtDeptFlt.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtDeptFlt, "Departure flight number")
        '
        'txtTo
        '
        Me.txtTo.AcceptsReturn = True
        Me.txtTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo.Location = New System.Drawing.Point(307, 96)
        Me.txtTo.MaxLength = 50
        Me.txtTo.Name = "txtTo"
        Me.txtTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo.Size = New System.Drawing.Size(131, 20)
        Me.txtTo.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtTo, "Departure to")
        '
        'txtActype
        '
        Me.txtActype.AcceptsReturn = True
        Me.txtActype.BackColor = System.Drawing.SystemColors.Window
        Me.txtActype.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActype.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtActype.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActype.Location = New System.Drawing.Point(86, 150)
        Me.txtActype.MaxLength = 50
        Me.txtActype.Name = "txtActype"
        Me.txtActype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActype.Size = New System.Drawing.Size(130, 20)
        Me.txtActype.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtActype, "Aircraft type")
        '
        'txtRoute
        '
        Me.txtRoute.AcceptsReturn = True
        Me.txtRoute.BackColor = System.Drawing.SystemColors.Window
        Me.txtRoute.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoute.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRoute.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoute.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRoute.Location = New System.Drawing.Point(308, 150)
        Me.txtRoute.MaxLength = 50
        Me.txtRoute.Name = "txtRoute"
        Me.txtRoute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRoute.Size = New System.Drawing.Size(130, 20)
        Me.txtRoute.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtRoute, "Route")
        '
        'lvwDates
        '
        Me.lvwDates.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvwDates.BackColor = System.Drawing.SystemColors.Window
        Me.lvwDates.CheckBoxes = True
        Me.lvwDates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwDates_ColumnHeader_1})
        Me.lvwDates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwDates.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvwDates.FullRowSelect = True
        Me.lvwDates.HotTracking = True
        Me.lvwDates.HoverSelection = True
        Me.lvwDates.LabelEdit = True
        Me.lvwDates.LabelWrap = False
        Me.lvwDates.Location = New System.Drawing.Point(468, 9)
        Me.lvwDates.Name = "lvwDates"
        Me.lvwDates.Size = New System.Drawing.Size(112, 244)
        Me.lvwDates.TabIndex = 14
        Me.lvwDates.UseCompatibleStateImageBehavior = False
        Me.lvwDates.View = System.Windows.Forms.View.Details
        Me.lvwDates.Visible = False
        '
        '_lvwDates_ColumnHeader_1
        '
        Me._lvwDates_ColumnHeader_1.Text = "Flight Dates"
        Me._lvwDates_ColumnHeader_1.Width = 186
        '
        'fra1
        '
        Me.fra1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fra1.Controls.Add(Me.dtpValidTo)
        Me.fra1.Controls.Add(Me.dtpValidFrom)
        Me.fra1.Controls.Add(Me.dtArrTime)
        Me.fra1.Controls.Add(Me.dtDeptTime)
        Me.fra1.Controls.Add(Me.cboDeptDay)
        Me.fra1.Controls.Add(Me.chkDate)
        Me.fra1.Controls.Add(Me.txtRmark)
        Me.fra1.Controls.Add(Me.cboArrDay)
        Me.fra1.Controls.Add(Me.txtArrFlt)
        Me.fra1.Controls.Add(Me.txtFrom)
        Me.fra1.Controls.Add(Me.txtDeptFlt)
        Me.fra1.Controls.Add(Me.txtTo)
        Me.fra1.Controls.Add(Me.txtActype)
        Me.fra1.Controls.Add(Me.txtRoute)
        Me.fra1.Controls.Add(Me.Label2)
        Me.fra1.Controls.Add(Me.Label13)
        Me.fra1.Controls.Add(Me.Label1)
        Me.fra1.Controls.Add(Me.Label3)
        Me.fra1.Controls.Add(Me.Label4)
        Me.fra1.Controls.Add(Me.Label5)
        Me.fra1.Controls.Add(Me.Label6)
        Me.fra1.Controls.Add(Me.Label7)
        Me.fra1.Controls.Add(Me.Label8)
        Me.fra1.Controls.Add(Me.Label9)
        Me.fra1.Controls.Add(Me.Label10)
        Me.fra1.Controls.Add(Me.Label11)
        Me.fra1.Controls.Add(Me.Label12)
        Me.fra1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fra1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra1.Location = New System.Drawing.Point(5, 6)
        Me.fra1.Name = "fra1"
        Me.fra1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra1.Size = New System.Drawing.Size(451, 244)
        Me.fra1.TabIndex = 0
        Me.fra1.TabStop = False
        '
        'chkDate
        '
        Me.chkDate.BackColor = System.Drawing.Color.Transparent
        Me.chkDate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDate.Location = New System.Drawing.Point(13, 216)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDate.Size = New System.Drawing.Size(238, 22)
        Me.chkDate.TabIndex = 26
        Me.chkDate.Text = "Date Details For Fortnightly / Monthly Flight&s"
        Me.chkDate.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(223, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(83, 14)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Depart&ure Day :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(13, 186)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(55, 14)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Remar&ks :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Arrival Day :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 14)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Arrival &Flight :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Arrival &Time :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(72, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Arriva&l From :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(13, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "&Valid From :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(223, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(86, 14)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Departure T&ime :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(223, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(89, 14)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "De&parture Flight :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(223, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(76, 14)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Depa&rture To :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(223, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(52, 14)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Vali&d Till :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(13, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(77, 14)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Aircraft T&ype :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(223, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 14)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Rout&e :"
        '
        'CmdClose
        '
        Me.CmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClose.Image = My.Resources.Resources.close
        Me.CmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdClose.Location = New System.Drawing.Point(356, 256)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(100, 40)
        Me.CmdClose.TabIndex = 28
        Me.CmdClose.Text = "        &Cancel"
        Me.CmdClose.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = My.Resources.Resources.ok
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(253, 256)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 40)
        Me.cmdOk.TabIndex = 27
        Me.cmdOk.Text = "&OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'frmFlightShedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(461, 304)
        Me.Controls.Add(Me.fra1)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lvwDates)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmFlightShedule"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Flight Schedule"
        Me.fra1.ResumeLayout(False)
        Me.fra1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents dtDeptTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtArrTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpValidTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpValidFrom As System.Windows.Forms.DateTimePicker
#End Region
End Class
