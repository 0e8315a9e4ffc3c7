Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Partial Class frmResort
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Room Category")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Meal Plans")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transfer Type")
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SLNo")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Criteria")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inv%")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inv Rate")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bill%")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bill Rate")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Active")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id")
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ultraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SLNo")
        Dim ultraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Criteria")
        Dim ultraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv%")
        Dim ultraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv Rate")
        Dim ultraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill%")
        Dim ultraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill Rate")
        Dim ultraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
        Dim ultraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("id")
        Dim appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("RoomId")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL No")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Room Category", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("View Order")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Active")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("No of Rooms", 0)
        Dim appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ultraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("RoomId")
        Dim ultraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SL No")
        Dim ultraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Room Category")
        Dim ultraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("View Order")
        Dim ultraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
        Dim ultraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SLNo")
        Dim ultraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Criteria")
        Dim ultraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv%")
        Dim ultraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv Rate")
        Dim ultraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill%")
        Dim ultraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill Rate")
        Dim ultraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
        Dim ultraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SLNo")
        Dim ultraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Criteria")
        Dim ultraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv%")
        Dim ultraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv Rate")
        Dim ultraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill%")
        Dim ultraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill Rate")
        Dim ultraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
        Dim ultraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("RoomId")
        Dim ultraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SL No")
        Dim ultraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Room Category")
        Dim ultraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("View Order")
        Dim ultraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("RoomId")
        Dim ultraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SL No")
        Dim ultraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Room Category")
        Dim ultraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("View Order")
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResort))
        Dim ultraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SLNo")
        Dim ultraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Criteria")
        Dim ultraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv%")
        Dim ultraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv Rate")
        Dim ultraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill%")
        Dim ultraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Bill Rate")
        Dim ultraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkBlockResort = New System.Windows.Forms.CheckBox()
        Me.groupResortAcc = New System.Windows.Forms.GroupBox()
        Me.cboDisAcHead = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboHandlingAcHead = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboFacAcHead = New System.Windows.Forms.ComboBox()
        Me.cboTransAcHead = New System.Windows.Forms.ComboBox()
        Me.cboSupAcHead = New System.Windows.Forms.ComboBox()
        Me.cboAccAcHead = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkValidatePax = New System.Windows.Forms.CheckBox()
        Me.cboResAgent = New System.Windows.Forms.ComboBox()
        Me.txtNextNo = New System.Windows.Forms.TextBox()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.txtNoofRooms = New System.Windows.Forms.TextBox()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txtAtoll = New System.Windows.Forms.TextBox()
        Me.txtWebSite = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtTelePhone = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblresagent = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.lblNoOfRooms = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.lstRoomcategory = New System.Windows.Forms.ListView()
        Me._lvwRoomCategory_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lvwRoomCategory_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.OptRoomType = New System.Windows.Forms.RadioButton()
        Me.OptTransferType = New System.Windows.Forms.RadioButton()
        Me.OptMealPlan = New System.Windows.Forms.RadioButton()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.cmdEditRT = New System.Windows.Forms.Button()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.TreDetails = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UltraGridResortUse = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource7 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UltraGridViewOrder = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource4 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCPersonDesig3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCpersonMob3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCPersonemail3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtContactPerson3 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCPersonDesig2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCpersonMob2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCPersonemail2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtContactPerson2 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCPersonDesig1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCpersonMob1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCPersonemail1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtContactPerson = New System.Windows.Forms.TextBox()
        Me.UltraDataSource6 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ugMasterTab = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.UltraDataSource5 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.cboTransdisAcc = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cboSuppdisAcc = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboFacdisAcc = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboMiscdisAcc = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.groupResortAcc.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UltraGridResortUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.UltraGridViewOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugMasterTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugMasterTab.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabPageControl1.Controls.Add(Me.Frame1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(680, 524)
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame1.Controls.Add(Me.chkBlockResort)
        Me.Frame1.Controls.Add(Me.groupResortAcc)
        Me.Frame1.Controls.Add(Me.chkValidatePax)
        Me.Frame1.Controls.Add(Me.cboResAgent)
        Me.Frame1.Controls.Add(Me.txtNextNo)
        Me.Frame1.Controls.Add(Me.txtPrefix)
        Me.Frame1.Controls.Add(Me.txtComments)
        Me.Frame1.Controls.Add(Me.txtNoofRooms)
        Me.Frame1.Controls.Add(Me.cboCurrency)
        Me.Frame1.Controls.Add(Me.txtCode)
        Me.Frame1.Controls.Add(Me.txtAtoll)
        Me.Frame1.Controls.Add(Me.txtWebSite)
        Me.Frame1.Controls.Add(Me.txtAddress2)
        Me.Frame1.Controls.Add(Me.txtAddress1)
        Me.Frame1.Controls.Add(Me.txtName)
        Me.Frame1.Controls.Add(Me.txtTelePhone)
        Me.Frame1.Controls.Add(Me.txtFaxNo)
        Me.Frame1.Controls.Add(Me.txtEmail)
        Me.Frame1.Controls.Add(Me.lblresagent)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.lblComments)
        Me.Frame1.Controls.Add(Me.lblNoOfRooms)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, -1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(683, 523)
        Me.Frame1.TabIndex = 42
        Me.Frame1.TabStop = False
        '
        'chkBlockResort
        '
        Me.chkBlockResort.BackColor = System.Drawing.Color.Transparent
        Me.chkBlockResort.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBlockResort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBlockResort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlockResort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlockResort.Location = New System.Drawing.Point(225, 352)
        Me.chkBlockResort.Name = "chkBlockResort"
        Me.chkBlockResort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBlockResort.Size = New System.Drawing.Size(87, 19)
        Me.chkBlockResort.TabIndex = 34
        Me.chkBlockResort.Text = "Block Resort"
        Me.chkBlockResort.UseVisualStyleBackColor = False
        '
        'groupResortAcc
        '
        Me.groupResortAcc.Controls.Add(Me.Label34)
        Me.groupResortAcc.Controls.Add(Me.cboMiscdisAcc)
        Me.groupResortAcc.Controls.Add(Me.cboFacdisAcc)
        Me.groupResortAcc.Controls.Add(Me.Label33)
        Me.groupResortAcc.Controls.Add(Me.cboSuppdisAcc)
        Me.groupResortAcc.Controls.Add(Me.Label32)
        Me.groupResortAcc.Controls.Add(Me.cboTransdisAcc)
        Me.groupResortAcc.Controls.Add(Me.Label31)
        Me.groupResortAcc.Controls.Add(Me.cboDisAcHead)
        Me.groupResortAcc.Controls.Add(Me.Label30)
        Me.groupResortAcc.Controls.Add(Me.cboHandlingAcHead)
        Me.groupResortAcc.Controls.Add(Me.Label29)
        Me.groupResortAcc.Controls.Add(Me.cboFacAcHead)
        Me.groupResortAcc.Controls.Add(Me.cboTransAcHead)
        Me.groupResortAcc.Controls.Add(Me.cboSupAcHead)
        Me.groupResortAcc.Controls.Add(Me.cboAccAcHead)
        Me.groupResortAcc.Controls.Add(Me.Label17)
        Me.groupResortAcc.Controls.Add(Me.Label16)
        Me.groupResortAcc.Controls.Add(Me.Label15)
        Me.groupResortAcc.Controls.Add(Me.Label14)
        Me.groupResortAcc.Location = New System.Drawing.Point(6, 369)
        Me.groupResortAcc.Name = "groupResortAcc"
        Me.groupResortAcc.Size = New System.Drawing.Size(669, 151)
        Me.groupResortAcc.TabIndex = 33
        Me.groupResortAcc.TabStop = False
        '
        'cboDisAcHead
        '
        Me.cboDisAcHead.FormattingEnabled = True
        Me.cboDisAcHead.Location = New System.Drawing.Point(443, 68)
        Me.cboDisAcHead.Name = "cboDisAcHead"
        Me.cboDisAcHead.Size = New System.Drawing.Size(211, 22)
        Me.cboDisAcHead.TabIndex = 40
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(340, 73)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 14)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Acc discount Acc :"
        '
        'cboHandlingAcHead
        '
        Me.cboHandlingAcHead.FormattingEnabled = True
        Me.cboHandlingAcHead.Location = New System.Drawing.Point(123, 69)
        Me.cboHandlingAcHead.Name = "cboHandlingAcHead"
        Me.cboHandlingAcHead.Size = New System.Drawing.Size(211, 22)
        Me.cboHandlingAcHead.TabIndex = 38
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 70)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 14)
        Me.Label29.TabIndex = 37
        Me.Label29.Text = "Handling Acc :"
        '
        'cboFacAcHead
        '
        Me.cboFacAcHead.FormattingEnabled = True
        Me.cboFacAcHead.Location = New System.Drawing.Point(444, 40)
        Me.cboFacAcHead.Name = "cboFacAcHead"
        Me.cboFacAcHead.Size = New System.Drawing.Size(210, 22)
        Me.cboFacAcHead.TabIndex = 36
        '
        'cboTransAcHead
        '
        Me.cboTransAcHead.FormattingEnabled = True
        Me.cboTransAcHead.Location = New System.Drawing.Point(444, 12)
        Me.cboTransAcHead.Name = "cboTransAcHead"
        Me.cboTransAcHead.Size = New System.Drawing.Size(211, 22)
        Me.cboTransAcHead.TabIndex = 35
        '
        'cboSupAcHead
        '
        Me.cboSupAcHead.FormattingEnabled = True
        Me.cboSupAcHead.Location = New System.Drawing.Point(123, 40)
        Me.cboSupAcHead.Name = "cboSupAcHead"
        Me.cboSupAcHead.Size = New System.Drawing.Size(211, 22)
        Me.cboSupAcHead.TabIndex = 34
        '
        'cboAccAcHead
        '
        Me.cboAccAcHead.FormattingEnabled = True
        Me.cboAccAcHead.Location = New System.Drawing.Point(123, 12)
        Me.cboAccAcHead.Name = "cboAccAcHead"
        Me.cboAccAcHead.Size = New System.Drawing.Size(211, 22)
        Me.cboAccAcHead.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(343, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(69, 14)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Facility Acc :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(346, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(78, 14)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Transfer Acc &:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(11, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(92, 14)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "S&upplement Acc :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(11, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(113, 14)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Accommodat&ion Acc :"
        '
        'chkValidatePax
        '
        Me.chkValidatePax.BackColor = System.Drawing.Color.Transparent
        Me.chkValidatePax.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkValidatePax.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkValidatePax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkValidatePax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkValidatePax.Location = New System.Drawing.Point(490, 352)
        Me.chkValidatePax.Name = "chkValidatePax"
        Me.chkValidatePax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkValidatePax.Size = New System.Drawing.Size(172, 19)
        Me.chkValidatePax.TabIndex = 32
        Me.chkValidatePax.Text = "&Validate Pax/Adults in Booking"
        Me.chkValidatePax.UseVisualStyleBackColor = False
        '
        'cboResAgent
        '
        Me.cboResAgent.BackColor = System.Drawing.SystemColors.Window
        Me.cboResAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboResAgent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResAgent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboResAgent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboResAgent.Location = New System.Drawing.Point(130, 44)
        Me.cboResAgent.Name = "cboResAgent"
        Me.cboResAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboResAgent.Size = New System.Drawing.Size(532, 22)
        Me.cboResAgent.Sorted = True
        Me.cboResAgent.TabIndex = 5
        '
        'txtNextNo
        '
        Me.txtNextNo.AcceptsReturn = True
        Me.txtNextNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNextNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNextNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNextNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNextNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNextNo.Location = New System.Drawing.Point(409, 349)
        Me.txtNextNo.MaxLength = 5
        Me.txtNextNo.Name = "txtNextNo"
        Me.txtNextNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNextNo.Size = New System.Drawing.Size(77, 20)
        Me.txtNextNo.TabIndex = 31
        '
        'txtPrefix
        '
        Me.txtPrefix.AcceptsReturn = True
        Me.txtPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrefix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrefix.Location = New System.Drawing.Point(130, 349)
        Me.txtPrefix.MaxLength = 5
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrefix.Size = New System.Drawing.Size(89, 20)
        Me.txtPrefix.TabIndex = 29
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(130, 290)
        Me.txtComments.MaxLength = 500
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(532, 49)
        Me.txtComments.TabIndex = 27
        '
        'txtNoofRooms
        '
        Me.txtNoofRooms.AcceptsReturn = True
        Me.txtNoofRooms.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoofRooms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoofRooms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoofRooms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoofRooms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoofRooms.Location = New System.Drawing.Point(287, 233)
        Me.txtNoofRooms.MaxLength = 4
        Me.txtNoofRooms.Name = "txtNoofRooms"
        Me.txtNoofRooms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoofRooms.Size = New System.Drawing.Size(105, 20)
        Me.txtNoofRooms.TabIndex = 23
        Me.txtNoofRooms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboCurrency
        '
        Me.cboCurrency.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurrency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCurrency.Items.AddRange(New Object() {"Dollar", "Mark", "Pounds", "Riffiah", "Rupees", "Yen"})
        Me.cboCurrency.Location = New System.Drawing.Point(426, 138)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurrency.Size = New System.Drawing.Size(236, 22)
        Me.cboCurrency.TabIndex = 13
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(130, 14)
        Me.txtCode.MaxLength = 5
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(120, 20)
        Me.txtCode.TabIndex = 1
        '
        'txtAtoll
        '
        Me.txtAtoll.AcceptsReturn = True
        Me.txtAtoll.BackColor = System.Drawing.SystemColors.Window
        Me.txtAtoll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAtoll.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAtoll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAtoll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAtoll.Location = New System.Drawing.Point(130, 138)
        Me.txtAtoll.MaxLength = 50
        Me.txtAtoll.Name = "txtAtoll"
        Me.txtAtoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAtoll.Size = New System.Drawing.Size(217, 20)
        Me.txtAtoll.TabIndex = 11
        '
        'txtWebSite
        '
        Me.txtWebSite.AcceptsReturn = True
        Me.txtWebSite.BackColor = System.Drawing.SystemColors.Window
        Me.txtWebSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWebSite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWebSite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebSite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWebSite.Location = New System.Drawing.Point(130, 262)
        Me.txtWebSite.MaxLength = 50
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWebSite.Size = New System.Drawing.Size(532, 20)
        Me.txtWebSite.TabIndex = 25
        '
        'txtAddress2
        '
        Me.txtAddress2.AcceptsReturn = True
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress2.Location = New System.Drawing.Point(130, 106)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress2.Size = New System.Drawing.Size(532, 20)
        Me.txtAddress2.TabIndex = 9
        '
        'txtAddress1
        '
        Me.txtAddress1.AcceptsReturn = True
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress1.Location = New System.Drawing.Point(130, 77)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress1.Size = New System.Drawing.Size(532, 20)
        Me.txtAddress1.TabIndex = 7
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(309, 14)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(353, 20)
        Me.txtName.TabIndex = 3
        '
        'txtTelePhone
        '
        Me.txtTelePhone.AcceptsReturn = True
        Me.txtTelePhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelePhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelePhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTelePhone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelePhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTelePhone.Location = New System.Drawing.Point(130, 171)
        Me.txtTelePhone.MaxLength = 50
        Me.txtTelePhone.Name = "txtTelePhone"
        Me.txtTelePhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTelePhone.Size = New System.Drawing.Size(217, 20)
        Me.txtTelePhone.TabIndex = 15
        '
        'txtFaxNo
        '
        Me.txtFaxNo.AcceptsReturn = True
        Me.txtFaxNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtFaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFaxNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFaxNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaxNo.Location = New System.Drawing.Point(426, 171)
        Me.txtFaxNo.MaxLength = 15
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFaxNo.Size = New System.Drawing.Size(236, 20)
        Me.txtFaxNo.TabIndex = 17
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(130, 202)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(532, 20)
        Me.txtEmail.TabIndex = 19
        '
        'lblresagent
        '
        Me.lblresagent.AutoSize = True
        Me.lblresagent.BackColor = System.Drawing.Color.Transparent
        Me.lblresagent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblresagent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresagent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblresagent.Location = New System.Drawing.Point(17, 47)
        Me.lblresagent.Name = "lblresagent"
        Me.lblresagent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblresagent.Size = New System.Drawing.Size(77, 14)
        Me.lblresagent.TabIndex = 4
        Me.lblresagent.Text = "Resort &Agent :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(324, 353)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(83, 14)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Next # for Re&q :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(18, 353)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(80, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Pre&fix for Req.:"
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.BackColor = System.Drawing.Color.Transparent
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComments.Location = New System.Drawing.Point(17, 304)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(60, 14)
        Me.lblComments.TabIndex = 26
        Me.lblComments.Text = "Comment&s:"
        '
        'lblNoOfRooms
        '
        Me.lblNoOfRooms.AutoSize = True
        Me.lblNoOfRooms.BackColor = System.Drawing.Color.Transparent
        Me.lblNoOfRooms.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoOfRooms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfRooms.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoOfRooms.Location = New System.Drawing.Point(127, 235)
        Me.lblNoOfRooms.Name = "lblNoOfRooms"
        Me.lblNoOfRooms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoOfRooms.Size = New System.Drawing.Size(163, 14)
        Me.lblNoOfRooms.TabIndex = 22
        Me.lblNoOfRooms.Text = "Num&ber of Rooms in the Resort :"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(365, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Currenc&y :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(17, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "R&esort Code :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(18, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(53, 14)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "&WebSite :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(18, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(34, 14)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "A&toll :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(18, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(61, 14)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Address&2 :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(264, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(43, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Name  :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(18, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 14)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Address&1 :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(52, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Te&le. No :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(365, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(47, 14)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Fa&x No :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(18, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(53, 14)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "E-&mail ID :"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabPageControl3.Controls.Add(Me.Frame2)
        Me.UltraTabPageControl3.Controls.Add(Me.TreDetails)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(680, 524)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Frame2.Controls.Add(Me.lstRoomcategory)
        Me.Frame2.Controls.Add(Me.Picture1)
        Me.Frame2.Controls.Add(Me.Picture2)
        Me.Frame2.Controls.Add(Me.Line1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(-2, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(261, 520)
        Me.Frame2.TabIndex = 43
        Me.Frame2.TabStop = False
        '
        'lstRoomcategory
        '
        Me.lstRoomcategory.BackColor = System.Drawing.SystemColors.Window
        Me.lstRoomcategory.CheckBoxes = True
        Me.lstRoomcategory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvwRoomCategory_ColumnHeader_3, Me._lvwRoomCategory_ColumnHeader_2})
        Me.lstRoomcategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRoomcategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstRoomcategory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstRoomcategory.Location = New System.Drawing.Point(10, 99)
        Me.lstRoomcategory.Name = "lstRoomcategory"
        Me.lstRoomcategory.Size = New System.Drawing.Size(233, 345)
        Me.lstRoomcategory.TabIndex = 53
        Me.lstRoomcategory.UseCompatibleStateImageBehavior = False
        Me.lstRoomcategory.View = System.Windows.Forms.View.Details
        '
        '_lvwRoomCategory_ColumnHeader_3
        '
        Me._lvwRoomCategory_ColumnHeader_3.Text = ""
        Me._lvwRoomCategory_ColumnHeader_3.Width = 221
        '
        '_lvwRoomCategory_ColumnHeader_2
        '
        Me._lvwRoomCategory_ColumnHeader_2.Text = "Room Category Code"
        Me._lvwRoomCategory_ColumnHeader_2.Width = 0
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Transparent
        Me.Picture1.Controls.Add(Me.OptRoomType)
        Me.Picture1.Controls.Add(Me.OptTransferType)
        Me.Picture1.Controls.Add(Me.OptMealPlan)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(10, 16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(103, 75)
        Me.Picture1.TabIndex = 47
        Me.Picture1.TabStop = True
        '
        'OptRoomType
        '
        Me.OptRoomType.BackColor = System.Drawing.Color.Transparent
        Me.OptRoomType.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptRoomType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRoomType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptRoomType.Location = New System.Drawing.Point(8, 2)
        Me.OptRoomType.Name = "OptRoomType"
        Me.OptRoomType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptRoomType.Size = New System.Drawing.Size(110, 19)
        Me.OptRoomType.TabIndex = 1
        Me.OptRoomType.TabStop = True
        Me.OptRoomType.Text = "Room Category"
        Me.OptRoomType.UseVisualStyleBackColor = False
        '
        'OptTransferType
        '
        Me.OptTransferType.BackColor = System.Drawing.Color.Transparent
        Me.OptTransferType.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTransferType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTransferType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTransferType.Location = New System.Drawing.Point(6, 52)
        Me.OptTransferType.Name = "OptTransferType"
        Me.OptTransferType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTransferType.Size = New System.Drawing.Size(97, 19)
        Me.OptTransferType.TabIndex = 3
        Me.OptTransferType.TabStop = True
        Me.OptTransferType.Text = "Transfer Type"
        Me.OptTransferType.UseVisualStyleBackColor = False
        '
        'OptMealPlan
        '
        Me.OptMealPlan.BackColor = System.Drawing.Color.Transparent
        Me.OptMealPlan.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMealPlan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMealPlan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMealPlan.Location = New System.Drawing.Point(7, 27)
        Me.OptMealPlan.Name = "OptMealPlan"
        Me.OptMealPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMealPlan.Size = New System.Drawing.Size(97, 19)
        Me.OptMealPlan.TabIndex = 2
        Me.OptMealPlan.TabStop = True
        Me.OptMealPlan.Text = "Meal Plans"
        Me.OptMealPlan.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.Transparent
        Me.Picture2.Controls.Add(Me.cmdEditRT)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(120, 19)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(129, 70)
        Me.Picture2.TabIndex = 51
        Me.Picture2.TabStop = True
        '
        'cmdEditRT
        '
        Me.cmdEditRT.BackColor = System.Drawing.Color.Transparent
        Me.cmdEditRT.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditRT.Enabled = False
        Me.cmdEditRT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditRT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditRT.Location = New System.Drawing.Point(16, 8)
        Me.cmdEditRT.Name = "cmdEditRT"
        Me.cmdEditRT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditRT.Size = New System.Drawing.Size(94, 51)
        Me.cmdEditRT.TabIndex = 6
        Me.cmdEditRT.Text = "&Edit Room Type && Room Characteristics"
        Me.cmdEditRT.UseVisualStyleBackColor = False
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Line1.Location = New System.Drawing.Point(0, 95)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(254, 1)
        Me.Line1.TabIndex = 52
        '
        'TreDetails
        '
        Me.TreDetails.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreDetails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreDetails.ItemHeight = 25
        Me.TreDetails.Location = New System.Drawing.Point(284, 19)
        Me.TreDetails.Name = "TreDetails"
        TreeNode1.ImageKey = "rtype.png"
        TreeNode1.Name = "Room Category"
        TreeNode1.SelectedImageIndex = 0
        TreeNode1.Text = "Room Category"
        TreeNode2.ImageKey = "eggs.ico"
        TreeNode2.Name = "Meals Plan"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "Meal Plans"
        TreeNode3.ImageKey = "Trans.png"
        TreeNode3.Name = "Tranfer Type"
        TreeNode3.SelectedImageIndex = 2
        TreeNode3.Text = "Transfer Type"
        Me.TreDetails.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.TreDetails.Size = New System.Drawing.Size(379, 501)
        Me.TreDetails.TabIndex = 7
        Me.TreDetails.TabStop = False
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(680, 524)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.UltraGridResortUse)
        Me.GroupBox2.Location = New System.Drawing.Point(-1, 237)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(680, 283)
        Me.GroupBox2.TabIndex = 77
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resort Day Use"
        '
        'UltraGridResortUse
        '
        Me.UltraGridResortUse.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.UltraGridResortUse.DataSource = Me.UltraDataSource7
        appearance1.BackColor = System.Drawing.Color.White
        appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UltraGridResortUse.DisplayLayout.Appearance = appearance1
        Me.UltraGridResortUse.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 30
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 124
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 80
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 80
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 80
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 80
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 80
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 80
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.UltraGridResortUse.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        appearance2.BackColor = System.Drawing.Color.CornflowerBlue
        appearance2.ForeColor = System.Drawing.Color.White
        Me.UltraGridResortUse.DisplayLayout.GroupByBox.Appearance = appearance2
        appearance3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UltraGridResortUse.DisplayLayout.GroupByBox.PromptAppearance = appearance3
        Me.UltraGridResortUse.DisplayLayout.InterBandSpacing = 10
        Me.UltraGridResortUse.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGridResortUse.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.UltraGridResortUse.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridResortUse.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridResortUse.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UltraGridResortUse.DisplayLayout.Override.CardAreaAppearance = appearance4
        Me.UltraGridResortUse.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGridResortUse.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.UltraGridResortUse.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance5.ForeColor = System.Drawing.Color.Black
        appearance5.TextHAlignAsString = "Left"
        appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGridResortUse.DisplayLayout.Override.HeaderAppearance = appearance5
        Me.UltraGridResortUse.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UltraGridResortUse.DisplayLayout.Override.RowAlternateAppearance = appearance6
        appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridResortUse.DisplayLayout.Override.RowAppearance = appearance7
        appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGridResortUse.DisplayLayout.Override.RowSelectorAppearance = appearance8
        Me.UltraGridResortUse.DisplayLayout.Override.RowSelectorWidth = 12
        appearance9.BackColor = System.Drawing.Color.RoyalBlue
        appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance9.FontData.BoldAsString = "True"
        appearance9.ForeColor = System.Drawing.Color.White
        Me.UltraGridResortUse.DisplayLayout.Override.SelectedRowAppearance = appearance9
        Me.UltraGridResortUse.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridResortUse.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridResortUse.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.UltraGridResortUse.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridResortUse.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UltraGridResortUse.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGridResortUse.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGridResortUse.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UltraGridResortUse.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UltraGridResortUse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGridResortUse.Location = New System.Drawing.Point(13, 16)
        Me.UltraGridResortUse.Name = "UltraGridResortUse"
        Me.UltraGridResortUse.Size = New System.Drawing.Size(648, 230)
        Me.UltraGridResortUse.TabIndex = 2
        '
        'UltraDataSource7
        '
        Me.UltraDataSource7.Band.Columns.AddRange(New Object() {ultraDataColumn1, ultraDataColumn7, ultraDataColumn14, ultraDataColumn21, ultraDataColumn25, ultraDataColumn26, ultraDataColumn27, ultraDataColumn28})
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.UltraGridViewOrder)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(676, 230)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "View Order"
        '
        'UltraGridViewOrder
        '
        Me.UltraGridViewOrder.DataSource = Me.UltraDataSource4
        appearance10.BackColor = System.Drawing.Color.White
        appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.UltraGridViewOrder.DisplayLayout.Appearance = appearance10
        Me.UltraGridViewOrder.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn9.Width = 105
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn10.Width = 123
        UltraGridColumn11.Header.VisiblePosition = 2
        UltraGridColumn11.Width = 117
        UltraGridColumn12.Header.VisiblePosition = 3
        UltraGridColumn12.Width = 117
        UltraGridColumn13.Header.VisiblePosition = 4
        UltraGridColumn13.Width = 75
        UltraGridColumn14.Header.VisiblePosition = 5
        UltraGridColumn14.Width = 93
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14})
        Me.UltraGridViewOrder.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        appearance11.BackColor = System.Drawing.Color.CornflowerBlue
        appearance11.ForeColor = System.Drawing.Color.White
        Me.UltraGridViewOrder.DisplayLayout.GroupByBox.Appearance = appearance11
        appearance12.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UltraGridViewOrder.DisplayLayout.GroupByBox.PromptAppearance = appearance12
        Me.UltraGridViewOrder.DisplayLayout.InterBandSpacing = 10
        Me.UltraGridViewOrder.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGridViewOrder.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TemplateOnBottom
        Me.UltraGridViewOrder.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridViewOrder.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridViewOrder.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        appearance13.BackColor = System.Drawing.Color.Transparent
        Me.UltraGridViewOrder.DisplayLayout.Override.CardAreaAppearance = appearance13
        Me.UltraGridViewOrder.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGridViewOrder.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.UltraGridViewOrder.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance14.ForeColor = System.Drawing.Color.Black
        appearance14.TextHAlignAsString = "Left"
        appearance14.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGridViewOrder.DisplayLayout.Override.HeaderAppearance = appearance14
        Me.UltraGridViewOrder.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UltraGridViewOrder.DisplayLayout.Override.RowAlternateAppearance = appearance15
        appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridViewOrder.DisplayLayout.Override.RowAppearance = appearance16
        appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGridViewOrder.DisplayLayout.Override.RowSelectorAppearance = appearance17
        Me.UltraGridViewOrder.DisplayLayout.Override.RowSelectorWidth = 12
        appearance18.BackColor = System.Drawing.Color.RoyalBlue
        appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        appearance18.FontData.BoldAsString = "True"
        appearance18.ForeColor = System.Drawing.Color.White
        Me.UltraGridViewOrder.DisplayLayout.Override.SelectedRowAppearance = appearance18
        Me.UltraGridViewOrder.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridViewOrder.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridViewOrder.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.UltraGridViewOrder.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridViewOrder.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UltraGridViewOrder.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGridViewOrder.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGridViewOrder.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UltraGridViewOrder.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UltraGridViewOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGridViewOrder.Location = New System.Drawing.Point(15, 19)
        Me.UltraGridViewOrder.Name = "UltraGridViewOrder"
        Me.UltraGridViewOrder.Size = New System.Drawing.Size(644, 205)
        Me.UltraGridViewOrder.TabIndex = 1
        '
        'UltraDataSource4
        '
        Me.UltraDataSource4.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource4.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        ultraDataColumn22.DataType = GetType(Boolean)
        Me.UltraDataSource4.Band.Columns.AddRange(New Object() {ultraDataColumn35, ultraDataColumn2, ultraDataColumn8, ultraDataColumn15, ultraDataColumn22})
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.GroupBox5)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(680, 524)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(679, 523)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.txtCPersonDesig3)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.txtCpersonMob3)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.txtCPersonemail3)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.txtContactPerson3)
        Me.GroupBox7.Location = New System.Drawing.Point(7, 175)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(664, 78)
        Me.GroupBox7.TabIndex = 27
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Details 3"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(337, 45)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(69, 14)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Designation :"
        '
        'txtCPersonDesig3
        '
        Me.txtCPersonDesig3.AcceptsReturn = True
        Me.txtCPersonDesig3.BackColor = System.Drawing.Color.White
        Me.txtCPersonDesig3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonDesig3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonDesig3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonDesig3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonDesig3.Location = New System.Drawing.Point(407, 43)
        Me.txtCPersonDesig3.MaxLength = 200
        Me.txtCPersonDesig3.Name = "txtCPersonDesig3"
        Me.txtCPersonDesig3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonDesig3.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonDesig3.TabIndex = 38
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 47)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(43, 14)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Mobile :"
        '
        'txtCpersonMob3
        '
        Me.txtCpersonMob3.AcceptsReturn = True
        Me.txtCpersonMob3.BackColor = System.Drawing.Color.White
        Me.txtCpersonMob3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpersonMob3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCpersonMob3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpersonMob3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCpersonMob3.Location = New System.Drawing.Point(71, 45)
        Me.txtCpersonMob3.MaxLength = 50
        Me.txtCpersonMob3.Name = "txtCpersonMob3"
        Me.txtCpersonMob3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCpersonMob3.Size = New System.Drawing.Size(217, 20)
        Me.txtCpersonMob3.TabIndex = 37
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(337, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(37, 14)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Email :"
        '
        'txtCPersonemail3
        '
        Me.txtCPersonemail3.AcceptsReturn = True
        Me.txtCPersonemail3.BackColor = System.Drawing.Color.White
        Me.txtCPersonemail3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonemail3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonemail3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonemail3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonemail3.Location = New System.Drawing.Point(407, 17)
        Me.txtCPersonemail3.MaxLength = 200
        Me.txtCPersonemail3.Name = "txtCPersonemail3"
        Me.txtCPersonemail3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonemail3.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonemail3.TabIndex = 36
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(6, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(40, 14)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Name :"
        '
        'txtContactPerson3
        '
        Me.txtContactPerson3.AcceptsReturn = True
        Me.txtContactPerson3.BackColor = System.Drawing.Color.White
        Me.txtContactPerson3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPerson3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPerson3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPerson3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPerson3.Location = New System.Drawing.Point(71, 15)
        Me.txtContactPerson3.MaxLength = 50
        Me.txtContactPerson3.Name = "txtContactPerson3"
        Me.txtContactPerson3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPerson3.Size = New System.Drawing.Size(217, 20)
        Me.txtContactPerson3.TabIndex = 35
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.txtCPersonDesig2)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.txtCpersonMob2)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.txtCPersonemail2)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.txtContactPerson2)
        Me.GroupBox8.Location = New System.Drawing.Point(7, 90)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(664, 78)
        Me.GroupBox8.TabIndex = 26
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Details 2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(337, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(69, 14)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Designation :"
        '
        'txtCPersonDesig2
        '
        Me.txtCPersonDesig2.AcceptsReturn = True
        Me.txtCPersonDesig2.BackColor = System.Drawing.Color.White
        Me.txtCPersonDesig2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonDesig2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonDesig2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonDesig2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonDesig2.Location = New System.Drawing.Point(407, 43)
        Me.txtCPersonDesig2.MaxLength = 200
        Me.txtCPersonDesig2.Name = "txtCPersonDesig2"
        Me.txtCPersonDesig2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonDesig2.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonDesig2.TabIndex = 34
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(6, 47)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(43, 14)
        Me.Label22.TabIndex = 29
        Me.Label22.Text = "Mobile :"
        '
        'txtCpersonMob2
        '
        Me.txtCpersonMob2.AcceptsReturn = True
        Me.txtCpersonMob2.BackColor = System.Drawing.Color.White
        Me.txtCpersonMob2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpersonMob2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCpersonMob2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpersonMob2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCpersonMob2.Location = New System.Drawing.Point(71, 45)
        Me.txtCpersonMob2.MaxLength = 50
        Me.txtCpersonMob2.Name = "txtCpersonMob2"
        Me.txtCpersonMob2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCpersonMob2.Size = New System.Drawing.Size(217, 20)
        Me.txtCpersonMob2.TabIndex = 33
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(337, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(37, 14)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Email :"
        '
        'txtCPersonemail2
        '
        Me.txtCPersonemail2.AcceptsReturn = True
        Me.txtCPersonemail2.BackColor = System.Drawing.Color.White
        Me.txtCPersonemail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonemail2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonemail2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonemail2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonemail2.Location = New System.Drawing.Point(407, 17)
        Me.txtCPersonemail2.MaxLength = 200
        Me.txtCPersonemail2.Name = "txtCPersonemail2"
        Me.txtCPersonemail2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonemail2.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonemail2.TabIndex = 32
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(6, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(40, 14)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Name :"
        '
        'txtContactPerson2
        '
        Me.txtContactPerson2.AcceptsReturn = True
        Me.txtContactPerson2.BackColor = System.Drawing.Color.White
        Me.txtContactPerson2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPerson2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPerson2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPerson2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPerson2.Location = New System.Drawing.Point(71, 15)
        Me.txtContactPerson2.MaxLength = 50
        Me.txtContactPerson2.Name = "txtContactPerson2"
        Me.txtContactPerson2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPerson2.Size = New System.Drawing.Size(217, 20)
        Me.txtContactPerson2.TabIndex = 31
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtCPersonDesig1)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txtCpersonMob1)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtCPersonemail1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.txtContactPerson)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(664, 78)
        Me.GroupBox6.TabIndex = 24
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Details 1"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(337, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(69, 14)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Designation :"
        '
        'txtCPersonDesig1
        '
        Me.txtCPersonDesig1.AcceptsReturn = True
        Me.txtCPersonDesig1.BackColor = System.Drawing.Color.White
        Me.txtCPersonDesig1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonDesig1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonDesig1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonDesig1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonDesig1.Location = New System.Drawing.Point(407, 43)
        Me.txtCPersonDesig1.MaxLength = 200
        Me.txtCPersonDesig1.Name = "txtCPersonDesig1"
        Me.txtCPersonDesig1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonDesig1.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonDesig1.TabIndex = 30
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(43, 14)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Mobile :"
        '
        'txtCpersonMob1
        '
        Me.txtCpersonMob1.AcceptsReturn = True
        Me.txtCpersonMob1.BackColor = System.Drawing.Color.White
        Me.txtCpersonMob1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpersonMob1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCpersonMob1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpersonMob1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCpersonMob1.Location = New System.Drawing.Point(71, 45)
        Me.txtCpersonMob1.MaxLength = 50
        Me.txtCpersonMob1.Name = "txtCpersonMob1"
        Me.txtCpersonMob1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCpersonMob1.Size = New System.Drawing.Size(217, 20)
        Me.txtCpersonMob1.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(337, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(37, 14)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "Email :"
        '
        'txtCPersonemail1
        '
        Me.txtCPersonemail1.AcceptsReturn = True
        Me.txtCPersonemail1.BackColor = System.Drawing.Color.White
        Me.txtCPersonemail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCPersonemail1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCPersonemail1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCPersonemail1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCPersonemail1.Location = New System.Drawing.Point(407, 17)
        Me.txtCPersonemail1.MaxLength = 200
        Me.txtCPersonemail1.Name = "txtCPersonemail1"
        Me.txtCPersonemail1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCPersonemail1.Size = New System.Drawing.Size(217, 20)
        Me.txtCPersonemail1.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(40, 14)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Name :"
        '
        'txtContactPerson
        '
        Me.txtContactPerson.AcceptsReturn = True
        Me.txtContactPerson.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtContactPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactPerson.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPerson.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPerson.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPerson.Location = New System.Drawing.Point(71, 15)
        Me.txtContactPerson.MaxLength = 50
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPerson.Size = New System.Drawing.Size(217, 20)
        Me.txtContactPerson.TabIndex = 24
        '
        'UltraDataSource6
        '
        Me.UltraDataSource6.Band.Columns.AddRange(New Object() {ultraDataColumn3, ultraDataColumn9, ultraDataColumn16, ultraDataColumn17, ultraDataColumn18, ultraDataColumn19, ultraDataColumn23})
        '
        'UltraDataSource2
        '
        Me.UltraDataSource2.Band.Columns.AddRange(New Object() {ultraDataColumn4, ultraDataColumn10, ultraDataColumn11, ultraDataColumn12, ultraDataColumn13, ultraDataColumn24, ultraDataColumn5})
        '
        'UltraDataSource3
        '
        Me.UltraDataSource3.Band.AllowAdd = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraDataSource3.Band.Columns.AddRange(New Object() {ultraDataColumn20, ultraDataColumn6, ultraDataColumn29, ultraDataColumn30})
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {ultraDataColumn31, ultraDataColumn32, ultraDataColumn33, ultraDataColumn34})
        '
        'ugMasterTab
        '
        Me.ugMasterTab.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.ugMasterTab.Controls.Add(Me.UltraTabPageControl1)
        Me.ugMasterTab.Controls.Add(Me.UltraTabPageControl3)
        Me.ugMasterTab.Controls.Add(Me.UltraTabPageControl4)
        Me.ugMasterTab.Controls.Add(Me.UltraTabPageControl5)
        Me.ugMasterTab.Location = New System.Drawing.Point(7, 11)
        Me.ugMasterTab.Name = "ugMasterTab"
        Me.ugMasterTab.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.ugMasterTab.Size = New System.Drawing.Size(684, 550)
        Me.ugMasterTab.TabIndex = 0
        UltraTab1.Key = "general"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "&General Information"
        UltraTab2.Key = "1"
        UltraTab2.TabPage = Me.UltraTabPageControl3
        UltraTab2.Text = "Room &Details"
        UltraTab3.Key = "2"
        UltraTab3.TabPage = Me.UltraTabPageControl4
        UltraTab3.Text = "&Room Category View order "
        UltraTab4.TabPage = Me.UltraTabPageControl5
        UltraTab4.Text = "Contact Persons Details"
        Me.ugMasterTab.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(680, 524)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(561, 420)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.ugMasterTab)
        Me.GroupBox3.Location = New System.Drawing.Point(4, -1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(699, 562)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.cmdClose)
        Me.GroupBox4.Controls.Add(Me.cmdOK)
        Me.GroupBox4.Controls.Add(Me.cmdCancel)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 557)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(699, 54)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(180, 10)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "         Cancel"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(482, 10)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 37
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(591, 10)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 38
        Me.cmdCancel.Text = "        &Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'UltraDataSource5
        '
        ultraDataColumn39.DataType = GetType(Decimal)
        Me.UltraDataSource5.Band.Columns.AddRange(New Object() {ultraDataColumn36, ultraDataColumn37, ultraDataColumn38, ultraDataColumn39, ultraDataColumn40, ultraDataColumn41, ultraDataColumn42})
        '
        'cboTransdisAcc
        '
        Me.cboTransdisAcc.FormattingEnabled = True
        Me.cboTransdisAcc.Location = New System.Drawing.Point(123, 97)
        Me.cboTransdisAcc.Name = "cboTransdisAcc"
        Me.cboTransdisAcc.Size = New System.Drawing.Size(211, 22)
        Me.cboTransdisAcc.TabIndex = 42
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 98)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(109, 14)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "Trans Discount Acc :"
        '
        'cboSuppdisAcc
        '
        Me.cboSuppdisAcc.FormattingEnabled = True
        Me.cboSuppdisAcc.Location = New System.Drawing.Point(443, 95)
        Me.cboSuppdisAcc.Name = "cboSuppdisAcc"
        Me.cboSuppdisAcc.Size = New System.Drawing.Size(211, 22)
        Me.cboSuppdisAcc.TabIndex = 44
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(339, 98)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(105, 14)
        Me.Label32.TabIndex = 43
        Me.Label32.Text = "Supp discount Acc :"
        '
        'cboFacdisAcc
        '
        Me.cboFacdisAcc.FormattingEnabled = True
        Me.cboFacdisAcc.Location = New System.Drawing.Point(123, 126)
        Me.cboFacdisAcc.Name = "cboFacdisAcc"
        Me.cboFacdisAcc.Size = New System.Drawing.Size(211, 22)
        Me.cboFacdisAcc.TabIndex = 46
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 128)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(98, 14)
        Me.Label33.TabIndex = 45
        Me.Label33.Text = "Fac discount Acc :"
        '
        'cboMiscdisAcc
        '
        Me.cboMiscdisAcc.FormattingEnabled = True
        Me.cboMiscdisAcc.Location = New System.Drawing.Point(443, 127)
        Me.cboMiscdisAcc.Name = "cboMiscdisAcc"
        Me.cboMiscdisAcc.Size = New System.Drawing.Size(211, 22)
        Me.cboMiscdisAcc.TabIndex = 47
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(341, 129)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(102, 14)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "Misc discount Acc :"
        '
        'frmResort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(704, 614)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmResort"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Resort Details"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.groupResortAcc.ResumeLayout(False)
        Me.groupResortAcc.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.UltraGridResortUse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.UltraGridViewOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.UltraDataSource6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugMasterTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugMasterTab.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.UltraDataSource5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
