<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResortDtls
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
	Public WithEvents cmdFirst As System.Windows.Forms.Button
	Public WithEvents cmdPrev As System.Windows.Forms.Button
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents cmdLast As System.Windows.Forms.Button
	Public WithEvents txtRemark As System.Windows.Forms.TextBox
	Public WithEvents cborommcate As System.Windows.Forms.ComboBox
	Public WithEvents lblRemark As System.Windows.Forms.Label
	Public WithEvents lblTodate As System.Windows.Forms.Label
	Public WithEvents lblfromdate As System.Windows.Forms.Label
	Public WithEvents lblroomcate As System.Windows.Forms.Label
	Public WithEvents fraStopRoomcat As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNoofRooms As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResortDtls))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraStopRoomcat = New System.Windows.Forms.GroupBox
        Me.dtpTodate = New System.Windows.Forms.DateTimePicker
        Me.dtpFromdate = New System.Windows.Forms.DateTimePicker
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.cborommcate = New System.Windows.Forms.ComboBox
        Me.lblRemark = New System.Windows.Forms.Label
        Me.lblTodate = New System.Windows.Forms.Label
        Me.lblfromdate = New System.Windows.Forms.Label
        Me.lblroomcate = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdcancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdFirst = New System.Windows.Forms.Button
        Me.cmdPrev = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdLast = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtNoofRooms = New System.Windows.Forms.TextBox
        Me.fraStopRoomcat.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraStopRoomcat
        '
        Me.fraStopRoomcat.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraStopRoomcat.Controls.Add(Me.TxtNoofRooms)
        Me.fraStopRoomcat.Controls.Add(Me.Label1)
        Me.fraStopRoomcat.Controls.Add(Me.dtpTodate)
        Me.fraStopRoomcat.Controls.Add(Me.dtpFromdate)
        Me.fraStopRoomcat.Controls.Add(Me.txtRemark)
        Me.fraStopRoomcat.Controls.Add(Me.cborommcate)
        Me.fraStopRoomcat.Controls.Add(Me.lblRemark)
        Me.fraStopRoomcat.Controls.Add(Me.lblTodate)
        Me.fraStopRoomcat.Controls.Add(Me.lblfromdate)
        Me.fraStopRoomcat.Controls.Add(Me.lblroomcate)
        Me.fraStopRoomcat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStopRoomcat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraStopRoomcat.Location = New System.Drawing.Point(7, 0)
        Me.fraStopRoomcat.Name = "fraStopRoomcat"
        Me.fraStopRoomcat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraStopRoomcat.Size = New System.Drawing.Size(394, 147)
        Me.fraStopRoomcat.TabIndex = 0
        Me.fraStopRoomcat.TabStop = False
        '
        'dtpTodate
        '
        Me.dtpTodate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTodate.Location = New System.Drawing.Point(304, 51)
        Me.dtpTodate.Name = "dtpTodate"
        Me.dtpTodate.Size = New System.Drawing.Size(80, 20)
        Me.dtpTodate.TabIndex = 6
        '
        'dtpFromdate
        '
        Me.dtpFromdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFromdate.Location = New System.Drawing.Point(90, 51)
        Me.dtpFromdate.Name = "dtpFromdate"
        Me.dtpFromdate.Size = New System.Drawing.Size(80, 20)
        Me.dtpFromdate.TabIndex = 4
        '
        'txtRemark
        '
        Me.txtRemark.AcceptsReturn = True
        Me.txtRemark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRemark.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRemark.Location = New System.Drawing.Point(90, 84)
        Me.txtRemark.MaxLength = 250
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRemark.Size = New System.Drawing.Size(294, 20)
        Me.txtRemark.TabIndex = 8
        '
        'cborommcate
        '
        Me.cborommcate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cborommcate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cborommcate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cborommcate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cborommcate.Location = New System.Drawing.Point(90, 18)
        Me.cborommcate.Name = "cborommcate"
        Me.cborommcate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cborommcate.Size = New System.Drawing.Size(294, 22)
        Me.cborommcate.TabIndex = 2
        '
        'lblRemark
        '
        Me.lblRemark.AutoSize = True
        Me.lblRemark.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblRemark.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRemark.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemark.Location = New System.Drawing.Point(6, 87)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRemark.Size = New System.Drawing.Size(55, 14)
        Me.lblRemark.TabIndex = 7
        Me.lblRemark.Text = "Remarks :"
        '
        'lblTodate
        '
        Me.lblTodate.AutoSize = True
        Me.lblTodate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTodate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTodate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTodate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTodate.Location = New System.Drawing.Point(248, 54)
        Me.lblTodate.Name = "lblTodate"
        Me.lblTodate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTodate.Size = New System.Drawing.Size(50, 14)
        Me.lblTodate.TabIndex = 5
        Me.lblTodate.Text = "To Date :"
        '
        'lblfromdate
        '
        Me.lblfromdate.AutoSize = True
        Me.lblfromdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblfromdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblfromdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfromdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfromdate.Location = New System.Drawing.Point(6, 54)
        Me.lblfromdate.Name = "lblfromdate"
        Me.lblfromdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblfromdate.Size = New System.Drawing.Size(62, 14)
        Me.lblfromdate.TabIndex = 3
        Me.lblfromdate.Text = "From Date :"
        '
        'lblroomcate
        '
        Me.lblroomcate.AutoSize = True
        Me.lblroomcate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblroomcate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblroomcate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblroomcate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblroomcate.Location = New System.Drawing.Point(6, 21)
        Me.lblroomcate.Name = "lblroomcate"
        Me.lblroomcate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblroomcate.Size = New System.Drawing.Size(87, 14)
        Me.lblroomcate.TabIndex = 1
        Me.lblroomcate.Text = "Room Category :"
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
        'cmdcancel
        '
        Me.cmdcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.Image = CType(resources.GetObject("cmdcancel.Image"), System.Drawing.Image)
        Me.cmdcancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcancel.Location = New System.Drawing.Point(291, 165)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdcancel.TabIndex = 10
        Me.cmdcancel.Text = "     &Close"
        Me.cmdcancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(185, 165)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "   &OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdFirst
        '
        Me.cmdFirst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFirst.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFirst.Image = CType(resources.GetObject("cmdFirst.Image"), System.Drawing.Image)
        Me.cmdFirst.Location = New System.Drawing.Point(7, 165)
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFirst.Size = New System.Drawing.Size(36, 36)
        Me.cmdFirst.TabIndex = 11
        Me.cmdFirst.TabStop = False
        Me.cmdFirst.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFirst.UseVisualStyleBackColor = False
        '
        'cmdPrev
        '
        Me.cmdPrev.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrev.Image = CType(resources.GetObject("cmdPrev.Image"), System.Drawing.Image)
        Me.cmdPrev.Location = New System.Drawing.Point(44, 165)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrev.Size = New System.Drawing.Size(36, 36)
        Me.cmdPrev.TabIndex = 12
        Me.cmdPrev.TabStop = False
        Me.cmdPrev.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrev.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Image = CType(resources.GetObject("cmdNext.Image"), System.Drawing.Image)
        Me.cmdNext.Location = New System.Drawing.Point(81, 165)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(36, 36)
        Me.cmdNext.TabIndex = 13
        Me.cmdNext.TabStop = False
        Me.cmdNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdLast
        '
        Me.cmdLast.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLast.Image = CType(resources.GetObject("cmdLast.Image"), System.Drawing.Image)
        Me.cmdLast.Location = New System.Drawing.Point(118, 165)
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLast.Size = New System.Drawing.Size(36, 36)
        Me.cmdLast.TabIndex = 14
        Me.cmdLast.TabStop = False
        Me.cmdLast.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdLast.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "No. of Rooms :"
        '
        'TxtNoofRooms
        '
        Me.TxtNoofRooms.AcceptsReturn = True
        Me.TxtNoofRooms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNoofRooms.Location = New System.Drawing.Point(90, 120)
        Me.TxtNoofRooms.Name = "TxtNoofRooms"
        Me.TxtNoofRooms.Size = New System.Drawing.Size(57, 20)
        Me.TxtNoofRooms.TabIndex = 10
        '
        'frmResortDtls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdcancel
        Me.ClientSize = New System.Drawing.Size(409, 213)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdFirst)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdLast)
        Me.Controls.Add(Me.fraStopRoomcat)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResortDtls"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stop Sales Room Category Wise"
        Me.fraStopRoomcat.ResumeLayout(False)
        Me.fraStopRoomcat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
