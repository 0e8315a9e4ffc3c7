<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservationSearch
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
	Public WithEvents chkPartialMatch As System.Windows.Forms.CheckBox
    Public WithEvents txtResvID As System.Windows.Forms.TextBox
    Public WithEvents txtResortName As System.Windows.Forms.TextBox
    Public WithEvents txtAgentName As System.Windows.Forms.TextBox
    Public WithEvents txtPAXName As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservationSearch))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.MskDepDate = New System.Windows.Forms.TextBox
        Me.MskArrDate = New System.Windows.Forms.TextBox
        Me.MskResDate = New System.Windows.Forms.TextBox
        Me.txtResvID = New System.Windows.Forms.TextBox
        Me.txtResortName = New System.Windows.Forms.TextBox
        Me.txtAgentName = New System.Windows.Forms.TextBox
        Me.txtPAXName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkPartialMatch = New System.Windows.Forms.CheckBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdclos = New System.Windows.Forms.Button
        Me.cmdsear = New System.Windows.Forms.Button
        Me.cmdclea = New System.Windows.Forms.Button
        Me.UgClientHandlingGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclear = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclose = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdview = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        CType(Me.UgClientHandlingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Frame1.Controls.Add(Me.MskDepDate)
        Me.Frame1.Controls.Add(Me.MskArrDate)
        Me.Frame1.Controls.Add(Me.MskResDate)
        Me.Frame1.Controls.Add(Me.txtResvID)
        Me.Frame1.Controls.Add(Me.txtResortName)
        Me.Frame1.Controls.Add(Me.txtAgentName)
        Me.Frame1.Controls.Add(Me.txtPAXName)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.chkPartialMatch)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(10, 372)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(1007, 93)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        '
        'MskDepDate
        '
        Me.MskDepDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MskDepDate.Location = New System.Drawing.Point(770, 13)
        Me.MskDepDate.Name = "MskDepDate"
        Me.MskDepDate.Size = New System.Drawing.Size(66, 20)
        Me.MskDepDate.TabIndex = 3
        '
        'MskArrDate
        '
        Me.MskArrDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MskArrDate.Location = New System.Drawing.Point(599, 13)
        Me.MskArrDate.Name = "MskArrDate"
        Me.MskArrDate.Size = New System.Drawing.Size(66, 20)
        Me.MskArrDate.TabIndex = 2
        '
        'MskResDate
        '
        Me.MskResDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MskResDate.Location = New System.Drawing.Point(453, 13)
        Me.MskResDate.Name = "MskResDate"
        Me.MskResDate.Size = New System.Drawing.Size(66, 20)
        Me.MskResDate.TabIndex = 1
        '
        'txtResvID
        '
        Me.txtResvID.AcceptsReturn = True
        Me.txtResvID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResvID.BackColor = System.Drawing.SystemColors.Window
        Me.txtResvID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResvID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResvID.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResvID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResvID.Location = New System.Drawing.Point(116, 13)
        Me.txtResvID.MaxLength = 15
        Me.txtResvID.Name = "txtResvID"
        Me.txtResvID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResvID.Size = New System.Drawing.Size(227, 20)
        Me.txtResvID.TabIndex = 0
        '
        'txtResortName
        '
        Me.txtResortName.AcceptsReturn = True
        Me.txtResortName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResortName.BackColor = System.Drawing.SystemColors.Window
        Me.txtResortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResortName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtResortName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResortName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtResortName.Location = New System.Drawing.Point(770, 47)
        Me.txtResortName.MaxLength = 25
        Me.txtResortName.Name = "txtResortName"
        Me.txtResortName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtResortName.Size = New System.Drawing.Size(220, 20)
        Me.txtResortName.TabIndex = 7
        '
        'txtAgentName
        '
        Me.txtAgentName.AcceptsReturn = True
        Me.txtAgentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAgentName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgentName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentName.Location = New System.Drawing.Point(453, 47)
        Me.txtAgentName.MaxLength = 25
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentName.Size = New System.Drawing.Size(212, 20)
        Me.txtAgentName.TabIndex = 6
        '
        'txtPAXName
        '
        Me.txtPAXName.AcceptsReturn = True
        Me.txtPAXName.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPAXName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAXName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAXName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPAXName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAXName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPAXName.Location = New System.Drawing.Point(116, 45)
        Me.txtPAXName.MaxLength = 25
        Me.txtPAXName.Name = "txtPAXName"
        Me.txtPAXName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPAXName.Size = New System.Drawing.Size(227, 20)
        Me.txtPAXName.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(686, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(78, 14)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Dep. Date       :"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Client Service No :"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(369, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(79, 14)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Booking Date  :"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(686, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(78, 14)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Resort Name  :"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(369, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(78, 14)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "T/O  Name      :"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(11, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(97, 14)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "PAX Name            :"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(525, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Arrival Date :"
        '
        'chkPartialMatch
        '
        Me.chkPartialMatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPartialMatch.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.chkPartialMatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPartialMatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPartialMatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPartialMatch.Location = New System.Drawing.Point(15, 73)
        Me.chkPartialMatch.Name = "chkPartialMatch"
        Me.chkPartialMatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPartialMatch.Size = New System.Drawing.Size(624, 19)
        Me.chkPartialMatch.TabIndex = 5
        Me.chkPartialMatch.Text = "&Paxname Sounds like "
        Me.chkPartialMatch.UseVisualStyleBackColor = False
        Me.chkPartialMatch.Visible = False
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
        Me.ImageList1.Images.SetKeyName(12, "icon_brush.gif")
        Me.ImageList1.Images.SetKeyName(13, "history.gif")
        Me.ImageList1.Images.SetKeyName(14, "preview.gif")
        Me.ImageList1.Images.SetKeyName(15, "duplicate.png")
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Image = CType(resources.GetObject("cmdClear.Image"), System.Drawing.Image)
        Me.cmdClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClear.Location = New System.Drawing.Point(487, 258)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(86, 37)
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "        C&lear"
        Me.cmdClear.UseVisualStyleBackColor = True
        Me.cmdClear.Visible = False
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(261, 269)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(86, 37)
        Me.cmdOK.TabIndex = 11
        Me.cmdOK.Text = "    &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.Visible = False
        '
        'cmdclos
        '
        Me.cmdclos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdclos.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclos.Image = CType(resources.GetObject("cmdclos.Image"), System.Drawing.Image)
        Me.cmdclos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdclos.Location = New System.Drawing.Point(913, 477)
        Me.cmdclos.Name = "cmdclos"
        Me.cmdclos.Size = New System.Drawing.Size(100, 40)
        Me.cmdclos.TabIndex = 10
        Me.cmdclos.Text = "       &Close"
        Me.cmdclos.UseVisualStyleBackColor = True
        '
        'cmdsear
        '
        Me.cmdsear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdsear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsear.Image = CType(resources.GetObject("cmdsear.Image"), System.Drawing.Image)
        Me.cmdsear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsear.Location = New System.Drawing.Point(594, 477)
        Me.cmdsear.Name = "cmdsear"
        Me.cmdsear.Size = New System.Drawing.Size(100, 40)
        Me.cmdsear.TabIndex = 9
        Me.cmdsear.Text = "       &Search"
        Me.cmdsear.UseVisualStyleBackColor = True
        Me.cmdsear.Visible = False
        '
        'cmdclea
        '
        Me.cmdclea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdclea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclea.Image = CType(resources.GetObject("cmdclea.Image"), System.Drawing.Image)
        Me.cmdclea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdclea.Location = New System.Drawing.Point(807, 477)
        Me.cmdclea.Name = "cmdclea"
        Me.cmdclea.Size = New System.Drawing.Size(100, 40)
        Me.cmdclea.TabIndex = 9
        Me.cmdclea.Text = "        C&lear"
        Me.cmdclea.UseVisualStyleBackColor = True
        '
        'UgClientHandlingGrid
        '
        Me.UgClientHandlingGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UgClientHandlingGrid.ContextMenuStrip = Me.ContextMenuStrip1
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.UgClientHandlingGrid.DisplayLayout.Appearance = Appearance1
        Appearance2.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.UgClientHandlingGrid.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.UgClientHandlingGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.UgClientHandlingGrid.DisplayLayout.InterBandSpacing = 10
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        Me.UgClientHandlingGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.UgClientHandlingGrid.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Me.UgClientHandlingGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UgClientHandlingGrid.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.UgClientHandlingGrid.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.UgClientHandlingGrid.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.UgClientHandlingGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.UgClientHandlingGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgClientHandlingGrid.DisplayLayout.Override.RowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UgClientHandlingGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Me.UgClientHandlingGrid.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance9.BackColor = System.Drawing.Color.RoyalBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.UgClientHandlingGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.UgClientHandlingGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgClientHandlingGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UgClientHandlingGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.UgClientHandlingGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UgClientHandlingGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UgClientHandlingGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UgClientHandlingGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UgClientHandlingGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.UgClientHandlingGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UgClientHandlingGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UgClientHandlingGrid.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.UgClientHandlingGrid.Location = New System.Drawing.Point(10, 11)
        Me.UgClientHandlingGrid.Name = "UgClientHandlingGrid"
        Me.UgClientHandlingGrid.Size = New System.Drawing.Size(1007, 355)
        Me.UgClientHandlingGrid.TabIndex = 11
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuview, Me.mnuclear, Me.mnuclose})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 70)
        '
        'mnuview
        '
        Me.mnuview.Image = Global.ViewClientHandling.My.Resources.Resources.view
        Me.mnuview.Name = "mnuview"
        Me.mnuview.Size = New System.Drawing.Size(111, 22)
        Me.mnuview.Text = "View"
        '
        'mnuclear
        '
        Me.mnuclear.Image = Global.ViewClientHandling.My.Resources.Resources.clear
        Me.mnuclear.Name = "mnuclear"
        Me.mnuclear.Size = New System.Drawing.Size(111, 22)
        Me.mnuclear.Text = "Clear"
        '
        'mnuclose
        '
        Me.mnuclose.Image = Global.ViewClientHandling.My.Resources.Resources.close
        Me.mnuclose.Name = "mnuclose"
        Me.mnuclose.Size = New System.Drawing.Size(111, 22)
        Me.mnuclose.Text = "Close"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(913, 477)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 12
        Me.cmdClose.Text = "       &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdview
        '
        Me.cmdview.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdview.Image = CType(resources.GetObject("cmdview.Image"), System.Drawing.Image)
        Me.cmdview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdview.Location = New System.Drawing.Point(700, 477)
        Me.cmdview.Name = "cmdview"
        Me.cmdview.Size = New System.Drawing.Size(100, 40)
        Me.cmdview.TabIndex = 8
        Me.cmdview.Text = "       &View"
        Me.cmdview.UseVisualStyleBackColor = True
        '
        'frmReservationSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CancelButton = Me.cmdclos
        Me.ClientSize = New System.Drawing.Size(1026, 526)
        Me.Controls.Add(Me.cmdclos)
        Me.Controls.Add(Me.UgClientHandlingGrid)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdview)
        Me.Controls.Add(Me.cmdclea)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdsear)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReservationSearch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search for Client Service Details"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.UgClientHandlingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdclos As System.Windows.Forms.Button
    Friend WithEvents cmdsear As System.Windows.Forms.Button
    Friend WithEvents cmdclea As System.Windows.Forms.Button
    Friend WithEvents UgClientHandlingGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdview As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuclear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MskResDate As System.Windows.Forms.TextBox
    Friend WithEvents MskArrDate As System.Windows.Forms.TextBox
    Friend WithEvents MskDepDate As System.Windows.Forms.TextBox
#End Region
End Class
