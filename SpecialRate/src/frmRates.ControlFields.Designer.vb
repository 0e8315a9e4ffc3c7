Partial Class frmRates
    Inherits System.Windows.Forms.Form

    Friend WithEvents ugTourOprator As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents cbomarket As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPeriod As System.Windows.Forms.Button
    Friend WithEvents sstRorTo As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Public WithEvents optValue As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource4 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource5 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource6 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource7 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource8 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource9 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource10 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource11 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource12 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents dtpFrmDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpToDt As System.Windows.Forms.DateTimePicker
    Friend WithEvents UltraDataSource13 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Public WithEvents txtResort As System.Windows.Forms.TextBox
    Friend WithEvents lblrateperiod As System.Windows.Forms.Label
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lbTo As System.Windows.Forms.Label
    Friend WithEvents cmdToOk As System.Windows.Forms.Button
    Friend WithEvents UltraDataSource14 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ugMstrTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugRoomRateMstr As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugChildRateMstr As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourLeader As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTransferDetails As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
