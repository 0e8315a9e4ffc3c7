' Declares the controls and per-form state of a client-handling Windows form, with a constructor
' that runs the designer setup and a Dispose override that releases the component container before
' the base form.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ClientHandling.BLL.clsBLLCommon
Imports ClientHandling.SystemFrameWork
Imports ClientHandling.BLL


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that need disposing; Dispose releases it only when it is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this control's events, and Public access lets other
    ''' code reach it directly.
    ''' </summary>
    Public WithEvents lstTicket As System.Windows.Forms.ComboBox
    Public WithEvents txtNo As System.Windows.Forms.TextBox
    Public WithEvents fraPT As System.Windows.Forms.GroupBox
    Public WithEvents txtRemarks As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dtpSystemDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents dtpDepDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpArrDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents cmbTOName1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboTOCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblTOCode As System.Windows.Forms.Label

#Region "Local Variables"

    Dim intTickethandling As Integer
    Dim intClientHeaderID As Integer
    Dim strResno, strClientNo As String
    Dim dr As SqlDataReader
    Dim toid As Integer
    ''' <summary>
    ''' Field initializers like this run during construction before InitializeComponent, so each
    ''' form instance gets its own FrmMaster, SqlConnection and event log writer.
    ''' </summary>
    Dim objfrmMaster As New FrmMaster
    Dim blnFirst As Boolean
    Dim strcboArrResort, strcboDepResort, strcboArrFlight, strcboDepFlight, strcboCountry, strcboRC, strcboRT, strcboMP As String
    Private objLog As New VelraLia.WriteEventLog

    Dim Restrans As SqlTransaction
    Dim Res As New SqlConnection
    ''' <summary>
    ''' The explicit False matches the default for a Boolean field, so blnFirst and blnOk also start
    ''' False.
    ''' </summary>
    Dim blnformkeypress As Boolean = False
    Dim blnOk As Boolean

#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, so managed components are released
        ' there and not during finalization.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called in every case so the base Form can release its own resources after the
        ' components.
        MyBase.Dispose(Disposing)
    End Sub

End Class
