<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmultipleresort
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents chkClientHandling As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Msgs As System.Windows.Forms.Label
    Public WithEvents lblMarket As System.Windows.Forms.Label
    Public WithEvents lblTo As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmultipleresort))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cboTo = New System.Windows.Forms.ComboBox
        Me.cboMarket = New System.Windows.Forms.ComboBox
        Me.chkClientHandling = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Msgs = New System.Windows.Forms.Label
        Me.lblMarket = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.ugItemDetails = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.mnufeci = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.statusbar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.lblMsg = New System.Windows.Forms.Label
        Me.ChkSamePax = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblTotalAdult = New System.Windows.Forms.Label
        Me.TxtTotalAdult = New System.Windows.Forms.TextBox
        Me.LblTotalChild = New System.Windows.Forms.Label
        Me.TxtTotalChild = New System.Windows.Forms.TextBox
        Me.LblTotalInfant = New System.Windows.Forms.Label
        Me.TxtTotalInfant = New System.Windows.Forms.TextBox
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnufeci.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Image = My.Resources.Resources.ok1
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.Location = New System.Drawing.Point(536, 274)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 40)
        Me.cmdOK.TabIndex = 34
        Me.cmdOK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Ok")
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(642, 275)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 35
        Me.cmdClose.Text = "      &Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cboTo
        '
        Me.cboTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTo.BackColor = System.Drawing.SystemColors.Info
        Me.cboTo.FormattingEnabled = True
        Me.cboTo.Location = New System.Drawing.Point(95, 8)
        Me.cboTo.Name = "cboTo"
        Me.cboTo.Size = New System.Drawing.Size(249, 22)
        Me.cboTo.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboTo, "Enter Tour Operator")
        '
        'cboMarket
        '
        Me.cboMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMarket.BackColor = System.Drawing.SystemColors.Info
        Me.cboMarket.FormattingEnabled = True
        Me.cboMarket.Location = New System.Drawing.Point(491, 10)
        Me.cboMarket.Name = "cboMarket"
        Me.cboMarket.Size = New System.Drawing.Size(249, 22)
        Me.cboMarket.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cboMarket, "Enter Market")
        '
        'chkClientHandling
        '
        Me.chkClientHandling.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkClientHandling.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkClientHandling.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClientHandling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkClientHandling.Location = New System.Drawing.Point(87, 39)
        Me.chkClientHandling.Name = "chkClientHandling"
        Me.chkClientHandling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkClientHandling.Size = New System.Drawing.Size(22, 17)
        Me.chkClientHandling.TabIndex = 5
        Me.chkClientHandling.Tag = "  "
        Me.chkClientHandling.UseVisualStyleBackColor = False
        Me.chkClientHandling.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Client &handling :"
        Me.Label1.Visible = False
        '
        'Msgs
        '
        Me.Msgs.AutoSize = True
        Me.Msgs.BackColor = System.Drawing.Color.Transparent
        Me.Msgs.Cursor = System.Windows.Forms.Cursors.Default
        Me.Msgs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msgs.ForeColor = System.Drawing.Color.Blue
        Me.Msgs.Location = New System.Drawing.Point(-1, 280)
        Me.Msgs.Name = "Msgs"
        Me.Msgs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Msgs.Size = New System.Drawing.Size(261, 16)
        Me.Msgs.TabIndex = 13
        Me.Msgs.Text = "  F3 => Add and edit details of selected row"
        Me.Msgs.Visible = False
        '
        'lblMarket
        '
        Me.lblMarket.AutoSize = True
        Me.lblMarket.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblMarket.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarket.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarket.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarket.Location = New System.Drawing.Point(445, 13)
        Me.lblMarket.Name = "lblMarket"
        Me.lblMarket.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarket.Size = New System.Drawing.Size(45, 14)
        Me.lblMarket.TabIndex = 2
        Me.lblMarket.Text = "&Market :"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(7, 12)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(81, 14)
        Me.lblTo.TabIndex = 0
        Me.lblTo.Text = "&Tour Operator :"
        '
        'ugItemDetails
        '
        Me.ugItemDetails.ContextMenuStrip = Me.mnufeci
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugItemDetails.DisplayLayout.Appearance = Appearance1
        Me.ugItemDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugItemDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugItemDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugItemDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.TabRepeat
        Me.ugItemDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugItemDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.ugItemDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
        Me.ugItemDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ugItemDetails.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.Black
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugItemDetails.DisplayLayout.Override.HeaderAppearance = Appearance3
        Me.ugItemDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.Override.RowAppearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ImageAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance5
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugItemDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Me.ugItemDetails.DisplayLayout.Override.RowSpacingAfter = 0
        Me.ugItemDetails.DisplayLayout.Override.RowSpacingBefore = 0
        Appearance6.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.ugItemDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance6
        Me.ugItemDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugItemDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugItemDetails.Location = New System.Drawing.Point(10, 81)
        Me.ugItemDetails.Name = "ugItemDetails"
        Me.ugItemDetails.Size = New System.Drawing.Size(732, 179)
        Me.ugItemDetails.TabIndex = 17
        '
        'mnufeci
        '
        Me.mnufeci.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAdd, Me.MnuEdit, Me.MnuDelete, Me.MnuClose})
        Me.mnufeci.Name = "mnufeci"
        Me.mnufeci.Size = New System.Drawing.Size(118, 92)
        Me.mnufeci.Tag = "Delete"
        Me.mnufeci.Text = "Delete"
        '
        'MnuAdd
        '
        Me.MnuAdd.Image = My.Resources.Resources._new
        Me.MnuAdd.Name = "MnuAdd"
        Me.MnuAdd.Size = New System.Drawing.Size(117, 22)
        Me.MnuAdd.Text = "Add"
        '
        'MnuEdit
        '
        Me.MnuEdit.Image = My.Resources.Resources.edit
        Me.MnuEdit.Name = "MnuEdit"
        Me.MnuEdit.Size = New System.Drawing.Size(117, 22)
        Me.MnuEdit.Text = "Edit"
        '
        'MnuDelete
        '
        Me.MnuDelete.Image = My.Resources.Resources.delete
        Me.MnuDelete.Name = "MnuDelete"
        Me.MnuDelete.Size = New System.Drawing.Size(117, 22)
        Me.MnuDelete.Text = "Delete"
        '
        'MnuClose
        '
        Me.MnuClose.Image = My.Resources.Resources.close1
        Me.MnuClose.Name = "MnuClose"
        Me.MnuClose.Size = New System.Drawing.Size(117, 22)
        Me.MnuClose.Text = "Cancel"
        '
        'statusbar
        '
        Me.statusbar.Location = New System.Drawing.Point(0, 319)
        Me.statusbar.Name = "statusbar"
        UltraStatusPanel1.Width = 500
        Appearance10.ForeColor = System.Drawing.Color.Blue
        UltraStatusPanel2.Appearance = Appearance10
        Appearance8.ForeColor = System.Drawing.Color.Blue
        UltraStatusPanel2.ProgressBarInfo.Appearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.Blue
        UltraStatusPanel2.ProgressBarInfo.FillAppearance = Appearance9
        UltraStatusPanel2.Text = "F3 - Add and edit details of selected row"
        UltraStatusPanel2.Width = 300
        Me.statusbar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.statusbar.Size = New System.Drawing.Size(754, 21)
        Me.statusbar.TabIndex = 36
        Me.statusbar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(21, 249)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsg.Size = New System.Drawing.Size(0, 16)
        Me.lblMsg.TabIndex = 37
        '
        'ChkSamePax
        '
        Me.ChkSamePax.AutoSize = True
        Me.ChkSamePax.Location = New System.Drawing.Point(10, 299)
        Me.ChkSamePax.Name = "ChkSamePax"
        Me.ChkSamePax.Size = New System.Drawing.Size(133, 18)
        Me.ChkSamePax.TabIndex = 38
        Me.ChkSamePax.Text = "Same Pax in all Resort"
        Me.ChkSamePax.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(0, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(156, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "  F9 => Occupancy Chart"
        '
        'LblTotalAdult
        '
        Me.LblTotalAdult.AutoSize = True
        Me.LblTotalAdult.Location = New System.Drawing.Point(267, 50)
        Me.LblTotalAdult.Name = "LblTotalAdult"
        Me.LblTotalAdult.Size = New System.Drawing.Size(64, 14)
        Me.LblTotalAdult.TabIndex = 40
        Me.LblTotalAdult.Text = "Total &Adult :"
        Me.LblTotalAdult.Visible = False
        '
        'TxtTotalAdult
        '
        Me.TxtTotalAdult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotalAdult.Location = New System.Drawing.Point(328, 48)
        Me.TxtTotalAdult.MaxLength = 10
        Me.TxtTotalAdult.Name = "TxtTotalAdult"
        Me.TxtTotalAdult.Size = New System.Drawing.Size(88, 20)
        Me.TxtTotalAdult.TabIndex = 41
        Me.TxtTotalAdult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotalAdult.Visible = False
        '
        'LblTotalChild
        '
        Me.LblTotalChild.AutoSize = True
        Me.LblTotalChild.Location = New System.Drawing.Point(427, 51)
        Me.LblTotalChild.Name = "LblTotalChild"
        Me.LblTotalChild.Size = New System.Drawing.Size(62, 14)
        Me.LblTotalChild.TabIndex = 42
        Me.LblTotalChild.Text = "Total &Child :"
        Me.LblTotalChild.Visible = False
        '
        'TxtTotalChild
        '
        Me.TxtTotalChild.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotalChild.Location = New System.Drawing.Point(489, 48)
        Me.TxtTotalChild.MaxLength = 10
        Me.TxtTotalChild.Name = "TxtTotalChild"
        Me.TxtTotalChild.Size = New System.Drawing.Size(86, 20)
        Me.TxtTotalChild.TabIndex = 43
        Me.TxtTotalChild.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotalChild.Visible = False
        '
        'LblTotalInfant
        '
        Me.LblTotalInfant.AutoSize = True
        Me.LblTotalInfant.Location = New System.Drawing.Point(581, 51)
        Me.LblTotalInfant.Name = "LblTotalInfant"
        Me.LblTotalInfant.Size = New System.Drawing.Size(66, 14)
        Me.LblTotalInfant.TabIndex = 44
        Me.LblTotalInfant.Text = "Total &Infant :"
        Me.LblTotalInfant.Visible = False
        '
        'TxtTotalInfant
        '
        Me.TxtTotalInfant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotalInfant.Location = New System.Drawing.Point(649, 48)
        Me.TxtTotalInfant.MaxLength = 10
        Me.TxtTotalInfant.Name = "TxtTotalInfant"
        Me.TxtTotalInfant.Size = New System.Drawing.Size(92, 20)
        Me.TxtTotalInfant.TabIndex = 45
        Me.TxtTotalInfant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTotalInfant.Visible = False
        '
        'frmmultipleresort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(754, 340)
        Me.Controls.Add(Me.TxtTotalInfant)
        Me.Controls.Add(Me.LblTotalInfant)
        Me.Controls.Add(Me.TxtTotalChild)
        Me.Controls.Add(Me.LblTotalChild)
        Me.Controls.Add(Me.TxtTotalAdult)
        Me.Controls.Add(Me.LblTotalAdult)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ChkSamePax)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.cboMarket)
        Me.Controls.Add(Me.cboTo)
        Me.Controls.Add(Me.statusbar)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.ugItemDetails)
        Me.Controls.Add(Me.chkClientHandling)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMarket)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.Msgs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.Name = "frmmultipleresort"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Reservation Entry"
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnufeci.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ugItemDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents statusbar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents cboTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboMarket As System.Windows.Forms.ComboBox
    Public WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents mnufeci As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChkSamePax As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTotalAdult As System.Windows.Forms.Label
    Friend WithEvents TxtTotalAdult As System.Windows.Forms.TextBox
    Friend WithEvents LblTotalChild As System.Windows.Forms.Label
    Friend WithEvents TxtTotalChild As System.Windows.Forms.TextBox
    Friend WithEvents LblTotalInfant As System.Windows.Forms.Label
    Friend WithEvents TxtTotalInfant As System.Windows.Forms.TextBox
#End Region
End Class
