Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabbedMdi
Partial Class frmmain
    Inherits System.Windows.Forms.Form

    Friend WithEvents CMS_RoomStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_IxdeViaSystemHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_IxdeViaSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Cascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TileVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TileHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransferType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TransferType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSalesPerson As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Salesperson As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nikon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TOConfirmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMain As System.Windows.Forms.ToolStrip
    Friend WithEvents TSRates As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSResort As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSTO As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSView As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSRoomStatus As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSReports As System.Windows.Forms.ToolStripButton
    Private WithEvents stsBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents MnuGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuExp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMS_ResortRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_ToConfirm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Voucher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Search As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents imageListSerach As System.Windows.Forms.ImageList
    Friend WithEvents TSContacts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContactMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraExplorerBar1 As UltraExplorerBar
    Friend WithEvents UltraExplorerBarContainerControl1 As UltraExplorerBarContainerControl
    Private WithEvents optContains As RadioButton
    Private WithEvents optMatchesLike As System.Windows.Forms.RadioButton
    Private WithEvents optStartsLike As System.Windows.Forms.RadioButton
    Private WithEvents cmdNewSearch As System.Windows.Forms.Button
    Private WithEvents cmdstop As System.Windows.Forms.Button
    Private WithEvents cmdfindNow As System.Windows.Forms.Button
    Private WithEvents cboSearchText As System.Windows.Forms.ComboBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents treeViewTrans As System.Windows.Forms.TreeView
    Friend WithEvents UltraExplorerBarContainerControl2 As UltraExplorerBarContainerControl
End Class
