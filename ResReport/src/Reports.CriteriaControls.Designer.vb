Option Strict Off
Option Explicit On
Partial Class Reports
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents UReports As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents fraResOccupancy As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents lblresName As System.Windows.Forms.Label
	Friend WithEvents lblToName As System.Windows.Forms.Label
	Friend WithEvents cboresortname As System.Windows.Forms.ComboBox
	Friend WithEvents cboTouroperator As System.Windows.Forms.ComboBox
	Friend WithEvents lblTo As System.Windows.Forms.Label
	Friend WithEvents lblfrom As System.Windows.Forms.Label
	Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
	Friend WithEvents fraCriteria As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents optMpwise As System.Windows.Forms.RadioButton
	Friend WithEvents optResort As System.Windows.Forms.RadioButton
	Friend WithEvents optTO As System.Windows.Forms.RadioButton
	Friend WithEvents optFlight As System.Windows.Forms.RadioButton
	Friend WithEvents optPayment As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lblPayment As System.Windows.Forms.Label
	Friend WithEvents cboPayment As System.Windows.Forms.ComboBox
	Friend WithEvents lblFlt As System.Windows.Forms.Label
	Friend WithEvents cboFlight As System.Windows.Forms.ComboBox
	Friend WithEvents ChkTOwithRefNo As System.Windows.Forms.CheckBox
	Friend WithEvents chkAllCategory As System.Windows.Forms.CheckBox
	Friend WithEvents lblRoomcategory As System.Windows.Forms.Label
	Friend WithEvents cboRoomcategory As System.Windows.Forms.ComboBox
	Friend WithEvents lblMp As System.Windows.Forms.Label
	Friend WithEvents cboMp As System.Windows.Forms.ComboBox
	Friend WithEvents fraOption As System.Windows.Forms.GroupBox
	Friend WithEvents optArrResort As System.Windows.Forms.RadioButton
	Friend WithEvents optArrTo As System.Windows.Forms.RadioButton
	Friend WithEvents optArrDate As System.Windows.Forms.RadioButton
	Friend WithEvents fraCondition As System.Windows.Forms.GroupBox
	Friend WithEvents optSummary As System.Windows.Forms.RadioButton
	Friend WithEvents optDetailed As System.Windows.Forms.RadioButton
	Friend WithEvents txtMessage As System.Windows.Forms.TextBox
	Public WithEvents lvwVoucher As System.Windows.Forms.ListView
	Public WithEvents _lvwVoucher_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwVoucher_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Friend WithEvents lblresNo As System.Windows.Forms.Label
	Friend WithEvents txtResno As System.Windows.Forms.TextBox
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
#End Region 
End Class
