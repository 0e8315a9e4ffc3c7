' Holds globals shared across the application: user and interface ids, report and export paths,
' mail fields, database login strings and form references. Several CommonModule database and
' general helper objects are created with New when the module is first touched, so every caller
' shares the same instances. Some form references are created up front, while others stay Nothing
' until other code assigns them. One keypress helper limits text input to digits and Backspace.
Imports System.Data.DataRow
Imports VB = Microsoft.VisualBasic
Imports VelraLia.clsFiesLog
Imports System.Text.regularExpressions
Imports Infragistics.Win.UltraWinGrid
Module Module2


    Public GintUserID As Short
    Public StrUserName As String
    Public GintInetfaID As Short
    Public dtmProductDateRg As Date
    Public gstrMsgBoxCaption As String
    Public andr As String
    ''CRYSTAL REPORT PATH SETTINGS
    Public TReportpath As String
    Public TExportpath As String
    ''EMAIL DETAILS
    Public GintCompanyID As Short
    Public cls As Integer
    Public TMailFrom As String
    Public TMailTo As String
    Public TMailCc As String
    Public TMailSubject As String
    Public TMailBody As String
    Public TSmtp As String
    ''DATABASE LOGIN DETAILS OF RES
    Public TDsnlogin As String
    Public TDsnPassword As String
    Public TDsnServer As String
    Public TDsnDatabase As String
    Public TDspassword As String
    Public RPassword As String
    Public RUserID As String
    ''DATABASE LOGIN DETAILS OF ACC
    Public ACClogin As String
    Public ACCPassword As String
    Public ACCDatabase As String
    Public dtpSystemDate As Date
    Public objfrmReservationDetails1 As IxdeVia.frmReservationDetails
    Public objfrmreservationgrid As IxdeVia.frmReservationGrid
    Public objfrmVoucher As frmVouchers
    Public dtmProductDateR As Date

    Public objclscommRes5 As New CommonModule.ClsCommonDB
    Public objclscommRes As New CommonModule.ClsCommonDB
    Public objclscommRes2 As New CommonModule.ClsCommonDB
    Public objclscommRes3 As New CommonModule.ClsCommonDB
    Public objclscommRes4 As New CommonModule.ClsCommonDB

    Public objUserActivity As New CommonModule.ClsCommonDB
    Public obclscommGen As New CommonModule.ClsCommonGen
    Public objclscmmGen As New CommonModule.ClsCommonGen
    Public objclscommGen As New CommonModule.ClsCommonGen

    Public objclscommAcc As New CommonModule.ClsCommonDB
    Public objclscommAcc1 As New CommonModule.ClsCommonDB
    Public objEventLog As New VelraLia.WriteEventLog

    Public objfrmReservationDetails2 As New frmReservationDetails
    Public objfrmReservationSearch As New frmReservationSearch

    Public ObjResortConfirm As frmResortConfirmRequest
    Public blnMresort As Boolean
    Public popSqL As String
    Public ress As CommonModule.ClsCommonDB
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until some code ReDims or assigns it;
    ''' indexing it before that throws.
    ''' </summary>
    Public GintReservationID() As Integer
    Public GstrresortAdr As String
    Public TdvstrReportname As String
    Public TdvstrFromtoDate As String
    Public TdvdtFromdate As Date
    Public Tdvdtodate As Date
    Public Treservationid As Short
    Public blnAmend As Boolean
    ''' <summary>
    ''' Call from a KeyPress handler: setting Handled to True discards the key, so a digit such as
    ''' '7' or Backspace reaches the control while a letter such as 'a' is dropped.
    ''' </summary>
    Public Sub IsDataNumeric(ByVal e As KeyPressEventArgs)
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only declared, unlike objTOConfirm in Module1, which is created with New; this one stays
    ''' Nothing until assigned.
    ''' </summary>
    Public ObjTOconfirmrequest As frmTOConfirm
#Region "Class Instance"


#End Region
End Module
