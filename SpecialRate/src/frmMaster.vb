' Declares a Windows Forms browse window whose fields hold the designer-built controls: a search
' box and combo, a grid, two option buttons, and matching buttons, toolbar items and context-menu
' entries for new, edit, delete, duplicate, preview and close. It also holds three shared database
' helper objects plus reader, connection, transaction and late-bound Excel fields for the form's
' event code. The constructor lays out the controls, and Dispose releases the designer's component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 lacks WithEvents, so no Handles clause can bind to its events, unlike the controls
    ''' declared after it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and Public
    ''' exposes them to other forms.
    ''' </summary>
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents txtsearch As System.Windows.Forms.TextBox
    Public WithEvents cboSearch As System.Windows.Forms.ComboBox
    Public WithEvents lblsearch As System.Windows.Forms.Label
    Public WithEvents fraBrowse As System.Windows.Forms.GroupBox
    Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents optResort As System.Windows.Forms.RadioButton
    Friend WithEvents optTo As System.Windows.Forms.RadioButton
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents CmdEdit As System.Windows.Forms.Button
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdDuplicate As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnDuplicate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Infragistics exporter writes the contents of an UltraGrid into an Excel workbook.
    ''' </summary>
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLblCount2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLblCount1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdMaxLimit As System.Windows.Forms.Button

    ''' <summary>
    ''' Field initializers run in the constructor after MyBase.New and before InitializeComponent,
    ''' so these three helpers exist before any control event can fire.
    ''' </summary>
    Public objclscommRes As New CommonModule.ClsCommonDB
    Public objclscommRes1 As New CommonModule.ClsCommonDB
    Public objclscommRes2 As New CommonModule.ClsCommonDB

    Public blnResortDuplicate As Boolean

    ''' <summary>
    ''' GStrMasterSql is Public and can be set from outside the form, while the table names beside
    ''' it stay private.
    ''' </summary>
    Public GStrMasterSql As String
    Private GStrMasterTable As String
    Private GStrMasterRelationTable As String

    ''' <summary>
    ''' A Short holds at most 32767, so a row count past that overflows.
    ''' </summary>
    Private intNoofRows As Short
    Private searchText As String
    Private blnRowActive As Boolean
    Private strRateCode As String
    Private sql As String
    ''' <summary>
    ''' While an SqlDataReader is open, its connection can serve no other command unless multiple
    ''' active result sets are enabled, which is why separate readers need care.
    ''' </summary>
    Private dr As SqlClient.SqlDataReader
    Private drNew As SqlClient.SqlDataReader
    Private dr2 As SqlClient.SqlDataReader
    Private intRights As Integer
    Private strName As String
    ''' <summary>
    ''' This is the Excel interop DataTable type, not the ADO.NET DataTable.
    ''' </summary>
    Private dt As Microsoft.Office.Interop.Excel.DataTable
    Private intline As Integer
    Private sqlCmn As String
    Private lngendrow As Long
    Private strAddress1 As String
    Private strCompany As String
    Private strAddress2 As String
    Private strAddress3 As String
    Private strnotes() As String
    Private intnoofChildtransfertype As Integer
    Private transferType As String
    Private intCol As Integer
    Private intSelIndex As Integer
    Private intSpRate As Integer
    ''' <summary>
    ''' A SqlTransaction is tied to the connection that began it, here presumably Res.
    ''' </summary>
    Private Restrans As System.Data.SqlClient.SqlTransaction
    ''' <summary>
    ''' Res is created with the form but is not opened here.
    ''' </summary>
    Private Res As New System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Declared As Object, these Excel references are late-bound, so member calls on them resolve
    ''' only at run time and need Option Strict Off.
    ''' </summary>
    Private xLApp As Object
    Private xlBook As Object
    Private xlSheet As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must be built before InitializeComponent adds controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when called from the finalizer, where managed objects must not be
        ' touched.
        If Disposing Then
            ' components stays Nothing if the designer added nothing to the container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the form's window handle is released.
        MyBase.Dispose(Disposing)
    End Sub
End Class
