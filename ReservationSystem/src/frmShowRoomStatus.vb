' Declares the fields and lifecycle of a Windows Forms window built from standard controls and
' Infragistics tab, grid, text-editor and data-source components. The class is partial, so the
' controls and the many class-level working fields are shared with the other parts of the class.
' Creation builds the designer controls, and disposal releases the designer's component container
' before the base form cleans up.
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShowRoomStatus
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any part of this partial class handle these controls' events with
    ''' Handles clauses. Each field stays Nothing until it is assigned, so code should touch it only
    ''' after the constructor has run.
    ''' </summary>
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents cboResort As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTouroperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkRC As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents ugStatusTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugResortStatus As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugTourOperator As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblRoomcat As System.Windows.Forms.Label
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents lblResort As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblFromdate As System.Windows.Forms.Label
    Friend WithEvents ugTxtRoomCategory As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmdFullScreen As System.Windows.Forms.Button
    Friend WithEvents GroupDetails As System.Windows.Forms.GroupBox
    Friend WithEvents GroupRoomStatus As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage

    ''' <summary>
    ''' These Dim fields are private, class-level state. Their values persist between calls and are
    ''' shared by every method of the partial class, so one method's leftover value is what the next
    ''' method starts with.
    ''' </summary>
    Dim i, j, k As Integer
    Dim strRoomCat As String
    Dim strTxtRoomCat As String
    Dim strSeperator As String
    Dim intLstCount As Integer
    Dim strComboFlag As String
    ''' <summary>
    ''' A single reader is held at class level, so every method that uses dr shares the same one.
    ''' </summary>
    Dim dr As SqlDataReader
    Dim strRoomCatId, strHeadName As String
    Dim intSum As Integer
    Dim strCate, strResortName, strTOName, sql As String
    Dim intCellCnt As Integer
    Dim strDate As Date
    ''' <summary>
    ''' blnFirst and blnRow start as True and blnDate as False. Every other field starts at its
    ''' type's default: zero, Nothing, False or the default Date.
    ''' </summary>
    Dim blnFirst As Boolean = True
    Dim blnDate As Boolean = False
    Dim strGridDate As String
    Dim intAvailabale As Integer
    Dim intRoomCatId As Integer
    Dim intRoomId As Integer
    Dim intGridColCount As Integer
    Dim intnoofPax, intnoofGridPax As Integer
    Dim dblPercentage As Double
    Dim intRowCnt As Integer
    Dim intAllotedColSum As Integer
    Dim intOccColSum As Integer
    Dim intAvailColSum As Integer
    Dim dblPercentageColTotal As Double
    Dim blnRow As Boolean = True
    Dim intRow As Integer
    ''' <summary>
    ''' Go by the declared types here, not the prefixes: intRoomCode is a String, and strRmcID and
    ''' strDate are Integer and Date.
    ''' </summary>
    Dim intRoomCode As String
    Dim strRmcID As Integer
    Dim intTabWidth As Integer
    Dim intTabHeight As Integer
    Dim intRoomCnt, intsubHeadCnt, intsubTotalHeadCnt As Integer
    Dim strResortId As String
    Dim intExitflag As Integer

    ''' <summary>
    ''' InitializeComponent must come first, because it creates and wires the controls declared
    ''' above.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only when disposing is True, which means Dispose was
        ' called explicitly rather than during finalization. It is also skipped if no container
        ' was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own handle and child controls are
        ' released whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
