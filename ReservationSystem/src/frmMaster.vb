' Declares the fields of a Windows Forms window that offers new, edit, delete and close actions
' through buttons, a tool strip and a context menu, all around an Infragistics UltraGrid. It also
' holds references to a set of other forms, six private column-value fields, SQL Server reader,
' connection and transaction fields, and a ticker form created with each instance. The constructor
' builds the controls, and Dispose releases the designer's component container before the base
' form cleans up.
#Region "Imports Section"

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events, and Friend
    ''' exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TpNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents btnticketEdit As System.Windows.Forms.Button

#Region " Declarations "

#Region "PullDown variable "

    ''' <summary>
    ''' Each form field stays Nothing until assigned; four of them share the type frmPersonType
    ''' under different names, so each name can hold its own instance.
    ''' </summary>
    Dim objfrmmarket As frmPersonType
    Dim objfrmCountry As frmCountry
    Dim objfrmcity As frmcity
    Dim objfrmperson As frmPerson
    Dim objfrmRoom As frmPersonType
    Dim objfrmMealsPlan As MealsPlan
    Dim objfrmtransfertype As frmtransferType
    Dim objfrmsalesperson As frmSalesPerson
    Dim objfrmSuppliment As frmPerson
    Dim objfrmpayment As frmPayment
    Dim objfrmReortAgent As frmResortAgent
    Dim objfrmResort As frmResort
    Dim objfrmRoomtype As frmRoomType
    Dim objfrmfecilties As frmPersonType
    Dim objfrmspecialRequest As frmPersonType
    Dim objfrmTourOprator As frmTourOperatorDetails
    ''' <summary>
    ''' Public, so other code can read or set it; it starts at 0.
    ''' </summary>
    Public intID As Integer
    Dim objfrmContacts As frmContacts

    ''' <summary>
    ''' ColZero starts at 0 and the five string fields at Nothing until set.
    ''' </summary>
    Private ColZero As Integer
    Private ColFive As String
    Private Colone As String
    Private ColTwo As String
    Private Colsix As String
    Private Colfour As String

#End Region

#Region "FOR SQL"

    Dim dr As SqlClient.SqlDataReader
    Dim Restrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' Both connections are created with each form instance, closed and with an empty connection
    ''' string; the transactions and the reader stay Nothing until assigned.
    ''' </summary>
    Dim Res As New SqlConnection
    Dim Acctrans As SqlClient.SqlTransaction
    Dim Acc As New SqlConnection

#End Region

#End Region

#Region "Frm Ticker."
    ''' <summary>
    ''' The ticker form is constructed as a field initializer, before the constructor body runs;
    ''' creating it does not display it.
    ''' </summary>
    Dim obgFrmticker As New frmTickerHandling

#End Region

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents controls exist before any other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the managed path (disposing True) releases the container, and the Nothing check
        ' covers a form that never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
