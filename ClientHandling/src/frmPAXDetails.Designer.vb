<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPAXDetails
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
	Public WithEvents cmbResortName As System.Windows.Forms.ComboBox
	Public WithEvents txtPAXName As System.Windows.Forms.TextBox
	Public WithEvents txtPax As System.Windows.Forms.TextBox
	Public WithEvents dtpArriDate As System.Windows.Forms.DateTimePicker
	Public WithEvents cboArrFlight As System.Windows.Forms.ComboBox
	Public WithEvents cboArrTransfer As System.Windows.Forms.ComboBox
	Public WithEvents cboArrResort As System.Windows.Forms.ComboBox
	Public WithEvents cboCountry As System.Windows.Forms.ComboBox
	Public WithEvents txtRooms As System.Windows.Forms.TextBox
	Public WithEvents cboRC As System.Windows.Forms.ComboBox
	Public WithEvents cboRT As System.Windows.Forms.ComboBox
	Public WithEvents cboMP As System.Windows.Forms.ComboBox
	Public WithEvents dtpDepaDate As System.Windows.Forms.DateTimePicker
	Public WithEvents cboDepFlight As System.Windows.Forms.ComboBox
	Public WithEvents cboDepTransfer As System.Windows.Forms.ComboBox
	Public WithEvents cboDepResort As System.Windows.Forms.ComboBox
	Public WithEvents txtAdult As System.Windows.Forms.TextBox
	Public WithEvents txtChild As System.Windows.Forms.TextBox
	Public WithEvents txtInf As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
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
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents fraPaxDetails As System.Windows.Forms.GroupBox
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPAXDetails))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraPaxDetails = New System.Windows.Forms.GroupBox
        Me.cmbResortName = New System.Windows.Forms.ComboBox
        Me.txtPAXName = New System.Windows.Forms.TextBox
        Me.txtPax = New System.Windows.Forms.TextBox
        Me.dtpArriDate = New System.Windows.Forms.DateTimePicker
        Me.cboArrFlight = New System.Windows.Forms.ComboBox
        Me.cboArrTransfer = New System.Windows.Forms.ComboBox
        Me.cboArrResort = New System.Windows.Forms.ComboBox
        Me.cboCountry = New System.Windows.Forms.ComboBox
        Me.txtRooms = New System.Windows.Forms.TextBox
        Me.cboRC = New System.Windows.Forms.ComboBox
        Me.cboRT = New System.Windows.Forms.ComboBox
        Me.cboMP = New System.Windows.Forms.ComboBox
        Me.dtpDepaDate = New System.Windows.Forms.DateTimePicker
        Me.cboDepFlight = New System.Windows.Forms.ComboBox
        Me.cboDepTransfer = New System.Windows.Forms.ComboBox
        Me.cboDepResort = New System.Windows.Forms.ComboBox
        Me.txtAdult = New System.Windows.Forms.TextBox
        Me.txtChild = New System.Windows.Forms.TextBox
        Me.txtInf = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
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
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraPaxDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPaxDetails
        '
        Me.fraPaxDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraPaxDetails.Controls.Add(Me.cmbResortName)
        Me.fraPaxDetails.Controls.Add(Me.txtPAXName)
        Me.fraPaxDetails.Controls.Add(Me.txtPax)
        Me.fraPaxDetails.Controls.Add(Me.dtpArriDate)
        Me.fraPaxDetails.Controls.Add(Me.cboArrFlight)
        Me.fraPaxDetails.Controls.Add(Me.cboArrTransfer)
        Me.fraPaxDetails.Controls.Add(Me.cboArrResort)
        Me.fraPaxDetails.Controls.Add(Me.cboCountry)
        Me.fraPaxDetails.Controls.Add(Me.txtRooms)
        Me.fraPaxDetails.Controls.Add(Me.cboRC)
        Me.fraPaxDetails.Controls.Add(Me.cboRT)
        Me.fraPaxDetails.Controls.Add(Me.cboMP)
        Me.fraPaxDetails.Controls.Add(Me.dtpDepaDate)
        Me.fraPaxDetails.Controls.Add(Me.cboDepFlight)
        Me.fraPaxDetails.Controls.Add(Me.cboDepTransfer)
        Me.fraPaxDetails.Controls.Add(Me.cboDepResort)
        Me.fraPaxDetails.Controls.Add(Me.txtAdult)
        Me.fraPaxDetails.Controls.Add(Me.txtChild)
        Me.fraPaxDetails.Controls.Add(Me.txtInf)
        Me.fraPaxDetails.Controls.Add(Me.Label1)
        Me.fraPaxDetails.Controls.Add(Me.Label2)
        Me.fraPaxDetails.Controls.Add(Me.Label3)
        Me.fraPaxDetails.Controls.Add(Me.Label4)
        Me.fraPaxDetails.Controls.Add(Me.Label5)
        Me.fraPaxDetails.Controls.Add(Me.Label6)
        Me.fraPaxDetails.Controls.Add(Me.Label7)
        Me.fraPaxDetails.Controls.Add(Me.Label8)
        Me.fraPaxDetails.Controls.Add(Me.Label9)
        Me.fraPaxDetails.Controls.Add(Me.Label10)
        Me.fraPaxDetails.Controls.Add(Me.Label11)
        Me.fraPaxDetails.Controls.Add(Me.Label12)
        Me.fraPaxDetails.Controls.Add(Me.Label13)
        Me.fraPaxDetails.Controls.Add(Me.Label14)
        Me.fraPaxDetails.Controls.Add(Me.Label15)
        Me.fraPaxDetails.Controls.Add(Me.Label16)
        Me.fraPaxDetails.Controls.Add(Me.Label17)
        Me.fraPaxDetails.Controls.Add(Me.Label18)
        Me.fraPaxDetails.Controls.Add(Me.Label19)
        Me.fraPaxDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPaxDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPaxDetails.Location = New System.Drawing.Point(6, 5)
        Me.fraPaxDetails.Name = "fraPaxDetails"
        Me.fraPaxDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPaxDetails.Size = New System.Drawing.Size(620, 295)
        Me.fraPaxDetails.TabIndex = 0
        Me.fraPaxDetails.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(100, 14)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Resort Name :"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(100, 14)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Pax Name :"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(100, 14)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "No Of Pax :"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(100, 14)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Arrival Date :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(100, 14)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Arrival Flight :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(100, 14)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Arrival Transfer :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(100, 14)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Arrival Resort :"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(100, 14)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Nationality :"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(10, 238)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(100, 14)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "No Of Rooms :"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(320, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(100, 14)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Room Category :"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(320, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(100, 14)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "Room Type :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(320, 76)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(100, 14)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Meal Plan :"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(320, 103)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(100, 14)
        Me.Label13.TabIndex = 112
        Me.Label13.Text = "Departure Date :"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(320, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(100, 14)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "Departure Flight :"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(320, 157)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(100, 14)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "Departure Transfer :"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(320, 184)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(100, 14)
        Me.Label16.TabIndex = 115
        Me.Label16.Text = "Departure Resort :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(320, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(100, 14)
        Me.Label17.TabIndex = 116
        Me.Label17.Text = "Adults :"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(320, 238)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(100, 14)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = "Child :"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(320, 265)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(100, 14)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = "Infants :"
        '
        'cmbResortName
        '
        Me.cmbResortName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResortName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResortName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResortName.Location = New System.Drawing.Point(112, 19)
        Me.cmbResortName.Name = "cmbResortName"
        Me.cmbResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResortName.Size = New System.Drawing.Size(190, 22)
        Me.cmbResortName.TabIndex = 1
        '
        'txtPAXName
        '
        Me.txtPAXName.AcceptsReturn = True
        Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPAXName.Location = New System.Drawing.Point(112, 46)
        Me.txtPAXName.MaxLength = 100
        Me.txtPAXName.Name = "txtPAXName"
        Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPAXName.Size = New System.Drawing.Size(190, 20)
        Me.txtPAXName.TabIndex = 2
        '
        'txtPax
        '
        Me.txtPax.AcceptsReturn = True
        Me.txtPax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPax.Location = New System.Drawing.Point(112, 73)
        Me.txtPax.MaxLength = 4
        Me.txtPax.Name = "txtPax"
        Me.txtPax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPax.Size = New System.Drawing.Size(60, 20)
        Me.txtPax.TabIndex = 3
        '
        'dtpArriDate
        '
        Me.dtpArriDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpArriDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpArriDate.Location = New System.Drawing.Point(112, 100)
        Me.dtpArriDate.Name = "dtpArriDate"
        Me.dtpArriDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpArriDate.TabIndex = 4
        '
        'cboArrFlight
        '
        Me.cboArrFlight.BackColor = System.Drawing.SystemColors.Window
        Me.cboArrFlight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArrFlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboArrFlight.Location = New System.Drawing.Point(112, 127)
        Me.cboArrFlight.Name = "cboArrFlight"
        Me.cboArrFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArrFlight.Size = New System.Drawing.Size(190, 22)
        Me.cboArrFlight.TabIndex = 5
        '
        'cboArrTransfer
        '
        Me.cboArrTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.cboArrTransfer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArrTransfer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboArrTransfer.Location = New System.Drawing.Point(112, 154)
        Me.cboArrTransfer.Name = "cboArrTransfer"
        Me.cboArrTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArrTransfer.Size = New System.Drawing.Size(190, 22)
        Me.cboArrTransfer.TabIndex = 6
        '
        'cboArrResort
        '
        Me.cboArrResort.BackColor = System.Drawing.SystemColors.Window
        Me.cboArrResort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArrResort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArrResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArrResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboArrResort.Location = New System.Drawing.Point(112, 181)
        Me.cboArrResort.Name = "cboArrResort"
        Me.cboArrResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArrResort.Size = New System.Drawing.Size(190, 22)
        Me.cboArrResort.TabIndex = 7
        '
        'cboCountry
        '
        Me.cboCountry.BackColor = System.Drawing.SystemColors.Window
        Me.cboCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCountry.Location = New System.Drawing.Point(112, 208)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCountry.Size = New System.Drawing.Size(190, 22)
        Me.cboCountry.TabIndex = 8
        '
        'txtRooms
        '
        Me.txtRooms.AcceptsReturn = True
        Me.txtRooms.BackColor = System.Drawing.SystemColors.Window
        Me.txtRooms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRooms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRooms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRooms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRooms.Location = New System.Drawing.Point(112, 235)
        Me.txtRooms.MaxLength = 4
        Me.txtRooms.Name = "txtRooms"
        Me.txtRooms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRooms.Size = New System.Drawing.Size(60, 20)
        Me.txtRooms.TabIndex = 9
        '
        'cboRC
        '
        Me.cboRC.BackColor = System.Drawing.SystemColors.Window
        Me.cboRC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRC.Location = New System.Drawing.Point(422, 19)
        Me.cboRC.Name = "cboRC"
        Me.cboRC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRC.Size = New System.Drawing.Size(190, 22)
        Me.cboRC.TabIndex = 10
        '
        'cboRT
        '
        Me.cboRT.BackColor = System.Drawing.SystemColors.Window
        Me.cboRT.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRT.Location = New System.Drawing.Point(422, 46)
        Me.cboRT.Name = "cboRT"
        Me.cboRT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRT.Size = New System.Drawing.Size(190, 22)
        Me.cboRT.TabIndex = 11
        '
        'cboMP
        '
        Me.cboMP.BackColor = System.Drawing.SystemColors.Window
        Me.cboMP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMP.Location = New System.Drawing.Point(422, 73)
        Me.cboMP.Name = "cboMP"
        Me.cboMP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMP.Size = New System.Drawing.Size(190, 22)
        Me.cboMP.TabIndex = 12
        '
        'dtpDepaDate
        '
        Me.dtpDepaDate.CustomFormat = "dd/MM/yyyy"
        Me.dtpDepaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDepaDate.Location = New System.Drawing.Point(422, 100)
        Me.dtpDepaDate.Name = "dtpDepaDate"
        Me.dtpDepaDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpDepaDate.TabIndex = 13
        '
        'cboDepFlight
        '
        Me.cboDepFlight.BackColor = System.Drawing.SystemColors.Window
        Me.cboDepFlight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepFlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepFlight.Location = New System.Drawing.Point(422, 127)
        Me.cboDepFlight.Name = "cboDepFlight"
        Me.cboDepFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepFlight.Size = New System.Drawing.Size(190, 22)
        Me.cboDepFlight.TabIndex = 14
        '
        'cboDepTransfer
        '
        Me.cboDepTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.cboDepTransfer.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepTransfer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepTransfer.Location = New System.Drawing.Point(422, 154)
        Me.cboDepTransfer.Name = "cboDepTransfer"
        Me.cboDepTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepTransfer.Size = New System.Drawing.Size(190, 22)
        Me.cboDepTransfer.TabIndex = 15
        '
        'cboDepResort
        '
        Me.cboDepResort.BackColor = System.Drawing.SystemColors.Window
        Me.cboDepResort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepResort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepResort.Location = New System.Drawing.Point(422, 181)
        Me.cboDepResort.Name = "cboDepResort"
        Me.cboDepResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepResort.Size = New System.Drawing.Size(190, 22)
        Me.cboDepResort.TabIndex = 16
        '
        'txtAdult
        '
        Me.txtAdult.AcceptsReturn = True
        Me.txtAdult.BackColor = System.Drawing.SystemColors.Window
        Me.txtAdult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdult.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdult.Location = New System.Drawing.Point(422, 208)
        Me.txtAdult.MaxLength = 4
        Me.txtAdult.Name = "txtAdult"
        Me.txtAdult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdult.Size = New System.Drawing.Size(60, 20)
        Me.txtAdult.TabIndex = 17
        '
        'txtChild
        '
        Me.txtChild.AcceptsReturn = True
        Me.txtChild.BackColor = System.Drawing.SystemColors.Window
        Me.txtChild.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChild.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtChild.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChild.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtChild.Location = New System.Drawing.Point(422, 235)
        Me.txtChild.MaxLength = 4
        Me.txtChild.Name = "txtChild"
        Me.txtChild.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtChild.Size = New System.Drawing.Size(60, 20)
        Me.txtChild.TabIndex = 18
        '
        'txtInf
        '
        Me.txtInf.AcceptsReturn = True
        Me.txtInf.BackColor = System.Drawing.SystemColors.Window
        Me.txtInf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInf.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInf.Location = New System.Drawing.Point(422, 262)
        Me.txtInf.MaxLength = 4
        Me.txtInf.Name = "txtInf"
        Me.txtInf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInf.Size = New System.Drawing.Size(60, 20)
        Me.txtInf.TabIndex = 19
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = My.Resources.Resources.close
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(532, 306)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(94, 44)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "        &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources.ok
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(427, 306)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(99, 44)
        Me.cmdOK.TabIndex = 20
        Me.cmdOK.Text = "     &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmPAXDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(632, 354)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraPaxDetails)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPAXDetails"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pax Details"
        Me.fraPaxDetails.ResumeLayout(False)
        Me.fraPaxDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
