<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTourOperatorDetails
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
	Me.components = New System.ComponentModel.Container()
	Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTourOperatorDetails))
	Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
	Me.cmdCancel = New System.Windows.Forms.Button()
	Me.cmdOK = New System.Windows.Forms.Button()
	Me.ugtab = New System.Windows.Forms.TabControl()
	Me.tbTODetails = New System.Windows.Forms.TabPage()
	Me.GroupBox1 = New System.Windows.Forms.GroupBox()
	Me.cbosalesPerson = New System.Windows.Forms.ComboBox()
	Me.lblSalesPerson = New System.Windows.Forms.Label()
	Me.chkStopSales = New System.Windows.Forms.CheckBox()
	Me.txtLastInvNum = New System.Windows.Forms.TextBox()
	Me.Label17 = New System.Windows.Forms.Label()
	Me.txtNextNo = New System.Windows.Forms.TextBox()
	Me.Label15 = New System.Windows.Forms.Label()
	Me.txtPrefix = New System.Windows.Forms.TextBox()
	Me.Label14 = New System.Windows.Forms.Label()
	Me.txtJobTitle = New System.Windows.Forms.TextBox()
	Me.Label13 = New System.Windows.Forms.Label()
	Me.txtfaxno = New System.Windows.Forms.TextBox()
	Me.Label10 = New System.Windows.Forms.Label()
	Me.txtphoneno = New System.Windows.Forms.TextBox()
	Me.Label11 = New System.Windows.Forms.Label()
	Me.txtemail = New System.Windows.Forms.TextBox()
	Me.Label9 = New System.Windows.Forms.Label()
	Me.txtCredit = New System.Windows.Forms.TextBox()
	Me.Label8 = New System.Windows.Forms.Label()
	Me.cboCurrency = New System.Windows.Forms.ComboBox()
	Me.Label7 = New System.Windows.Forms.Label()
	Me.cbocity = New System.Windows.Forms.ComboBox()
	Me.Label6 = New System.Windows.Forms.Label()
	Me.cbocountry = New System.Windows.Forms.ComboBox()
	Me.Label5 = New System.Windows.Forms.Label()
	Me.txtaddress = New System.Windows.Forms.TextBox()
	Me.Label4 = New System.Windows.Forms.Label()
	Me.txtname = New System.Windows.Forms.TextBox()
	Me.Label3 = New System.Windows.Forms.Label()
	Me.chkPercentage = New System.Windows.Forms.CheckBox()
	Me.txtHR = New System.Windows.Forms.TextBox()
	Me.Label2 = New System.Windows.Forms.Label()
	Me.txtcode = New System.Windows.Forms.TextBox()
	Me.Label1 = New System.Windows.Forms.Label()
	Me.tbContactperson = New System.Windows.Forms.TabPage()
	Me.GroupBox6 = New System.Windows.Forms.GroupBox()
	Me.Label20 = New System.Windows.Forms.Label()
	Me.txtcontactperson = New System.Windows.Forms.TextBox()
	Me.txtCPersonDesig1 = New System.Windows.Forms.TextBox()
	Me.Label19 = New System.Windows.Forms.Label()
	Me.txtCpersonMob1 = New System.Windows.Forms.TextBox()
	Me.Label18 = New System.Windows.Forms.Label()
	Me.txtCPersonemail1 = New System.Windows.Forms.TextBox()
	Me.Label16 = New System.Windows.Forms.Label()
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
	Me.ugtab.SuspendLayout()
	Me.tbTODetails.SuspendLayout()
	Me.GroupBox1.SuspendLayout()
	Me.tbContactperson.SuspendLayout()
	Me.GroupBox6.SuspendLayout()
	Me.GroupBox7.SuspendLayout()
	Me.GroupBox8.SuspendLayout()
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
	'cmdCancel
	'
	Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
	Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
	Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
	Me.cmdCancel.Location = New System.Drawing.Point(555, 430)
	Me.cmdCancel.Name = "cmdCancel"
	Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
	Me.cmdCancel.TabIndex = 37
	Me.cmdCancel.Text = "         &Cancel"
	Me.cmdCancel.UseVisualStyleBackColor = True
	'
	'cmdOK
	'
	Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
	Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
	Me.cmdOK.Location = New System.Drawing.Point(444, 430)
	Me.cmdOK.Name = "cmdOK"
	Me.cmdOK.Size = New System.Drawing.Size(100, 40)
	Me.cmdOK.TabIndex = 36
	Me.cmdOK.Text = " &OK"
	Me.cmdOK.UseVisualStyleBackColor = True
	'
	'ugtab
	'
	Me.ugtab.Controls.Add(Me.tbTODetails)
	Me.ugtab.Controls.Add(Me.tbContactperson)
	Me.ugtab.Location = New System.Drawing.Point(2, 4)
	Me.ugtab.Name = "ugtab"
	Me.ugtab.SelectedIndex = 0
	Me.ugtab.Size = New System.Drawing.Size(665, 420)
	Me.ugtab.TabIndex = 38
	'
	'tbTODetails
	'
	Me.tbTODetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
	Me.tbTODetails.Controls.Add(Me.GroupBox1)
	Me.tbTODetails.Location = New System.Drawing.Point(4, 22)
	Me.tbTODetails.Name = "tbTODetails"
	Me.tbTODetails.Padding = New System.Windows.Forms.Padding(3)
	Me.tbTODetails.Size = New System.Drawing.Size(657, 394)
	Me.tbTODetails.TabIndex = 0
	Me.tbTODetails.Text = "Tour Operator Details"
	Me.tbTODetails.UseVisualStyleBackColor = True
	'
	'GroupBox1
	'
	Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
	Me.GroupBox1.Controls.Add(Me.cbosalesPerson)
	Me.GroupBox1.Controls.Add(Me.lblSalesPerson)
	Me.GroupBox1.Controls.Add(Me.chkStopSales)
	Me.GroupBox1.Controls.Add(Me.txtLastInvNum)
	Me.GroupBox1.Controls.Add(Me.Label17)
	Me.GroupBox1.Controls.Add(Me.txtNextNo)
	Me.GroupBox1.Controls.Add(Me.Label15)
	Me.GroupBox1.Controls.Add(Me.txtPrefix)
	Me.GroupBox1.Controls.Add(Me.Label14)
	Me.GroupBox1.Controls.Add(Me.txtJobTitle)
	Me.GroupBox1.Controls.Add(Me.Label13)
	Me.GroupBox1.Controls.Add(Me.txtfaxno)
	Me.GroupBox1.Controls.Add(Me.Label10)
	Me.GroupBox1.Controls.Add(Me.txtphoneno)
	Me.GroupBox1.Controls.Add(Me.Label11)
	Me.GroupBox1.Controls.Add(Me.txtemail)
	Me.GroupBox1.Controls.Add(Me.Label9)
	Me.GroupBox1.Controls.Add(Me.txtCredit)
	Me.GroupBox1.Controls.Add(Me.Label8)
	Me.GroupBox1.Controls.Add(Me.cboCurrency)
	Me.GroupBox1.Controls.Add(Me.Label7)
	Me.GroupBox1.Controls.Add(Me.cbocity)
	Me.GroupBox1.Controls.Add(Me.Label6)
	Me.GroupBox1.Controls.Add(Me.cbocountry)
	Me.GroupBox1.Controls.Add(Me.Label5)
	Me.GroupBox1.Controls.Add(Me.txtaddress)
	Me.GroupBox1.Controls.Add(Me.Label4)
	Me.GroupBox1.Controls.Add(Me.txtname)
	Me.GroupBox1.Controls.Add(Me.Label3)
	Me.GroupBox1.Controls.Add(Me.chkPercentage)
	Me.GroupBox1.Controls.Add(Me.txtHR)
	Me.GroupBox1.Controls.Add(Me.Label2)
	Me.GroupBox1.Controls.Add(Me.txtcode)
	Me.GroupBox1.Controls.Add(Me.Label1)
	Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
	Me.GroupBox1.Location = New System.Drawing.Point(0, 1)
	Me.GroupBox1.Name = "GroupBox1"
	Me.GroupBox1.Size = New System.Drawing.Size(655, 394)
	Me.GroupBox1.TabIndex = 1
	Me.GroupBox1.TabStop = False
	'
	'cbosalesPerson
	'
	Me.cbosalesPerson.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
	Me.cbosalesPerson.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
	Me.cbosalesPerson.FormattingEnabled = True
	Me.cbosalesPerson.Location = New System.Drawing.Point(107, 147)
	Me.cbosalesPerson.Name = "cbosalesPerson"
	Me.cbosalesPerson.Size = New System.Drawing.Size(531, 21)
	Me.cbosalesPerson.TabIndex = 10
	'
	'lblSalesPerson
	'
	Me.lblSalesPerson.AutoSize = True
	Me.lblSalesPerson.Location = New System.Drawing.Point(15, 150)
	Me.lblSalesPerson.Name = "lblSalesPerson"
	Me.lblSalesPerson.Size = New System.Drawing.Size(78, 13)
	Me.lblSalesPerson.TabIndex = 9
	Me.lblSalesPerson.Text = "Sales Pers&on  :"
	'
	'chkStopSales
	'
	Me.chkStopSales.AutoSize = True
	Me.chkStopSales.Location = New System.Drawing.Point(108, 365)
	Me.chkStopSales.Name = "chkStopSales"
	Me.chkStopSales.Size = New System.Drawing.Size(77, 17)
	Me.chkStopSales.TabIndex = 33
	Me.chkStopSales.Text = "Sto&p Sales"
	Me.chkStopSales.UseVisualStyleBackColor = True
	'
	'txtLastInvNum
	'
	Me.txtLastInvNum.BackColor = System.Drawing.Color.White
	Me.txtLastInvNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtLastInvNum.Location = New System.Drawing.Point(528, 367)
	Me.txtLastInvNum.MaxLength = 6
	Me.txtLastInvNum.Name = "txtLastInvNum"
	Me.txtLastInvNum.Size = New System.Drawing.Size(110, 20)
	Me.txtLastInvNum.TabIndex = 35
	'
	'Label17
	'
	Me.Label17.AutoSize = True
	Me.Label17.Location = New System.Drawing.Point(433, 370)
	Me.Label17.Name = "Label17"
	Me.Label17.Size = New System.Drawing.Size(96, 13)
	Me.Label17.TabIndex = 34
	Me.Label17.Text = "Last In&voice Num :"
	'
	'txtNextNo
	'
	Me.txtNextNo.BackColor = System.Drawing.Color.White
	Me.txtNextNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtNextNo.Location = New System.Drawing.Point(528, 337)
	Me.txtNextNo.MaxLength = 6
	Me.txtNextNo.Name = "txtNextNo"
	Me.txtNextNo.Size = New System.Drawing.Size(110, 20)
	Me.txtNextNo.TabIndex = 32
	'
	'Label15
	'
	Me.Label15.AutoSize = True
	Me.Label15.Location = New System.Drawing.Point(435, 340)
	Me.Label15.Name = "Label15"
	Me.Label15.Size = New System.Drawing.Size(81, 13)
	Me.Label15.TabIndex = 31
	Me.Label15.Text = "Next Re&q. No : "
	'
	'txtPrefix
	'
	Me.txtPrefix.BackColor = System.Drawing.Color.White
	Me.txtPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtPrefix.Location = New System.Drawing.Point(107, 337)
	Me.txtPrefix.MaxLength = 10
	Me.txtPrefix.Name = "txtPrefix"
	Me.txtPrefix.Size = New System.Drawing.Size(110, 20)
	Me.txtPrefix.TabIndex = 30
	'
	'Label14
	'
	Me.Label14.AutoSize = True
	Me.Label14.Location = New System.Drawing.Point(14, 339)
	Me.Label14.Name = "Label14"
	Me.Label14.Size = New System.Drawing.Size(77, 13)
	Me.Label14.TabIndex = 29
	Me.Label14.Text = "Pre&fix for Req :"
	'
	'txtJobTitle
	'
	Me.txtJobTitle.BackColor = System.Drawing.Color.White
	Me.txtJobTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtJobTitle.Location = New System.Drawing.Point(107, 311)
	Me.txtJobTitle.MaxLength = 50
	Me.txtJobTitle.Name = "txtJobTitle"
	Me.txtJobTitle.Size = New System.Drawing.Size(531, 20)
	Me.txtJobTitle.TabIndex = 28
	'
	'Label13
	'
	Me.Label13.AutoSize = True
	Me.Label13.Location = New System.Drawing.Point(14, 316)
	Me.Label13.Name = "Label13"
	Me.Label13.Size = New System.Drawing.Size(53, 13)
	Me.Label13.TabIndex = 27
	Me.Label13.Text = "Jo&b Title :"
	'
	'txtfaxno
	'
	Me.txtfaxno.BackColor = System.Drawing.Color.White
	Me.txtfaxno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtfaxno.Location = New System.Drawing.Point(107, 284)
	Me.txtfaxno.MaxLength = 45
	Me.txtfaxno.Name = "txtfaxno"
	Me.txtfaxno.Size = New System.Drawing.Size(280, 20)
	Me.txtfaxno.TabIndex = 24
	'
	'Label10
	'
	Me.Label10.AutoSize = True
	Me.Label10.Location = New System.Drawing.Point(15, 291)
	Me.Label10.Name = "Label10"
	Me.Label10.Size = New System.Drawing.Size(47, 13)
	Me.Label10.TabIndex = 23
	Me.Label10.Text = "Fa&x No :"
	'
	'txtphoneno
	'
	Me.txtphoneno.BackColor = System.Drawing.Color.White
	Me.txtphoneno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtphoneno.Location = New System.Drawing.Point(107, 259)
	Me.txtphoneno.MaxLength = 45
	Me.txtphoneno.Name = "txtphoneno"
	Me.txtphoneno.Size = New System.Drawing.Size(280, 20)
	Me.txtphoneno.TabIndex = 22
	'
	'Label11
	'
	Me.Label11.AutoSize = True
	Me.Label11.Location = New System.Drawing.Point(14, 261)
	Me.Label11.Name = "Label11"
	Me.Label11.Size = New System.Drawing.Size(84, 13)
	Me.Label11.TabIndex = 21
	Me.Label11.Text = "Telep&hone No  :"
	'
	'txtemail
	'
	Me.txtemail.BackColor = System.Drawing.Color.White
	Me.txtemail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtemail.Location = New System.Drawing.Point(107, 233)
	Me.txtemail.MaxLength = 50
	Me.txtemail.Name = "txtemail"
	Me.txtemail.Size = New System.Drawing.Size(531, 20)
	Me.txtemail.TabIndex = 20
	'
	'Label9
	'
	Me.Label9.AutoSize = True
	Me.Label9.Location = New System.Drawing.Point(14, 236)
	Me.Label9.Name = "Label9"
	Me.Label9.Size = New System.Drawing.Size(55, 13)
	Me.Label9.TabIndex = 19
	Me.Label9.Text = "E-mail &ID :"
	'
	'txtCredit
	'
	Me.txtCredit.BackColor = System.Drawing.Color.White
	Me.txtCredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtCredit.Location = New System.Drawing.Point(441, 209)
	Me.txtCredit.MaxLength = 8
	Me.txtCredit.Name = "txtCredit"
	Me.txtCredit.Size = New System.Drawing.Size(197, 20)
	Me.txtCredit.TabIndex = 18
	'
	'Label8
	'
	Me.Label8.AutoSize = True
	Me.Label8.Location = New System.Drawing.Point(371, 212)
	Me.Label8.Name = "Label8"
	Me.Label8.Size = New System.Drawing.Size(64, 13)
	Me.Label8.TabIndex = 17
	Me.Label8.Text = "Credit &Limit :"
	'
	'cboCurrency
	'
	Me.cboCurrency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
	Me.cboCurrency.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
	Me.cboCurrency.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
	Me.cboCurrency.FormattingEnabled = True
	Me.cboCurrency.Location = New System.Drawing.Point(107, 205)
	Me.cboCurrency.Name = "cboCurrency"
	Me.cboCurrency.Size = New System.Drawing.Size(170, 21)
	Me.cboCurrency.TabIndex = 17
	'
	'Label7
	'
	Me.Label7.AutoSize = True
	Me.Label7.Location = New System.Drawing.Point(14, 208)
	Me.Label7.Name = "Label7"
	Me.Label7.Size = New System.Drawing.Size(55, 13)
	Me.Label7.TabIndex = 15
	Me.Label7.Text = "Cur&rency :"
	'
	'cbocity
	'
	Me.cbocity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
	Me.cbocity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
	Me.cbocity.BackColor = System.Drawing.Color.White
	Me.cbocity.FormattingEnabled = True
	Me.cbocity.Location = New System.Drawing.Point(440, 180)
	Me.cbocity.Name = "cbocity"
	Me.cbocity.Size = New System.Drawing.Size(198, 21)
	Me.cbocity.TabIndex = 14
	'
	'Label6
	'
	Me.Label6.AutoSize = True
	Me.Label6.Location = New System.Drawing.Point(371, 183)
	Me.Label6.Name = "Label6"
	Me.Label6.Size = New System.Drawing.Size(30, 13)
	Me.Label6.TabIndex = 13
	Me.Label6.Text = "Cit&y :"
	'
	'cbocountry
	'
	Me.cbocountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
	Me.cbocountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
	Me.cbocountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
	Me.cbocountry.FormattingEnabled = True
	Me.cbocountry.Location = New System.Drawing.Point(107, 177)
	Me.cbocountry.Name = "cbocountry"
	Me.cbocountry.Size = New System.Drawing.Size(170, 21)
	Me.cbocountry.TabIndex = 13
	'
	'Label5
	'
	Me.Label5.AutoSize = True
	Me.Label5.Location = New System.Drawing.Point(14, 180)
	Me.Label5.Name = "Label5"
	Me.Label5.Size = New System.Drawing.Size(49, 13)
	Me.Label5.TabIndex = 11
	Me.Label5.Text = "Co&untry :"
	'
	'txtaddress
	'
	Me.txtaddress.BackColor = System.Drawing.Color.White
	Me.txtaddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtaddress.Location = New System.Drawing.Point(107, 72)
	Me.txtaddress.MaxLength = 200
	Me.txtaddress.Multiline = True
	Me.txtaddress.Name = "txtaddress"
	Me.txtaddress.Size = New System.Drawing.Size(531, 65)
	Me.txtaddress.TabIndex = 8
	'
	'Label4
	'
	Me.Label4.AutoSize = True
	Me.Label4.Location = New System.Drawing.Point(14, 73)
	Me.Label4.Name = "Label4"
	Me.Label4.Size = New System.Drawing.Size(51, 13)
	Me.Label4.TabIndex = 7
	Me.Label4.Text = "&Address :"
	'
	'txtname
	'
	Me.txtname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
	Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
	Me.txtname.Location = New System.Drawing.Point(107, 43)
	Me.txtname.MaxLength = 75
	Me.txtname.Name = "txtname"
	Me.txtname.Size = New System.Drawing.Size(531, 20)
	Me.txtname.TabIndex = 6
	'
	'Label3
	'
	Me.Label3.AutoSize = True
	Me.Label3.Location = New System.Drawing.Point(14, 43)
	Me.Label3.Name = "Label3"
	Me.Label3.Size = New System.Drawing.Size(64, 13)
	Me.Label3.TabIndex = 5
	Me.Label3.Text = "T/O &Name :"
	'
	'chkPercentage
	'
	Me.chkPercentage.AutoSize = True
	Me.chkPercentage.Location = New System.Drawing.Point(17, 36)
	Me.chkPercentage.Name = "chkPercentage"
	Me.chkPercentage.Size = New System.Drawing.Size(81, 17)
	Me.chkPercentage.TabIndex = 5
	Me.chkPercentage.Text = "&Percentage"
	Me.chkPercentage.UseVisualStyleBackColor = True
	Me.chkPercentage.Visible = False
	'
	'txtHR
	'
	Me.txtHR.BackColor = System.Drawing.Color.White
	Me.txtHR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtHR.Location = New System.Drawing.Point(532, 16)
	Me.txtHR.MaxLength = 8
	Me.txtHR.Name = "txtHR"
	Me.txtHR.Size = New System.Drawing.Size(106, 20)
	Me.txtHR.TabIndex = 4
	'
	'Label2
	'
	Me.Label2.AutoSize = True
	Me.Label2.Location = New System.Drawing.Point(444, 18)
	Me.Label2.Name = "Label2"
	Me.Label2.Size = New System.Drawing.Size(81, 13)
	Me.Label2.TabIndex = 3
	Me.Label2.Text = "Handling Rat&e :"
	'
	'txtcode
	'
	Me.txtcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
	Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
	Me.txtcode.Location = New System.Drawing.Point(107, 14)
	Me.txtcode.MaxLength = 50
	Me.txtcode.Name = "txtcode"
	Me.txtcode.Size = New System.Drawing.Size(110, 20)
	Me.txtcode.TabIndex = 2
	'
	'Label1
	'
	Me.Label1.AutoSize = True
	Me.Label1.Location = New System.Drawing.Point(14, 16)
	Me.Label1.Name = "Label1"
	Me.Label1.Size = New System.Drawing.Size(61, 13)
	Me.Label1.TabIndex = 1
	Me.Label1.Text = "&T/O Code :"
	'
	'tbContactperson
	'
	Me.tbContactperson.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
	Me.tbContactperson.Controls.Add(Me.GroupBox6)
	Me.tbContactperson.Controls.Add(Me.GroupBox7)
	Me.tbContactperson.Controls.Add(Me.GroupBox8)
	Me.tbContactperson.Location = New System.Drawing.Point(4, 22)
	Me.tbContactperson.Name = "tbContactperson"
	Me.tbContactperson.Padding = New System.Windows.Forms.Padding(3)
	Me.tbContactperson.Size = New System.Drawing.Size(657, 394)
	Me.tbContactperson.TabIndex = 1
	Me.tbContactperson.Text = "Contact Person Details"
	'
	'GroupBox6
	'
	Me.GroupBox6.Controls.Add(Me.Label20)
	Me.GroupBox6.Controls.Add(Me.txtcontactperson)
	Me.GroupBox6.Controls.Add(Me.txtCPersonDesig1)
	Me.GroupBox6.Controls.Add(Me.Label19)
	Me.GroupBox6.Controls.Add(Me.txtCpersonMob1)
	Me.GroupBox6.Controls.Add(Me.Label18)
	Me.GroupBox6.Controls.Add(Me.txtCPersonemail1)
	Me.GroupBox6.Controls.Add(Me.Label16)
	Me.GroupBox6.Location = New System.Drawing.Point(7, 11)
	Me.GroupBox6.Name = "GroupBox6"
	Me.GroupBox6.Size = New System.Drawing.Size(642, 78)
	Me.GroupBox6.TabIndex = 33
	Me.GroupBox6.TabStop = False
	Me.GroupBox6.Text = "Reservation  Id"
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
	'txtcontactperson
	'
	Me.txtcontactperson.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
	Me.txtcontactperson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
	Me.txtcontactperson.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
	Me.txtcontactperson.Location = New System.Drawing.Point(70, 16)
	Me.txtcontactperson.MaxLength = 50
	Me.txtcontactperson.Name = "txtcontactperson"
	Me.txtcontactperson.Size = New System.Drawing.Size(218, 20)
	Me.txtcontactperson.TabIndex = 32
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
	Me.txtCPersonDesig1.MaxLength = 95
	Me.txtCPersonDesig1.Name = "txtCPersonDesig1"
	Me.txtCPersonDesig1.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonDesig1.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonDesig1.TabIndex = 35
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
	Me.txtCpersonMob1.MaxLength = 95
	Me.txtCpersonMob1.Name = "txtCpersonMob1"
	Me.txtCpersonMob1.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCpersonMob1.Size = New System.Drawing.Size(217, 20)
	Me.txtCpersonMob1.TabIndex = 34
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
	Me.txtCPersonemail1.MaxLength = 95
	Me.txtCPersonemail1.Name = "txtCPersonemail1"
	Me.txtCPersonemail1.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonemail1.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonemail1.TabIndex = 33
	'
	'Label16
	'
	Me.Label16.AutoSize = True
	Me.Label16.BackColor = System.Drawing.Color.Transparent
	Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
	Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
	Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
	Me.Label16.Location = New System.Drawing.Point(6, 17)
	Me.Label16.Name = "Label16"
	Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.Label16.Size = New System.Drawing.Size(40, 14)
	Me.Label16.TabIndex = 25
	Me.Label16.Text = "Name :"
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
	Me.GroupBox7.Location = New System.Drawing.Point(3, 195)
	Me.GroupBox7.Name = "GroupBox7"
	Me.GroupBox7.Size = New System.Drawing.Size(642, 78)
	Me.GroupBox7.TabIndex = 28
	Me.GroupBox7.TabStop = False
	Me.GroupBox7.Text = "Stop Sales Id"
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
	Me.txtCPersonDesig3.MaxLength = 95
	Me.txtCPersonDesig3.Name = "txtCPersonDesig3"
	Me.txtCPersonDesig3.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonDesig3.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonDesig3.TabIndex = 43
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
	Me.txtCpersonMob3.MaxLength = 95
	Me.txtCpersonMob3.Name = "txtCpersonMob3"
	Me.txtCpersonMob3.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCpersonMob3.Size = New System.Drawing.Size(217, 20)
	Me.txtCpersonMob3.TabIndex = 42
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
	Me.txtCPersonemail3.MaxLength = 95
	Me.txtCPersonemail3.Name = "txtCPersonemail3"
	Me.txtCPersonemail3.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonemail3.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonemail3.TabIndex = 41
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
	Me.txtContactPerson3.TabIndex = 40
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
	Me.GroupBox8.Location = New System.Drawing.Point(6, 100)
	Me.GroupBox8.Name = "GroupBox8"
	Me.GroupBox8.Size = New System.Drawing.Size(642, 78)
	Me.GroupBox8.TabIndex = 27
	Me.GroupBox8.TabStop = False
	Me.GroupBox8.Text = "Sales Id"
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
	Me.txtCPersonDesig2.MaxLength = 95
	Me.txtCPersonDesig2.Name = "txtCPersonDesig2"
	Me.txtCPersonDesig2.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonDesig2.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonDesig2.TabIndex = 39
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
	Me.txtCpersonMob2.MaxLength = 95
	Me.txtCpersonMob2.Name = "txtCpersonMob2"
	Me.txtCpersonMob2.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCpersonMob2.Size = New System.Drawing.Size(217, 20)
	Me.txtCpersonMob2.TabIndex = 38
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
	Me.txtCPersonemail2.MaxLength = 95
	Me.txtCPersonemail2.Name = "txtCPersonemail2"
	Me.txtCPersonemail2.RightToLeft = System.Windows.Forms.RightToLeft.No
	Me.txtCPersonemail2.Size = New System.Drawing.Size(217, 20)
	Me.txtCPersonemail2.TabIndex = 37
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
	Me.txtContactPerson2.TabIndex = 36
	'
	'frmTourOperatorDetails
	'
	Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
	Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
	Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
	Me.CancelButton = Me.cmdCancel
	Me.ClientSize = New System.Drawing.Size(667, 478)
	Me.Controls.Add(Me.cmdCancel)
	Me.Controls.Add(Me.cmdOK)
	Me.Controls.Add(Me.ugtab)
	Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
	Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
	Me.KeyPreview = True
	Me.MaximizeBox = False
	Me.MinimizeBox = False
	Me.Name = "frmTourOperatorDetails"
	Me.ShowInTaskbar = False
	Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
	Me.Text = "Tour Operator Details"
	Me.ugtab.ResumeLayout(False)
	Me.tbTODetails.ResumeLayout(False)
	Me.GroupBox1.ResumeLayout(False)
	Me.GroupBox1.PerformLayout()
	Me.tbContactperson.ResumeLayout(False)
	Me.GroupBox6.ResumeLayout(False)
	Me.GroupBox6.PerformLayout()
	Me.GroupBox7.ResumeLayout(False)
	Me.GroupBox7.PerformLayout()
	Me.GroupBox8.ResumeLayout(False)
	Me.GroupBox8.PerformLayout()
	Me.ResumeLayout(False)

End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ugtab As System.Windows.Forms.TabControl
    Friend WithEvents tbTODetails As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbosalesPerson As System.Windows.Forms.ComboBox
    Friend WithEvents lblSalesPerson As System.Windows.Forms.Label
    Friend WithEvents chkStopSales As System.Windows.Forms.CheckBox
    Friend WithEvents txtLastInvNum As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNextNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtJobTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtfaxno As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtphoneno As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCredit As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbocity As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbocountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkPercentage As System.Windows.Forms.CheckBox
    Friend WithEvents txtHR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbContactperson As System.Windows.Forms.TabPage
    Friend WithEvents txtcontactperson As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents txtCPersonDesig2 As System.Windows.Forms.TextBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents txtCpersonMob2 As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents txtCPersonemail2 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents txtContactPerson2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents txtCPersonDesig3 As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents txtCpersonMob3 As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents txtCPersonemail3 As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents txtContactPerson3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents txtCPersonDesig1 As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents txtCpersonMob1 As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtCPersonemail1 As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
End Class
