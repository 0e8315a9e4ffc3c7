<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents txtDepInvoice As System.Windows.Forms.TextBox
	Public WithEvents chkTicketCheck As System.Windows.Forms.ComboBox
	Public WithEvents cboStatus As System.Windows.Forms.ComboBox
	Public WithEvents txtGroupName As System.Windows.Forms.TextBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents lstDt As System.Windows.Forms.ComboBox
	Public WithEvents lstAt As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents UgpaxDetails As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
	Friend WithEvents StatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
	Friend WithEvents mnu1sup As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents mnufeci As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DeleteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
	Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
	Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents ultraFecilites As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraSupplmtts As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents UltraTabControl2 As Infragistics.Win.UltraWinTabControl.UltraTabControl
	Friend WithEvents cmbTOName As System.Windows.Forms.ComboBox
	Friend WithEvents cmbResortName As System.Windows.Forms.ComboBox
	Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents TpDelete As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents toooltipdelete As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents dtpstatus As System.Windows.Forms.DateTimePicker
	Friend WithEvents fraRArrivalsToday As Infragistics.Win.Misc.UltraExpandableGroupBox
	Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
	Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
	Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
	Friend WithEvents UltraExpandableGroupBox2 As Infragistics.Win.Misc.UltraExpandableGroupBox
	Friend WithEvents UltraExpandableGroupBoxPanel3 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
	Friend WithEvents btnInvoiced As System.Windows.Forms.Button
	Friend WithEvents btnawt As System.Windows.Forms.Button
	Friend WithEvents Timer1 As System.Timers.Timer
	Friend WithEvents lblNoshow As System.Windows.Forms.Label
	Friend WithEvents lblAriport As System.Windows.Forms.Label
	Friend WithEvents lblAccounts As System.Windows.Forms.Label
	Friend WithEvents lbltouroprator As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lblSpecialRequest As System.Windows.Forms.Label
	Friend WithEvents lblResortRemaks As System.Windows.Forms.Label
	Friend WithEvents chkTOIN As System.Windows.Forms.CheckBox
	Friend WithEvents chkResortIN As System.Windows.Forms.CheckBox
	Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents TXTCancellationNotes As System.Windows.Forms.TextBox
