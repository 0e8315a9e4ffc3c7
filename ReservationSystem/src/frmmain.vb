' Main window class whose fields hold Infragistics toolbar, docking, tabbed-MDI, explorer-bar and
' progress-bar controls, plus references to secondary forms and string and search state. The
' constructor fills the control fields through InitializeComponent, and Dispose releases the
' components container before handing off to the base form's Dispose.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets methods attach to their events with Handles clauses, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ultraProgressBarFimd As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents ultraExplorerBarSearchResult As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraTabbedMdiManager1 As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents _frmmain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsManager1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmmain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmmain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmmain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents _frmmainAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents UltraDockManager1 As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents _frmmainUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmmainUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmmainUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmmainUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents mnuOccupancy As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These form references stay Nothing until assigned, so code must check them before use.
    ''' </summary>
    Private objfrmAbout As frmAbout
    Private objfrmlogoff As frmLogoffSystem
    Private objfrmChangePasswod As frmChangePassword
    Private objfrmAlert As frmAlert
    Public objFrmSetting As frmSettingss
    Private objSearchResult As FormSearchResult
    Private strGraphTool As String
    Private strExe As String
    Private strExeArgs As String
    Private strAlert As String
    ''' <summary>
    ''' VB array bounds are upper indexes, not counts, so strFoundInColumns(9) holds ten elements, strFoundInColumns(0) through
    ''' strFoundInColumns(9); a loop over it runs To 9, or To strFoundInColumns.Length - 1, which is also 9.
    ''' </summary>
    Private strFoundInColumns(9) As String
    ''' <summary>
    ''' A Boolean field starts as False.
    ''' </summary>
    Private stopsearch As Boolean

    ''' <summary>
    ''' The WithEvents control fields are Nothing until InitializeComponent has run, so it must come
    ''' first in the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and managed objects must not
        ' be touched, and components is Nothing when it was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the form's own resources are released even when the components
        ' block is skipped.
        MyBase.Dispose(disposing)
    End Sub

End Class
