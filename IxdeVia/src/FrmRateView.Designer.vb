<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRateView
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
	Public WithEvents chkSpecialRate As System.Windows.Forms.CheckBox
	Public WithEvents DtpArr As System.Windows.Forms.MaskedTextBox
	Public WithEvents DTPDep As System.Windows.Forms.MaskedTextBox
    Public WithEvents _lstMarket_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lstMarket_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lstMarket_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lstMarket_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lstMarket_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents lstMarket As System.Windows.Forms.ListView
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRateView))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DtpArr = New System.Windows.Forms.MaskedTextBox()
        Me.DTPDep = New System.Windows.Forms.MaskedTextBox()
        Me.chkSpecialRate = New System.Windows.Forms.CheckBox()
        Me.lstMarket = New System.Windows.Forms.ListView()
        Me._lstMarket_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lstMarket_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lstMarket_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lstMarket_ColumnHeader_4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._lstMarket_ColumnHeader_5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.ugItemDetails = New Infragistics.Win.UltraWinGrid.UltraGrid()
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DtpArr
        '
        Me.DtpArr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpArr.Location = New System.Drawing.Point(76, 5)
        Me.DtpArr.Mask = "##/##/####"
        Me.DtpArr.Name = "DtpArr"
        Me.DtpArr.Size = New System.Drawing.Size(88, 20)
        Me.DtpArr.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.DtpArr, "Arrival Date")
        '
        'DTPDep
        '
        Me.DTPDep.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPDep.Location = New System.Drawing.Point(293, 5)
        Me.DTPDep.Mask = "##/##/####"
        Me.DTPDep.Name = "DTPDep"
        Me.DTPDep.Size = New System.Drawing.Size(88, 20)
        Me.DTPDep.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.DTPDep, "Departure Date")
        '
        'chkSpecialRate
        '
        Me.chkSpecialRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.chkSpecialRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecialRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecialRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecialRate.Location = New System.Drawing.Point(9, 368)
        Me.chkSpecialRate.Name = "chkSpecialRate"
        Me.chkSpecialRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecialRate.Size = New System.Drawing.Size(172, 19)
        Me.chkSpecialRate.TabIndex = 5
        Me.chkSpecialRate.Text = "Apply Special Rate if available"
        Me.chkSpecialRate.UseVisualStyleBackColor = False
        '
        'lstMarket
        '
        Me.lstMarket.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lstMarket.BackColor = System.Drawing.SystemColors.Window
        Me.lstMarket.CheckBoxes = True
        Me.lstMarket.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lstMarket_ColumnHeader_1, Me._lstMarket_ColumnHeader_2, Me._lstMarket_ColumnHeader_3, Me._lstMarket_ColumnHeader_4, Me._lstMarket_ColumnHeader_5})
        Me.lstMarket.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMarket.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMarket.FullRowSelect = True
        Me.lstMarket.GridLines = True
        Me.lstMarket.Location = New System.Drawing.Point(9, 35)
        Me.lstMarket.Name = "lstMarket"
        Me.lstMarket.Size = New System.Drawing.Size(752, 158)
        Me.lstMarket.TabIndex = 4
        Me.lstMarket.UseCompatibleStateImageBehavior = False
        Me.lstMarket.View = System.Windows.Forms.View.Details
        '
        '_lstMarket_ColumnHeader_1
        '
        Me._lstMarket_ColumnHeader_1.Text = "Market  Name"
        Me._lstMarket_ColumnHeader_1.Width = 498
        '
        '_lstMarket_ColumnHeader_2
        '
        Me._lstMarket_ColumnHeader_2.Text = "Market ID"
        Me._lstMarket_ColumnHeader_2.Width = 0
        '
        '_lstMarket_ColumnHeader_3
        '
        Me._lstMarket_ColumnHeader_3.Text = "Res"
        Me._lstMarket_ColumnHeader_3.Width = 83
        '
        '_lstMarket_ColumnHeader_4
        '
        Me._lstMarket_ColumnHeader_4.Text = "Invoice"
        Me._lstMarket_ColumnHeader_4.Width = 83
        '
        '_lstMarket_ColumnHeader_5
        '
        Me._lstMarket_ColumnHeader_5.Text = "Bill"
        Me._lstMarket_ColumnHeader_5.Width = 83
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(201, 374)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Click / Select Market to apply Rates "
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(210, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(86, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Departure Date :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Arrival Date :"
        '
        'CmdOK
        '
        Me.CmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOK.Image = My.Resources.Resources.ok1
        Me.CmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOK.Location = New System.Drawing.Point(661, 355)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(100, 40)
        Me.CmdOK.TabIndex = 30
        Me.CmdOK.Text = "&OK"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'ugItemDetails
        '
        Appearance13.BackColor = System.Drawing.Color.White
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugItemDetails.DisplayLayout.Appearance = Appearance13
        Me.ugItemDetails.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugItemDetails.DisplayLayout.InterBandSpacing = 10
        Me.ugItemDetails.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugItemDetails.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugItemDetails.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.ugItemDetails.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugItemDetails.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugItemDetails.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.ugItemDetails.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance15.ForeColor = System.Drawing.Color.Black
        Appearance15.TextHAlignAsString = "Left"
        Appearance15.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugItemDetails.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.ugItemDetails.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.Override.RowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance17.ImageAlpha = Infragistics.Win.Alpha.Opaque
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorAppearance = Appearance17
        Me.ugItemDetails.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugItemDetails.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
        Me.ugItemDetails.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.ugItemDetails.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.ugItemDetails.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugItemDetails.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugItemDetails.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dotted
        Me.ugItemDetails.Location = New System.Drawing.Point(12, 199)
        Me.ugItemDetails.Name = "ugItemDetails"
        Me.ugItemDetails.Size = New System.Drawing.Size(749, 134)
        Me.ugItemDetails.TabIndex = 31
        '
        'FrmRateView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(777, 407)
        Me.Controls.Add(Me.ugItemDetails)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.chkSpecialRate)
        Me.Controls.Add(Me.DtpArr)
        Me.Controls.Add(Me.DTPDep)
        Me.Controls.Add(Me.lstMarket)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRateView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rates List"
        CType(Me.ugItemDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents ugItemDetails As Infragistics.Win.UltraWinGrid.UltraGrid
#End Region 
End Class
