<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSearchResult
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSearchResult))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pictureBoxMessage = New System.Windows.Forms.PictureBox
        Me.ultraGridSercch = New Infragistics.Win.UltraWinGrid.UltraGrid
        CType(Me.pictureBoxMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ultraGridSercch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictureBoxMessage
        '
        Me.pictureBoxMessage.BackColor = System.Drawing.Color.Transparent
        Me.pictureBoxMessage.Image = CType(resources.GetObject("pictureBoxMessage.Image"), System.Drawing.Image)
        Me.pictureBoxMessage.Location = New System.Drawing.Point(357, 32)
        Me.pictureBoxMessage.Name = "pictureBoxMessage"
        Me.pictureBoxMessage.Size = New System.Drawing.Size(308, 108)
        Me.pictureBoxMessage.TabIndex = 25
        Me.pictureBoxMessage.TabStop = False
        Me.pictureBoxMessage.Visible = False
        '
        'ultraGridSercch
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ultraGridSercch.DisplayLayout.Appearance = Appearance1
        Me.ultraGridSercch.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance2.BackColor = System.Drawing.Color.CornflowerBlue
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.ultraGridSercch.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ultraGridSercch.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.ultraGridSercch.DisplayLayout.InterBandSpacing = 10
        Me.ultraGridSercch.DisplayLayout.MaxRowScrollRegions = 1
        Me.ultraGridSercch.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ultraGridSercch.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        Me.ultraGridSercch.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        Me.ultraGridSercch.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Me.ultraGridSercch.DisplayLayout.Override.CardAreaAppearance = Appearance4
        Me.ultraGridSercch.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.ultraGridSercch.DisplayLayout.Override.ColumnAutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        Me.ultraGridSercch.DisplayLayout.Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.FilterRow
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.ultraGridSercch.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ultraGridSercch.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ultraGridSercch.DisplayLayout.Override.RowAlternateAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ultraGridSercch.DisplayLayout.Override.RowAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ultraGridSercch.DisplayLayout.Override.RowSelectorAppearance = Appearance8
        Me.ultraGridSercch.DisplayLayout.Override.RowSelectorWidth = 12
        Appearance9.BackColor = System.Drawing.Color.RoyalBlue
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.ultraGridSercch.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.ultraGridSercch.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ultraGridSercch.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ultraGridSercch.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ultraGridSercch.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ultraGridSercch.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ultraGridSercch.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ultraGridSercch.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ultraGridSercch.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
        Me.ultraGridSercch.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.ultraGridSercch.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ultraGridSercch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ultraGridSercch.Location = New System.Drawing.Point(0, 0)
        Me.ultraGridSercch.Name = "ultraGridSercch"
        Me.ultraGridSercch.Size = New System.Drawing.Size(782, 443)
        Me.ultraGridSercch.TabIndex = 26
        '
        'FormSearchResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 443)
        Me.Controls.Add(Me.pictureBoxMessage)
        Me.Controls.Add(Me.ultraGridSercch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSearchResult"
        Me.Text = "Search Result"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pictureBoxMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ultraGridSercch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pictureBoxMessage As System.Windows.Forms.PictureBox
    Friend WithEvents ultraGridSercch As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