#End Region 
	Public RID As Integer
	Public RIName As String
	Public MarrDate As Date
	Public MDepDate As Date
	Public Multi As Boolean
	Public ToId As Integer
	Public chk As Boolean = False
	Public mutiIndex As Integer = 0
	Public StrPrefix As String
	Private Rateflag As Boolean = False
	Public MArrTime As Date
	Public MdepTime As Date
	Public multiMarketID As Integer
	Private Tabflag As Boolean = False
	Private suppflag As Boolean = False
	Private keyprv As Boolean = False
	Public intIntialindex As Integer
	Public blsearch As Boolean
	Public ResortNmame As String
	Private optionFlag As Boolean
	Public GStrDates As String
	Public Gblncount As Boolean
	Private blnBilledRes As Boolean = False
	Private ResSql As String
	Private ToSql As String
	Private intoperatorid As Integer
	Public intx As Integer
	Public jrid As Integer
	Private Const cRCategory As Short = 1
	Private Const cRType As Short = 2
	Private Const cRMPlan As Short = 3
	Private Const cNoOfRooms As Short = 4
	Private Const cNoOfAdult As Short = 5
	Private Const cNoOfChild As Short = 6
	Private Const cNoOfInfants As Short = 7
	Private Const cNoOfTLeaders As Short = 8
	Private Const cArrDate As Short = 8
	Private Const cDepDate As Short = 9
	Private Const cBNights As Short = 11
	Private Const cOffDays As Short = 12
	Private Const cExtraChild As Short = 13
	Private Const cRCategoryID As Short = 14
	Private Const cRTypeID As Short = 15
	Private Const cRMPlanID As Short = 16
	Private Const cRMDauyseId As Short = 17
	Private Const cSharing As Short = 2
	Private Const cNoOfTL As Short = 3
	Private Const cName As Short = 4
	Private Const cNType As Short = 5
	Private Const cArrFlt As Short = 6
	Private Const cDepFlt As Short = 7
	Private Const cArrTransfer As Short = 8
	Private Const cDepTransfer As Short = 9
	Private Const cNtlty As Short = 10
	Private Const cArrResort As Short = 11
	Private Const cDepResort As Short = 12
	Private Const cTicket As Short = 13
	Private Const CTypeID As Short = 16
	Private Const CArrFltID As Short = 17
	Private Const CDepFltID As Short = 18
	Private Const cArrTransferID As Short = 19
	Private Const cDepTransferID As Short = 20
	Private Const cNtltyID As Short = 21
	Private Const cArrResortID As Short = 22
	Private Const cDepResortID As Short = 23
	Private Const cPaxRemarks As Short = 24
	Private Const cResort As Short = 1
	Private Const cResortid As Short = 6
	Private Const cReservationid As Short = 7
	Private Const cReservatioNo As Short = 8
	Private Const cTag As Short = 9
	Private Const cClientHandling As Short = 10
	Public ArrTime As Date
	Public depTime As Date
	Private ResAccId As Short
	Private GrdEntryFlag As Boolean
	Public strAction As String
	Public IntMarket As Short
	Public intratesheet As Short
	Public RateType As String
	Public intSp As Short
	Public ArvDate As Object
	Public DprDate As Object
	Public TFlag As Short
	Public intCurrentAccRow As Short
	Public intCurrentPaxRow As Short
	Public intNoOfRooms As Short
	Public intAccFlag As Short
	Private intFirst As Short
	Private strOutOfAllotment As String
	Public intF4Flag As Short
	Public intAmend As Short
	Public intMsfRowSel As Short
	Public intReservationid As Integer
	Public intCboFlag As Short
	Public bClose As Boolean
	Private Restrans As System.Data.SqlClient.SqlTransaction
	Private Res As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection()
	Public flagResfous As Boolean = False
	Public intdayuseId As Short
	Private strResortRequestNo As String
	Private ComRAcc As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection()
	Private cmdd As System.Data.SqlClient.SqlCommand
	Private cboResortIndex As Integer
	Private cboTourIndex As Integer
	Private cmpname As String
	Public blnFirst As Boolean = True
	Private objReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
	Private paraValue As CrystalDecisions.Shared.ParameterDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
	Private currValue As CrystalDecisions.Shared.ParameterValues = New CrystalDecisions.Shared.ParameterValues()
	Private ResTourOperatorSetting As Boolean
	Private ResLastNo As Integer
	Private TourLast As Integer
	Public blnGrid As Integer
	Public blnverify As Boolean
	Private intToid As Integer
	Private trd As System.Threading.Thread
	Private bitResortin As Short
	Private bitTOIN As Short
	Private DtTableEditmode As DataTable = New DataTable()
	Private DtTableNewmode As DataTable = New DataTable()
	Private intTOIDEditMode As Integer
	Private intTResortIDEditMode As Integer
	Private intresort As Integer
	Public firsttime As Boolean
	Private intGridAccid As Integer
	Private strArrFlight As String
	Private strDepFlight As String
	Private Resort As String
	Private Topr As String
	Private ArrTrnfer As String
	Private DepTranfer As String
	Private ToConfim As String
	Private Resortconfim As String
	Private company As String
	Private Nationality As String
	Public index As Integer
	Private PaxName As String
	Private ArrResort As String
	Private DepResort As String
	Private Remarks As String
	Private SharingID As String
	Private ArrTransferBy As String
	Private DepTransferBy As String
	Private ToRemarks As String
	Private ResortRemarks As String
	Private Amount As String
	Private Accounts As String
	Private Airport As String
	Private PaymentType As String
	Private TORef As String
	Private Supplements As String
	Private SuppEvent As String
	Private index_supp As Integer
	Private blnpax As Boolean
	Private blnSupp As Boolean
	Private index_Feci As Integer
	Private Facility As String
	Private Times As String
	Private InvoiceRates As String
	Private BillRate As String
	Private blnFeci As Boolean
	Private CancellationNotes As String
	Private PersonType As String
	Public intMultiResortIndex As Integer
	Public intResortids As Integer
	Private GroupName As String
	Private TourLeader As String
	Private BookingType As String
End Class
