' Defines a Windows Forms dialog built on a tab control, with OK and Cancel buttons, labels, a
' room-category list and two account combo boxes, plus form-level state. The integer, string, SQL
' connection, command, reader and transaction fields are declared once here so that every method
' of the class shares them rather than passing them around. The constructor builds the designer
' controls, and Dispose releases the designer component container before the base form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CommonModule.Validation
Imports CaldanixMessageBox
Imports VelraLia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmResort
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The master tab control hosts four page controls and the shared-controls page that the tab
    ''' control uses for controls common to every tab.
    ''' </summary>
    Friend WithEvents ugMasterTab As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblresagent As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents lblNoOfRooms As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents _lvwRoomCategory_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lvwRoomCategory_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Picture1 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cboSuppdisAcc As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cboTransdisAcc As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label

    ''' <summary>
    ''' Only i is given an explicit 0; the other numeric fields start at the Integer default of 0
    ''' and keep their values between calls.
    ''' </summary>
    Dim intItemcnt As Integer, i As Integer = 0, j As Integer, intNodeCnt As Integer
    Dim strRoomCatTxt As String
    Dim intFlag As Integer, intDelFlag As Integer, intRoomCatId As Integer, intRoomCatNodeId As Integer
    Dim strTransferTxt As String, intTransferId As Integer, intTransferNodeId As Integer
    Dim intMealId As Integer, strMealtxt As String, intMealNodeId As Integer
    Dim intRowCnt As Integer, k As Integer, intSlno As Integer, intDorder As Integer
    ''' <summary>
    ''' The connection and command objects are created with the form, so they exist before any
    ''' method uses them and are shared by all of them.
    ''' </summary>
    Dim conn As New SqlConnection
    Dim cmd As New SqlCommand
    Dim sql As String
    Dim dr As SqlDataReader, dr2 As SqlDataReader
    Dim blnTabFirst As Boolean
    Dim intPopup As Integer
    Dim intdeleteFlag As Integer
    Dim intMealFlag As Integer, intTransFlag As Integer
    Dim blnCloseFlag As Boolean
    Public test As Integer
    ''' <summary>
    ''' Res and Acc are two separate connections, each paired with its own transaction field; each
    ''' transaction stays Nothing until a transaction is assigned to it.
    ''' </summary>
    Private Restrans As SqlTransaction
    Private Res As New SqlConnection
    Private Acctrans As SqlTransaction
    Private Acc As New SqlConnection
    Private intBtnFlag As Integer
    ''' <summary>
    ''' Key-press tracking starts with blnKeyPress False and blnFirstKeyPress True; both are Public,
    ''' so code outside the form can read or reset them.
    ''' </summary>
    Public blnKeyPress As Boolean = False
    Private blnFormClosing As Boolean = False
    Public blnFirstKeyPress As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, and only if it was ever
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form itself is disposed even when there is no
        ' component container.
        MyBase.Dispose(disposing)
    End Sub
End Class
