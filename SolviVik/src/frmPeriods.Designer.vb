<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPeriods
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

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
    Public WithEvents cboRoomCategory As System.Windows.Forms.ComboBox
    Public WithEvents txtRooms As System.Windows.Forms.TextBox
    Public WithEvents txtSlno As System.Windows.Forms.TextBox
    Public WithEvents txtRP As System.Windows.Forms.TextBox
    Public WithEvents txtBN As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Fraperiod As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPeriods))
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel4 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Fraperiod = New System.Windows.Forms.GroupBox
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker
        Me.cboRoomCategory = New System.Windows.Forms.ComboBox
        Me.txtRooms = New System.Windows.Forms.TextBox
        Me.txtRP = New System.Windows.Forms.TextBox
        Me.txtBN = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSlno = New System.Windows.Forms.TextBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.statusbar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.Fraperiod.SuspendLayout()
        Me.SuspendLayout()
        '
        'Fraperiod
        '
        Me.Fraperiod.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Fraperiod.Controls.Add(Me.dtpStartDate)
        Me.Fraperiod.Controls.Add(Me.dtpEndDate)
        Me.Fraperiod.Controls.Add(Me.cboRoomCategory)
        Me.Fraperiod.Controls.Add(Me.txtRooms)
        Me.Fraperiod.Controls.Add(Me.txtRP)
        Me.Fraperiod.Controls.Add(Me.txtBN)
        Me.Fraperiod.Controls.Add(Me.Label6)
        Me.Fraperiod.Controls.Add(Me.Label1)
        Me.Fraperiod.Controls.Add(Me.Label5)
        Me.Fraperiod.Controls.Add(Me.Label3)
        Me.Fraperiod.Controls.Add(Me.Label2)
        Me.Fraperiod.Controls.Add(Me.Label4)
        Me.Fraperiod.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fraperiod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Fraperiod.Location = New System.Drawing.Point(6, -1)
        Me.Fraperiod.Name = "Fraperiod"
        Me.Fraperiod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Fraperiod.Size = New System.Drawing.Size(318, 138)
        Me.Fraperiod.TabIndex = 0
        Me.Fraperiod.TabStop = False
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(65, 12)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(85, 20)
        Me.dtpStartDate.TabIndex = 2
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDate.Location = New System.Drawing.Point(218, 12)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpEndDate.TabIndex = 4
        '
        'cboRoomCategory
        '
        Me.cboRoomCategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cboRoomCategory.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRoomCategory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRoomCategory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRoomCategory.Location = New System.Drawing.Point(96, 71)
        Me.cboRoomCategory.Name = "cboRoomCategory"
        Me.cboRoomCategory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRoomCategory.Size = New System.Drawing.Size(206, 22)
        Me.cboRoomCategory.Sorted = True
        Me.cboRoomCategory.TabIndex = 10
        '
        'txtRooms
        '
        Me.txtRooms.AcceptsReturn = True
        Me.txtRooms.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRooms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRooms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRooms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRooms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRooms.Location = New System.Drawing.Point(97, 99)
        Me.txtRooms.MaxLength = 5
        Me.txtRooms.Name = "txtRooms"
        Me.txtRooms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRooms.Size = New System.Drawing.Size(54, 20)
        Me.txtRooms.TabIndex = 12
        Me.txtRooms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRP
        '
        Me.txtRP.AcceptsReturn = True
        Me.txtRP.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRP.Location = New System.Drawing.Point(96, 44)
        Me.txtRP.MaxLength = 5
        Me.txtRP.Name = "txtRP"
        Me.txtRP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRP.Size = New System.Drawing.Size(54, 20)
        Me.txtRP.TabIndex = 6
        Me.txtRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBN
        '
        Me.txtBN.AcceptsReturn = True
        Me.txtBN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBN.Location = New System.Drawing.Point(248, 44)
        Me.txtBN.MaxLength = 5
        Me.txtBN.Name = "txtBN"
        Me.txtBN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBN.Size = New System.Drawing.Size(54, 20)
        Me.txtBN.TabIndex = 8
        Me.txtBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 14)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "No. of Rooms : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Room Category :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(85, 14)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Release Period :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(157, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(87, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Min. Bed Nights :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(158, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(56, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End Date :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Start Date :"
        '
        'txtSlno
        '
        Me.txtSlno.AcceptsReturn = True
        Me.txtSlno.BackColor = System.Drawing.SystemColors.Window
        Me.txtSlno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSlno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSlno.Enabled = False
        Me.txtSlno.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSlno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSlno.Location = New System.Drawing.Point(12, 116)
        Me.txtSlno.MaxLength = 0
        Me.txtSlno.Name = "txtSlno"
        Me.txtSlno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSlno.Size = New System.Drawing.Size(31, 20)
        Me.txtSlno.TabIndex = 19
        Me.txtSlno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSlno.Visible = False
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Image = My.Resources.Resources.ok
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(136, 146)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(91, 41)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Text = "   &OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(233, 146)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(91, 41)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "        &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'statusbar
        '
        Me.statusbar.Location = New System.Drawing.Point(0, 193)
        Me.statusbar.Name = "statusbar"
        UltraStatusPanel1.Width = 570
        UltraStatusPanel2.Width = 150
        UltraStatusPanel3.Width = 150
        UltraStatusPanel4.Width = 150
        Me.statusbar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3, UltraStatusPanel4})
        Me.statusbar.Size = New System.Drawing.Size(328, 21)
        Me.statusbar.TabIndex = 35
        Me.statusbar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'frmPeriods
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(328, 214)
        Me.Controls.Add(Me.statusbar)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Fraperiod)
        Me.Controls.Add(Me.txtSlno)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPeriods"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Resort Contract Periods Entry"
        Me.Fraperiod.ResumeLayout(False)
        Me.Fraperiod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents statusbar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
#End Region
End Class
