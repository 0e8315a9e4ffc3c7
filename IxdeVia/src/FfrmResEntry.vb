' Declares the designer half of a Windows Forms form: its controls, which include text boxes, date
' pickers, Infragistics grids and data sources, and the public and private state fields the class
' shares. Three groups of Short constants fix numeric positions, so members can address fields by
' number instead of by name. Building the form runs the base Form constructor and then
' InitializeComponent. Disposal releases the component container before handing off to the base
' class.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VB = Microsoft.VisualBasic
Imports System.Reflection.FieldInfo
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Data.Odbc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Dispose releases this container only when disposing is true and the container exists, so a
    ''' form that never filled it still disposes cleanly.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new instance to one of
    ''' these fields moves its handlers to that instance.
    ''' </summary>
    Public WithEvents TxtOffDays As System.Windows.Forms.TextBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents LblBedNights As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents InactiveCaptionText As System.Windows.Forms.GroupBox
    Public WithEvents Msgs As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents StatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents ugItemDetails As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents CmbRoomCategory As System.Windows.Forms.ComboBox
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TpDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toooltipdelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DTPDepDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPArrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ugdummy As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents txtleader As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Public flags and values that callers can set or read directly on the form instance.
    ''' </summary>
    Public openflag As Boolean
    Public isDepDate As Boolean = False
    Public isArrDate As Boolean = False
    Public depDate As Date
    ''' <summary>
    ''' Created together with the form, so it is never Nothing after construction, though it starts
    ''' with no columns or rows.
    ''' </summary>
    Public dsetResevation As New System.Data.DataTable()

    ''' <summary>
    ''' Position 5 has no name in this group, and cNoOfTLeaders and cOffDays both equal 12, so
    ''' either name reaches the same position. Each ID constant sits 13 above its counterpart, for
    ''' example cRCategory 1 and cRCategoryID 14.
    ''' </summary>
    Private Const cRCategory As Short = 1
    Private Const cRType As Short = 2
    Private Const cRMPlan As Short = 3
    Private Const cNoOfRooms As Short = 4
    Private Const cNoOfAdult As Short = 6
    Private Const cNoOfChild As Short = 7
    Private Const cNoOfInfants As Short = 8
    Private Const cNoOfTLeaders As Short = 12
    Private Const cArrDate As Short = 9
    Private Const cDepDate As Short = 10
    Private Const cBNights As Short = 11
    Private Const cOffDays As Short = 12
    Private Const cExtraChild As Short = 13
    Private Const cRCategoryID As Short = 14
    Private Const cRTypeID As Short = 15
    Private Const cRMPlanID As Short = 16

    Private Activedate As Boolean = False

    ''' <summary>
    ''' This group starts at 0 and leaves 1 unnamed. The ID positions sit 8 above their
    ''' counterparts: cMFGRType 2 pairs with 10, and cMFGRMPlan 3 pairs with 11.
    ''' </summary>
    Private Const cMFGRSlNo As Short = 0
    Private Const cMFGRType As Short = 2
    Private Const cMFGRMPlan As Short = 3
    Private Const cMFGRNoOfRooms As Short = 4
    Private Const cMFGRtotalnoOfpax As Short = 5
    Private Const cMFGRNoOfAdult As Short = 6
    Private Const cMFGRNoOfChild As Short = 7
    Private Const cMFGRNoOfInfants As Short = 8
    Private Const cMFGRNoOfTLeaders As Short = 9
    Private Const cMFGRTypeID As Short = 10
    Private Const cMFGRMPlanID As Short = 11

    ''' <summary>
    ''' Positions 2 to 13 are contiguous, and 14 and 15 are unnamed. Each ID position is 11 above
    ''' its named partner, for example cNtlty 10 and cNtltyID 21.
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
    Private Const CTypeID As Short = 16
    Private Const CArrFltID As Short = 17
    Private Const CDepFltID As Short = 18
    Private Const cArrTransferID As Short = 19
    Private Const cDepTransferID As Short = 20
    Private Const cNtltyID As Short = 21
    Private Const cArrResortID As Short = 22
    Private Const cDepResortID As Short = 23

    Public gstrresult1 As String
    Public gstrresult2 As String
    ''' <summary>
    ''' These value lists are created empty with the form and hold no items until something adds
    ''' them.
    ''' </summary>
    Private strCategoryVL As New Infragistics.Win.ValueList()
    Private strCategoryML As New Infragistics.Win.ValueList()
    Private keyprv As Boolean = False
    Private CategoryMuliple As New Infragistics.Win.ValueList()
    Public GStrDates As String
    Public intAdd_Pax As Short
    Public EditFlag As Short
    Public CopyFlag As Short
    Public intPax As Short
    Public intDel_Pax As Short
    Public intNoOfC As Short
    Public intNoOfA As Short
    Public intNoOfI As Short
    ''' <summary>
    ''' Typed As Object, so calls through these fields are late-bound and their member names are
    ''' checked only at runtime.
    ''' </summary>
    Private clsRCommonDB As Object
    Private clsRCommonGen As Object
    Private blnOk As Boolean
    Private intComboFlag As Integer
    Public Gblncount As Boolean
    Private blnFirstTime As Boolean
    Private blnOkClick As Boolean
    Private blnErr As Boolean
    Private blnLostFocus As Boolean
    Private blndayuse As Boolean
    Private objSupplierItemsGrid As New Infragistics.Win.UltraWinGrid.UltraGrid()
    Private intDeleteRowid As Integer
    Public intReservationid As Integer
    Private strdayuse As String
    Public strdelete As String
    Private strdeleterowid As String
    ''' <summary>
    ''' Set to False explicitly, although an uninitialised Boolean field would already start as
    ''' False.
    ''' </summary>
    Private blnDeleteKey As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' VB runs the field initializers above right after MyBase.New, so the data table, value
        ' lists and grid already exist when InitializeComponent runs.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' A false Disposing value means the call came from finalization, where managed components
        ' must not be touched.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Form disposal runs whichever branch was taken above.
        MyBase.Dispose(Disposing)
    End Sub
End Class
