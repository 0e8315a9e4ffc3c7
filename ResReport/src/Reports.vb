' Holds the state and control declarations for a Windows Forms form that works with Crystal
' Reports objects and a SQL data reader. Form-level fields keep flags, the selected key and text,
' company address lines, a report viewer form and a report document, and parameter value objects.
' These fields are shared by all code in the partial class. Disposal releases the designer
' container first, then the viewer form and report document, and finally hands off to the base
' form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Reports
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

	Dim BlnvoucherReprint As Boolean
    Dim blnTicketing As Boolean

    Private strselectedKey As String
    Private strselectedtext As String
    Dim strReportName As String
    Dim Sq As String
    Dim blnfirst As Boolean
    Dim blnfirstTO As Boolean
    Dim blnFstlstRoomcat As Boolean
    Dim strCompany As String
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String
    Dim strusername As String
    Dim lstitem As ListViewItem
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Both objects are created with each form instance and are released only in Dispose when
    ''' disposing is True.
    ''' </summary>
    Dim objfrmreport As New frmviewReport
    Dim objReport As New ReportDocument

    Dim crReportObject As ReportObject
    Dim mySubReportObject As SubreportObject
    ''' <summary>
    ''' Each form instance gets exactly one of each parameter object. Values added to the currValue
    ''' collection therefore stay in it until it is cleared.
    ''' </summary>
    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues

	''' <summary>
	''' InitializeComponent creates and lays out the controls declared below, so code that touches
	''' those controls must run after this call.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Managed objects are released only on an explicit dispose. On the finalizer path they may
		' already be finalized, so they are skipped.
		If disposing Then
			' The container stays Nothing when the designer added no components that need it, so
			' the check avoids a null reference.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
			' The viewer form and report document are owned by this form. They are disposed here
			' after the designer container and before the base call.
			objfrmreport.Dispose()
			objReport.Dispose()
		End If
		' The base form is disposed on both the explicit and the finalizer paths, so its window
		' handle is always released.
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new control to a field
    ''' moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents fratorates As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lstoratesheets As System.Windows.Forms.ListView
    Friend WithEvents lstrates As System.Windows.Forms.ListBox
    Friend WithEvents lbltoratetodate As System.Windows.Forms.Label
    Friend WithEvents dtptorateto As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbltoratefrom As System.Windows.Forms.Label
    Friend WithEvents dtptoratefrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbltorateto As System.Windows.Forms.Label
    Friend WithEvents cbotoratesto As System.Windows.Forms.ComboBox
    Friend WithEvents lstRoomcategory As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraNewReports As System.Windows.Forms.GroupBox
    Friend WithEvents fraOpt As System.Windows.Forms.GroupBox
    Friend WithEvents optWait As System.Windows.Forms.RadioButton
    Friend WithEvents optReq As System.Windows.Forms.RadioButton
    Friend WithEvents optConfirm As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblfrm As System.Windows.Forms.Label
    Friend WithEvents dtpFromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTodate As System.Windows.Forms.DateTimePicker
#End Region
End Class
