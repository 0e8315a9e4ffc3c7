<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStopSales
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
        Me.fraStopSales = New System.Windows.Forms.GroupBox
        Me.txtStopSalesNo = New System.Windows.Forms.TextBox
        Me.dtpStopSalesDate = New System.Windows.Forms.DateTimePicker
        Me.cboResort = New System.Windows.Forms.ComboBox
        Me.cboTourOperator = New System.Windows.Forms.ComboBox
        Me.dtpFromDate = New System.Windows.Forms.DateTimePicker
        Me.dtpToDate = New System.Windows.Forms.DateTimePicker
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lvwRoomcate = New System.Windows.Forms.ListView
        Me.colRoomCategory = New System.Windows.Forms.ColumnHeader
        Me.colFromDate = New System.Windows.Forms.ColumnHeader
        Me.colToDate = New System.Windows.Forms.ColumnHeader
        Me.colRemarks = New System.Windows.Forms.ColumnHeader
        Me.colRoomCategoryID = New System.Windows.Forms.ColumnHeader
        Me.colNoOfRooms = New System.Windows.Forms.ColumnHeader
        Me.lblStopSalesNo = New System.Windows.Forms.Label
        Me.lblStopSalesDate = New System.Windows.Forms.Label
        Me.lblResort = New System.Windows.Forms.Label
        Me.lblTourOperator = New System.Windows.Forms.Label
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.lblToDate = New System.Windows.Forms.Label
        Me.lblType = New System.Windows.Forms.Label
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuadd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuedit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudelete = New System.Windows.Forms.ToolStripMenuItem
        Me.chkConfirmed = New System.Windows.Forms.CheckBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraStopSales.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraStopSales
        '
        Me.fraStopSales.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.fraStopSales.Controls.Add(Me.txtStopSalesNo)
        Me.fraStopSales.Controls.Add(Me.dtpStopSalesDate)
        Me.fraStopSales.Controls.Add(Me.cboResort)
        Me.fraStopSales.Controls.Add(Me.cboTourOperator)
        Me.fraStopSales.Controls.Add(Me.dtpFromDate)
        Me.fraStopSales.Controls.Add(Me.dtpToDate)
        Me.fraStopSales.Controls.Add(Me.cboType)
        Me.fraStopSales.Controls.Add(Me.txtRemarks)
        Me.fraStopSales.Controls.Add(Me.chkAll)
        Me.fraStopSales.Controls.Add(Me.lvwRoomcate)
        Me.fraStopSales.Controls.Add(Me.lblStopSalesNo)
        Me.fraStopSales.Controls.Add(Me.lblStopSalesDate)
        Me.fraStopSales.Controls.Add(Me.lblResort)
        Me.fraStopSales.Controls.Add(Me.lblTourOperator)
        Me.fraStopSales.Controls.Add(Me.lblFromDate)
        Me.fraStopSales.Controls.Add(Me.lblToDate)
        Me.fraStopSales.Controls.Add(Me.lblType)
        Me.fraStopSales.Controls.Add(Me.lblRemarks)
        Me.fraStopSales.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStopSales.Location = New System.Drawing.Point(7, 0)
        Me.fraStopSales.Name = "fraStopSales"
        Me.fraStopSales.Size = New System.Drawing.Size(470, 380)
        Me.fraStopSales.TabIndex = 0
        Me.fraStopSales.TabStop = False
        '
        'txtStopSalesNo
        '
        Me.txtStopSalesNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStopSalesNo.MaxLength = 20
        Me.txtStopSalesNo.Location = New System.Drawing.Point(100, 19)
        Me.txtStopSalesNo.Name = "txtStopSalesNo"
        Me.txtStopSalesNo.Size = New System.Drawing.Size(150, 20)
        Me.txtStopSalesNo.TabIndex = 1
        '
        'dtpStopSalesDate
        '
        Me.dtpStopSalesDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStopSalesDate.Location = New System.Drawing.Point(360, 19)
        Me.dtpStopSalesDate.Name = "dtpStopSalesDate"
        Me.dtpStopSalesDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpStopSalesDate.TabIndex = 2
        '
        'cboResort
        '
        Me.cboResort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResort.Location = New System.Drawing.Point(100, 49)
        Me.cboResort.Name = "cboResort"
        Me.cboResort.Size = New System.Drawing.Size(360, 22)
        Me.cboResort.TabIndex = 3
        '
        'cboTourOperator
        '
        Me.cboTourOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTourOperator.Location = New System.Drawing.Point(100, 79)
        Me.cboTourOperator.Name = "cboTourOperator"
        Me.cboTourOperator.Size = New System.Drawing.Size(360, 22)
        Me.cboTourOperator.TabIndex = 4
        '
        'dtpFromDate
        '
        Me.dtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFromDate.Location = New System.Drawing.Point(100, 109)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpFromDate.TabIndex = 5
        '
        'dtpToDate
        '
        Me.dtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpToDate.Location = New System.Drawing.Point(360, 109)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Size = New System.Drawing.Size(100, 20)
        Me.dtpToDate.TabIndex = 6
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Location = New System.Drawing.Point(100, 139)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(360, 22)
        Me.cboType.TabIndex = 7
        '
        'txtRemarks
        '
        Me.txtRemarks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemarks.MaxLength = 250
        Me.txtRemarks.Location = New System.Drawing.Point(100, 169)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(360, 20)
        Me.txtRemarks.TabIndex = 8
        '
        'chkAll
        '
        Me.chkAll.Text = "Room Category Wise"
        Me.chkAll.UseVisualStyleBackColor = False
        Me.chkAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkAll.Location = New System.Drawing.Point(100, 197)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(200, 18)
        Me.chkAll.TabIndex = 9
        '
        'lvwRoomcate
        '
        Me.lvwRoomcate.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRoomCategory, Me.colFromDate, Me.colToDate, Me.colRemarks, Me.colRoomCategoryID, Me.colNoOfRooms})
        Me.lvwRoomcate.View = System.Windows.Forms.View.Details
        Me.lvwRoomcate.FullRowSelect = True
        Me.lvwRoomcate.GridLines = True
        Me.lvwRoomcate.HideSelection = False
        Me.lvwRoomcate.MultiSelect = False
        Me.lvwRoomcate.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lvwRoomcate.Location = New System.Drawing.Point(8, 220)
        Me.lvwRoomcate.Name = "lvwRoomcate"
        Me.lvwRoomcate.Size = New System.Drawing.Size(452, 150)
        Me.lvwRoomcate.TabIndex = 10
        '
        'colRoomCategory
        '
        Me.colRoomCategory.Text = "Room Category"
        Me.colRoomCategory.Width = 110
        '
        'colFromDate
        '
        Me.colFromDate.Text = "From Date"
        Me.colFromDate.Width = 80
        '
        'colToDate
        '
        Me.colToDate.Text = "To Date"
        Me.colToDate.Width = 80
        '
        'colRemarks
        '
        Me.colRemarks.Text = "Remarks"
        Me.colRemarks.Width = 100
        '
        'colRoomCategoryID
        '
        Me.colRoomCategoryID.Text = "ID"
        Me.colRoomCategoryID.Width = 0
        '
        'colNoOfRooms
        '
        Me.colNoOfRooms.Text = "No. of Rooms"
        Me.colNoOfRooms.Width = 70
        '
        'lblStopSalesNo
        '
        Me.lblStopSalesNo.AutoSize = True
        Me.lblStopSalesNo.Location = New System.Drawing.Point(8, 22)
        Me.lblStopSalesNo.Name = "lblStopSalesNo"
        Me.lblStopSalesNo.TabIndex = 20
        Me.lblStopSalesNo.Text = "Stop Sales No :"
        '
        'lblStopSalesDate
        '
        Me.lblStopSalesDate.AutoSize = True
        Me.lblStopSalesDate.Location = New System.Drawing.Point(300, 22)
        Me.lblStopSalesDate.Name = "lblStopSalesDate"
        Me.lblStopSalesDate.TabIndex = 21
        Me.lblStopSalesDate.Text = "Date :"
        '
        'lblResort
        '
        Me.lblResort.AutoSize = True
        Me.lblResort.Location = New System.Drawing.Point(8, 52)
        Me.lblResort.Name = "lblResort"
        Me.lblResort.TabIndex = 22
        Me.lblResort.Text = "Resort :"
        '
        'lblTourOperator
        '
        Me.lblTourOperator.AutoSize = True
        Me.lblTourOperator.Location = New System.Drawing.Point(8, 82)
        Me.lblTourOperator.Name = "lblTourOperator"
        Me.lblTourOperator.TabIndex = 23
        Me.lblTourOperator.Text = "Tour Operator :"
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Location = New System.Drawing.Point(8, 112)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.TabIndex = 24
        Me.lblFromDate.Text = "From Date :"
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Location = New System.Drawing.Point(300, 112)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.TabIndex = 25
        Me.lblToDate.Text = "To Date :"
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(8, 142)
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 26
        Me.lblType.Text = "Type :"
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = True
        Me.lblRemarks.Location = New System.Drawing.Point(8, 172)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.TabIndex = 27
        Me.lblRemarks.Text = "Remarks :"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuadd, Me.mnuedit, Me.mnudelete})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(120, 70)
        '
        'mnuadd
        '
        Me.mnuadd.Name = "mnuadd"
        Me.mnuadd.Size = New System.Drawing.Size(119, 22)
        Me.mnuadd.Text = "&Add"
        '
        'mnuedit
        '
        Me.mnuedit.Name = "mnuedit"
        Me.mnuedit.Size = New System.Drawing.Size(119, 22)
        Me.mnuedit.Text = "&Edit"
        '
        'mnudelete
        '
        Me.mnudelete.Name = "mnudelete"
        Me.mnudelete.Size = New System.Drawing.Size(119, 22)
        Me.mnudelete.Text = "&Delete"
        '
        'chkConfirmed
        '
        Me.chkConfirmed.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkConfirmed.Location = New System.Drawing.Point(15, 392)
        Me.chkConfirmed.Name = "chkConfirmed"
        Me.chkConfirmed.Size = New System.Drawing.Size(100, 18)
        Me.chkConfirmed.TabIndex = 11
        Me.chkConfirmed.Text = "Confirmed"
        Me.chkConfirmed.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(271, 386)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 12
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(377, 386)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 40)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmStopSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(484, 434)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.chkConfirmed)
        Me.Controls.Add(Me.fraStopSales)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStopSales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stop Sales"
        Me.fraStopSales.ResumeLayout(False)
        Me.fraStopSales.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraStopSales As System.Windows.Forms.GroupBox
    Friend WithEvents txtStopSalesNo As System.Windows.Forms.TextBox
    Friend WithEvents dtpStopSalesDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents cboTourOperator As System.Windows.Forms.ComboBox
    Friend WithEvents dtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents lvwRoomcate As System.Windows.Forms.ListView
    Friend WithEvents colRoomCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFromDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colToDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRemarks As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRoomCategoryID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNoOfRooms As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblStopSalesNo As System.Windows.Forms.Label
    Friend WithEvents lblStopSalesDate As System.Windows.Forms.Label
    Friend WithEvents lblResort As System.Windows.Forms.Label
    Friend WithEvents lblTourOperator As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuadd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuedit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkConfirmed As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
