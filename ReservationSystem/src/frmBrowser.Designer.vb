<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser
    Inherits System.Windows.Forms.Form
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim NavigateToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("NavigateToolbar")
        Dim Back3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Back")
        Dim Forward3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Forward")
        Dim Refresh3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Stop3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stop")
        Dim Home3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Home")
        Dim Back2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Back")
        Dim Forward2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Forward")
        Dim Refresh2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Stop2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Stop")
        Dim Home2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Home")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrowser))
        Me.wbNavigate = New System.Windows.Forms.WebBrowser
        Me.frmBrowser_Fill_Panel = New System.Windows.Forms.Panel
        Me._frmBrowser_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.NavigateToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmBrowser_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmBrowser_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmBrowser_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.frmBrowser_Fill_Panel.SuspendLayout()
        CType(Me.NavigateToolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wbNavigate
        '
        Me.wbNavigate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbNavigate.IsWebBrowserContextMenuEnabled = CType(False, Boolean)
        Me.wbNavigate.Location = New System.Drawing.Point(0, 0)
        Me.wbNavigate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbNavigate.Name = "wbNavigate"
        Me.wbNavigate.Size = New System.Drawing.Size(674, 481)
        Me.wbNavigate.TabIndex = 0
        '
        'frmBrowser_Fill_Panel
        '
        Me.frmBrowser_Fill_Panel.Controls.Add(Me.wbNavigate)
        Me.frmBrowser_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmBrowser_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmBrowser_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmBrowser_Fill_Panel.Name = "frmBrowser_Fill_Panel"
        Me.frmBrowser_Fill_Panel.Size = New System.Drawing.Size(674, 481)
        Me.frmBrowser_Fill_Panel.TabIndex = 0
        '
        '_frmBrowser_Toolbars_Dock_Area_Left
        '
        Me._frmBrowser_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBrowser_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._frmBrowser_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmBrowser_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBrowser_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._frmBrowser_Toolbars_Dock_Area_Left.Name = "_frmBrowser_Toolbars_Dock_Area_Left"
        Me._frmBrowser_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 481)
        Me._frmBrowser_Toolbars_Dock_Area_Left.ToolbarsManager = Me.NavigateToolbar
        '
        'NavigateToolbar
        '
        Me.NavigateToolbar.DesignerFlags = 1
        Me.NavigateToolbar.DockWithinContainer = Me
        Me.NavigateToolbar.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.NavigateToolbar.ShowFullMenusDelay = 500
        Me.NavigateToolbar.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.VisualStudio2005
        NavigateToolbar.DockedColumn = 0
        NavigateToolbar.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        NavigateToolbar.DockedRow = 0
        NavigateToolbar.FloatingSize = New System.Drawing.Size(429, 22)
        Forward3.InstanceProps.IsFirstInGroup = True
        Refresh3.InstanceProps.IsFirstInGroup = True
        Stop3.InstanceProps.IsFirstInGroup = True
        Home3.InstanceProps.IsFirstInGroup = True
        NavigateToolbar.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Back3, Forward3, Refresh3, Stop3, Home3})
        NavigateToolbar.Text = "NavigateToolbar"
        Me.NavigateToolbar.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {NavigateToolbar})
        Me.NavigateToolbar.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.NavigateToolbar.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Back2.SharedProps.Caption = "Back"
        Back2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Forward2.SharedProps.Caption = "Forward"
        Forward2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Refresh2.SharedProps.Caption = "Refresh"
        Refresh2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Stop2.SharedProps.Caption = "Stop"
        Stop2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Home2.SharedProps.Caption = "Home"
        Home2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.NavigateToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Back2, Forward2, Refresh2, Stop2, Home2})
        '
        '_frmBrowser_Toolbars_Dock_Area_Right
        '
        Me._frmBrowser_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBrowser_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._frmBrowser_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmBrowser_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBrowser_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(674, 0)
        Me._frmBrowser_Toolbars_Dock_Area_Right.Name = "_frmBrowser_Toolbars_Dock_Area_Right"
        Me._frmBrowser_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(29, 481)
        Me._frmBrowser_Toolbars_Dock_Area_Right.ToolbarsManager = Me.NavigateToolbar
        '
        '_frmBrowser_Toolbars_Dock_Area_Top
        '
        Me._frmBrowser_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBrowser_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._frmBrowser_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmBrowser_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBrowser_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmBrowser_Toolbars_Dock_Area_Top.Name = "_frmBrowser_Toolbars_Dock_Area_Top"
        Me._frmBrowser_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(703, 0)
        Me._frmBrowser_Toolbars_Dock_Area_Top.ToolbarsManager = Me.NavigateToolbar
        '
        '_frmBrowser_Toolbars_Dock_Area_Bottom
        '
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 481)
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.Name = "_frmBrowser_Toolbars_Dock_Area_Bottom"
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(703, 0)
        Me._frmBrowser_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.NavigateToolbar
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(703, 481)
        Me.Controls.Add(Me.frmBrowser_Fill_Panel)
        Me.Controls.Add(Me._frmBrowser_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmBrowser_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmBrowser_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmBrowser_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBrowser"
        Me.Text = "FI-ES Online"
        Me.frmBrowser_Fill_Panel.ResumeLayout(False)
        CType(Me.NavigateToolbar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents wbNavigate As System.Windows.Forms.WebBrowser
    Friend WithEvents NavigateToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmBrowser_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmBrowser_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBrowser_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBrowser_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBrowser_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
#End Region
End Class
