Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmUser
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _tabInterfaceRights_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _lvwReservationReports_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwReservationReports_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwReservationReports As System.Windows.Forms.ListView
	Public WithEvents _tabInterfaceRights_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _tabInterfaceRights_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents _lvwAccountsReports_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwAccountsReports_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents lvwAccountsReports As System.Windows.Forms.ListView
	Public WithEvents _tabInterfaceRights_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents _tabInterfaceRights_TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents _tabInterfaceRights_TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents tabInterfaceRights1 As System.Windows.Forms.TabControl
#End Region
#Region "declarations"
    'General variables Access and Reservation
    Dim dr As SqlDataReader 'dr
    Dim dupcheck As SqlDataReader
    Dim Acctrans As SqlTransaction
    Dim Restrans As SqlTransaction
    Dim Acc As New SqlConnection
    Dim Res As New SqlConnection
    Dim sqlforAcc As New SqlCommand
    Dim sqlforRes As New SqlCommand
Public strTab As String
'General variables
Dim blnAsc As Boolean
Dim objDb As Object
Dim objGen As Object
Dim objcrypt As Object
Dim intPasswd As Short
Dim strShowAlert As String
Dim strSettings As String
Dim strCustStopSales As String
Dim StrAuditReports As String
Dim StrblockRes As String
Dim StrblockResort As String
Dim StrchequePrint As String
Dim StrResprofit As String
Dim StrResEdit As String
Dim StrprocessDate As String
Dim strWebSettings As String
Dim StrAccTransaction As String
Dim strChangeExrate As String
Dim intcount As Integer
Dim StrOccupancy As String
Dim strTools As String
Dim objLog As New VelraLia.WriteEventLog
Dim intActiveUser As Integer
#End Region
End Class
