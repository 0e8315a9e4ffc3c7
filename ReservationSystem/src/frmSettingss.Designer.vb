<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingss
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettingss))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ChkSamePax = New System.Windows.Forms.CheckBox
        Me.chkBlockReservation = New System.Windows.Forms.CheckBox
        Me.txtNextResNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboCancellationPolicy = New System.Windows.Forms.ComboBox
        Me.gbTemplate = New System.Windows.Forms.GroupBox
        Me.lblVoucher = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnVoucher = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboReportTemplate = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboPrefixFormat = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optwarning = New System.Windows.Forms.RadioButton
        Me.optNocheck = New System.Windows.Forms.RadioButton
        Me.optStop = New System.Windows.Forms.RadioButton
        Me.GrpMultiResort = New System.Windows.Forms.GroupBox
        Me.chkMultiresort = New System.Windows.Forms.CheckBox
        Me.fraStopSales = New System.Windows.Forms.GroupBox
        Me.optStopSalesWarning = New System.Windows.Forms.RadioButton
        Me.optStopSalesCheck = New System.Windows.Forms.RadioButton
        Me.optStopNocheck = New System.Windows.Forms.RadioButton
        Me.chkAccountSettings = New System.Windows.Forms.CheckBox
        Me.fraMailing = New System.Windows.Forms.GroupBox
        Me.chkMailToResort = New System.Windows.Forms.CheckBox
        Me.chkMailToTO = New System.Windows.Forms.CheckBox
        Me.ChkShowAlert = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkGrapTool = New System.Windows.Forms.CheckBox
        Me.txtvouchermsg = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkDateinReservationNo = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkCrystal = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkMultipleClinethandling = New System.Windows.Forms.CheckBox
        Me.txtnoofbackdays = New System.Windows.Forms.TextBox
        Me.txtVoucherPrifix = New System.Windows.Forms.TextBox
        Me.txtnoofvoucher = New System.Windows.Forms.TextBox
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkPax = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkEditRateCode = New System.Windows.Forms.CheckBox
        Me.chkUserDefinedCaption = New System.Windows.Forms.CheckBox
        Me.chkCancellationPolicy = New System.Windows.Forms.CheckBox
        Me.chkVerifiedRateSheet = New System.Windows.Forms.CheckBox
        Me.chkDetailedRateSheet = New System.Windows.Forms.CheckBox
        Me.chkMealPlan = New System.Windows.Forms.CheckBox
        Me.chkSplRate = New System.Windows.Forms.CheckBox
        Me.chkOnewayTransRate = New System.Windows.Forms.CheckBox
        Me.cmdok = New System.Windows.Forms.Button
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ugTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbTemplate.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GrpMultiResort.SuspendLayout()
        Me.fraStopSales.SuspendLayout()
        Me.fraMailing.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ugTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.ChkSamePax)
        Me.UltraTabPageControl1.Controls.Add(Me.chkBlockReservation)
        Me.UltraTabPageControl1.Controls.Add(Me.txtNextResNo)
        Me.UltraTabPageControl1.Controls.Add(Me.Label5)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox4)
        Me.UltraTabPageControl1.Controls.Add(Me.gbTemplate)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl1.Controls.Add(Me.GrpMultiResort)
        Me.UltraTabPageControl1.Controls.Add(Me.fraStopSales)
        Me.UltraTabPageControl1.Controls.Add(Me.chkAccountSettings)
        Me.UltraTabPageControl1.Controls.Add(Me.fraMailing)
        Me.UltraTabPageControl1.Controls.Add(Me.ChkShowAlert)
        Me.UltraTabPageControl1.Controls.Add(Me.Label3)
        Me.UltraTabPageControl1.Controls.Add(Me.chkGrapTool)
        Me.UltraTabPageControl1.Controls.Add(Me.txtvouchermsg)
        Me.UltraTabPageControl1.Controls.Add(Me.Label1)
        Me.UltraTabPageControl1.Controls.Add(Me.chkDateinReservationNo)
        Me.UltraTabPageControl1.Controls.Add(Me.Label4)
        Me.UltraTabPageControl1.Controls.Add(Me.chkCrystal)
        Me.UltraTabPageControl1.Controls.Add(Me.Label2)
        Me.UltraTabPageControl1.Controls.Add(Me.chkMultipleClinethandling)
        Me.UltraTabPageControl1.Controls.Add(Me.txtnoofbackdays)
        Me.UltraTabPageControl1.Controls.Add(Me.txtVoucherPrifix)
        Me.UltraTabPageControl1.Controls.Add(Me.txtnoofvoucher)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(582, 486)
        '
        'ChkSamePax
        '
        Me.ChkSamePax.AutoSize = True
        Me.ChkSamePax.BackColor = System.Drawing.Color.Transparent
        Me.ChkSamePax.ForeColor = System.Drawing.Color.Black
        Me.ChkSamePax.Location = New System.Drawing.Point(311, 278)
        Me.ChkSamePax.Name = "ChkSamePax"
        Me.ChkSamePax.Size = New System.Drawing.Size(151, 17)
        Me.ChkSamePax.TabIndex = 45
        Me.ChkSamePax.Text = "Enable Single Reservation"
        Me.ChkSamePax.UseVisualStyleBackColor = False
        '
        'chkBlockReservation
        '
        Me.chkBlockReservation.BackColor = System.Drawing.Color.Transparent
        Me.chkBlockReservation.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBlockReservation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlockReservation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlockReservation.Location = New System.Drawing.Point(312, 251)
        Me.chkBlockReservation.Name = "chkBlockReservation"
        Me.chkBlockReservation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBlockReservation.Size = New System.Drawing.Size(223, 23)
        Me.chkBlockReservation.TabIndex = 44
        Me.chkBlockReservation.Text = "Block reservation editing "
        Me.chkBlockReservation.UseVisualStyleBackColor = False
        '
        'txtNextResNo
        '
        Me.txtNextResNo.AcceptsReturn = True
        Me.txtNextResNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNextResNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNextResNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNextResNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNextResNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNextResNo.Location = New System.Drawing.Point(433, 100)
        Me.txtNextResNo.MaxLength = 10
        Me.txtNextResNo.Name = "txtNextResNo"
        Me.txtNextResNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNextResNo.Size = New System.Drawing.Size(109, 20)
        Me.txtNextResNo.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(309, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Next Res No   :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboCancellationPolicy)
        Me.GroupBox4.Location = New System.Drawing.Point(481, 337)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(92, 10)
        Me.GroupBox4.TabIndex = 41
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cancellation Policy Format"
        Me.GroupBox4.Visible = False
        '
        'cboCancellationPolicy
        '
        Me.cboCancellationPolicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCancellationPolicy.FormattingEnabled = True
        Me.cboCancellationPolicy.Items.AddRange(New Object() {"Room Nights Charges", "Invoice Amount in  Percentage", "Room Night Charges in  Percentage", "Detailed Cancellation Policy "})
        Me.cboCancellationPolicy.Location = New System.Drawing.Point(9, 19)
        Me.cboCancellationPolicy.Name = "cboCancellationPolicy"
        Me.cboCancellationPolicy.Size = New System.Drawing.Size(269, 21)
        Me.cboCancellationPolicy.TabIndex = 1
        '
        'gbTemplate
        '
        Me.gbTemplate.Controls.Add(Me.lblVoucher)
        Me.gbTemplate.Controls.Add(Me.Label6)
        Me.gbTemplate.Controls.Add(Me.btnVoucher)
        Me.gbTemplate.Location = New System.Drawing.Point(312, 353)
        Me.gbTemplate.Name = "gbTemplate"
        Me.gbTemplate.Size = New System.Drawing.Size(259, 49)
        Me.gbTemplate.TabIndex = 40
        Me.gbTemplate.TabStop = False
        Me.gbTemplate.Text = "Template"
        '
        'lblVoucher
        '
        Me.lblVoucher.BackColor = System.Drawing.Color.Transparent
        Me.lblVoucher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVoucher.ForeColor = System.Drawing.Color.Black
        Me.lblVoucher.Location = New System.Drawing.Point(73, 21)
        Me.lblVoucher.Name = "lblVoucher"
        Me.lblVoucher.Size = New System.Drawing.Size(117, 18)
        Me.lblVoucher.TabIndex = 31
        Me.lblVoucher.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Voucher :"
        '
        'btnVoucher
        '
        Me.btnVoucher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVoucher.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVoucher.Location = New System.Drawing.Point(197, 18)
        Me.btnVoucher.Name = "btnVoucher"
        Me.btnVoucher.Size = New System.Drawing.Size(47, 24)
        Me.btnVoucher.TabIndex = 29
        Me.btnVoucher.Text = "Select"
        Me.btnVoucher.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboReportTemplate)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 353)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(286, 49)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Report Template Format"
        '
        'cboReportTemplate
        '
        Me.cboReportTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportTemplate.FormattingEnabled = True
        Me.cboReportTemplate.Items.AddRange(New Object() {"Template1", "Template2", "Template3", "Template4"})
        Me.cboReportTemplate.Location = New System.Drawing.Point(10, 16)
        Me.cboReportTemplate.Name = "cboReportTemplate"
        Me.cboReportTemplate.Size = New System.Drawing.Size(269, 21)
        Me.cboReportTemplate.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboPrefixFormat)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 301)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(286, 49)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reservation Prefix Format"
        '
        'cboPrefixFormat
        '
        Me.cboPrefixFormat.FormattingEnabled = True
        Me.cboPrefixFormat.Items.AddRange(New Object() {"RES NO/YY", "YY-MM-RES NO", "PREFIX/TO CODE/TO MAX RES NO/RES NO/YY", " PREFIX+RES NO/YY"})
        Me.cboPrefixFormat.Location = New System.Drawing.Point(10, 16)
        Me.cboPrefixFormat.Name = "cboPrefixFormat"
        Me.cboPrefixFormat.Size = New System.Drawing.Size(269, 21)
        Me.cboPrefixFormat.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optwarning)
        Me.GroupBox1.Controls.Add(Me.optNocheck)
        Me.GroupBox1.Controls.Add(Me.optStop)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(287, 85)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Release period validation in Booking from Contract"
        '
        'optwarning
        '
        Me.optwarning.BackColor = System.Drawing.Color.Transparent
        Me.optwarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.optwarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optwarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optwarning.Location = New System.Drawing.Point(13, 41)
        Me.optwarning.Name = "optwarning"
        Me.optwarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optwarning.Size = New System.Drawing.Size(251, 17)
        Me.optwarning.TabIndex = 6
        Me.optwarning.TabStop = True
        Me.optwarning.Text = "Check For Release Period And Give Warning"
        Me.optwarning.UseVisualStyleBackColor = False
        '
        'optNocheck
        '
        Me.optNocheck.BackColor = System.Drawing.Color.Transparent
        Me.optNocheck.Checked = True
        Me.optNocheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNocheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNocheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNocheck.Location = New System.Drawing.Point(13, 18)
        Me.optNocheck.Name = "optNocheck"
        Me.optNocheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNocheck.Size = New System.Drawing.Size(123, 15)
        Me.optNocheck.TabIndex = 5
        Me.optNocheck.TabStop = True
        Me.optNocheck.Text = "No Check"
        Me.optNocheck.UseVisualStyleBackColor = False
        '
        'optStop
        '
        Me.optStop.BackColor = System.Drawing.Color.Transparent
        Me.optStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStop.Location = New System.Drawing.Point(13, 65)
        Me.optStop.Name = "optStop"
        Me.optStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStop.Size = New System.Drawing.Size(267, 18)
        Me.optStop.TabIndex = 7
        Me.optStop.TabStop = True
        Me.optStop.Text = "Check For Release Period Of Exceeded Then Stop"
        Me.optStop.UseVisualStyleBackColor = False
        '
        'GrpMultiResort
        '
        Me.GrpMultiResort.Controls.Add(Me.chkMultiresort)
        Me.GrpMultiResort.Location = New System.Drawing.Point(9, 92)
        Me.GrpMultiResort.Name = "GrpMultiResort"
        Me.GrpMultiResort.Size = New System.Drawing.Size(287, 38)
        Me.GrpMultiResort.TabIndex = 33
        Me.GrpMultiResort.TabStop = False
        Me.GrpMultiResort.Text = "Multiple Resort"
        '
        'chkMultiresort
        '
        Me.chkMultiresort.AutoSize = True
        Me.chkMultiresort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultiresort.Location = New System.Drawing.Point(13, 15)
        Me.chkMultiresort.Name = "chkMultiresort"
        Me.chkMultiresort.Size = New System.Drawing.Size(186, 17)
        Me.chkMultiresort.TabIndex = 0
        Me.chkMultiresort.Text = "Enable Multiple Resort In Booking"
        Me.chkMultiresort.UseVisualStyleBackColor = True
        '
        'fraStopSales
        '
        Me.fraStopSales.Controls.Add(Me.optStopSalesWarning)
        Me.fraStopSales.Controls.Add(Me.optStopSalesCheck)
        Me.fraStopSales.Controls.Add(Me.optStopNocheck)
        Me.fraStopSales.Location = New System.Drawing.Point(9, 132)
        Me.fraStopSales.Name = "fraStopSales"
        Me.fraStopSales.Size = New System.Drawing.Size(287, 92)
        Me.fraStopSales.TabIndex = 28
        Me.fraStopSales.TabStop = False
        Me.fraStopSales.Text = "Stop Sales Checking"
        '
        'optStopSalesWarning
        '
        Me.optStopSalesWarning.AutoSize = True
        Me.optStopSalesWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStopSalesWarning.Location = New System.Drawing.Point(14, 65)
        Me.optStopSalesWarning.Name = "optStopSalesWarning"
        Me.optStopSalesWarning.Size = New System.Drawing.Size(146, 17)
        Me.optStopSalesWarning.TabIndex = 2
        Me.optStopSalesWarning.Text = "Stop Sales Warning  Only"
        Me.optStopSalesWarning.UseVisualStyleBackColor = True
        '
        'optStopSalesCheck
        '
        Me.optStopSalesCheck.AutoSize = True
        Me.optStopSalesCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStopSalesCheck.Location = New System.Drawing.Point(14, 42)
        Me.optStopSalesCheck.Name = "optStopSalesCheck"
        Me.optStopSalesCheck.Size = New System.Drawing.Size(110, 17)
        Me.optStopSalesCheck.TabIndex = 1
        Me.optStopSalesCheck.Text = "Stop Sales Check"
        Me.optStopSalesCheck.UseVisualStyleBackColor = True
        '
        'optStopNocheck
        '
        Me.optStopNocheck.AutoSize = True
        Me.optStopNocheck.Checked = True
        Me.optStopNocheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStopNocheck.Location = New System.Drawing.Point(14, 19)
        Me.optStopNocheck.Name = "optStopNocheck"
        Me.optStopNocheck.Size = New System.Drawing.Size(73, 17)
        Me.optStopNocheck.TabIndex = 0
        Me.optStopNocheck.TabStop = True
        Me.optStopNocheck.Text = "No Check"
        Me.optStopNocheck.UseVisualStyleBackColor = True
        '
        'chkAccountSettings
        '
        Me.chkAccountSettings.AutoSize = True
        Me.chkAccountSettings.BackColor = System.Drawing.Color.Transparent
        Me.chkAccountSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAccountSettings.Location = New System.Drawing.Point(312, 228)
        Me.chkAccountSettings.Name = "chkAccountSettings"
        Me.chkAccountSettings.Size = New System.Drawing.Size(223, 17)
        Me.chkAccountSettings.TabIndex = 35
        Me.chkAccountSettings.Text = "Enable Account Settings in Resort Master"
        Me.chkAccountSettings.UseVisualStyleBackColor = False
        '
        'fraMailing
        '
        Me.fraMailing.Controls.Add(Me.chkMailToResort)
        Me.fraMailing.Controls.Add(Me.chkMailToTO)
        Me.fraMailing.Location = New System.Drawing.Point(9, 230)
        Me.fraMailing.Name = "fraMailing"
        Me.fraMailing.Size = New System.Drawing.Size(287, 67)
        Me.fraMailing.TabIndex = 29
        Me.fraMailing.TabStop = False
        Me.fraMailing.Text = "Automatic Mailing Option"
        '
        'chkMailToResort
        '
        Me.chkMailToResort.AutoSize = True
        Me.chkMailToResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMailToResort.Location = New System.Drawing.Point(13, 21)
        Me.chkMailToResort.Name = "chkMailToResort"
        Me.chkMailToResort.Size = New System.Drawing.Size(168, 17)
        Me.chkMailToResort.TabIndex = 3
        Me.chkMailToResort.Text = "Send Resort Request By Mail "
        Me.chkMailToResort.UseVisualStyleBackColor = True
        '
        'chkMailToTO
        '
        Me.chkMailToTO.AutoSize = True
        Me.chkMailToTO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMailToTO.Location = New System.Drawing.Point(13, 44)
        Me.chkMailToTO.Name = "chkMailToTO"
        Me.chkMailToTO.Size = New System.Drawing.Size(221, 17)
        Me.chkMailToTO.TabIndex = 2
        Me.chkMailToTO.Text = "Send Tour Operator Confirmation By Mail "
        Me.chkMailToTO.UseVisualStyleBackColor = True
        '
        'ChkShowAlert
        '
        Me.ChkShowAlert.AutoSize = True
        Me.ChkShowAlert.BackColor = System.Drawing.Color.Transparent
        Me.ChkShowAlert.Enabled = False
        Me.ChkShowAlert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkShowAlert.Location = New System.Drawing.Point(312, 204)
        Me.ChkShowAlert.Name = "ChkShowAlert"
        Me.ChkShowAlert.Size = New System.Drawing.Size(82, 17)
        Me.ChkShowAlert.TabIndex = 32
        Me.ChkShowAlert.Text = "Show Alerts"
        Me.ChkShowAlert.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 407)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(102, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = " Voucher Message."
        '
        'chkGrapTool
        '
        Me.chkGrapTool.AutoSize = True
        Me.chkGrapTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGrapTool.Location = New System.Drawing.Point(312, 180)
        Me.chkGrapTool.Name = "chkGrapTool"
        Me.chkGrapTool.Size = New System.Drawing.Size(128, 17)
        Me.chkGrapTool.TabIndex = 31
        Me.chkGrapTool.Text = "Show Graph Tool Bar"
        Me.chkGrapTool.UseVisualStyleBackColor = True
        '
        'txtvouchermsg
        '
        Me.txtvouchermsg.AcceptsReturn = True
        Me.txtvouchermsg.BackColor = System.Drawing.SystemColors.Window
        Me.txtvouchermsg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtvouchermsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvouchermsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtvouchermsg.Location = New System.Drawing.Point(9, 423)
        Me.txtvouchermsg.MaxLength = 0
        Me.txtvouchermsg.Multiline = True
        Me.txtvouchermsg.Name = "txtvouchermsg"
        Me.txtvouchermsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtvouchermsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtvouchermsg.Size = New System.Drawing.Size(451, 52)
        Me.txtvouchermsg.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(309, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = " Back #days         :"
        '
        'chkDateinReservationNo
        '
        Me.chkDateinReservationNo.BackColor = System.Drawing.Color.Transparent
        Me.chkDateinReservationNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDateinReservationNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDateinReservationNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDateinReservationNo.Location = New System.Drawing.Point(311, 301)
        Me.chkDateinReservationNo.Name = "chkDateinReservationNo"
        Me.chkDateinReservationNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDateinReservationNo.Size = New System.Drawing.Size(262, 23)
        Me.chkDateinReservationNo.TabIndex = 14
        Me.chkDateinReservationNo.Text = "Append Date Prefix at the end of Reservation No."
        Me.chkDateinReservationNo.UseVisualStyleBackColor = False
        Me.chkDateinReservationNo.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(309, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Voucher Prefix   :"
        '
        'chkCrystal
        '
        Me.chkCrystal.BackColor = System.Drawing.Color.Transparent
        Me.chkCrystal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCrystal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCrystal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCrystal.Location = New System.Drawing.Point(312, 156)
        Me.chkCrystal.Name = "chkCrystal"
        Me.chkCrystal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCrystal.Size = New System.Drawing.Size(245, 19)
        Me.chkCrystal.TabIndex = 13
        Me.chkCrystal.Text = "Crystal Report for rate sheet printing"
        Me.chkCrystal.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(305, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = " #Vouchers per page :"
        '
        'chkMultipleClinethandling
        '
        Me.chkMultipleClinethandling.BackColor = System.Drawing.Color.Transparent
        Me.chkMultipleClinethandling.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMultipleClinethandling.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultipleClinethandling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultipleClinethandling.Location = New System.Drawing.Point(312, 132)
        Me.chkMultipleClinethandling.Name = "chkMultipleClinethandling"
        Me.chkMultipleClinethandling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMultipleClinethandling.Size = New System.Drawing.Size(249, 19)
        Me.chkMultipleClinethandling.TabIndex = 12
        Me.chkMultipleClinethandling.Text = "More than one Entry Client Services"
        Me.chkMultipleClinethandling.UseVisualStyleBackColor = False
        '
        'txtnoofbackdays
        '
        Me.txtnoofbackdays.AcceptsReturn = True
        Me.txtnoofbackdays.BackColor = System.Drawing.SystemColors.Window
        Me.txtnoofbackdays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnoofbackdays.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnoofbackdays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnoofbackdays.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnoofbackdays.Location = New System.Drawing.Point(433, 9)
        Me.txtnoofbackdays.MaxLength = 0
        Me.txtnoofbackdays.Name = "txtnoofbackdays"
        Me.txtnoofbackdays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnoofbackdays.Size = New System.Drawing.Size(109, 20)
        Me.txtnoofbackdays.TabIndex = 6
        '
        'txtVoucherPrifix
        '
        Me.txtVoucherPrifix.AcceptsReturn = True
        Me.txtVoucherPrifix.BackColor = System.Drawing.SystemColors.Window
        Me.txtVoucherPrifix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVoucherPrifix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVoucherPrifix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoucherPrifix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVoucherPrifix.Location = New System.Drawing.Point(433, 70)
        Me.txtVoucherPrifix.MaxLength = 0
        Me.txtVoucherPrifix.Name = "txtVoucherPrifix"
        Me.txtVoucherPrifix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVoucherPrifix.Size = New System.Drawing.Size(109, 20)
        Me.txtVoucherPrifix.TabIndex = 10
        '
        'txtnoofvoucher
        '
        Me.txtnoofvoucher.AcceptsReturn = True
        Me.txtnoofvoucher.BackColor = System.Drawing.SystemColors.Window
        Me.txtnoofvoucher.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnoofvoucher.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtnoofvoucher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnoofvoucher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtnoofvoucher.Location = New System.Drawing.Point(433, 40)
        Me.txtnoofvoucher.MaxLength = 1
        Me.txtnoofvoucher.Name = "txtnoofvoucher"
        Me.txtnoofvoucher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtnoofvoucher.Size = New System.Drawing.Size(109, 20)
        Me.txtnoofvoucher.TabIndex = 8
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox6)
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox5)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(582, 486)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkPax)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 227)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(294, 39)
        Me.GroupBox6.TabIndex = 50
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Other Settings"
        '
        'chkPax
        '
        Me.chkPax.AutoSize = True
        Me.chkPax.BackColor = System.Drawing.Color.Transparent
        Me.chkPax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPax.Location = New System.Drawing.Point(6, 16)
        Me.chkPax.Name = "chkPax"
        Me.chkPax.Size = New System.Drawing.Size(193, 17)
        Me.chkPax.TabIndex = 50
        Me.chkPax.Text = "Seperate pax number in reservation"
        Me.chkPax.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkEditRateCode)
        Me.GroupBox5.Controls.Add(Me.chkUserDefinedCaption)
        Me.GroupBox5.Controls.Add(Me.chkCancellationPolicy)
        Me.GroupBox5.Controls.Add(Me.chkVerifiedRateSheet)
        Me.GroupBox5.Controls.Add(Me.chkDetailedRateSheet)
        Me.GroupBox5.Controls.Add(Me.chkMealPlan)
        Me.GroupBox5.Controls.Add(Me.chkSplRate)
        Me.GroupBox5.Controls.Add(Me.chkOnewayTransRate)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(294, 215)
        Me.GroupBox5.TabIndex = 49
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Rate Sheet Settings"
        '
        'chkEditRateCode
        '
        Me.chkEditRateCode.BackColor = System.Drawing.Color.Transparent
        Me.chkEditRateCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkEditRateCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditRateCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEditRateCode.Location = New System.Drawing.Point(6, 183)
        Me.chkEditRateCode.Name = "chkEditRateCode"
        Me.chkEditRateCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEditRateCode.Size = New System.Drawing.Size(262, 23)
        Me.chkEditRateCode.TabIndex = 52
        Me.chkEditRateCode.Text = "Edit Rate Code on Duplicating Rate Details"
        Me.chkEditRateCode.UseVisualStyleBackColor = False
        '
        'chkUserDefinedCaption
        '
        Me.chkUserDefinedCaption.BackColor = System.Drawing.Color.Transparent
        Me.chkUserDefinedCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUserDefinedCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDefinedCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUserDefinedCaption.Location = New System.Drawing.Point(6, 159)
        Me.chkUserDefinedCaption.Name = "chkUserDefinedCaption"
        Me.chkUserDefinedCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUserDefinedCaption.Size = New System.Drawing.Size(262, 23)
        Me.chkUserDefinedCaption.TabIndex = 51
        Me.chkUserDefinedCaption.Text = "Show User defined caption in Rate Sheet"
        Me.chkUserDefinedCaption.UseVisualStyleBackColor = False
        '
        'chkCancellationPolicy
        '
        Me.chkCancellationPolicy.BackColor = System.Drawing.Color.Transparent
        Me.chkCancellationPolicy.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCancellationPolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCancellationPolicy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCancellationPolicy.Location = New System.Drawing.Point(6, 135)
        Me.chkCancellationPolicy.Name = "chkCancellationPolicy"
        Me.chkCancellationPolicy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCancellationPolicy.Size = New System.Drawing.Size(262, 23)
        Me.chkCancellationPolicy.TabIndex = 50
        Me.chkCancellationPolicy.Text = "Show Cancellation Policy In Rate Sheet"
        Me.chkCancellationPolicy.UseVisualStyleBackColor = False
        '
        'chkVerifiedRateSheet
        '
        Me.chkVerifiedRateSheet.AutoSize = True
        Me.chkVerifiedRateSheet.BackColor = System.Drawing.Color.Transparent
        Me.chkVerifiedRateSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVerifiedRateSheet.Location = New System.Drawing.Point(6, 115)
        Me.chkVerifiedRateSheet.Name = "chkVerifiedRateSheet"
        Me.chkVerifiedRateSheet.Size = New System.Drawing.Size(141, 17)
        Me.chkVerifiedRateSheet.TabIndex = 49
        Me.chkVerifiedRateSheet.Text = "Edit verified Selling Rate"
        Me.chkVerifiedRateSheet.UseVisualStyleBackColor = False
        '
        'chkDetailedRateSheet
        '
        Me.chkDetailedRateSheet.BackColor = System.Drawing.Color.Transparent
        Me.chkDetailedRateSheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDetailedRateSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDetailedRateSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDetailedRateSheet.Location = New System.Drawing.Point(6, 23)
        Me.chkDetailedRateSheet.Name = "chkDetailedRateSheet"
        Me.chkDetailedRateSheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDetailedRateSheet.Size = New System.Drawing.Size(249, 17)
        Me.chkDetailedRateSheet.TabIndex = 46
        Me.chkDetailedRateSheet.Text = "Show Detailed Ratesheet and Special Rate"
        Me.chkDetailedRateSheet.UseVisualStyleBackColor = False
        '
        'chkMealPlan
        '
        Me.chkMealPlan.BackColor = System.Drawing.Color.Transparent
        Me.chkMealPlan.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMealPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMealPlan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMealPlan.Location = New System.Drawing.Point(6, 46)
        Me.chkMealPlan.Name = "chkMealPlan"
        Me.chkMealPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMealPlan.Size = New System.Drawing.Size(249, 17)
        Me.chkMealPlan.TabIndex = 48
        Me.chkMealPlan.Text = "Seperate Meal Plan in Ratesheet"
        Me.chkMealPlan.UseVisualStyleBackColor = False
        '
        'chkSplRate
        '
        Me.chkSplRate.BackColor = System.Drawing.Color.Transparent
        Me.chkSplRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSplRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSplRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSplRate.Location = New System.Drawing.Point(6, 69)
        Me.chkSplRate.Name = "chkSplRate"
        Me.chkSplRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSplRate.Size = New System.Drawing.Size(222, 17)
        Me.chkSplRate.TabIndex = 45
        Me.chkSplRate.Text = "Show Only Special Rate if available "
        Me.chkSplRate.UseVisualStyleBackColor = False
        '
        'chkOnewayTransRate
        '
        Me.chkOnewayTransRate.AutoSize = True
        Me.chkOnewayTransRate.BackColor = System.Drawing.Color.Transparent
        Me.chkOnewayTransRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOnewayTransRate.Location = New System.Drawing.Point(6, 92)
        Me.chkOnewayTransRate.Name = "chkOnewayTransRate"
        Me.chkOnewayTransRate.Size = New System.Drawing.Size(267, 17)
        Me.chkOnewayTransRate.TabIndex = 47
        Me.chkOnewayTransRate.Text = "Show Oneway Transfer Rate in Ratesheet Preview"
        Me.chkOnewayTransRate.UseVisualStyleBackColor = False
        '
        'cmdok
        '
        Me.cmdok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdok.Image = My.Resources.Resources.ok
        Me.cmdok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdok.Location = New System.Drawing.Point(501, 520)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(90, 40)
        Me.cmdok.TabIndex = 27
        Me.cmdok.Text = "   &OK"
        Me.cmdok.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(582, 445)
        '
        'ugTab
        '
        Me.ugTab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.ugTab.Controls.Add(Me.UltraTabPageControl1)
        Me.ugTab.Controls.Add(Me.UltraTabPageControl3)
        Me.ugTab.Location = New System.Drawing.Point(5, 5)
        Me.ugTab.Name = "ugTab"
        Me.ugTab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.ugTab.Size = New System.Drawing.Size(584, 509)
        Me.ugTab.TabIndex = 38
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Reservation Settings"
        UltraTab2.TabPage = Me.UltraTabPageControl3
        UltraTab2.Text = "Misc settings"
        Me.ugTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.ugTab.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(582, 486)
        '
        'frmSettingss
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(595, 565)
        Me.Controls.Add(Me.ugTab)
        Me.Controls.Add(Me.cmdok)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettingss"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.gbTemplate.ResumeLayout(False)
        Me.gbTemplate.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GrpMultiResort.ResumeLayout(False)
        Me.GrpMultiResort.PerformLayout()
        Me.fraStopSales.ResumeLayout(False)
        Me.fraStopSales.PerformLayout()
        Me.fraMailing.ResumeLayout(False)
        Me.fraMailing.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.ugTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtnoofvoucher As System.Windows.Forms.TextBox
    Public WithEvents txtVoucherPrifix As System.Windows.Forms.TextBox
    Public WithEvents txtnoofbackdays As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chkDateinReservationNo As System.Windows.Forms.CheckBox
    Public WithEvents chkCrystal As System.Windows.Forms.CheckBox
    Public WithEvents chkMultipleClinethandling As System.Windows.Forms.CheckBox
    Public WithEvents txtvouchermsg As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents optNocheck As System.Windows.Forms.RadioButton
    Public WithEvents optwarning As System.Windows.Forms.RadioButton
    Public WithEvents optStop As System.Windows.Forms.RadioButton
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents fraStopSales As System.Windows.Forms.GroupBox
    Friend WithEvents optStopNocheck As System.Windows.Forms.RadioButton
    Friend WithEvents optStopSalesWarning As System.Windows.Forms.RadioButton
    Friend WithEvents optStopSalesCheck As System.Windows.Forms.RadioButton
    Friend WithEvents fraMailing As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMailToResort As System.Windows.Forms.CheckBox
    Friend WithEvents chkMailToTO As System.Windows.Forms.CheckBox
    Friend WithEvents chkGrapTool As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShowAlert As System.Windows.Forms.CheckBox
    Friend WithEvents GrpMultiResort As System.Windows.Forms.GroupBox
    Friend WithEvents chkMultiresort As System.Windows.Forms.CheckBox
    Friend WithEvents chkAccountSettings As System.Windows.Forms.CheckBox
    Friend WithEvents ugTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPrefixFormat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboReportTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents gbTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents btnVoucher As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblVoucher As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCancellationPolicy As System.Windows.Forms.ComboBox
    Public WithEvents txtNextResNo As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVerifiedRateSheet As System.Windows.Forms.CheckBox
    Public WithEvents chkDetailedRateSheet As System.Windows.Forms.CheckBox
    Public WithEvents chkMealPlan As System.Windows.Forms.CheckBox
    Public WithEvents chkSplRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkOnewayTransRate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPax As System.Windows.Forms.CheckBox
    Public WithEvents chkCancellationPolicy As System.Windows.Forms.CheckBox
    Public WithEvents chkUserDefinedCaption As System.Windows.Forms.CheckBox
    Public WithEvents chkEditRateCode As System.Windows.Forms.CheckBox
    Public WithEvents chkBlockReservation As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSamePax As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
