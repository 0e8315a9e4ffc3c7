<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmTO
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
	Public WithEvents cboResortList As System.Windows.Forms.ComboBox
	Public WithEvents txtSignedBy As System.Windows.Forms.TextBox
	Public WithEvents txtContractNo As System.Windows.Forms.TextBox
	Public WithEvents LstData As System.Windows.Forms.ListBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblContractSignedBy As System.Windows.Forms.Label
	Public WithEvents lblContractNo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTO))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StatusPanelBase1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusPanelBase2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim StatusPanelBase3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboResortList = New System.Windows.Forms.ComboBox
        Me.txtSignedBy = New System.Windows.Forms.TextBox
        Me.txtContractNo = New System.Windows.Forms.TextBox
        Me.LstData = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblContractSignedBy = New System.Windows.Forms.Label
        Me.lblContractNo = New System.Windows.Forms.Label
        Me.dtpdate = New System.Windows.Forms.DateTimePicker
        Me.cmdclose = New System.Windows.Forms.Button
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.cmdadd = New System.Windows.Forms.Button
        Me.CboTOList = New System.Windows.Forms.ComboBox
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.lblCredit = New System.Windows.Forms.Label
        Me.txtCreditLimit = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboResortList
        '
        Me.cboResortList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboResortList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboResortList.BackColor = System.Drawing.SystemColors.Window
        Me.cboResortList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboResortList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboResortList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboResortList.Location = New System.Drawing.Point(48, 355)
        Me.cboResortList.Name = "cboResortList"
        Me.cboResortList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboResortList.Size = New System.Drawing.Size(399, 22)
        Me.cboResortList.Sorted = True
        Me.cboResortList.TabIndex = 10
        Me.cboResortList.Visible = False
        '
        'txtSignedBy
        '
        Me.txtSignedBy.AcceptsReturn = True
        Me.txtSignedBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSignedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSignedBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSignedBy.Location = New System.Drawing.Point(112, 51)
        Me.txtSignedBy.MaxLength = 50
        Me.txtSignedBy.Name = "txtSignedBy"
        Me.txtSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSignedBy.Size = New System.Drawing.Size(299, 20)
        Me.txtSignedBy.TabIndex = 5
        '
        'txtContractNo
        '
        Me.txtContractNo.AcceptsReturn = True
        Me.txtContractNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtContractNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractNo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContractNo.Enabled = False
        Me.txtContractNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContractNo.Location = New System.Drawing.Point(597, 51)
        Me.txtContractNo.MaxLength = 0
        Me.txtContractNo.Name = "txtContractNo"
        Me.txtContractNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContractNo.Size = New System.Drawing.Size(91, 20)
        Me.txtContractNo.TabIndex = 3
        Me.txtContractNo.TabStop = False
        '
        'LstData
        '
        Me.LstData.BackColor = System.Drawing.SystemColors.Window
        Me.LstData.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LstData.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstData.ItemHeight = 16
        Me.LstData.Location = New System.Drawing.Point(9, 83)
        Me.LstData.Name = "LstData"
        Me.LstData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstData.Size = New System.Drawing.Size(679, 260)
        Me.LstData.Sorted = True
        Me.LstData.TabIndex = 8
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.EditToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 98)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Image = My.Resources.Resources.amend
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Image = My.Resources.Resources.edit1
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(113, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = My.Resources.Resources.close
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 358)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 14)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "&Resort :"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(564, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Date :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(11, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(92, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "T/Operator &Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblContractSignedBy
        '
        Me.lblContractSignedBy.AutoSize = True
        Me.lblContractSignedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblContractSignedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractSignedBy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractSignedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractSignedBy.Location = New System.Drawing.Point(9, 56)
        Me.lblContractSignedBy.Name = "lblContractSignedBy"
        Me.lblContractSignedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractSignedBy.Size = New System.Drawing.Size(103, 14)
        Me.lblContractSignedBy.TabIndex = 4
        Me.lblContractSignedBy.Text = "Contract &Signed By:"
        '
        'lblContractNo
        '
        Me.lblContractNo.AutoSize = True
        Me.lblContractNo.BackColor = System.Drawing.Color.Transparent
        Me.lblContractNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractNo.Location = New System.Drawing.Point(524, 53)
        Me.lblContractNo.Name = "lblContractNo"
        Me.lblContractNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractNo.Size = New System.Drawing.Size(67, 14)
        Me.lblContractNo.TabIndex = 2
        Me.lblContractNo.Text = "Contract No:"
        '
        'dtpdate
        '
        Me.dtpdate.Enabled = False
        Me.dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpdate.Location = New System.Drawing.Point(597, 16)
        Me.dtpdate.Name = "dtpdate"
        Me.dtpdate.Size = New System.Drawing.Size(91, 20)
        Me.dtpdate.TabIndex = 7
        '
        'cmdclose
        '
        Me.cmdclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdclose.Image = My.Resources.Resources.close
        Me.cmdclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdclose.Location = New System.Drawing.Point(588, 387)
        Me.cmdclose.Name = "cmdclose"
        Me.cmdclose.Size = New System.Drawing.Size(100, 40)
        Me.cmdclose.TabIndex = 14
        Me.cmdclose.Text = "         &Close"
        Me.cmdclose.UseVisualStyleBackColor = True
        '
        'CmdDelete
        '
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.Image = My.Resources.Resources.delete
        Me.CmdDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelete.Location = New System.Drawing.Point(221, 387)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.CmdDelete.TabIndex = 13
        Me.CmdDelete.Text = "         &Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'CmdEdit
        '
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.Image = My.Resources.Resources.edit1
        Me.CmdEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdEdit.Location = New System.Drawing.Point(115, 387)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(100, 40)
        Me.CmdEdit.TabIndex = 12
        Me.CmdEdit.Text = "        &Edit"
        Me.CmdEdit.UseVisualStyleBackColor = True
        '
        'cmdadd
        '
        Me.cmdadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.Image = My.Resources.Resources.amend
        Me.cmdadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdadd.Location = New System.Drawing.Point(9, 387)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(100, 40)
        Me.cmdadd.TabIndex = 11
        Me.cmdadd.Text = "       &Add"
        Me.cmdadd.UseVisualStyleBackColor = True
        '
        'CboTOList
        '
        Me.CboTOList.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CboTOList.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CboTOList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboTOList.FormattingEnabled = True
        Me.CboTOList.Location = New System.Drawing.Point(112, 16)
        Me.CboTOList.Name = "CboTOList"
        Me.CboTOList.Size = New System.Drawing.Size(299, 22)
        Me.CboTOList.TabIndex = 1
        '
        'StatusBar
        '
        Me.StatusBar.InterPanelSpacing = 1
        Me.StatusBar.Location = New System.Drawing.Point(0, 431)
        Me.StatusBar.Name = "StatusBar"
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.ForeColor = System.Drawing.Color.Gray
        Me.StatusBar.PanelAppearance = Appearance2
        StatusPanelBase1.MarqueeInfo.Delay = 40
        StatusPanelBase1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        StatusPanelBase1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Continuous
        StatusPanelBase1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        StatusPanelBase1.Width = 500
        StatusPanelBase2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        StatusPanelBase2.Width = 50
        Appearance1.TextHAlignAsString = "Center"
        StatusPanelBase3.Appearance = Appearance1
        StatusPanelBase3.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        StatusPanelBase3.MinWidth = 0
        StatusPanelBase3.ProgressBarInfo.Minimum = 20
        StatusPanelBase3.ProgressBarInfo.Value = 20
        StatusPanelBase3.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Progress
        StatusPanelBase3.Width = 70
        Me.StatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {StatusPanelBase1, StatusPanelBase2, StatusPanelBase3})
        Me.StatusBar.Size = New System.Drawing.Size(700, 24)
        Me.StatusBar.TabIndex = 23
        Me.StatusBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.StatusBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.StatusBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Location = New System.Drawing.Point(417, 20)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(62, 14)
        Me.lblCredit.TabIndex = 24
        Me.lblCredit.Text = "CreditLimit :"
        '
        'txtCreditLimit
        '
        Me.txtCreditLimit.BackColor = System.Drawing.Color.White
        Me.txtCreditLimit.Enabled = False
        Me.txtCreditLimit.Location = New System.Drawing.Point(481, 17)
        Me.txtCreditLimit.Name = "txtCreditLimit"
        Me.txtCreditLimit.ReadOnly = True
        Me.txtCreditLimit.Size = New System.Drawing.Size(73, 20)
        Me.txtCreditLimit.TabIndex = 25
        '
        'FrmTO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.cmdclose
        Me.ClientSize = New System.Drawing.Size(700, 455)
        Me.Controls.Add(Me.txtCreditLimit)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.cmdclose)
        Me.Controls.Add(Me.CboTOList)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.dtpdate)
        Me.Controls.Add(Me.cboResortList)
        Me.Controls.Add(Me.txtSignedBy)
        Me.Controls.Add(Me.txtContractNo)
        Me.Controls.Add(Me.LstData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblContractSignedBy)
        Me.Controls.Add(Me.lblContractNo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "FrmTO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T/O - Resort Contracts"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents CmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CboTOList As System.Windows.Forms.ComboBox
    Private WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents txtCreditLimit As System.Windows.Forms.TextBox
#End Region
End Class
