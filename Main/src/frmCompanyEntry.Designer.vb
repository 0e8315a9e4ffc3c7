<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyEntry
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyEntry))
        Me.diapicbrowse = New System.Windows.Forms.OpenFileDialog
        Me.lblComName = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.lblAddress3 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtAddress3 = New System.Windows.Forms.TextBox
        Me.txtComName = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.imgcompany = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChoosePictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemovePictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.chkReservation = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkMastercompany = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkMarket = New System.Windows.Forms.CheckBox
        Me.txtMarketMasterDescription = New System.Windows.Forms.TextBox
        Me.txtMarketMasterCode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkCountry = New System.Windows.Forms.CheckBox
        Me.txtNationality = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTelephone = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCountryName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCountryCode = New System.Windows.Forms.TextBox
        Me.txtMarketname = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkCurrency = New System.Windows.Forms.CheckBox
        Me.txtCurrencyName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCurrencySymbol = New System.Windows.Forms.TextBox
        Me.txtCurrencyCountry = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtFinYearCurrency = New System.Windows.Forms.TextBox
        Me.lbl = New System.Windows.Forms.Label
        Me.cboStartYear = New System.Windows.Forms.ComboBox
        Me.cboStartMonth = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtfinyearperiod = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCompanycode = New System.Windows.Forms.TextBox
        Me.UGExcel = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.Ugexp = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Frame2.SuspendLayout()
        CType(Me.imgcompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Ugexp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblComName
        '
        Me.lblComName.AutoSize = True
        Me.lblComName.Location = New System.Drawing.Point(14, 13)
        Me.lblComName.Name = "lblComName"
        Me.lblComName.Size = New System.Drawing.Size(38, 13)
        Me.lblComName.TabIndex = 0
        Me.lblComName.Text = "Name:"
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(13, 62)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(54, 13)
        Me.lblAddress1.TabIndex = 2
        Me.lblAddress1.Text = "Address1:"
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(13, 87)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(54, 13)
        Me.lblAddress2.TabIndex = 4
        Me.lblAddress2.Text = "Address2:"
        '
        'lblAddress3
        '
        Me.lblAddress3.AutoSize = True
        Me.lblAddress3.Location = New System.Drawing.Point(13, 110)
        Me.lblAddress3.Name = "lblAddress3"
        Me.lblAddress3.Size = New System.Drawing.Size(54, 13)
        Me.lblAddress3.TabIndex = 6
        Me.lblAddress3.Text = "Address3:"
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Info
        Me.txtAddress1.Location = New System.Drawing.Point(70, 60)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(439, 20)
        Me.txtAddress1.TabIndex = 3
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(70, 84)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(439, 20)
        Me.txtAddress2.TabIndex = 4
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(70, 108)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(439, 20)
        Me.txtAddress3.TabIndex = 5
        '
        'txtComName
        '
        Me.txtComName.AcceptsTab = True
        Me.txtComName.BackColor = System.Drawing.SystemColors.Info
        Me.txtComName.Location = New System.Drawing.Point(70, 10)
        Me.txtComName.Name = "txtComName"
        Me.txtComName.Size = New System.Drawing.Size(439, 20)
        Me.txtComName.TabIndex = 1
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.btnBrowse)
        Me.Frame2.Controls.Add(Me.imgcompany)
        Me.Frame2.Location = New System.Drawing.Point(515, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(151, 162)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Company Logo"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBrowse.Image = My.Resources.Resources.compny_logo
        Me.btnBrowse.Location = New System.Drawing.Point(5, 16)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(140, 140)
        Me.btnBrowse.TabIndex = 7
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'imgcompany
        '
        Me.imgcompany.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.imgcompany.ContextMenuStrip = Me.ContextMenuStrip1
        Me.imgcompany.Location = New System.Drawing.Point(5, 16)
        Me.imgcompany.Name = "imgcompany"
        Me.imgcompany.Size = New System.Drawing.Size(140, 140)
        Me.imgcompany.TabIndex = 0
        Me.imgcompany.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChoosePictureToolStripMenuItem, Me.RemovePictureToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 48)
        '
        'ChoosePictureToolStripMenuItem
        '
        Me.ChoosePictureToolStripMenuItem.Name = "ChoosePictureToolStripMenuItem"
        Me.ChoosePictureToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ChoosePictureToolStripMenuItem.Text = "Choose picture...."
        '
        'RemovePictureToolStripMenuItem
        '
        Me.RemovePictureToolStripMenuItem.Name = "RemovePictureToolStripMenuItem"
        Me.RemovePictureToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.RemovePictureToolStripMenuItem.Text = "Remove Picture"
        '
        'chkReservation
        '
        Me.chkReservation.AutoSize = True
        Me.chkReservation.Checked = True
        Me.chkReservation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReservation.Location = New System.Drawing.Point(215, 171)
        Me.chkReservation.Name = "chkReservation"
        Me.chkReservation.Size = New System.Drawing.Size(83, 17)
        Me.chkReservation.TabIndex = 8
        Me.chkReservation.Text = "Reservation"
        Me.chkReservation.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = My.Resources.Resources.cancel
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(567, 580)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = My.Resources.Resources.ok
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(461, 580)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 40)
        Me.cmdOk.TabIndex = 26
        Me.cmdOk.Text = "   &OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'txtemail
        '
        Me.txtemail.BackColor = System.Drawing.SystemColors.Window
        Me.txtemail.Location = New System.Drawing.Point(69, 133)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(439, 20)
        Me.txtemail.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Email :"
        '
        'chkMastercompany
        '
        Me.chkMastercompany.AutoSize = True
        Me.chkMastercompany.Location = New System.Drawing.Point(15, 171)
        Me.chkMastercompany.Name = "chkMastercompany"
        Me.chkMastercompany.Size = New System.Drawing.Size(190, 17)
        Me.chkMastercompany.TabIndex = 14
        Me.chkMastercompany.Text = "Set as Expiry Key Master Company"
        Me.chkMastercompany.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkMarket)
        Me.GroupBox1.Controls.Add(Me.txtMarketMasterDescription)
        Me.GroupBox1.Controls.Add(Me.txtMarketMasterCode)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 212)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(660, 52)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Market"
        '
        'chkMarket
        '
        Me.chkMarket.AutoSize = True
        Me.chkMarket.Location = New System.Drawing.Point(582, 22)
        Me.chkMarket.Name = "chkMarket"
        Me.chkMarket.Size = New System.Drawing.Size(66, 17)
        Me.chkMarket.TabIndex = 11
        Me.chkMarket.Text = "Proceed"
        Me.chkMarket.UseVisualStyleBackColor = True
        '
        'txtMarketMasterDescription
        '
        Me.txtMarketMasterDescription.AcceptsTab = True
        Me.txtMarketMasterDescription.BackColor = System.Drawing.SystemColors.Info
        Me.txtMarketMasterDescription.Location = New System.Drawing.Point(366, 20)
        Me.txtMarketMasterDescription.MaxLength = 100
        Me.txtMarketMasterDescription.Name = "txtMarketMasterDescription"
        Me.txtMarketMasterDescription.Size = New System.Drawing.Size(202, 20)
        Me.txtMarketMasterDescription.TabIndex = 10
        '
        'txtMarketMasterCode
        '
        Me.txtMarketMasterCode.AcceptsTab = True
        Me.txtMarketMasterCode.BackColor = System.Drawing.SystemColors.Info
        Me.txtMarketMasterCode.Location = New System.Drawing.Point(104, 22)
        Me.txtMarketMasterCode.MaxLength = 50
        Me.txtMarketMasterCode.Name = "txtMarketMasterCode"
        Me.txtMarketMasterCode.Size = New System.Drawing.Size(104, 20)
        Me.txtMarketMasterCode.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(277, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Description :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Market Code :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCountry)
        Me.GroupBox2.Controls.Add(Me.txtNationality)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtTelephone)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtCountryName)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCountryCode)
        Me.GroupBox2.Controls.Add(Me.txtMarketname)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(660, 119)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Country"
        '
        'chkCountry
        '
        Me.chkCountry.AutoSize = True
        Me.chkCountry.Location = New System.Drawing.Point(582, 93)
        Me.chkCountry.Name = "chkCountry"
        Me.chkCountry.Size = New System.Drawing.Size(66, 17)
        Me.chkCountry.TabIndex = 17
        Me.chkCountry.Text = "Proceed"
        Me.chkCountry.UseVisualStyleBackColor = True
        '
        'txtNationality
        '
        Me.txtNationality.AcceptsTab = True
        Me.txtNationality.BackColor = System.Drawing.SystemColors.Info
        Me.txtNationality.Location = New System.Drawing.Point(103, 90)
        Me.txtNationality.MaxLength = 50
        Me.txtNationality.Name = "txtNationality"
        Me.txtNationality.Size = New System.Drawing.Size(171, 20)
        Me.txtNationality.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Nationality :"
        '
        'txtTelephone
        '
        Me.txtTelephone.AcceptsTab = True
        Me.txtTelephone.BackColor = System.Drawing.Color.White
        Me.txtTelephone.Location = New System.Drawing.Point(367, 54)
        Me.txtTelephone.MaxLength = 30
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(162, 20)
        Me.txtTelephone.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(276, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Telephone Code :"
        '
        'txtCountryName
        '
        Me.txtCountryName.AcceptsTab = True
        Me.txtCountryName.BackColor = System.Drawing.SystemColors.Info
        Me.txtCountryName.Location = New System.Drawing.Point(365, 19)
        Me.txtCountryName.MaxLength = 100
        Me.txtCountryName.Name = "txtCountryName"
        Me.txtCountryName.Size = New System.Drawing.Size(202, 20)
        Me.txtCountryName.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(276, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Country Name :"
        '
        'txtCountryCode
        '
        Me.txtCountryCode.AcceptsTab = True
        Me.txtCountryCode.BackColor = System.Drawing.SystemColors.Info
        Me.txtCountryCode.Location = New System.Drawing.Point(103, 19)
        Me.txtCountryCode.MaxLength = 50
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Size = New System.Drawing.Size(104, 20)
        Me.txtCountryCode.TabIndex = 12
        '
        'txtMarketname
        '
        Me.txtMarketname.AcceptsTab = True
        Me.txtMarketname.BackColor = System.Drawing.SystemColors.Info
        Me.txtMarketname.Location = New System.Drawing.Point(103, 54)
        Me.txtMarketname.Name = "txtMarketname"
        Me.txtMarketname.Size = New System.Drawing.Size(171, 20)
        Me.txtMarketname.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Country Code :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Market Name :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkCurrency)
        Me.GroupBox3.Controls.Add(Me.txtCurrencyName)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtCurrencySymbol)
        Me.GroupBox3.Controls.Add(Me.txtCurrencyCountry)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 397)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(660, 75)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Currency"
        '
        'chkCurrency
        '
        Me.chkCurrency.AutoSize = True
        Me.chkCurrency.Location = New System.Drawing.Point(582, 49)
        Me.chkCurrency.Name = "chkCurrency"
        Me.chkCurrency.Size = New System.Drawing.Size(66, 17)
        Me.chkCurrency.TabIndex = 21
        Me.chkCurrency.Text = "Proceed"
        Me.chkCurrency.UseVisualStyleBackColor = True
        '
        'txtCurrencyName
        '
        Me.txtCurrencyName.AcceptsTab = True
        Me.txtCurrencyName.BackColor = System.Drawing.SystemColors.Info
        Me.txtCurrencyName.Location = New System.Drawing.Point(365, 15)
        Me.txtCurrencyName.MaxLength = 50
        Me.txtCurrencyName.Name = "txtCurrencyName"
        Me.txtCurrencyName.Size = New System.Drawing.Size(202, 20)
        Me.txtCurrencyName.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(276, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Currency Name :"
        '
        'txtCurrencySymbol
        '
        Me.txtCurrencySymbol.AcceptsTab = True
        Me.txtCurrencySymbol.BackColor = System.Drawing.SystemColors.Info
        Me.txtCurrencySymbol.Location = New System.Drawing.Point(103, 15)
        Me.txtCurrencySymbol.MaxLength = 5
        Me.txtCurrencySymbol.Name = "txtCurrencySymbol"
        Me.txtCurrencySymbol.Size = New System.Drawing.Size(104, 20)
        Me.txtCurrencySymbol.TabIndex = 18
        '
        'txtCurrencyCountry
        '
        Me.txtCurrencyCountry.AcceptsTab = True
        Me.txtCurrencyCountry.BackColor = System.Drawing.SystemColors.Info
        Me.txtCurrencyCountry.Location = New System.Drawing.Point(103, 50)
        Me.txtCurrencyCountry.Name = "txtCurrencyCountry"
        Me.txtCurrencyCountry.Size = New System.Drawing.Size(171, 20)
        Me.txtCurrencyCountry.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Currency Symbol :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Country :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtFinYearCurrency)
        Me.GroupBox4.Controls.Add(Me.lbl)
        Me.GroupBox4.Controls.Add(Me.cboStartYear)
        Me.GroupBox4.Controls.Add(Me.cboStartMonth)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtfinyearperiod)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 487)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(660, 87)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Financial Year"
        '
        'txtFinYearCurrency
        '
        Me.txtFinYearCurrency.AcceptsTab = True
        Me.txtFinYearCurrency.BackColor = System.Drawing.SystemColors.Info
        Me.txtFinYearCurrency.Location = New System.Drawing.Point(366, 47)
        Me.txtFinYearCurrency.Name = "txtFinYearCurrency"
        Me.txtFinYearCurrency.Size = New System.Drawing.Size(202, 20)
        Me.txtFinYearCurrency.TabIndex = 25
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(286, 50)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(55, 13)
        Me.lbl.TabIndex = 26
        Me.lbl.Text = "Currency :"
        '
        'cboStartYear
        '
        Me.cboStartYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartYear.FormattingEnabled = True
        Me.cboStartYear.Location = New System.Drawing.Point(366, 19)
        Me.cboStartYear.Name = "cboStartYear"
        Me.cboStartYear.Size = New System.Drawing.Size(80, 21)
        Me.cboStartYear.TabIndex = 23
        '
        'cboStartMonth
        '
        Me.cboStartMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartMonth.FormattingEnabled = True
        Me.cboStartMonth.Items.AddRange(New Object() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"})
        Me.cboStartMonth.Location = New System.Drawing.Point(103, 19)
        Me.cboStartMonth.Name = "cboStartMonth"
        Me.cboStartMonth.Size = New System.Drawing.Size(172, 21)
        Me.cboStartMonth.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(283, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Start Year :"
        '
        'txtfinyearperiod
        '
        Me.txtfinyearperiod.AcceptsTab = True
        Me.txtfinyearperiod.BackColor = System.Drawing.SystemColors.Info
        Me.txtfinyearperiod.Location = New System.Drawing.Point(103, 49)
        Me.txtfinyearperiod.MaxLength = 4
        Me.txtfinyearperiod.Name = "txtfinyearperiod"
        Me.txtfinyearperiod.Size = New System.Drawing.Size(105, 20)
        Me.txtfinyearperiod.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Start Month :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Periods :"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Code :"
        '
        'txtCompanycode
        '
        Me.txtCompanycode.AcceptsTab = True
        Me.txtCompanycode.BackColor = System.Drawing.SystemColors.Info
        Me.txtCompanycode.Location = New System.Drawing.Point(70, 36)
        Me.txtCompanycode.MaxLength = 10
        Me.txtCompanycode.Name = "txtCompanycode"
        Me.txtCompanycode.Size = New System.Drawing.Size(104, 20)
        Me.txtCompanycode.TabIndex = 2
        '
        'UGExcel
        '
        '
        'Ugexp
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.Ugexp.DisplayLayout.Appearance = Appearance1
        Me.Ugexp.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.Ugexp.DisplayLayout.InterBandSpacing = 10
        Me.Ugexp.DisplayLayout.MaxColScrollRegions = 1
        Me.Ugexp.DisplayLayout.MaxRowScrollRegions = 1
        Me.Ugexp.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.Ugexp.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.Ugexp.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugexp.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.Ugexp.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.Ugexp.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Me.Ugexp.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.Ugexp.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.Ugexp.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugexp.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.Ugexp.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.Ugexp.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.Ugexp.DisplayLayout.Override.RowSelectorWidth = 12
        Me.Ugexp.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Ugexp.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.Ugexp.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Ugexp.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.Ugexp.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.Ugexp.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.Ugexp.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.Ugexp.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Ugexp.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.Ugexp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ugexp.Location = New System.Drawing.Point(672, 10)
        Me.Ugexp.Name = "Ugexp"
        Me.Ugexp.Size = New System.Drawing.Size(198, 139)
        Me.Ugexp.TabIndex = 28
        '
        'frmCompanyEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(671, 267)
        Me.Controls.Add(Me.Ugexp)
        Me.Controls.Add(Me.txtCompanycode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkMastercompany)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkReservation)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtComName)
        Me.Controls.Add(Me.txtAddress3)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblAddress3)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.lblComName)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCompanyEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company"
        Me.Frame2.ResumeLayout(False)
        CType(Me.imgcompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Ugexp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents diapicbrowse As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblComName As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblAddress3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress3 As System.Windows.Forms.TextBox
    Friend WithEvents txtComName As System.Windows.Forms.TextBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents imgcompany As System.Windows.Forms.PictureBox
    Friend WithEvents chkReservation As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChoosePictureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemovePictureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkMastercompany As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMarketMasterDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtMarketMasterCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCountryCode As System.Windows.Forms.TextBox
    Friend WithEvents txtMarketname As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCountryName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNationality As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCurrencyName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCurrencySymbol As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrencyCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents cboStartYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboStartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtfinyearperiod As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtFinYearCurrency As System.Windows.Forms.TextBox
    Friend WithEvents chkMarket As System.Windows.Forms.CheckBox
    Friend WithEvents chkCountry As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrency As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCompanycode As System.Windows.Forms.TextBox
    Friend WithEvents UGExcel As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents Ugexp As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
