Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinChart
Imports AxOWC10

Partial Public Class frmReport
    Dim BlnvoucherReprint As Boolean
    Dim blnTicketing As Boolean
    ''' <summary>
    ''' The option handlers branch on this and strselectedtext; text values must match exactly,
    ''' trailing spaces included, as in "Departure Forecast ".
    ''' </summary>
    Dim strselectedKey As String
    Dim strselectedtext As String
    ''' <summary>
    ''' GetCompanyDetails loads this path; on failure, the message shows only the part after the
    ''' last backslash.
    ''' </summary>
    Dim strReportName As String
    Dim Sq As String
    Dim BlnNew As Boolean
    Private blnfirst As Boolean
    Private blnFirtUser As Boolean
    Private blnfirstTO As Boolean
    Private blnFstlstRoomcat As Boolean
    ''' <summary>
    ''' GetCompanyDetails fills this upper-cased from the company row and leaves it unchanged when
    ''' no row returns.
    ''' </summary>
    Dim strCompany As String
    Dim strAddress1 As String
    Dim strAddress2 As String
    Dim strAddress3 As String
    ''' <summary>
    ''' GetCompanyDetails sets this, upper-cased, as a quoted literal in the report's "username"
    ''' formula.
    ''' </summary>
    Dim strusername As String
    Dim strVoucehrPrefix As String
    Dim blnMultiresort As Boolean
    Const cReservationid As Integer = 7
    Const cVoucherNo As Integer = 6
    Private IntFlagUnable As Integer
    ''' <summary>
    ''' CheckEntries sets this True only when the "Tour Operator " report has no tour operator
    ''' chosen.
    ''' </summary>
    Private blntouroprator As Boolean

    Dim Check As String
    Dim rptVw As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Dim intObjVariable As Integer
    Dim subrep As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' GetCompanyDetails replaces this with a new report and loads it, which LogonTOServer,
    ''' SetParameters and the caption code need first.
    ''' </summary>
    Dim objReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim blclientArrival As Boolean
    Dim lstitem As ListViewItem
    ''' <summary>
    ''' An open SqlDataReader keeps its connection busy until closed; another command on that
    ''' connection fails unless multiple active result sets are enabled.
    ''' </summary>
    Dim dr As SqlDataReader
    Private dataread As SqlDataReader

    Dim crReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
    Dim mySubReportObject As CrystalDecisions.CrystalReports.Engine.SubreportObject
    Private UChart As UltraChart
    Dim ds As DataSet
    ''' <summary>
    ''' Office Web Components spreadsheet control, hosted through its ActiveX wrapper.
    ''' </summary>
    Private axExcel As AxSpreadsheet
    Dim intSepratevoucherno As Integer
    Dim drp As DataTable
    Dim Mydataset As DataTable
    Dim MyRoomcate As DataTable
    ''' <summary>
    ''' CheckEntries sets this True and clears it only when a Departure Forecast from date is after
    ''' its to date.
    ''' </summary>
    Dim flgchk As Boolean

    Public strVersion As String

End Class
