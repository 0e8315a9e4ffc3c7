' Declares the reservation grid form. It holds the form's controls: an Infragistics grid, a
' toolbar, a context menu, command buttons and an expandable group box. It also holds the state
' used for Crystal Reports output and for user edit rights. Construction only runs
' InitializeComponent, and Dispose releases the designer's component container before handing off
' to the base form.
Imports IxdeVia.CommonModule
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Construction does nothing beyond calling InitializeComponent, so any setup the form needs at
    ''' creation time must happen inside that call or after the constructor returns.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so the container is released only
        ' then. components can be Nothing when no component needed one, which is why it is checked
        ' first.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the form's own resources are released on both the
        ' explicit and the finalizer path.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event procedures to these fields. Assigning a different
    ''' control to a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdRemarks As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdnew As System.Windows.Forms.Button
    Friend WithEvents cmdReInstate As System.Windows.Forms.Button
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TpNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripBtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TReinstate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripBtnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents thistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents History As System.Windows.Forms.ToolStripButton
    Friend WithEvents Clse As System.Windows.Forms.ToolStripButton
    Friend WithEvents t_Email As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Albatross2008 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btntoconfirm As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Resort As System.Windows.Forms.ToolStripButton
    Friend WithEvents TourOprator As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The reservation grid is an Infragistics UltraGrid rather than a standard DataGridView, so
    ''' its layout and events follow the UltraWinGrid model.
    ''' </summary>
    Friend WithEvents ugMasterGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents t_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TourOperatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnVoucher As System.Windows.Forms.Button
    Friend WithEvents tpGenaralVouchers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrivalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdHotelAmend As System.Windows.Forms.Button
    Friend WithEvents cmdAmend As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItemAmend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_SendResortRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents t_SendTOConfirm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents t_ViewMail As System.Windows.Forms.ToolStripMenuItem

#Region " Declarations "

    Private blnFirstTime As Boolean
    ''' <summary>
    ''' At class level Dim declares a Private field, so these fields are no more visible than the
    ''' ones marked Private.
    ''' </summary>
    Dim strQuery As String
    Dim strRights As String
    ''' <summary>
    ''' objReport stays Nothing until code assigns a ReportDocument. Any use of it before that
    ''' assignment fails with a null reference.
    ''' </summary>
    Dim objReport As ReportDocument
    Dim strReportName As String
    Dim strCompany As String
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String
    Dim strusername As String
    ''' <summary>
    ''' Both parameter objects are created once, by field initializers that run before the
    ''' constructor body. Every later use on this form shares the same two instances unless they are
    ''' replaced.
    ''' </summary>
    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues
    ''' <summary>
    ''' The explicit False only matches the default value that the other Boolean fields already get.
    ''' </summary>
    Dim deleteflag As Boolean = False
    Private blnBlockEditReservation As Boolean

    ''' <summary>
    ''' These fields are Public so that code creating the form can set them, typically before the
    ''' form is shown. touroperatorid is 0 until something assigns it.
    ''' </summary>
    Public strEditRight As String
    Public blnEditRightUser As Boolean
    Public touroperatorid As Long

#End Region

End Class
