Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    'The form's layout: the controls declared in the designer files, created and placed here.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationDetails))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TpDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.toooltipdelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu1sup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufeci = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Timer1 = New System.Timers.Timer
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.StatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.lblTo = New System.Windows.Forms.Label
        Me.cmbTOName = New System.Windows.Forms.ComboBox
        Me.lblResort = New System.Windows.Forms.Label
        Me.cmbResortName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRes = New System.Windows.Forms.Label
        Me.lblRV = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAgent = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTORefNo = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.OptO = New System.Windows.Forms.RadioButton
        Me.OptG = New System.Windows.Forms.RadioButton
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.lblGN = New System.Windows.Forms.Label
        Me.txtGroupName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTicketCheck = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboClienthandling = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ugMasterGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.fraPAXDetails = New System.Windows.Forms.GroupBox
        Me.UgpaxDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._lblHand_0 = New System.Windows.Forms.Label
        Me.lstAt = New System.Windows.Forms.ComboBox
        Me._lblHand_1 = New System.Windows.Forms.Label
        Me.lstDt = New System.Windows.Forms.ComboBox
        Me.fraBookingType = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboToStatus = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboResortStatus = New System.Windows.Forms.ComboBox
        Me.optConfirm = New System.Windows.Forms.RadioButton
        Me.optBooking = New System.Windows.Forms.RadioButton
        Me.optWaitList = New System.Windows.Forms.RadioButton
        Me.optUnabletoConfirm = New System.Windows.Forms.RadioButton
        Me.meWaitDate = New System.Windows.Forms.MaskedTextBox
        Me.dtpstatus = New System.Windows.Forms.DateTimePicker
        Me.chkResortIN = New System.Windows.Forms.CheckBox
        Me.chkTOIN = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Msgs = New System.Windows.Forms.Label
        Me.KeyMsg = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.UltraTabControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraSupplmtts = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ultraFecilites = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.TXTCancellationNotes = New System.Windows.Forms.TextBox
        Me.fraRArrivalsToday = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.lblSpecialRequest = New System.Windows.Forms.Label
        Me.txtSpecialRequest = New System.Windows.Forms.ComboBox
        Me.lblResortRemaks = New System.Windows.Forms.Label
        Me.TxtResortRemarks = New System.Windows.Forms.TextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.lbltouroprator = New System.Windows.Forms.Label
        Me.TxtTORemarks = New System.Windows.Forms.TextBox
        Me.fraIURemarks = New System.Windows.Forms.GroupBox
        Me.txtIURemarks = New System.Windows.Forms.TextBox
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPayment = New System.Windows.Forms.ComboBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtPaytoResort = New System.Windows.Forms.TextBox
        Me.lblAccounts = New System.Windows.Forms.Label
        Me.txtAccountsRemarks = New System.Windows.Forms.TextBox
        Me.lblAriport = New System.Windows.Forms.Label
        Me.txtAirport = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblcreditlimitval = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblcurbalanceval = New System.Windows.Forms.Label
        Me.UltraExpandableGroupBox2 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel3 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.lblArrInvoice = New System.Windows.Forms.Label
        Me.txtArrInvoice = New System.Windows.Forms.TextBox
        Me.lbldepInvoice = New System.Windows.Forms.Label
        Me.txtDepInvoice = New System.Windows.Forms.TextBox
        Me.btnInvoiced = New System.Windows.Forms.Button
        Me.btnawt = New System.Windows.Forms.Button
        Me.lblPaytoResort = New System.Windows.Forms.Label
        Me.txtPaytoResort1 = New System.Windows.Forms.TextBox
        Me.lblNoshow = New System.Windows.Forms.Label
        Me.ilbbill = New System.Windows.Forms.Label
        Me.lblCancelDate = New System.Windows.Forms.Label
        Me.pictureBoxMessage = New System.Windows.Forms.PictureBox
        Me.txttimer = New System.Windows.Forms.TextBox
        Me.cmdView = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblHand = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraPAXDetails.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraBookingType.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.fraRArrivalsToday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraRArrivalsToday.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.fraIURemarks.SuspendLayout()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox2.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel3.SuspendLayout()
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UgpaxDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraSupplmtts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ultraFecilites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.mnu1sup.SuspendLayout()
        Me.mnufeci.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 680)
        Me.StatusBar1.Name = "StatusBar1"
        UltraStatusPanel1.Width = 250
        UltraStatusPanel2.Width = 750
        Me.StatusBar1.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.StatusBar1.Size = New System.Drawing.Size(1010, 23)
        Me.StatusBar1.TabIndex = 0
        '
        'lblTo
        '
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(8, 10)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(84, 16)
        Me.lblTo.TabIndex = 1
        Me.lblTo.Text = "&Tour Operator :"
        '
        'cmbTOName
        '
        Me.cmbTOName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTOName.Location = New System.Drawing.Point(96, 7)
        Me.cmbTOName.Name = "cmbTOName"
        Me.cmbTOName.Size = New System.Drawing.Size(230, 22)
        Me.cmbTOName.TabIndex = 2
        '
        'lblResort
        '
        Me.lblResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResort.Location = New System.Drawing.Point(336, 10)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.Size = New System.Drawing.Size(56, 16)
        Me.lblResort.TabIndex = 3
        Me.lblResort.Text = "&Resort :"
        '
        'cmbResortName
        '
        Me.cmbResortName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResortName.Location = New System.Drawing.Point(396, 7)
        Me.cmbResortName.Name = "cmbResortName"
        Me.cmbResortName.Size = New System.Drawing.Size(230, 22)
        Me.cmbResortName.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(636, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Reservation No :"
        '
        'lblRes
        '
        Me.lblRes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRes.Location = New System.Drawing.Point(728, 8)
        Me.lblRes.Name = "lblRes"
        Me.lblRes.Size = New System.Drawing.Size(140, 20)
        Me.lblRes.TabIndex = 6
        Me.lblRes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblRV
        '
        Me.lblRV.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRV.Location = New System.Drawing.Point(876, 10)
        Me.lblRV.Name = "lblRV"
        Me.lblRV.Size = New System.Drawing.Size(40, 16)
        Me.lblRV.TabIndex = 7
        Me.lblRV.Text = "Ver :"
        Me.lblRV.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(636, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Agent :"
        Me.Label6.Visible = False
        '
        'lblAgent
        '
        Me.lblAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgent.Location = New System.Drawing.Point(728, 32)
        Me.lblAgent.Name = "lblAgent"
        Me.lblAgent.Size = New System.Drawing.Size(140, 20)
        Me.lblAgent.TabIndex = 9
        Me.lblAgent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAgent.Visible = False
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.txtTORefNo)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(8, 32)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(318, 44)
        Me.Frame5.TabIndex = 10
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "T/O Reference"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "T/O Ref No :"
        '
        'txtTORefNo
        '
        Me.txtTORefNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTORefNo.Location = New System.Drawing.Point(82, 15)
        Me.txtTORefNo.Name = "txtTORefNo"
        Me.txtTORefNo.Size = New System.Drawing.Size(226, 20)
        Me.txtTORefNo.TabIndex = 12
        Me.txtTORefNo.MaxLength = 50
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Picture1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(336, 32)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(290, 44)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Booking Type"
        '
        'Picture1
        '
        Me.Picture1.Controls.Add(Me.OptG)
        Me.Picture1.Controls.Add(Me.OptO)
        Me.Picture1.Location = New System.Drawing.Point(6, 14)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(278, 26)
        Me.Picture1.TabIndex = 14
        '
        'OptO
        '
        Me.OptO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptO.Location = New System.Drawing.Point(4, 3)
        Me.OptO.Name = "OptO"
        Me.OptO.Size = New System.Drawing.Size(80, 20)
        Me.OptO.TabIndex = 15
        Me.OptO.Text = "&Individual"
        Me.OptO.Checked = True
        '
        'OptG
        '
        Me.OptG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptG.Location = New System.Drawing.Point(90, 3)
        Me.OptG.Name = "OptG"
        Me.OptG.Size = New System.Drawing.Size(70, 20)
        Me.OptG.TabIndex = 16
        Me.OptG.Text = "&Group"
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.chkTicketCheck)
        Me.Frame6.Controls.Add(Me.Label5)
        Me.Frame6.Controls.Add(Me.txtGroupName)
        Me.Frame6.Controls.Add(Me.lblGN)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(8, 80)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(618, 44)
        Me.Frame6.TabIndex = 17
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Group"
        '
        'lblGN
        '
        Me.lblGN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGN.Location = New System.Drawing.Point(8, 18)
        Me.lblGN.Name = "lblGN"
        Me.lblGN.Size = New System.Drawing.Size(78, 16)
        Me.lblGN.TabIndex = 18
        Me.lblGN.Text = "Group Name :"
        Me.lblGN.Visible = False
        '
        'txtGroupName
        '
        Me.txtGroupName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupName.Location = New System.Drawing.Point(90, 15)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(300, 20)
        Me.txtGroupName.TabIndex = 19
        Me.txtGroupName.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(400, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Ticket :"
        '
        'chkTicketCheck
        '
        Me.chkTicketCheck.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTicketCheck.Location = New System.Drawing.Point(464, 15)
        Me.chkTicketCheck.Name = "chkTicketCheck"
        Me.chkTicketCheck.Size = New System.Drawing.Size(140, 22)
        Me.chkTicketCheck.TabIndex = 21
        Me.chkTicketCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.cboClienthandling)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(636, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 68)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Client Handling"
        '
        'cboClienthandling
        '
        Me.cboClienthandling.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClienthandling.Location = New System.Drawing.Point(8, 16)
        Me.cboClienthandling.Name = "cboClienthandling"
        Me.cboClienthandling.Size = New System.Drawing.Size(234, 22)
        Me.cboClienthandling.TabIndex = 23
        Me.cboClienthandling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.Location = New System.Drawing.Point(8, 40)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(234, 22)
        Me.ComboBox1.TabIndex = 24
        Me.ComboBox1.Visible = False
        '
        'ugMasterGrid
        '
        Me.ugMasterGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugMasterGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ugMasterGrid.Location = New System.Drawing.Point(8, 128)
        Me.ugMasterGrid.Name = "ugMasterGrid"
        Me.ugMasterGrid.Size = New System.Drawing.Size(878, 130)
        Me.ugMasterGrid.TabIndex = 25
        '
        'fraPAXDetails
        '
        Me.fraPAXDetails.Controls.Add(Me.UgpaxDetails)
        Me.fraPAXDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPAXDetails.Location = New System.Drawing.Point(8, 262)
        Me.fraPAXDetails.Name = "fraPAXDetails"
        Me.fraPAXDetails.Size = New System.Drawing.Size(878, 134)
        Me.fraPAXDetails.TabIndex = 26
        Me.fraPAXDetails.TabStop = False
        Me.fraPAXDetails.Text = "Pax Details"
        '
        'UgpaxDetails
        '
        Me.UgpaxDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UgpaxDetails.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgpaxDetails.Location = New System.Drawing.Point(6, 16)
        Me.UgpaxDetails.Name = "UgpaxDetails"
        Me.UgpaxDetails.Size = New System.Drawing.Size(866, 112)
        Me.UgpaxDetails.TabIndex = 27
        Me.UgpaxDetails.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.lstDt)
        Me.Frame1.Controls.Add(Me._lblHand_1)
        Me.Frame1.Controls.Add(Me.lstAt)
        Me.Frame1.Controls.Add(Me._lblHand_0)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(8, 400)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(300, 70)
        Me.Frame1.TabIndex = 28
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Transfer"
        '
        '_lblHand_0
        '
        Me._lblHand_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHand_0.Location = New System.Drawing.Point(8, 20)
        Me._lblHand_0.Name = "_lblHand_0"
        Me._lblHand_0.Size = New System.Drawing.Size(90, 16)
        Me._lblHand_0.TabIndex = 29
        Me._lblHand_0.Text = "Arrival By :"
        '
        'lstAt
        '
        Me.lstAt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAt.Location = New System.Drawing.Point(100, 17)
        Me.lstAt.Name = "lstAt"
        Me.lstAt.Size = New System.Drawing.Size(190, 22)
        Me.lstAt.TabIndex = 30
        '
        '_lblHand_1
        '
        Me._lblHand_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHand_1.Location = New System.Drawing.Point(8, 44)
        Me._lblHand_1.Name = "_lblHand_1"
        Me._lblHand_1.Size = New System.Drawing.Size(90, 16)
        Me._lblHand_1.TabIndex = 31
        Me._lblHand_1.Text = "Departure By :"
        '
        'lstDt
        '
        Me.lstDt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDt.Location = New System.Drawing.Point(100, 41)
        Me.lstDt.Name = "lstDt"
        Me.lstDt.Size = New System.Drawing.Size(190, 22)
        Me.lstDt.TabIndex = 32
        '
        'fraBookingType
        '
        Me.fraBookingType.Controls.Add(Me.dtpstatus)
        Me.fraBookingType.Controls.Add(Me.meWaitDate)
        Me.fraBookingType.Controls.Add(Me.optUnabletoConfirm)
        Me.fraBookingType.Controls.Add(Me.optWaitList)
        Me.fraBookingType.Controls.Add(Me.optBooking)
        Me.fraBookingType.Controls.Add(Me.optConfirm)
        Me.fraBookingType.Controls.Add(Me.cboResortStatus)
        Me.fraBookingType.Controls.Add(Me.Label12)
        Me.fraBookingType.Controls.Add(Me.cboToStatus)
        Me.fraBookingType.Controls.Add(Me.Label11)
        Me.fraBookingType.Controls.Add(Me.cboStatus)
        Me.fraBookingType.Controls.Add(Me.Label10)
        Me.fraBookingType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBookingType.Location = New System.Drawing.Point(312, 400)
        Me.fraBookingType.Name = "fraBookingType"
        Me.fraBookingType.Size = New System.Drawing.Size(574, 70)
        Me.fraBookingType.TabIndex = 33
        Me.fraBookingType.TabStop = False
        Me.fraBookingType.Text = "Reservation Status"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Status :"
        '
        'cboStatus
        '
        Me.cboStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStatus.Location = New System.Drawing.Point(60, 17)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(130, 22)
        Me.cboStatus.TabIndex = 35
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Items.AddRange(New Object() {"Confirm", "Booking", "Wait List", "Unable to Confirm"})
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(196, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 16)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "T/O Status :"
        '
        'cboToStatus
        '
        Me.cboToStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboToStatus.Location = New System.Drawing.Point(258, 17)
        Me.cboToStatus.Name = "cboToStatus"
        Me.cboToStatus.Size = New System.Drawing.Size(110, 22)
        Me.cboToStatus.TabIndex = 37
        Me.cboToStatus.Items.AddRange(New Object() {"Confirm", "On Request", "Wait List"})
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(374, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 16)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Resort Status :"
        '
        'cboResortStatus
        '
        Me.cboResortStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboResortStatus.Location = New System.Drawing.Point(452, 17)
        Me.cboResortStatus.Name = "cboResortStatus"
        Me.cboResortStatus.Size = New System.Drawing.Size(114, 22)
        Me.cboResortStatus.TabIndex = 39
        Me.cboResortStatus.Items.AddRange(New Object() {"Confirm", "On Request", "Wait List"})
        '
        'optConfirm
        '
        Me.optConfirm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConfirm.Location = New System.Drawing.Point(8, 44)
        Me.optConfirm.Name = "optConfirm"
        Me.optConfirm.Size = New System.Drawing.Size(64, 20)
        Me.optConfirm.TabIndex = 40
        Me.optConfirm.Text = "Confirm"
        Me.optConfirm.Checked = True
        '
        'optBooking
        '
        Me.optBooking.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBooking.Location = New System.Drawing.Point(74, 44)
        Me.optBooking.Name = "optBooking"
        Me.optBooking.Size = New System.Drawing.Size(64, 20)
        Me.optBooking.TabIndex = 41
        Me.optBooking.Text = "Booking"
        '
        'optWaitList
        '
        Me.optWaitList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optWaitList.Location = New System.Drawing.Point(140, 44)
        Me.optWaitList.Name = "optWaitList"
        Me.optWaitList.Size = New System.Drawing.Size(70, 20)
        Me.optWaitList.TabIndex = 42
        Me.optWaitList.Text = "Wait List"
        '
        'optUnabletoConfirm
        '
        Me.optUnabletoConfirm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUnabletoConfirm.Location = New System.Drawing.Point(212, 44)
        Me.optUnabletoConfirm.Name = "optUnabletoConfirm"
        Me.optUnabletoConfirm.Size = New System.Drawing.Size(112, 20)
        Me.optUnabletoConfirm.TabIndex = 43
        Me.optUnabletoConfirm.Text = "Unable to Confirm"
        '
        'meWaitDate
        '
        Me.meWaitDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.meWaitDate.Location = New System.Drawing.Point(328, 43)
        Me.meWaitDate.Name = "meWaitDate"
        Me.meWaitDate.Size = New System.Drawing.Size(76, 20)
        Me.meWaitDate.TabIndex = 44
        Me.meWaitDate.Visible = False
        '
        'dtpstatus
        '
        Me.dtpstatus.Location = New System.Drawing.Point(410, 43)
        Me.dtpstatus.Name = "dtpstatus"
        Me.dtpstatus.Size = New System.Drawing.Size(100, 20)
        Me.dtpstatus.TabIndex = 45
        Me.dtpstatus.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpstatus.CustomFormat = "dd/MM/yyyy"
        '
        'chkResortIN
        '
        Me.chkResortIN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResortIN.Location = New System.Drawing.Point(6, 16)
        Me.chkResortIN.Name = "chkResortIN"
        Me.chkResortIN.Size = New System.Drawing.Size(100, 20)
        Me.chkResortIN.TabIndex = 46
        Me.chkResortIN.Text = "Resort IN"
        '
        'chkTOIN
        '
        Me.chkTOIN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTOIN.Location = New System.Drawing.Point(6, 40)
        Me.chkTOIN.Name = "chkTOIN"
        Me.chkTOIN.Size = New System.Drawing.Size(100, 20)
        Me.chkTOIN.TabIndex = 47
        Me.chkTOIN.Text = "T/O IN"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTOIN)
        Me.GroupBox2.Controls.Add(Me.chkResortIN)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(890, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 68)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Allotment"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.KeyMsg)
        Me.GroupBox3.Controls.Add(Me.Msgs)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(890, 128)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(112, 72)
        Me.GroupBox3.TabIndex = 49
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Messages"
        '
        'Msgs
        '
        Me.Msgs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msgs.Location = New System.Drawing.Point(6, 16)
        Me.Msgs.Name = "Msgs"
        Me.Msgs.Size = New System.Drawing.Size(100, 24)
        Me.Msgs.TabIndex = 50
        Me.Msgs.Visible = False
        '
        'KeyMsg
        '
        Me.KeyMsg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyMsg.Location = New System.Drawing.Point(6, 42)
        Me.KeyMsg.Name = "KeyMsg"
        Me.KeyMsg.Size = New System.Drawing.Size(100, 24)
        Me.KeyMsg.TabIndex = 51
        Me.KeyMsg.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 0)
        Me.Label3.TabIndex = 52
        Me.Label3.Visible = False
        '
        'UltraTabControl2
        '
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl2.Location = New System.Drawing.Point(8, 474)
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl2.Size = New System.Drawing.Size(600, 166)
        Me.UltraTabControl2.TabIndex = 53
        UltraTab1.TabPage = Me.UltraTabPageControl3
        UltraTab1.Text = "&Supplements"
        UltraTab2.TabPage = Me.UltraTabPageControl4
        UltraTab2.Text = "&Facilities"
        UltraTab3.TabPage = Me.UltraTabPageControl1
        UltraTab3.Text = "Cancellation &Notes"
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(596, 140)
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraSupplmtts)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(596, 140)
        '
        'UltraSupplmtts
        '
        Me.UltraSupplmtts.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraSupplmtts.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraSupplmtts.Location = New System.Drawing.Point(0, 0)
        Me.UltraSupplmtts.Name = "UltraSupplmtts"
        Me.UltraSupplmtts.Size = New System.Drawing.Size(596, 140)
        Me.UltraSupplmtts.TabIndex = 54
        Me.UltraSupplmtts.ContextMenuStrip = Me.mnu1sup
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.ultraFecilites)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(596, 140)
        '
        'ultraFecilites
        '
        Me.ultraFecilites.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.ultraFecilites.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ultraFecilites.Location = New System.Drawing.Point(0, 0)
        Me.ultraFecilites.Name = "ultraFecilites"
        Me.ultraFecilites.Size = New System.Drawing.Size(596, 140)
        Me.ultraFecilites.TabIndex = 55
        Me.ultraFecilites.ContextMenuStrip = Me.mnufeci
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.TXTCancellationNotes)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(596, 140)
        '
        'TXTCancellationNotes
        '
        Me.TXTCancellationNotes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCancellationNotes.Location = New System.Drawing.Point(0, 0)
        Me.TXTCancellationNotes.Name = "TXTCancellationNotes"
        Me.TXTCancellationNotes.Size = New System.Drawing.Size(596, 140)
        Me.TXTCancellationNotes.TabIndex = 56
        Me.TXTCancellationNotes.Multiline = True
        Me.TXTCancellationNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'fraRArrivalsToday
        '
        Me.fraRArrivalsToday.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.fraRArrivalsToday.Expanded = True
        Me.fraRArrivalsToday.ExpandedSize = New System.Drawing.Size(274, 166)
        Me.fraRArrivalsToday.Location = New System.Drawing.Point(612, 474)
        Me.fraRArrivalsToday.Name = "fraRArrivalsToday"
        Me.fraRArrivalsToday.Size = New System.Drawing.Size(274, 166)
        Me.fraRArrivalsToday.TabIndex = 57
        Me.fraRArrivalsToday.Text = "Remarks"
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.fraIURemarks)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Frame3)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.TxtResortRemarks)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblResortRemaks)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtSpecialRequest)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblSpecialRequest)
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(268, 144)
        '
        'lblSpecialRequest
        '
        Me.lblSpecialRequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecialRequest.Location = New System.Drawing.Point(2, 4)
        Me.lblSpecialRequest.Name = "lblSpecialRequest"
        Me.lblSpecialRequest.Size = New System.Drawing.Size(80, 16)
        Me.lblSpecialRequest.TabIndex = 58
        Me.lblSpecialRequest.Text = "Special Request :"
        '
        'txtSpecialRequest
        '
        Me.txtSpecialRequest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialRequest.Location = New System.Drawing.Point(84, 1)
        Me.txtSpecialRequest.Name = "txtSpecialRequest"
        Me.txtSpecialRequest.Size = New System.Drawing.Size(180, 22)
        Me.txtSpecialRequest.TabIndex = 59
        '
        'lblResortRemaks
        '
        Me.lblResortRemaks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResortRemaks.Location = New System.Drawing.Point(2, 28)
        Me.lblResortRemaks.Name = "lblResortRemaks"
        Me.lblResortRemaks.Size = New System.Drawing.Size(80, 16)
        Me.lblResortRemaks.TabIndex = 60
        Me.lblResortRemaks.Text = "Resort Remarks :"
        '
        'TxtResortRemarks
        '
        Me.TxtResortRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtResortRemarks.Location = New System.Drawing.Point(84, 25)
        Me.TxtResortRemarks.Name = "TxtResortRemarks"
        Me.TxtResortRemarks.Size = New System.Drawing.Size(180, 20)
        Me.TxtResortRemarks.TabIndex = 61
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.TxtTORemarks)
        Me.Frame3.Controls.Add(Me.lbltouroprator)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(0, 48)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(266, 40)
        Me.Frame3.TabIndex = 62
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "T/O Remarks"
        '
        'lbltouroprator
        '
        Me.lbltouroprator.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltouroprator.Location = New System.Drawing.Point(2, 0)
        Me.lbltouroprator.Name = "lbltouroprator"
        Me.lbltouroprator.Size = New System.Drawing.Size(0, 0)
        Me.lbltouroprator.TabIndex = 63
        Me.lbltouroprator.Visible = False
        '
        'TxtTORemarks
        '
        Me.TxtTORemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTORemarks.Location = New System.Drawing.Point(6, 15)
        Me.TxtTORemarks.Name = "TxtTORemarks"
        Me.TxtTORemarks.Size = New System.Drawing.Size(254, 20)
        Me.TxtTORemarks.TabIndex = 64
        '
        'fraIURemarks
        '
        Me.fraIURemarks.Controls.Add(Me.txtIURemarks)
        Me.fraIURemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIURemarks.Location = New System.Drawing.Point(0, 88)
        Me.fraIURemarks.Name = "fraIURemarks"
        Me.fraIURemarks.Size = New System.Drawing.Size(266, 40)
        Me.fraIURemarks.TabIndex = 65
        Me.fraIURemarks.TabStop = False
        Me.fraIURemarks.Text = "Internal Remarks"
        '
        'txtIURemarks
        '
        Me.txtIURemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIURemarks.Location = New System.Drawing.Point(6, 15)
        Me.txtIURemarks.Name = "txtIURemarks"
        Me.txtIURemarks.Size = New System.Drawing.Size(254, 20)
        Me.txtIURemarks.TabIndex = 66
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.UltraExpandableGroupBox1.Expanded = True
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(112, 266)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(890, 204)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(112, 266)
        Me.UltraExpandableGroupBox1.TabIndex = 67
        Me.UltraExpandableGroupBox1.Text = "Accounts"
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.GroupBox4)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtAirport)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.lblAriport)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtAccountsRemarks)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.lblAccounts)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.txtPaytoResort)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.lblAmount)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.cboPayment)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.Label2)
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(106, 244)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Payment :"
        '
        'cboPayment
        '
        Me.cboPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayment.Location = New System.Drawing.Point(2, 18)
        Me.cboPayment.Name = "cboPayment"
        Me.cboPayment.Size = New System.Drawing.Size(102, 22)
        Me.cboPayment.TabIndex = 69
        '
        'lblAmount
        '
        Me.lblAmount.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(2, 42)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(100, 16)
        Me.lblAmount.TabIndex = 70
        Me.lblAmount.Text = "Pay to Resort :"
        '
        'txtPaytoResort
        '
        Me.txtPaytoResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaytoResort.Location = New System.Drawing.Point(2, 58)
        Me.txtPaytoResort.Name = "txtPaytoResort"
        Me.txtPaytoResort.Size = New System.Drawing.Size(102, 20)
        Me.txtPaytoResort.TabIndex = 71
        '
        'lblAccounts
        '
        Me.lblAccounts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccounts.Location = New System.Drawing.Point(2, 80)
        Me.lblAccounts.Name = "lblAccounts"
        Me.lblAccounts.Size = New System.Drawing.Size(100, 16)
        Me.lblAccounts.TabIndex = 72
        Me.lblAccounts.Text = "Accounts :"
        '
        'txtAccountsRemarks
        '
        Me.txtAccountsRemarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountsRemarks.Location = New System.Drawing.Point(2, 96)
        Me.txtAccountsRemarks.Name = "txtAccountsRemarks"
        Me.txtAccountsRemarks.Size = New System.Drawing.Size(102, 20)
        Me.txtAccountsRemarks.TabIndex = 73
        '
        'lblAriport
        '
        Me.lblAriport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAriport.Location = New System.Drawing.Point(2, 118)
        Me.lblAriport.Name = "lblAriport"
        Me.lblAriport.Size = New System.Drawing.Size(100, 16)
        Me.lblAriport.TabIndex = 74
        Me.lblAriport.Text = "Airport :"
        '
        'txtAirport
        '
        Me.txtAirport.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirport.Location = New System.Drawing.Point(2, 134)
        Me.txtAirport.Name = "txtAirport"
        Me.txtAirport.Size = New System.Drawing.Size(102, 20)
        Me.txtAirport.TabIndex = 75
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblcurbalanceval)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.lblcreditlimitval)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 156)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(106, 46)
        Me.GroupBox4.TabIndex = 76
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Credit"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 14)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Limit :"
        '
        'lblcreditlimitval
        '
        Me.lblcreditlimitval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcreditlimitval.Location = New System.Drawing.Point(52, 14)
        Me.lblcreditlimitval.Name = "lblcreditlimitval"
        Me.lblcreditlimitval.Size = New System.Drawing.Size(52, 14)
        Me.lblcreditlimitval.TabIndex = 78
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 14)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "Balance :"
        '
        'lblcurbalanceval
        '
        Me.lblcurbalanceval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcurbalanceval.Location = New System.Drawing.Point(52, 30)
        Me.lblcurbalanceval.Name = "lblcurbalanceval"
        Me.lblcurbalanceval.Size = New System.Drawing.Size(52, 14)
        Me.lblcurbalanceval.TabIndex = 80
        '
        'UltraExpandableGroupBox2
        '
        Me.UltraExpandableGroupBox2.Controls.Add(Me.UltraExpandableGroupBoxPanel3)
        Me.UltraExpandableGroupBox2.Expanded = True
        Me.UltraExpandableGroupBox2.ExpandedSize = New System.Drawing.Size(112, 166)
        Me.UltraExpandableGroupBox2.Location = New System.Drawing.Point(890, 474)
        Me.UltraExpandableGroupBox2.Name = "UltraExpandableGroupBox2"
        Me.UltraExpandableGroupBox2.Size = New System.Drawing.Size(112, 166)
        Me.UltraExpandableGroupBox2.TabIndex = 81
        Me.UltraExpandableGroupBox2.Text = "Invoice"
        '
        'UltraExpandableGroupBoxPanel3
        '
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.btnawt)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.btnInvoiced)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.txtDepInvoice)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.lbldepInvoice)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.txtArrInvoice)
        Me.UltraExpandableGroupBoxPanel3.Controls.Add(Me.lblArrInvoice)
        Me.UltraExpandableGroupBoxPanel3.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel3.Name = "UltraExpandableGroupBoxPanel3"
        Me.UltraExpandableGroupBoxPanel3.Size = New System.Drawing.Size(106, 144)
        '
        'lblArrInvoice
        '
        Me.lblArrInvoice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrInvoice.Location = New System.Drawing.Point(2, 2)
        Me.lblArrInvoice.Name = "lblArrInvoice"
        Me.lblArrInvoice.Size = New System.Drawing.Size(100, 16)
        Me.lblArrInvoice.TabIndex = 82
        Me.lblArrInvoice.Text = "Arr. Invoice :"
        '
        'txtArrInvoice
        '
        Me.txtArrInvoice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArrInvoice.Location = New System.Drawing.Point(2, 18)
        Me.txtArrInvoice.Name = "txtArrInvoice"
        Me.txtArrInvoice.Size = New System.Drawing.Size(102, 20)
        Me.txtArrInvoice.TabIndex = 83
        '
        'lbldepInvoice
        '
        Me.lbldepInvoice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepInvoice.Location = New System.Drawing.Point(2, 40)
        Me.lbldepInvoice.Name = "lbldepInvoice"
        Me.lbldepInvoice.Size = New System.Drawing.Size(100, 16)
        Me.lbldepInvoice.TabIndex = 84
        Me.lbldepInvoice.Text = "Dep. Invoice :"
        '
        'txtDepInvoice
        '
        Me.txtDepInvoice.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDepInvoice.Location = New System.Drawing.Point(2, 56)
        Me.txtDepInvoice.Name = "txtDepInvoice"
        Me.txtDepInvoice.Size = New System.Drawing.Size(102, 20)
        Me.txtDepInvoice.TabIndex = 85
        '
        'btnInvoiced
        '
        Me.btnInvoiced.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInvoiced.Location = New System.Drawing.Point(2, 80)
        Me.btnInvoiced.Name = "btnInvoiced"
        Me.btnInvoiced.Size = New System.Drawing.Size(102, 22)
        Me.btnInvoiced.TabIndex = 86
        Me.btnInvoiced.Text = "Invoiced"
        '
        'btnawt
        '
        Me.btnawt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnawt.Location = New System.Drawing.Point(2, 104)
        Me.btnawt.Name = "btnawt"
        Me.btnawt.Size = New System.Drawing.Size(102, 22)
        Me.btnawt.TabIndex = 87
        Me.btnawt.Text = "AWT"
        Me.btnawt.Visible = False
        '
        'lblPaytoResort
        '
        Me.lblPaytoResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaytoResort.Location = New System.Drawing.Point(0, 0)
        Me.lblPaytoResort.Name = "lblPaytoResort"
        Me.lblPaytoResort.Size = New System.Drawing.Size(0, 0)
        Me.lblPaytoResort.TabIndex = 88
        Me.lblPaytoResort.Visible = False
        '
        'txtPaytoResort1
        '
        Me.txtPaytoResort1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaytoResort1.Location = New System.Drawing.Point(0, 0)
        Me.txtPaytoResort1.Name = "txtPaytoResort1"
        Me.txtPaytoResort1.Size = New System.Drawing.Size(0, 0)
        Me.txtPaytoResort1.TabIndex = 89
        Me.txtPaytoResort1.Visible = False
        '
        'lblNoshow
        '
        Me.lblNoshow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoshow.Location = New System.Drawing.Point(612, 648)
        Me.lblNoshow.Name = "lblNoshow"
        Me.lblNoshow.Size = New System.Drawing.Size(100, 20)
        Me.lblNoshow.TabIndex = 90
        Me.lblNoshow.Visible = False
        '
        'ilbbill
        '
        Me.ilbbill.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ilbbill.Location = New System.Drawing.Point(716, 648)
        Me.ilbbill.Name = "ilbbill"
        Me.ilbbill.Size = New System.Drawing.Size(100, 20)
        Me.ilbbill.TabIndex = 91
        Me.ilbbill.Visible = False
        '
        'lblCancelDate
        '
        Me.lblCancelDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelDate.Location = New System.Drawing.Point(8, 648)
        Me.lblCancelDate.Name = "lblCancelDate"
        Me.lblCancelDate.Size = New System.Drawing.Size(220, 20)
        Me.lblCancelDate.TabIndex = 92
        Me.lblCancelDate.ForeColor = System.Drawing.Color.Red
        Me.lblCancelDate.Visible = False
        '
        'pictureBoxMessage
        '
        Me.pictureBoxMessage.Location = New System.Drawing.Point(232, 646)
        Me.pictureBoxMessage.Name = "pictureBoxMessage"
        Me.pictureBoxMessage.Size = New System.Drawing.Size(24, 24)
        Me.pictureBoxMessage.TabIndex = 93
        Me.pictureBoxMessage.Visible = False
        '
        'txttimer
        '
        Me.txttimer.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttimer.Location = New System.Drawing.Point(260, 648)
        Me.txttimer.Name = "txttimer"
        Me.txttimer.Size = New System.Drawing.Size(30, 20)
        Me.txttimer.TabIndex = 94
        Me.txttimer.Visible = False
        '
        'cmdView
        '
        Me.cmdView.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdView.Location = New System.Drawing.Point(572, 644)
        Me.cmdView.Name = "cmdView"
        Me.cmdView.Size = New System.Drawing.Size(90, 28)
        Me.cmdView.TabIndex = 95
        Me.cmdView.Text = "&View"
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(666, 644)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(90, 28)
        Me.cmdClear.TabIndex = 96
        Me.cmdClear.Text = "C&lear"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(760, 644)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 28)
        Me.cmdOK.TabIndex = 97
        Me.cmdOK.Text = "&OK"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(854, 644)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 28)
        Me.cmdClose.TabIndex = 98
        Me.cmdClose.Text = "&Close"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TpDelete, Me.toooltipdelete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(133, 48)
        '
        'TpDelete
        '
        Me.TpDelete.Name = "TpDelete"
        Me.TpDelete.Size = New System.Drawing.Size(132, 22)
        Me.TpDelete.Text = "&Delete"
        '
        'toooltipdelete
        '
        Me.toooltipdelete.Name = "toooltipdelete"
        Me.toooltipdelete.Size = New System.Drawing.Size(132, 22)
        Me.toooltipdelete.Text = "Delete &All"
        '
        'mnu1sup
        '
        Me.mnu1sup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.mnu1sup.Name = "mnu1sup"
        Me.mnu1sup.Size = New System.Drawing.Size(133, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'mnufeci
        '
        Me.mnufeci.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem1})
        Me.mnufeci.Name = "mnufeci"
        Me.mnufeci.Size = New System.Drawing.Size(133, 26)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.DeleteToolStripMenuItem1.Text = "&Delete"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Pax0")
        Me.ImageList1.Images.SetKeyName(1, "Pax1")
        Me.ImageList1.Images.SetKeyName(2, "Pax2")
        Me.ImageList1.Images.SetKeyName(3, "Pax3")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        Me.Timer1.SynchronizingObject = Me
        '
        'lblHand
        '
        Me.lblHand.SetIndex(Me._lblHand_0, CType(0, Short))
        Me.lblHand.SetIndex(Me._lblHand_1, CType(1, Short))
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Category"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Meal Plan"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Rooms"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Adults"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Children"
        '
        'frmReservationDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 703)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdView)
        Me.Controls.Add(Me.txttimer)
        Me.Controls.Add(Me.pictureBoxMessage)
        Me.Controls.Add(Me.lblCancelDate)
        Me.Controls.Add(Me.ilbbill)
        Me.Controls.Add(Me.lblNoshow)
        Me.Controls.Add(Me.txtPaytoResort1)
        Me.Controls.Add(Me.lblPaytoResort)
        Me.Controls.Add(Me.UltraExpandableGroupBox2)
        Me.Controls.Add(Me.UltraExpandableGroupBox1)
        Me.Controls.Add(Me.fraRArrivalsToday)
        Me.Controls.Add(Me.UltraTabControl2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.fraBookingType)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraPAXDetails)
        Me.Controls.Add(Me.ugMasterGrid)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.lblAgent)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblRV)
        Me.Controls.Add(Me.lblRes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbResortName)
        Me.Controls.Add(Me.lblResort)
        Me.Controls.Add(Me.cmbTOName)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationDetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservation Details"
        Me.UltraExpandableGroupBoxPanel3.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel3.PerformLayout()
        CType(Me.UltraExpandableGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.PerformLayout()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.fraIURemarks.ResumeLayout(False)
        Me.fraIURemarks.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.fraRArrivalsToday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraRArrivalsToday.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl4.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl3.PerformLayout()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.fraBookingType.ResumeLayout(False)
        Me.fraBookingType.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fraPAXDetails.ResumeLayout(False)
        Me.fraPAXDetails.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugMasterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UgpaxDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraSupplmtts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ultraFecilites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.mnu1sup.ResumeLayout(False)
        Me.mnufeci.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
