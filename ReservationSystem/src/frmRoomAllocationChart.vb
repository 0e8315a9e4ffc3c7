' Declares the form's controls and the private state that its handlers share, and releases its
' component container when the form is disposed. The constructor runs InitializeComponent, which
' builds the controls that the WithEvents fields below refer to. The SqlClient import lets the
' reader field be typed as SqlDataReader.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing is True), not during
        ' finalization. The Nothing check covers a form that never created its container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own handle and child controls are released even
        ' when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses. Friend makes
    ''' the controls reachable from anywhere in the same assembly, not just this class.
    ''' </summary>
    Friend WithEvents GroupDetails As System.Windows.Forms.GroupBox
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTouroperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblRoomcat As System.Windows.Forms.Label
    Friend WithEvents ugTxtRoomCategory As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTextEditor1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents GroupRoomStatus As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFullScreen As System.Windows.Forms.Button
    Friend WithEvents ChkRC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    ''' <summary>
    ''' The tab control is declared together with one shared-controls page and two page controls.
    ''' </summary>
    Friend WithEvents ugStatusTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ugTourOperator As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugResortStatus As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons in the same container are mutually exclusive when AutoCheck is on, so at most
    ''' one option in a group is checked at a time.
    ''' </summary>
    Friend WithEvents optTo As System.Windows.Forms.RadioButton
    Friend WithEvents optResort As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents cmdShowAll As System.Windows.Forms.Button
    Friend WithEvents fraAllotment As System.Windows.Forms.GroupBox
    Friend WithEvents optAltOut As System.Windows.Forms.RadioButton
    Friend WithEvents optAlltIN As System.Windows.Forms.RadioButton
    Friend WithEvents optAllotAll As System.Windows.Forms.RadioButton

#Region "Declaration"
    ''' <summary>
    ''' A Dim at class level declares a private instance field. Each field keeps its value between
    ''' calls, so any method or event handler can read a value that another one left behind.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim strRoomCat As String
    Dim strTxtRoomCat As String
    Dim strSeperator As String
    Dim intLstCount As Integer
    Dim strComboFlag As String
    ''' <summary>
    ''' While this reader is open, its connection cannot run another command unless multiple active
    ''' result sets are enabled.
    ''' </summary>
    Dim dr As SqlDataReader
    Dim strRoomCatId As String
    Dim intSum As Integer
    Dim strHeadName As String
    Dim strCate As String
    Dim strResortName As String
    Dim strTOName As String
    Dim blformActive As Boolean
    Dim sql As String
    Dim intCellCnt As Integer
    ''' <summary>
    ''' Despite the str prefix, this is a Date value.
    ''' </summary>
    Dim strDate As Date
    ''' <summary>
    ''' Only blnFirst and blnRow start as True. All other fields take the language defaults: 0 for
    ''' numbers, Nothing for strings and objects, False for Booleans, and Date.MinValue for dates.
    ''' </summary>
    Dim blnFirst As Boolean = True
    Dim blnDate As Boolean = False
    Dim strGridDate As String
    Dim intAvailabale As Integer
    Dim intRoomCatId As Integer
    Dim intRoomId As Integer
    Dim intGridColCount As Integer
    Dim intnoofPax As Integer
    Dim intnoofGridPax As Integer
    Dim dblPercentage As Double
    Dim intRowCnt As Integer
    Dim intAllotedColSum As Integer
    Dim intOccColSum As Integer
    Dim intAvailColSum As Integer
    Dim dblPercentageColTotal As Double
    Dim k As Integer
    Dim blnRow As Boolean = True
    Dim intRow As Integer
    ''' <summary>
    ''' The prefixes here do not match the types: intRoomCode holds a String and strRmcID holds an
    ''' Integer.
    ''' </summary>
    Dim intRoomCode As String
    Dim strRmcID As Integer
    Dim intTabWidth As Integer
    Dim intTabHeight As Integer

    Dim intRoomCnt As Integer
    Dim intsubHeadCnt As Integer
    Dim intsubTotalHeadCnt As Integer
    Dim strResortId As String
    Dim intExitflag As Integer
    Dim intUgStatusLocationX As Integer
    Dim intUgStatusLocationY As Integer
    Dim intugResortLocationX As Integer
    Dim intugResortLocationY As Integer
    Dim intGridHeight As Integer
    Dim intGridWidth As Integer
    Dim blnLoad As Boolean
#End Region

    ''' <summary>
    ''' Controls held in the Friend fields are Nothing until InitializeComponent returns, so no code
    ''' should touch them before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
