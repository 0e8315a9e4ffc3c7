<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeCompany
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
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChangeCompany))
        Me.stsBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.ugcompany = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdChange = New System.Windows.Forms.Button
        Me.frmChangeCompany_Fill_Panel = New System.Windows.Forms.Panel
        Me._frmChangeCompany_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsManager1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmChangeCompany_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmChangeCompany_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.ugcompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmChangeCompany_Fill_Panel.SuspendLayout()
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stsBar
        '
        Me.stsBar.InterPanelSpacing = 1
        Me.stsBar.Location = New System.Drawing.Point(0, 316)
        Me.stsBar.Name = "stsBar"
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.ForeColor = System.Drawing.Color.Gray
        Me.stsBar.PanelAppearance = Appearance1
        UltraStatusPanel1.MarqueeInfo.Delay = 1
        UltraStatusPanel1.MarqueeInfo.MarqueeDirection = Infragistics.Win.UltraWinStatusBar.Direction.Left
        UltraStatusPanel1.MarqueeInfo.MarqueeStyle = Infragistics.Win.UltraWinStatusBar.MarqueeStyle.Circular
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.HostControl
        UltraStatusPanel1.Text = "Sample Software Co.(Software wing of Sample Holdings)"
        Appearance7.TextHAlignAsString = "Center"
        UltraStatusPanel2.Appearance = Appearance7
        UltraStatusPanel2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Bump
        UltraStatusPanel2.MinWidth = 0
        UltraStatusPanel2.ProgressBarInfo.Minimum = 20
        UltraStatusPanel2.ProgressBarInfo.Value = 20
        UltraStatusPanel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar
        UltraStatusPanel2.Width = 70
        Me.stsBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2})
        Me.stsBar.Size = New System.Drawing.Size(573, 28)
        Me.stsBar.TabIndex = 20
        Me.stsBar.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.stsBar.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.stsBar.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        'ugcompany
        '
        Appearance2.BorderColor = System.Drawing.Color.Red
        Me.ugcompany.DisplayLayout.AddNewBox.Appearance = Appearance2
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.ugcompany.DisplayLayout.Appearance = Appearance8
        Me.ugcompany.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugcompany.DisplayLayout.InterBandSpacing = 10
        Me.ugcompany.DisplayLayout.MaxColScrollRegions = 1
        Me.ugcompany.DisplayLayout.MaxRowScrollRegions = 1
        Me.ugcompany.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.ugcompany.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.ugcompany.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugcompany.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugcompany.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.ugcompany.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Me.ugcompany.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.ForeColor = System.Drawing.Color.Black
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.ugcompany.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.ugcompany.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugcompany.DisplayLayout.Override.RowAppearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ugcompany.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Me.ugcompany.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugcompany.DisplayLayout.Override.RowSelectorWidth = 12
        Me.ugcompany.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ugcompany.DisplayLayout.Override.SelectedRowAppearance = Appearance9
        Me.ugcompany.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ugcompany.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.ugcompany.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.ugcompany.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.ugcompany.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ugcompany.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ugcompany.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControlOnLastCell
        Me.ugcompany.Location = New System.Drawing.Point(4, 6)
        Me.ugcompany.Name = "ugcompany"
        Me.ugcompany.Size = New System.Drawing.Size(450, 274)
        Me.ugcompany.TabIndex = 19
        '
        'cmdClose
        '
        Me.cmdClose.Image = Global.ReservationSystem.My.Resources.Resources.close
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(460, 234)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 45)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "    &Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdChange
        '
        Me.cmdChange.Image = Global.ReservationSystem.My.Resources.Resources.ok
        Me.cmdChange.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdChange.Location = New System.Drawing.Point(460, 184)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(100, 45)
        Me.cmdChange.TabIndex = 17
        Me.cmdChange.Text = "       &Change"
        Me.cmdChange.UseVisualStyleBackColor = True
        '
        'frmChangeCompany_Fill_Panel
        '
        Me.frmChangeCompany_Fill_Panel.Controls.Add(Me.ugcompany)
        Me.frmChangeCompany_Fill_Panel.Controls.Add(Me.cmdClose)
        Me.frmChangeCompany_Fill_Panel.Controls.Add(Me.cmdChange)
        Me.frmChangeCompany_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmChangeCompany_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmChangeCompany_Fill_Panel.Location = New System.Drawing.Point(4, 31)
        Me.frmChangeCompany_Fill_Panel.Name = "frmChangeCompany_Fill_Panel"
        Me.frmChangeCompany_Fill_Panel.Size = New System.Drawing.Size(565, 285)
        Me.frmChangeCompany_Fill_Panel.TabIndex = 21
        '
        '_frmChangeCompany_Toolbars_Dock_Area_Left
        '
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 31)
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.Name = "_frmChangeCompany_Toolbars_Dock_Area_Left"
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 285)
        Me._frmChangeCompany_Toolbars_Dock_Area_Left.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'UltraToolbarsManager1
        '
        Me.UltraToolbarsManager1.DesignerFlags = 1
        Me.UltraToolbarsManager1.DockWithinContainer = Me
        Me.UltraToolbarsManager1.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.UltraToolbarsManager1.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.Office2007
        '
        '_frmChangeCompany_Toolbars_Dock_Area_Right
        '
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(569, 31)
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.Name = "_frmChangeCompany_Toolbars_Dock_Area_Right"
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 285)
        Me._frmChangeCompany_Toolbars_Dock_Area_Right.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmChangeCompany_Toolbars_Dock_Area_Top
        '
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.Name = "_frmChangeCompany_Toolbars_Dock_Area_Top"
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(573, 31)
        Me._frmChangeCompany_Toolbars_Dock_Area_Top.ToolbarsManager = Me.UltraToolbarsManager1
        '
        '_frmChangeCompany_Toolbars_Dock_Area_Bottom
        '
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 316)
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.Name = "_frmChangeCompany_Toolbars_Dock_Area_Bottom"
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(573, 0)
        Me._frmChangeCompany_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.UltraToolbarsManager1
        '
        'frmChangeCompany
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(573, 344)
        Me.Controls.Add(Me.frmChangeCompany_Fill_Panel)
        Me.Controls.Add(Me._frmChangeCompany_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmChangeCompany_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmChangeCompany_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmChangeCompany_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.stsBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmChangeCompany"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Company"
        CType(Me.ugcompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmChangeCompany_Fill_Panel.ResumeLayout(False)
        CType(Me.UltraToolbarsManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents ugcompany As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdChange As System.Windows.Forms.Button
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmChangeCompany_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmChangeCompany_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmChangeCompany_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmChangeCompany_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmChangeCompany_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
End Class
