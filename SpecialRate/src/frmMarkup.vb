' A designer-style partial form class that builds its controls in the constructor and releases its
' component container when the form is disposed. It declares the form's controls, including six
' rate grids, a meal-plan grid, nine UltraDataSource objects, a checkbox and a checked list box,
' plus SQL command, connection, reader and transaction fields and assorted flags and counters. The
' constructor and Dispose are the only behaviour defined here, so every field keeps its declared
' initial value until other code of the class sets it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must be constructed before InitializeComponent adds child controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, so the component container is
        ' released only on that path and never during finalization.
        If Disposing Then
            ' The container stays Nothing when no designer component needed one, so the check
            ' avoids a NullReferenceException.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base class disposes its own resources on both paths, whatever the flag.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Declaring controls WithEvents lets handlers bind to their events through Handles clauses.
    ''' </summary>
    Public WithEvents chkAllTO As System.Windows.Forms.CheckBox
    Public WithEvents lstTo As System.Windows.Forms.CheckedListBox
    Public WithEvents chkPerpax As System.Windows.Forms.CheckBox
    Friend WithEvents ugTourRoomRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourRoomRateChild As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourTransRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourFacilityRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourSuppRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugTourTransChildRate As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource3 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource5 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource6 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource4 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource7 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource8 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ugMealPlanMarkup As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource9 As Infragistics.Win.UltraWinDataSource.UltraDataSource

    Dim blnActive As Boolean
    ''' <summary>
    ''' The collection is created with the form, so it starts empty rather than Nothing.
    ''' </summary>
    Private colToid As New Collection

    Private dr As SqlClient.SqlDataReader
    Private dr2 As SqlClient.SqlDataReader
    Private dr3 As SqlClient.SqlDataReader

    Private intRefno As String
    Private i As Integer
    Private intRateSheetID As Integer
    Private intToID As Integer


    ''' <summary>
    ''' The command and connection objects exist from construction, but nothing here opens the
    ''' connection or sets the command text.
    ''' </summary>
    Private cmd As New SqlClient.SqlCommand
    Private conn As New SqlClient.SqlConnection
    Private refID As Integer
    Private intRoomCatID As Integer
    Private j As Integer
    Private dblRoomRate As Double
    Private dblChildRoomRate As Double
    Private intrCount As Integer
    Private intcCount As Integer
    Private blnFirst As Boolean
    Private intSprate As Integer
    Private blnFirstEntry As Boolean
    Private blnKeyPress As Boolean = False
    ''' <summary>
    ''' Public and starts True, so code outside the form can read or reset it.
    ''' </summary>
    Public blnMarkupFirstTime As Boolean = True
    Private blnFormClosing As Boolean = False
    Private blnCellUpdate As Boolean
    Dim blnMealPlan As Boolean
    Dim strValueList As Infragistics.Win.ValueList
    ''' <summary>
    ''' Unlike strValueList, which starts as Nothing, this value list is created empty at
    ''' construction.
    ''' </summary>
    Dim strValueListNull As New Infragistics.Win.ValueList
    Private ResTrans As SqlClient.SqlTransaction
    Private Res As New SqlClient.SqlConnection
End Class
