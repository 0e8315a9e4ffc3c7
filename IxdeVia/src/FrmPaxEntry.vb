' Declares the controls and fields of a Windows form that edits passenger-style entries: text
' boxes, combo boxes for title, flights, transfers, resorts, country and type, an Infragistics
' grid and status bar, and OK, Close, Previous, Next, Remarks and flight-insert buttons. The
' constructor builds the controls before anything else uses the form, and Dispose releases the
' component container. It also declares Short constants for fixed positions, a DataTable and index
' fields, and Boolean flags for state. With Option Strict Off, implicit narrowing conversions and
' late-bound calls compile here.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FrmPaxEntry
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent must run before any control field is read; until it does, every
	''' WithEvents field above is Nothing.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The component container is released only on an explicit Dispose (Disposing True), not
		' when the finalizer runs. The base Dispose is called in both cases so the form's own
		' handle is freed.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public and Friend control fields let other code in the project set and read these controls
	''' directly. Because the controls are declared WithEvents, Handles clauses can bind to their
	''' events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkTL As System.Windows.Forms.CheckBox
	Public WithEvents TxtRoomSharing As System.Windows.Forms.TextBox
	Public WithEvents TxtPaxName As System.Windows.Forms.TextBox
	Public WithEvents cmbArrFlightNo As System.Windows.Forms.ComboBox
	Public WithEvents CmbTitle As System.Windows.Forms.ComboBox
	Public WithEvents lblTL As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents btnPrevious As System.Windows.Forms.Button
	Friend WithEvents btnnext As System.Windows.Forms.Button
	Friend WithEvents cmdRemarks As System.Windows.Forms.Button
	Friend WithEvents CmbArrResort As System.Windows.Forms.ComboBox
	Friend WithEvents cmbPAXType As System.Windows.Forms.ComboBox
	Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
	Friend WithEvents CmbDepResort As System.Windows.Forms.ComboBox
	Friend WithEvents CmbDepTransfer As System.Windows.Forms.ComboBox
	Friend WithEvents CmbArrTransfer As System.Windows.Forms.ComboBox
	Friend WithEvents cmbDepFlightNo As System.Windows.Forms.ComboBox
	Friend WithEvents cmdFlightInsert As System.Windows.Forms.Button
	Friend WithEvents statusbar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
	Friend WithEvents UgPax As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents lblRoomDetails As System.Windows.Forms.Label
	Friend WithEvents lblRoomNo As System.Windows.Forms.Label
#End Region

	Public idx As Integer
	''' <summary>
	''' The DataTable is created empty with each form instance. Being Public, it can be filled or
	''' replaced from outside the form.
	''' </summary>
	Public dsetPax As New DataTable
	Public pid As Integer

	''' <summary>
	''' The Short constants give fixed positions numbered 2 through 24. Changing one changes every
	''' lookup that uses it.
	''' </summary>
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
	Private Const CRow As Short = 14
	Private Const CTypeID As Short = 16
	Private Const CArrFltID As Short = 17
	Private Const CDepFltID As Short = 18
	Private Const cArrTransferID As Short = 19
	Private Const cDepTransferID As Short = 20
	Private Const cNtltyID As Short = 21
	Private Const cArrResortID As Short = 22
	Private Const cDepResortID As Short = 23
	Private Const cPaxRemarks As Short = 24
	Private keyprvs As Boolean = False
	Private intRowsel As Short
	''' <summary>
	''' objgen is typed Object, so with Option Strict Off any member call on it is late-bound and
	''' resolved only at run time.
	''' </summary>
	Private objgen As Object

	Private blnEditPaxEntry As Boolean

	Private Const cArrDate As Short = 9
	Private Const cDepDate As Short = 10
	''' <summary>
	''' These Boolean flags start as False; those without an initializer still default to False.
	''' </summary>
	Private blnNext As Boolean
	Private paxval As Boolean = False
	Private keyPrv As Boolean
	Private Openflag As Boolean = False

	Private blnOk As Boolean

End Class
