<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmView

    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmView))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtResortstatus = New System.Windows.Forms.TextBox()
        Me.txtreservationno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBookdate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDayuse = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOff = New System.Windows.Forms.TextBox()
        Me.txtAgent = New System.Windows.Forms.TextBox()
        Me.txtResort = New System.Windows.Forms.TextBox()
        Me.txtTO = New System.Windows.Forms.TextBox()
        Me.txtPax = New System.Windows.Forms.TextBox()
        Me.txtBednights = New System.Windows.Forms.TextBox()
        Me.txtNationality = New System.Windows.Forms.TextBox()
        Me.txtVoucherno = New System.Windows.Forms.TextBox()
        Me.txtoperatorstatus = New System.Windows.Forms.TextBox()
        Me.txtSunstatus = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblArr = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDep = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblAArr = New System.Windows.Forms.Label()
        Me.lblDArr = New System.Windows.Forms.Label()
        Me.txtArrDate = New System.Windows.Forms.TextBox()
        Me.txtDepDate = New System.Windows.Forms.TextBox()
        Me.txtArrFlight = New System.Windows.Forms.TextBox()
        Me.txtDepFlight = New System.Windows.Forms.TextBox()
        Me.txtArrTransfer = New System.Windows.Forms.TextBox()
        Me.txtDepTransfer = New System.Windows.Forms.TextBox()
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.txtHistory = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTORef = New System.Windows.Forms.TextBox()
        Me.txtTORemarks = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.txtPayment = New System.Windows.Forms.TextBox()
        Me.txtSpecialreq = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ugmfgAccDetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.cmdEmail = New System.Windows.Forms.Button()
        Me.cmdHistory = New System.Windows.Forms.Button()
        Me.cmdPriview = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ugmsfSup = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ugmsfFac = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAirportRemarks = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAccRemarks = New System.Windows.Forms.TextBox()
        Me.btnViewHistory = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.ugmfgAccDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugmsfSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugmsfFac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtResortstatus)
        Me.GroupBox1.Controls.Add(Me.txtreservationno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtBookdate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtDayuse)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtOff)
        Me.GroupBox1.Controls.Add(Me.txtAgent)
        Me.GroupBox1.Controls.Add(Me.txtResort)
        Me.GroupBox1.Controls.Add(Me.txtTO)
        Me.GroupBox1.Controls.Add(Me.txtPax)
        Me.GroupBox1.Controls.Add(Me.txtBednights)
        Me.GroupBox1.Controls.Add(Me.txtNationality)
        Me.GroupBox1.Controls.Add(Me.txtVoucherno)
        Me.GroupBox1.Controls.Add(Me.txtoperatorstatus)
        Me.GroupBox1.Controls.Add(Me.txtSunstatus)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(948, 164)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reservation Details"
        '
        'txtResortstatus
        '
        Me.txtResortstatus.AcceptsReturn = True
        Me.txtResortstatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtResortstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResortstatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResortstatus.Enabled = False
        Me.txtResortstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResortstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResortstatus.Location = New System.Drawing.Point(543, 19)
        Me.txtResortstatus.MaxLength = 0
        Me.txtResortstatus.Name = "txtResortstatus"
        Me.txtResortstatus.ReadOnly = True
        Me.txtResortstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResortstatus.Size = New System.Drawing.Size(170, 20)
        Me.txtResortstatus.TabIndex = 0
        Me.txtResortstatus.Text = " "
        '
        'txtreservationno
        '
        Me.txtreservationno.AcceptsReturn = True
        Me.txtreservationno.BackColor = System.Drawing.SystemColors.Window
        Me.txtreservationno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtreservationno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtreservationno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreservationno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtreservationno.Location = New System.Drawing.Point(114, 19)
        Me.txtreservationno.MaxLength = 0
        Me.txtreservationno.Name = "txtreservationno"
        Me.txtreservationno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtreservationno.Size = New System.Drawing.Size(291, 20)
        Me.txtreservationno.TabIndex = 1
        Me.txtreservationno.Text = " "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Reservation No :"
        '
        'txtBookdate
        '
        Me.txtBookdate.AcceptsReturn = True
        Me.txtBookdate.BackColor = System.Drawing.SystemColors.Window
        Me.txtBookdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookdate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBookdate.Enabled = False
        Me.txtBookdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBookdate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBookdate.Location = New System.Drawing.Point(803, 100)
        Me.txtBookdate.MaxLength = 0
        Me.txtBookdate.Name = "txtBookdate"
        Me.txtBookdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBookdate.Size = New System.Drawing.Size(127, 20)
        Me.txtBookdate.TabIndex = 0
        Me.txtBookdate.Text = " "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Resort Agent :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(45, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Resort :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Tour Operator :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(461, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(62, 14)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Nationality :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(461, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(79, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Resort Status :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(461, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(44, 14)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Status :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(461, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(64, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "T/O Status :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(731, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(71, 14)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Voucher No :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(731, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(65, 14)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Bed Nights :"
        '
        'txtDayuse
        '
        Me.txtDayuse.AcceptsReturn = True
        Me.txtDayuse.BackColor = System.Drawing.SystemColors.Window
        Me.txtDayuse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDayuse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDayuse.Enabled = False
        Me.txtDayuse.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDayuse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDayuse.Location = New System.Drawing.Point(543, 128)
        Me.txtDayuse.MaxLength = 0
        Me.txtDayuse.Name = "txtDayuse"
        Me.txtDayuse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDayuse.Size = New System.Drawing.Size(387, 20)
        Me.txtDayuse.TabIndex = 0
        Me.txtDayuse.Text = " "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(731, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(76, 14)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Booking Date :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(731, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(68, 14)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Free Nights :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Pax Name :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(461, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(54, 14)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Day Use :"
        '
        'txtOff
        '
        Me.txtOff.AcceptsReturn = True
        Me.txtOff.BackColor = System.Drawing.SystemColors.Window
        Me.txtOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOff.Enabled = False
        Me.txtOff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOff.Location = New System.Drawing.Point(803, 73)
        Me.txtOff.MaxLength = 0
        Me.txtOff.Name = "txtOff"
        Me.txtOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOff.Size = New System.Drawing.Size(127, 20)
        Me.txtOff.TabIndex = 0
        '
        'txtAgent
        '
        Me.txtAgent.AcceptsReturn = True
        Me.txtAgent.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgent.Enabled = False
        Me.txtAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgent.Location = New System.Drawing.Point(114, 46)
        Me.txtAgent.MaxLength = 0
        Me.txtAgent.Name = "txtAgent"
        Me.txtAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgent.Size = New System.Drawing.Size(291, 20)
        Me.txtAgent.TabIndex = 0
        '
        'txtResort
        '
        Me.txtResort.AcceptsReturn = True
        Me.txtResort.BackColor = System.Drawing.SystemColors.Window
        Me.txtResort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResort.Enabled = False
        Me.txtResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResort.Location = New System.Drawing.Point(114, 73)
        Me.txtResort.MaxLength = 0
        Me.txtResort.Name = "txtResort"
        Me.txtResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResort.Size = New System.Drawing.Size(291, 20)
        Me.txtResort.TabIndex = 0
        '
        'txtTO
        '
        Me.txtTO.AcceptsReturn = True
        Me.txtTO.BackColor = System.Drawing.SystemColors.Window
        Me.txtTO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTO.Enabled = False
        Me.txtTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTO.Location = New System.Drawing.Point(114, 100)
        Me.txtTO.MaxLength = 0
        Me.txtTO.Name = "txtTO"
        Me.txtTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTO.Size = New System.Drawing.Size(291, 20)
        Me.txtTO.TabIndex = 0
        '
        'txtPax
        '
        Me.txtPax.AcceptsReturn = True
        Me.txtPax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPax.Enabled = False
        Me.txtPax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPax.Location = New System.Drawing.Point(114, 127)
        Me.txtPax.MaxLength = 0
        Me.txtPax.Name = "txtPax"
        Me.txtPax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPax.Size = New System.Drawing.Size(291, 20)
        Me.txtPax.TabIndex = 0
        '
        'txtBednights
        '
        Me.txtBednights.AcceptsReturn = True
        Me.txtBednights.BackColor = System.Drawing.SystemColors.Window
        Me.txtBednights.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBednights.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBednights.Enabled = False
        Me.txtBednights.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBednights.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBednights.Location = New System.Drawing.Point(803, 46)
        Me.txtBednights.MaxLength = 0
        Me.txtBednights.Name = "txtBednights"
        Me.txtBednights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBednights.Size = New System.Drawing.Size(127, 20)
        Me.txtBednights.TabIndex = 0
        Me.txtBednights.Text = " "
        '
        'txtNationality
        '
        Me.txtNationality.AcceptsReturn = True
        Me.txtNationality.BackColor = System.Drawing.SystemColors.Window
        Me.txtNationality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNationality.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNationality.Enabled = False
        Me.txtNationality.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNationality.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNationality.Location = New System.Drawing.Point(543, 101)
        Me.txtNationality.MaxLength = 0
        Me.txtNationality.Name = "txtNationality"
        Me.txtNationality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNationality.Size = New System.Drawing.Size(170, 20)
        Me.txtNationality.TabIndex = 0
        Me.txtNationality.Text = " "
        '
        'txtVoucherno
        '
        Me.txtVoucherno.AcceptsReturn = True
        Me.txtVoucherno.BackColor = System.Drawing.SystemColors.Window
        Me.txtVoucherno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoucherno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVoucherno.Enabled = False
        Me.txtVoucherno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVoucherno.Location = New System.Drawing.Point(803, 19)
        Me.txtVoucherno.MaxLength = 0
        Me.txtVoucherno.Name = "txtVoucherno"
        Me.txtVoucherno.ReadOnly = True
        Me.txtVoucherno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVoucherno.Size = New System.Drawing.Size(127, 20)
        Me.txtVoucherno.TabIndex = 0
        Me.txtVoucherno.Text = " "
        '
        'txtoperatorstatus
        '
        Me.txtoperatorstatus.AcceptsReturn = True
        Me.txtoperatorstatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtoperatorstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtoperatorstatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoperatorstatus.Enabled = False
        Me.txtoperatorstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoperatorstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoperatorstatus.Location = New System.Drawing.Point(543, 73)
        Me.txtoperatorstatus.MaxLength = 0
        Me.txtoperatorstatus.Name = "txtoperatorstatus"
        Me.txtoperatorstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoperatorstatus.Size = New System.Drawing.Size(170, 20)
        Me.txtoperatorstatus.TabIndex = 0
        Me.txtoperatorstatus.Text = " "
        '
        'txtSunstatus
        '
        Me.txtSunstatus.AcceptsReturn = True
        Me.txtSunstatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtSunstatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSunstatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSunstatus.Enabled = False
        Me.txtSunstatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSunstatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSunstatus.Location = New System.Drawing.Point(543, 46)
        Me.txtSunstatus.MaxLength = 0
        Me.txtSunstatus.Name = "txtSunstatus"
        Me.txtSunstatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSunstatus.Size = New System.Drawing.Size(170, 20)
        Me.txtSunstatus.TabIndex = 0
        Me.txtSunstatus.Text = " "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblArr)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblDep)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblAArr)
        Me.GroupBox2.Controls.Add(Me.lblDArr)
        Me.GroupBox2.Controls.Add(Me.txtArrDate)
        Me.GroupBox2.Controls.Add(Me.txtDepDate)
        Me.GroupBox2.Controls.Add(Me.txtArrFlight)
        Me.GroupBox2.Controls.Add(Me.txtDepFlight)
        Me.GroupBox2.Controls.Add(Me.txtArrTransfer)
        Me.GroupBox2.Controls.Add(Me.txtDepTransfer)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(10, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(946, 87)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transfer Details"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(54, 14)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Arr Date :"
        '
        'lblArr
        '
        Me.lblArr.AutoSize = True
        Me.lblArr.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArr.Location = New System.Drawing.Point(276, 24)
        Me.lblArr.Name = "lblArr"
        Me.lblArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblArr.Size = New System.Drawing.Size(57, 14)
        Me.lblArr.TabIndex = 0
        Me.lblArr.Text = "Arr Flight :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Dep Date :"
        '
        'lblDep
        '
        Me.lblDep.AutoSize = True
        Me.lblDep.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblDep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDep.Location = New System.Drawing.Point(276, 52)
        Me.lblDep.Name = "lblDep"
        Me.lblDep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDep.Size = New System.Drawing.Size(60, 14)
        Me.lblDep.TabIndex = 0
        Me.lblDep.Text = "Dep Flight :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(509, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(74, 14)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Arr Transfer :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(509, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(77, 14)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Dep Transfer :"
        '
        'lblAArr
        '
        Me.lblAArr.AutoSize = True
        Me.lblAArr.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblAArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAArr.Location = New System.Drawing.Point(717, 24)
        Me.lblAArr.Name = "lblAArr"
        Me.lblAArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAArr.Size = New System.Drawing.Size(55, 14)
        Me.lblAArr.TabIndex = 0
        Me.lblAArr.Text = "By Resort"
        '
        'lblDArr
        '
        Me.lblDArr.AutoSize = True
        Me.lblDArr.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblDArr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDArr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDArr.Location = New System.Drawing.Point(717, 52)
        Me.lblDArr.Name = "lblDArr"
        Me.lblDArr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDArr.Size = New System.Drawing.Size(55, 14)
        Me.lblDArr.TabIndex = 0
        Me.lblDArr.Text = "By Resort"
        '
        'txtArrDate
        '
        Me.txtArrDate.AcceptsReturn = True
        Me.txtArrDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrDate.Enabled = False
        Me.txtArrDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrDate.Location = New System.Drawing.Point(113, 22)
        Me.txtArrDate.MaxLength = 0
        Me.txtArrDate.Name = "txtArrDate"
        Me.txtArrDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrDate.Size = New System.Drawing.Size(124, 20)
        Me.txtArrDate.TabIndex = 0
        '
        'txtDepDate
        '
        Me.txtDepDate.AcceptsReturn = True
        Me.txtDepDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepDate.Enabled = False
        Me.txtDepDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepDate.Location = New System.Drawing.Point(113, 49)
        Me.txtDepDate.MaxLength = 0
        Me.txtDepDate.Name = "txtDepDate"
        Me.txtDepDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepDate.Size = New System.Drawing.Size(124, 20)
        Me.txtDepDate.TabIndex = 0
        '
        'txtArrFlight
        '
        Me.txtArrFlight.AcceptsReturn = True
        Me.txtArrFlight.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrFlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrFlight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrFlight.Enabled = False
        Me.txtArrFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrFlight.Location = New System.Drawing.Point(347, 22)
        Me.txtArrFlight.MaxLength = 0
        Me.txtArrFlight.Name = "txtArrFlight"
        Me.txtArrFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrFlight.Size = New System.Drawing.Size(121, 20)
        Me.txtArrFlight.TabIndex = 0
        '
        'txtDepFlight
        '
        Me.txtDepFlight.AcceptsReturn = True
        Me.txtDepFlight.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepFlight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepFlight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepFlight.Enabled = False
        Me.txtDepFlight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepFlight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepFlight.Location = New System.Drawing.Point(347, 48)
        Me.txtDepFlight.MaxLength = 0
        Me.txtDepFlight.Name = "txtDepFlight"
        Me.txtDepFlight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepFlight.Size = New System.Drawing.Size(121, 20)
        Me.txtDepFlight.TabIndex = 0
        '
        'txtArrTransfer
        '
        Me.txtArrTransfer.AcceptsReturn = True
        Me.txtArrTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.txtArrTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArrTransfer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArrTransfer.Enabled = False
        Me.txtArrTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArrTransfer.Location = New System.Drawing.Point(599, 22)
        Me.txtArrTransfer.MaxLength = 0
        Me.txtArrTransfer.Name = "txtArrTransfer"
        Me.txtArrTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtArrTransfer.Size = New System.Drawing.Size(100, 20)
        Me.txtArrTransfer.TabIndex = 0
        '
        'txtDepTransfer
        '
        Me.txtDepTransfer.AcceptsReturn = True
        Me.txtDepTransfer.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepTransfer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDepTransfer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDepTransfer.Enabled = False
        Me.txtDepTransfer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDepTransfer.Location = New System.Drawing.Point(599, 50)
        Me.txtDepTransfer.MaxLength = 0
        Me.txtDepTransfer.Name = "txtDepTransfer"
        Me.txtDepTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDepTransfer.Size = New System.Drawing.Size(100, 20)
        Me.txtDepTransfer.TabIndex = 0
        Me.txtDepTransfer.Text = " "
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UltraExpandableGroupBox1.Expanded = False
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(946, 208)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(10, 277)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(946, 24)
        Me.UltraExpandableGroupBox1.TabIndex = 6
        Me.UltraExpandableGroupBox1.Text = "History"
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtHistory)
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(942, 184)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        Me.UltraExpandableGroupBoxPanel1.Visible = False
        '
        'txtHistory
        '
        Me.txtHistory.AcceptsReturn = True
        Me.txtHistory.BackColor = System.Drawing.SystemColors.Window
        Me.txtHistory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHistory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHistory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHistory.Location = New System.Drawing.Point(6, 4)
        Me.txtHistory.MaxLength = 0
        Me.txtHistory.Multiline = True
        Me.txtHistory.Name = "txtHistory"
        Me.txtHistory.ReadOnly = True
        Me.txtHistory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistory.Size = New System.Drawing.Size(937, 177)
        Me.txtHistory.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(12, 517)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(75, 14)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Supplements :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(458, 517)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(54, 14)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "Facilities :"
        '
        'txtTORef
        '
        Me.txtTORef.AcceptsReturn = True
        Me.txtTORef.BackColor = System.Drawing.SystemColors.Window
        Me.txtTORef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTORef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTORef.Enabled = False
        Me.txtTORef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTORef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTORef.Location = New System.Drawing.Point(664, 464)
        Me.txtTORef.MaxLength = 0
        Me.txtTORef.Name = "txtTORef"
        Me.txtTORef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTORef.Size = New System.Drawing.Size(291, 20)
        Me.txtTORef.TabIndex = 58
        '
        'txtTORemarks
        '
        Me.txtTORemarks.AcceptsReturn = True
        Me.txtTORemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtTORemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTORemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTORemarks.Enabled = False
        Me.txtTORemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTORemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTORemarks.Location = New System.Drawing.Point(107, 463)
        Me.txtTORemarks.MaxLength = 0
        Me.txtTORemarks.Name = "txtTORemarks"
        Me.txtTORemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTORemarks.Size = New System.Drawing.Size(418, 20)
        Me.txtTORemarks.TabIndex = 59
        '
        'txtRemarks
        '
        Me.txtRemarks.AcceptsReturn = True
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemarks.Enabled = False
        Me.txtRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemarks.Location = New System.Drawing.Point(107, 437)
        Me.txtRemarks.MaxLength = 0
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemarks.Size = New System.Drawing.Size(849, 20)
        Me.txtRemarks.TabIndex = 57
        Me.txtRemarks.Text = " "
        '
        'txtPayment
        '
        Me.txtPayment.AcceptsReturn = True
        Me.txtPayment.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPayment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPayment.Enabled = False
        Me.txtPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPayment.Location = New System.Drawing.Point(664, 410)
        Me.txtPayment.MaxLength = 0
        Me.txtPayment.Name = "txtPayment"
        Me.txtPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPayment.Size = New System.Drawing.Size(292, 20)
        Me.txtPayment.TabIndex = 55
        Me.txtPayment.Text = " "
        '
        'txtSpecialreq
        '
        Me.txtSpecialreq.AcceptsReturn = True
        Me.txtSpecialreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecialreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialreq.Enabled = False
        Me.txtSpecialreq.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialreq.Location = New System.Drawing.Point(107, 410)
        Me.txtSpecialreq.MaxLength = 0
        Me.txtSpecialreq.Name = "txtSpecialreq"
        Me.txtSpecialreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialreq.Size = New System.Drawing.Size(418, 20)
        Me.txtSpecialreq.TabIndex = 56
        Me.txtSpecialreq.Text = " "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(588, 466)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(66, 14)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "T/O Ref No :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(12, 465)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(75, 14)
        Me.Label27.TabIndex = 63
        Me.Label27.Text = "T/O Remarks :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(12, 440)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(55, 14)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Remarks :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(575, 412)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(83, 14)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Payment Mode :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 411)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(91, 14)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Special Request :"
        '
        'ugmfgAccDetails
        '
        Appearance14.BackColor = System.Drawing.Color.White
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugmfgAccDetails.DisplayLayout.Appearance = Appearance14
        Me.ugmfgAccDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance15.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.ugmfgAccDetails.DisplayLayout.GroupByBox.Appearance = Appearance15
        Appearance16.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ugmfgAccDetails.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.ugmfgAccDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugmfgAccDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
        Me.ugmfgAccDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.ugmfgAccDetails.DisplayLayout.Override.CardAreaAppearance = Appearance17
        Me.ugmfgAccDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugmfgAccDetails.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ugmfgAccDetails.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.ForeColor = System.Drawing.Color.Black
        Appearance26.TextHAlignAsString = "Left"
        Appearance26.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmfgAccDetails.DisplayLayout.Override.HeaderAppearance = Appearance26
        Me.ugmfgAccDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance27.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ugmfgAccDetails.DisplayLayout.Override.RowAlternateAppearance = Appearance27
        Appearance28.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmfgAccDetails.DisplayLayout.Override.RowAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance29
        Me.ugmfgAccDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance30.BackColor = System.Drawing.Color.RoyalBlue
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.ForeColor = System.Drawing.Color.White
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance30
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugmfgAccDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugmfgAccDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmfgAccDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmfgAccDetails.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugmfgAccDetails.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugmfgAccDetails.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ugmfgAccDetails.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ugmfgAccDetails.Location = New System.Drawing.Point(15, 303)
        Me.ugmfgAccDetails.Name = "ugmfgAccDetails"
        Me.ugmfgAccDetails.Size = New System.Drawing.Size(941, 101)
        Me.ugmfgAccDetails.TabIndex = 65
        '
        'cmdEmail
        '
        Me.cmdEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmdEmail.Image = CType(resources.GetObject("cmdEmail.Image"), System.Drawing.Image)
        Me.cmdEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEmail.Location = New System.Drawing.Point(642, 622)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(100, 40)
        Me.cmdEmail.TabIndex = 3
        Me.cmdEmail.Text = "       &Email"
        Me.cmdEmail.UseVisualStyleBackColor = True
        '
        'cmdHistory
        '
        Me.cmdHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdHistory.Location = New System.Drawing.Point(464, 597)
        Me.cmdHistory.Name = "cmdHistory"
        Me.cmdHistory.Size = New System.Drawing.Size(100, 40)
        Me.cmdHistory.TabIndex = 68
        Me.cmdHistory.Text = "              &History"
        Me.cmdHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdHistory.UseVisualStyleBackColor = True
        Me.cmdHistory.Visible = False
        '
        'cmdPriview
        '
        Me.cmdPriview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPriview.Image = CType(resources.GetObject("cmdPriview.Image"), System.Drawing.Image)
        Me.cmdPriview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPriview.Location = New System.Drawing.Point(748, 622)
        Me.cmdPriview.Name = "cmdPriview"
        Me.cmdPriview.Size = New System.Drawing.Size(100, 40)
        Me.cmdPriview.TabIndex = 4
        Me.cmdPriview.Text = "          &Print History"
        Me.cmdPriview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPriview.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(854, 622)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "     &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.AcceptsReturn = True
        Me.txtUser.BackColor = System.Drawing.SystemColors.Window
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUser.Enabled = False
        Me.txtUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUser.Location = New System.Drawing.Point(77, 634)
        Me.txtUser.MaxLength = 0
        Me.txtUser.Name = "txtUser"
        Me.txtUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUser.Size = New System.Drawing.Size(317, 20)
        Me.txtUser.TabIndex = 66
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(12, 635)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(68, 14)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "Modified by :"
        '
        'ugmsfSup
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugmsfSup.DisplayLayout.Appearance = Appearance1
        Me.ugmsfSup.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugmsfSup.DisplayLayout.InterBandSpacing = 10
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugmsfSup.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmsfSup.DisplayLayout.Override.HeaderAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfSup.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmsfSup.DisplayLayout.Override.RowSelectorAppearance = Appearance6
        Me.ugmsfSup.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugmsfSup.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.ugmsfSup.DisplayLayout.Override.SelectedRowAppearance = Appearance5
        Me.ugmsfSup.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfSup.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmsfSup.Location = New System.Drawing.Point(15, 534)
        Me.ugmsfSup.Name = "ugmsfSup"
        Me.ugmsfSup.Size = New System.Drawing.Size(421, 79)
        Me.ugmsfSup.TabIndex = 72
        '
        'ugmsfFac
        '
        Appearance7.BackColor = System.Drawing.Color.White
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.ugmsfFac.DisplayLayout.Appearance = Appearance7
        Me.ugmsfFac.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugmsfFac.DisplayLayout.InterBandSpacing = 10
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Me.ugmsfFac.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.ForeColor = System.Drawing.Color.Black
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugmsfFac.DisplayLayout.Override.HeaderAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfFac.DisplayLayout.Override.RowAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugmsfFac.DisplayLayout.Override.RowSelectorAppearance = Appearance11
        Me.ugmsfFac.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugmsfFac.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.ForeColor = System.Drawing.Color.Black
        Me.ugmsfFac.DisplayLayout.Override.SelectedRowAppearance = Appearance12
        Me.ugmsfFac.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugmsfFac.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugmsfFac.Location = New System.Drawing.Point(461, 534)
        Me.ugmsfFac.Name = "ugmsfFac"
        Me.ugmsfFac.Size = New System.Drawing.Size(495, 79)
        Me.ugmsfFac.TabIndex = 73
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 492)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(91, 14)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Airport Remarks :"
        '
        'txtAirportRemarks
        '
        Me.txtAirportRemarks.AcceptsReturn = True
        Me.txtAirportRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtAirportRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAirportRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAirportRemarks.Enabled = False
        Me.txtAirportRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirportRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAirportRemarks.Location = New System.Drawing.Point(107, 490)
        Me.txtAirportRemarks.MaxLength = 0
        Me.txtAirportRemarks.Name = "txtAirportRemarks"
        Me.txtAirportRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirportRemarks.Size = New System.Drawing.Size(418, 20)
        Me.txtAirportRemarks.TabIndex = 75
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(549, 495)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(105, 14)
        Me.Label19.TabIndex = 76
        Me.Label19.Text = "Accounts Remarks :"
        '
        'txtAccRemarks
        '
        Me.txtAccRemarks.AcceptsReturn = True
        Me.txtAccRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccRemarks.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccRemarks.Enabled = False
        Me.txtAccRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccRemarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccRemarks.Location = New System.Drawing.Point(664, 491)
        Me.txtAccRemarks.MaxLength = 0
        Me.txtAccRemarks.Name = "txtAccRemarks"
        Me.txtAccRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccRemarks.Size = New System.Drawing.Size(292, 20)
        Me.txtAccRemarks.TabIndex = 77
        '
        'btnViewHistory
        '
        Me.btnViewHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewHistory.Image = CType(resources.GetObject("btnViewHistory.Image"), System.Drawing.Image)
        Me.btnViewHistory.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewHistory.Location = New System.Drawing.Point(535, 623)
        Me.btnViewHistory.Name = "btnViewHistory"
        Me.btnViewHistory.Size = New System.Drawing.Size(100, 40)
        Me.btnViewHistory.TabIndex = 2
        Me.btnViewHistory.Text = "          &History"
        Me.btnViewHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnViewHistory.UseVisualStyleBackColor = True
        '
        'frmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(968, 669)
        Me.Controls.Add(Me.btnViewHistory)
        Me.Controls.Add(Me.txtAccRemarks)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtAirportRemarks)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ugmsfFac)
        Me.Controls.Add(Me.ugmsfSup)
        Me.Controls.Add(Me.cmdEmail)
        Me.Controls.Add(Me.cmdHistory)
        Me.Controls.Add(Me.cmdPriview)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.UltraExpandableGroupBox1)
        Me.Controls.Add(Me.ugmfgAccDetails)
        Me.Controls.Add(Me.txtTORef)
        Me.Controls.Add(Me.txtTORemarks)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.txtPayment)
        Me.Controls.Add(Me.txtSpecialreq)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Booking View"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.ugmfgAccDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugmsfSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugmsfFac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtResortstatus As System.Windows.Forms.TextBox
    Public WithEvents txtreservationno As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtBookdate As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtDayuse As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtOff As System.Windows.Forms.TextBox
    Public WithEvents txtAgent As System.Windows.Forms.TextBox
    Public WithEvents txtResort As System.Windows.Forms.TextBox
    Public WithEvents txtTO As System.Windows.Forms.TextBox
    Public WithEvents txtPax As System.Windows.Forms.TextBox
    Public WithEvents txtBednights As System.Windows.Forms.TextBox
    Public WithEvents txtNationality As System.Windows.Forms.TextBox
    Public WithEvents txtVoucherno As System.Windows.Forms.TextBox
    Public WithEvents txtoperatorstatus As System.Windows.Forms.TextBox
    Public WithEvents txtSunstatus As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblArr As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblDep As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblAArr As System.Windows.Forms.Label
    Public WithEvents lblDArr As System.Windows.Forms.Label
    Public WithEvents txtArrDate As System.Windows.Forms.TextBox
    Public WithEvents txtDepDate As System.Windows.Forms.TextBox
    Public WithEvents txtArrFlight As System.Windows.Forms.TextBox
    Public WithEvents txtDepFlight As System.Windows.Forms.TextBox
    Public WithEvents txtArrTransfer As System.Windows.Forms.TextBox
    Public WithEvents txtDepTransfer As System.Windows.Forms.TextBox
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Public WithEvents txtHistory As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents txtTORef As System.Windows.Forms.TextBox
    Public WithEvents txtTORemarks As System.Windows.Forms.TextBox
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents txtPayment As System.Windows.Forms.TextBox
    Public WithEvents txtSpecialreq As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ugmfgAccDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdEmail As System.Windows.Forms.Button
    Friend WithEvents cmdHistory As System.Windows.Forms.Button
    Friend WithEvents cmdPriview As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtUser As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ugmsfSup As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugmsfFac As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtAirportRemarks As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents txtAccRemarks As System.Windows.Forms.TextBox
    Friend WithEvents btnViewHistory As System.Windows.Forms.Button
End Class
