<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmviewReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmviewReport))
        Me.rprViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.ToolBar = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmviewReport_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmviewReport_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmviewReport_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmviewReport_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.ToolBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rprViewer
        '
        Me.rprViewer.ActiveViewIndex = -1
        Me.rprViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rprViewer.DisplayGroupTree = False
        Me.rprViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rprViewer.Location = New System.Drawing.Point(4, 24)
        Me.rprViewer.Name = "rprViewer"
        Me.rprViewer.SelectionFormula = ""
        Me.rprViewer.Size = New System.Drawing.Size(564, 402)
        Me.rprViewer.TabIndex = 1
        Me.rprViewer.ViewTimeSelectionFormula = ""
        '
        'ToolBar
        '
        Me.ToolBar.DesignerFlags = 1
        Me.ToolBar.DockWithinContainer = Me
        Me.ToolBar.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.ToolBar.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.RoundedFlat
        '
        '_frmviewReport_Toolbars_Dock_Area_Left
        '
        Me._frmviewReport_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmviewReport_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmviewReport_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmviewReport_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmviewReport_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._frmviewReport_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._frmviewReport_Toolbars_Dock_Area_Left.Name = "_frmviewReport_Toolbars_Dock_Area_Left"
        Me._frmviewReport_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(4, 402)
        Me._frmviewReport_Toolbars_Dock_Area_Left.ToolbarsManager = Me.ToolBar
        '
        '_frmviewReport_Toolbars_Dock_Area_Right
        '
        Me._frmviewReport_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmviewReport_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmviewReport_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmviewReport_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmviewReport_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._frmviewReport_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(568, 24)
        Me._frmviewReport_Toolbars_Dock_Area_Right.Name = "_frmviewReport_Toolbars_Dock_Area_Right"
        Me._frmviewReport_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(4, 402)
        Me._frmviewReport_Toolbars_Dock_Area_Right.ToolbarsManager = Me.ToolBar
        '
        '_frmviewReport_Toolbars_Dock_Area_Top
        '
        Me._frmviewReport_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmviewReport_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmviewReport_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmviewReport_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmviewReport_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmviewReport_Toolbars_Dock_Area_Top.Name = "_frmviewReport_Toolbars_Dock_Area_Top"
        Me._frmviewReport_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(572, 24)
        Me._frmviewReport_Toolbars_Dock_Area_Top.ToolbarsManager = Me.ToolBar
        '
        '_frmviewReport_Toolbars_Dock_Area_Bottom
        '
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 426)
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.Name = "_frmviewReport_Toolbars_Dock_Area_Bottom"
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(572, 4)
        Me._frmviewReport_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.ToolBar
        '
        'frmviewReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 430)
        Me.Controls.Add(Me.rprViewer)
        Me.Controls.Add(Me._frmviewReport_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmviewReport_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmviewReport_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmviewReport_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmviewReport"
        Me.Text = "Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ToolBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rprViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents ToolBar As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmviewReport_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmviewReport_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmviewReport_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmviewReport_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
