Partial Friend Class frmReservationDetails
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtTORefNo As System.Windows.Forms.TextBox
    Public WithEvents OptO As System.Windows.Forms.RadioButton
	Public WithEvents OptG As System.Windows.Forms.RadioButton
	Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TxtTORemarks As System.Windows.Forms.TextBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdView As System.Windows.Forms.Button
	Public WithEvents cboResortStatus As System.Windows.Forms.ComboBox
	Public WithEvents cboToStatus As System.Windows.Forms.ComboBox
	Public WithEvents meWaitDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents optWaitList As System.Windows.Forms.RadioButton
    Public WithEvents optBooking As System.Windows.Forms.RadioButton
    Public WithEvents optConfirm As System.Windows.Forms.RadioButton
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents fraBookingType As System.Windows.Forms.GroupBox
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents txtIURemarks As System.Windows.Forms.TextBox
    Public WithEvents fraIURemarks As System.Windows.Forms.GroupBox
	Public WithEvents fraPAXDetails As System.Windows.Forms.GroupBox
	Public WithEvents lbldepInvoice As System.Windows.Forms.Label
	Public WithEvents lblArrInvoice As System.Windows.Forms.Label
	Public WithEvents _lblHand_1 As System.Windows.Forms.Label
	Public WithEvents _lblHand_0 As System.Windows.Forms.Label
	Public WithEvents lblGN As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lblAgent As System.Windows.Forms.Label
	Public WithEvents lblRV As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Msgs As System.Windows.Forms.Label
	Public WithEvents lblRes As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents KeyMsg As System.Windows.Forms.Label
	Public WithEvents lblTo As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lblResort As System.Windows.Forms.Label
	Public WithEvents lblHand As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
