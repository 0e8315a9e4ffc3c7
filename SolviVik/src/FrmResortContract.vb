' Declares the designer-generated part of a resort contract form: its constructor, its disposal
' logic, the WithEvents fields for its text boxes, option buttons, tab pages, Infragistics grids
' and context menu, and the private and public fields that hold form state. The constructor builds
' every control through InitializeComponent. Dispose frees the component container before handing
' off to the base form. The remaining fields hold contract dates, flags, counters, a SQL
' connection, a transaction and a reader for use across the form's event handlers.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because until then every
    ''' WithEvents control field is Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call; when Disposing is
        ' False the call is coming from finalization, and other managed objects must not be
        ' touched.
        If Disposing Then
            ' The container stays Nothing if the designer never created non-visual components, so
            ' it is checked first.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the form's window handle and child controls are
        ' still released.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to each control's events;
    ''' Public fields are reachable from any code, Friend only within the assembly.
    ''' </summary>
    Public WithEvents txtRem As System.Windows.Forms.TextBox
    Public WithEvents fraRem As System.Windows.Forms.GroupBox
    Public WithEvents txtContractNo As System.Windows.Forms.TextBox
    Public WithEvents txtSignedBy As System.Windows.Forms.TextBox
    Public WithEvents CboResortList As System.Windows.Forms.ComboBox
    Public WithEvents lblContractNo As System.Windows.Forms.Label
    Public WithEvents lblContractSignedBy As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabTOP As System.Windows.Forms.TabControl
    Friend WithEvents TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents fraRates1 As System.Windows.Forms.GroupBox
    Friend WithEvents fraPeriod1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' UltraGrid1, UgRates, UgRCDetails and ugPeriodDetails are separate Infragistics grids, each
    ''' keeping its own rows and layout.
    ''' </summary>
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents framodeofpayments1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAdvance As System.Windows.Forms.RadioButton
    Friend WithEvents frageneral1 As System.Windows.Forms.GroupBox
    Friend WithEvents optDirect As System.Windows.Forms.RadioButton
    Friend WithEvents optInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents UgRates As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents fraRoomCategoryDetails1 As System.Windows.Forms.GroupBox
    Friend WithEvents UgRCDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtGeneralremarks As System.Windows.Forms.TextBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCreditLimit As System.Windows.Forms.TextBox
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ugPeriodDetails As Infragistics.Win.UltraWinGrid.UltraGrid
#End Region

    Private mDateFrom As Date
    Private mDateTO As Date
    Dim mCboList As String
    Public mContractTOFlag As String
    Dim mstrPeriodPrefix As String
    Dim mstrResortPrefix As String
    Dim mintRPCount As Short
    Dim mintBedNights As Short
    Dim mintPeriodCount As Short
    Dim blnCheck As Boolean
    ''' <summary>
    ''' In VB.NET both names are typed Object, so every member call on them is late-bound and
    ''' resolved only at run time.
    ''' </summary>
    Dim objCommondb, objcommonFn As Object
    Public strAction As String
    Dim blnFirstTime As Boolean
    Dim blnGridScroll As Boolean
    Dim blnNoRowCol As Boolean
    Dim blnMsgEnter As Boolean
    Dim blnNoComboClick As Boolean
    ''' <summary>
    ''' Typed Object rather than Date, so it can hold DBNull or Nothing as well as a date.
    ''' </summary>
    Dim dtLastDateofContract As Object
    Public dtmStartDate As Date
    Public dtmEndDate As Date
    Public intFocus As Short
    Dim intFontName As Short
    Public blnCancelled As Boolean
    Dim dr As SqlDataReader
    Dim dt As New DataTable

    Dim intContractId As Long
    Dim resid As Integer
    Dim strModeOfPayment As String
    Dim StrContractno As String
    Dim intResContractDetailID As Long
    Dim FromDate As Date
    Dim Todate As Date
    Dim IntRID As Long
    Dim Sdate As Object
    Dim Edate As Object
    Dim SFlag As Short
    ''' <summary>
    ''' Any SqlCommand run under this transaction must use its connection and have its Transaction
    ''' property set to it.
    ''' </summary>
    Dim Restrans As SqlTransaction
    ''' <summary>
    ''' The connection is created without a connection string, so ConnectionString has to be set
    ''' before Open is called.
    ''' </summary>
    Dim Res As New SqlConnection
    Dim objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' Boolean fields already default to False, so this initializer only makes the starting value
    ''' explicit.
    ''' </summary>
    Public blnformkeypress As Boolean = False
    Dim BlnOK As Boolean

End Class
