' Declares a Windows Forms form that holds grids, tabs, combo boxes, date pickers and text boxes,
' plus a large set of working fields that the form's event code shares. The imports bring SQL
' Server client types and the Crystal Reports engine into scope for this partial class. Controls
' are declared WithEvents, so handlers bound with Handles clauses follow whatever instance each
' field holds. The constructor builds the control tree through InitializeComponent, and Dispose
' releases the components container before the base form cleans up. The plain fields are
' form-level state, so their values persist from one event or method call to the next.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The class is Friend, so these Public fields are reachable only inside the assembly, where
    ''' other code can read or fill the controls directly.
    ''' </summary>
    Public WithEvents txtRateCode As System.Windows.Forms.TextBox
    Public WithEvents lblTo As System.Windows.Forms.Label
    Public WithEvents lblRtDesc As System.Windows.Forms.Label
    Public WithEvents lblMarket As System.Windows.Forms.Label
    Public WithEvents lblRtCode As System.Windows.Forms.Label
    Public WithEvents lblresort As System.Windows.Forms.Label
    Public WithEvents lblinfent As System.Windows.Forms.Label
    Public WithEvents lblFrom As System.Windows.Forms.Label
    Public WithEvents fraNewPeriod As System.Windows.Forms.GroupBox
    Public WithEvents txtInfentRate As System.Windows.Forms.TextBox
    Public WithEvents chkVerified As System.Windows.Forms.CheckBox
    Public WithEvents txtDesc As System.Windows.Forms.TextBox
    Public WithEvents opRound As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Reassigning any WithEvents field detaches the handlers from the old control and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents ugSuppleDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugFacilityDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdAccomodation As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UltraDataSource15 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The four ToolStripMenuItem fields declared with this menu are the items it can show, and
    ''' each one raises its own Click event.
    ''' </summary>
    Friend WithEvents GridMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DuplicateGridPeriod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteGridPeriod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblBlockedCells As System.Windows.Forms.Label
    Friend WithEvents PictureBoxColor As System.Windows.Forms.PictureBox
    Friend WithEvents EditGridPeriod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeGridPeriod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents optPercent As System.Windows.Forms.RadioButton
    Friend WithEvents PanelRadioBTN3 As System.Windows.Forms.Panel
    Friend WithEvents optSeperate As System.Windows.Forms.RadioButton
    Friend WithEvents optSame As System.Windows.Forms.RadioButton
    Friend WithEvents lvwTOperator As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugCancellationGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource16 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cboToResort As System.Windows.Forms.ComboBox
    Friend WithEvents UltraDataSource17 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cboCancel As System.Windows.Forms.ComboBox
    Friend WithEvents cboCrrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtCurrencyId As System.Windows.Forms.TextBox
    Friend WithEvents lblResortCurrency As System.Windows.Forms.Label
    Friend WithEvents lblTOCurrency As System.Windows.Forms.Label
    Friend WithEvents lblResortCurrencyValue As System.Windows.Forms.Label
    Friend WithEvents lblTOCurrencyValue As System.Windows.Forms.Label
    ''' <summary>
    ''' Two separate pickers, so each date is read and set on its own.
    ''' </summary>
    Friend WithEvents dtpTariffDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpRevisedDate As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' These Public fields let other code in the assembly set the edit state before this form reads
    ''' it. Short fields hold only -32768 to 32767, so larger row or index values overflow on
    ''' assignment.
    ''' </summary>
    Public PeriodNewEdit As String
    Public intMPno As Short
    Public intEditTranStart As Short
    Public intEditTranEnd As Short
    Public intStartEditrow As Short
    Public intEndEditrow As Short
    Public intStChildEdit As Short
    Public intEdChildedit As Short
    Public intStFacilityEdit As Short
    Public intEdFacilityEdit As Short
    Public intStTourleader As Short
    Public intEdTourleader As Short
    Public intNoEdit As Short
    Public intEditSuppStart As Short
    Public intEditSuppEnd As Short
    Public stDatedited As String
    Public edDatedited As String
    Public blnEditEntry As Boolean
    ''' <summary>
    ''' It starts True on every new instance, and the other Boolean fields start False.
    ''' </summary>
    Public blnFirst As Boolean = True
    Private intCurRowE As Short
    Private blnEnterST As Boolean
    Private intMarketid As Short
    Private intResort As Short
    Private strMaxRateNo As String
    Private blnLoadFirst As Boolean
    Private blnFirstEntry As Boolean
    Private blnflag As Boolean
    Private blnMsgFlag1 As Boolean
    Private blnMsgFlag2 As Boolean
    Private intRoomCategoryID As Integer
    Private strTablesub As String
    Private strSqlTablesub As String
    Private StrMasterRelationTablesub As String
    Public intRsID As Integer
    Private intMpA As Short
    Private intSPid As Short
    Private intTid As Short
    Private intFid As Short
    ''' <summary>
    ''' Declared Double, so it can hold fractional values, unlike its Short neighbours.
    ''' </summary>
    Private intChild As Double
    Private intCnt1 As Short
    Private intcnt2 As Short
    Private intcnt3 As Short
    Private intAccId As Short
    Private intRspId As Short
    Private inti As Short
    Private dtStdt As Date
    Private dtEddt As Date
    Private dtLSst As Date
    Private dtLSed As Date
    Private dtLTst As Date
    Private dtLTed As Date
    Private strSTdt As String
    Private StrEDdt As String
    Public blnNew As Boolean
    Private intFlag As Integer
    Private TypeRowCount As Integer
    ''' <summary>
    ''' It is kept at form level so that one transaction can span several method calls. Any command
    ''' run under it must use the same connection it was begun on.
    ''' </summary>
    Private Restrans As SqlTransaction
    ''' <summary>
    ''' The connection object is created with the form, but nothing here sets a connection string or
    ''' opens it.
    ''' </summary>
    Private Res As New SqlConnection
    Private intF2Flag As Boolean
    Private intUsedResId As Integer
    Private sDate As String
    Private eDate As String
    Private i As Integer
    Private j As Integer
    Private k As Integer
    Private l As Integer
    Private m As Integer
    Private intcCount As Integer
    Private intrCount As Integer
    Private intUserRCount As Integer
    Private intVerified As Integer
    Private strType As String
    Private dblTourleaderRate As Double
    Private rateCodePeriodID As Integer
    Private childTransDis As Integer
    Private rateAccID As Integer
    Private roomTypeID As Integer
    Private lastCloumn As Integer
    Private intMealID As Integer
    Private dblRate As Double
    Private strMealcode As String
    Private intTransRowCount As Integer
    Private intTransColCount As Integer
    Private intTransTypeID As Integer
    Private dblChildRate As Double
    Private dblInfantTransRate As Double
    Private intAFlag As Integer
    Private intFacilityRorCount As Integer
    Private intFacilityId As Integer
    Private intSupplementID As Integer
    Private intChildSupp As Integer
    Private intSuppRowCount As Integer
    Private intChildRateColCount As Integer
    Private intChildrow As Integer
    Private intChildMeadID As Integer
    Private strChildMealcode As String
    Private intMstrRoomCatID As Integer
    Private intChildRoomCatID As Integer
    Private intChildlastCol As Integer
    Private strCheckStartDate As String
    Private strCheckEndDate As String
    Private rateSheetID As Integer
    Private sql As String
    Private inttogen As Integer
    Private intto As Integer
    Private edTo As Integer
    Private intSpRate As Integer
    Private intCnt As Integer
    Private intDrCount As Integer
    Private intRoomCatId As Integer
    Private intRoomTypeID As Integer
    Private intCompRoomCatId As Integer
    Private intCompRoomTypeID As Integer
    Private dblRoomRate As Double
    Private strRoomCategory As String
    Private strRoomType As String
    Private intUgMealID As Integer
    Private blnVeryFirst As Boolean
    Private strChildRoomCat As String
    ''' <summary>
    ''' SqlClient allows only one open reader per connection unless multiple active result sets are
    ''' enabled. Readers that share a connection must be closed before the next one is opened.
    ''' </summary>
    Private dr As SqlDataReader
    Private dr2 As SqlDataReader
    Private dr3 As SqlDataReader
    Private dr4 As SqlDataReader
    Private dr5 As SqlDataReader
    Private intIdCount As Integer
    Private strStartDate As String
    Private strEndDate As String
    Private strPeriod As String
    ''' <summary>
    ''' Created once per form instance, so every method that fills or binds these value lists works
    ''' on the same three objects.
    ''' </summary>
    Private strCategoryVL As New Infragistics.Win.ValueList
    Private strSuuppVL As New Infragistics.Win.ValueList
    Private strFacilityVL As New Infragistics.Win.ValueList
    Private intChkFlag As Integer
    Private strresort As String

    ''' <summary>
    ''' Public and created per instance, so other code in the assembly can read or replace the table
    ''' this form holds.
    ''' </summary>
    Public dt As New DataTable
    Private intKeyPress As Integer
    Private CellColor As Drawing.Color
    Private intFirstCol As Integer
    Private intFirstChildCol As Integer
    Private intActiveCellUpate As Integer
    ''' <summary>
    ''' Set explicitly so each new form starts with both flags cleared.
    ''' </summary>
    Private blnKeyPress As Boolean = False
    Private blnFormClosing As Boolean = False


    Public blnFormRateFirst As Boolean
    Public blnOverLap As Boolean
    Public blnOKbtnOverLap As Boolean
    Public blnCellFirstEntry As Boolean
    Public blnFillCombo As Boolean
    Private intActiveCellindex As Integer
    Private intCurrID As Integer
    Private blnfocus As Boolean

    ''' <summary>
    ''' The DebuggerNonUserCode attribute makes the debugger step over this constructor rather than
    ''' into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form is constructed first, so it exists before InitializeComponent adds
        ' controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True when called through Dispose() and False from finalization. Only in the
        ' first case may other managed objects such as the container be touched.
        If Disposing Then
            ' The container can be Nothing, so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs in both cases and releases the form's handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub

End Class
