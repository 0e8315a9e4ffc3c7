<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents fraNewReports As System.Windows.Forms.GroupBox
    Friend WithEvents fraOpt As System.Windows.Forms.GroupBox
    Friend WithEvents optWait As System.Windows.Forms.RadioButton
    Friend WithEvents optReq As System.Windows.Forms.RadioButton
    Friend WithEvents optConfirm As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblfrm As System.Windows.Forms.Label
    Friend WithEvents dtpFromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTodate As System.Windows.Forms.DateTimePicker
    Friend WithEvents fraResOccupancy As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lstRoomcategory As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtResno As System.Windows.Forms.TextBox
    Friend WithEvents lblresNo As System.Windows.Forms.Label
    Friend WithEvents fraCondition As System.Windows.Forms.GroupBox
    Friend WithEvents optDetailed As System.Windows.Forms.RadioButton
    Friend WithEvents optSummary As System.Windows.Forms.RadioButton
    Friend WithEvents fraOption As System.Windows.Forms.GroupBox
    Friend WithEvents optArrResort As System.Windows.Forms.RadioButton
    Friend WithEvents optArrTo As System.Windows.Forms.RadioButton
    Friend WithEvents optArrDate As System.Windows.Forms.RadioButton
    Friend WithEvents lblMp As System.Windows.Forms.Label
    Friend WithEvents cboMp As System.Windows.Forms.ComboBox
    Friend WithEvents lblRoomcategory As System.Windows.Forms.Label
    Friend WithEvents cboRoomcategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkAllCategory As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTOwithRefNo As System.Windows.Forms.CheckBox
    Friend WithEvents lblFlt As System.Windows.Forms.Label
    Friend WithEvents cboFlight As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayment As System.Windows.Forms.Label
    Friend WithEvents cboPayment As System.Windows.Forms.ComboBox
    Friend WithEvents fraCriteria As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents optPayment As System.Windows.Forms.RadioButton
    Friend WithEvents optMpwise As System.Windows.Forms.RadioButton
    Friend WithEvents optResort As System.Windows.Forms.RadioButton
    Friend WithEvents optTO As System.Windows.Forms.RadioButton
    Friend WithEvents optFlight As System.Windows.Forms.RadioButton
    Friend WithEvents lblresName As System.Windows.Forms.Label
    Friend WithEvents lblToName As System.Windows.Forms.Label
    Friend WithEvents cboresortname As System.Windows.Forms.ComboBox
    Friend WithEvents cboTouroperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblfrom As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents fratorates As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lstoratesheets As System.Windows.Forms.ListView
    Friend WithEvents lstrates As System.Windows.Forms.ListBox
    Friend WithEvents lbltoratetodate As System.Windows.Forms.Label
    Friend WithEvents dtptorateto As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbltoratefrom As System.Windows.Forms.Label
    Friend WithEvents dtptoratefrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbltorateto As System.Windows.Forms.Label
    Friend WithEvents cbotoratesto As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents UReports As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblfrom1 As System.Windows.Forms.Label
    Friend WithEvents dtpfrom1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboTO1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblResort1 As System.Windows.Forms.Label
    Friend WithEvents lblTour1 As System.Windows.Forms.Label
    Friend WithEvents lblto1 As System.Windows.Forms.Label
    Friend WithEvents dtpTo1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboResort1 As System.Windows.Forms.ComboBox
    Friend WithEvents UtabReportViewer As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents optAll1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPayment1 As System.Windows.Forms.RadioButton
    Friend WithEvents optMpWise1 As System.Windows.Forms.RadioButton
    Friend WithEvents optResort1 As System.Windows.Forms.RadioButton
    Friend WithEvents optTo1 As System.Windows.Forms.RadioButton
    Friend WithEvents optFlt1 As System.Windows.Forms.RadioButton
    Friend WithEvents ShowRpt As System.Windows.Forms.Button
    Friend WithEvents TabMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TSCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UDockManager As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents _frmReportAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents _frmReportUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmReportUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmReportUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmReportUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents WindowDockingArea2 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow2 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TSCloseOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents lblSalesPerson As System.Windows.Forms.Label
    Friend WithEvents cboSalesPerson As System.Windows.Forms.ComboBox
    Friend WithEvents fraGraph As System.Windows.Forms.GroupBox
    Friend WithEvents dtpGTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpGfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblGTO As System.Windows.Forms.Label
    Friend WithEvents lblGfrom As System.Windows.Forms.Label
    Friend WithEvents fraTimeSpan As System.Windows.Forms.GroupBox
    Friend WithEvents fraQuick As System.Windows.Forms.GroupBox
    Friend WithEvents optTomorrow As System.Windows.Forms.RadioButton
    Friend WithEvents optToday As System.Windows.Forms.RadioButton
    Friend WithEvents optNextWeek As System.Windows.Forms.RadioButton
    Friend WithEvents optThisWeek As System.Windows.Forms.RadioButton
    Friend WithEvents optNxtMonth As System.Windows.Forms.RadioButton
    Friend WithEvents optThisMonth As System.Windows.Forms.RadioButton
    Friend WithEvents optDayWise As System.Windows.Forms.RadioButton
    Friend WithEvents optWeekWise As System.Windows.Forms.RadioButton
    Friend WithEvents optMonthWise As System.Windows.Forms.RadioButton
    Friend WithEvents lstOperators As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents lblToRef As System.Windows.Forms.Label
    Friend WithEvents cboInterface As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterface As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GrpType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoBdNt As System.Windows.Forms.RadioButton
    Friend WithEvents rdoRonNt As System.Windows.Forms.RadioButton
    Friend WithEvents chkSelectAllTO As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOneRCatageory As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOneResort As System.Windows.Forms.CheckBox
End Class
