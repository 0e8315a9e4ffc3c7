' Holds program-wide state as public module fields: user and company identifiers, several
' CommonModule database and general helper objects, and strings for mail, data source login and
' report export. Any code in the project can read or change them, so a value set in one place is
' seen everywhere, and the New fields are created when the module is first used.
Option Explicit On
Module Module1
    Public GintCompanyID As Short
    Public ClassId As Integer
    Public GintUserID As Short
    Public GintInetfaID As Short
    Public dtmProductDateRg As Date
    Public gstrMsgBoxCaption As String
    ''' <summary>
    ''' Each of these New fields is a distinct instance, so state held in one is not visible through
    ''' another.
    ''' </summary>
    Public objclscommRes As New CommonModule.ClsCommonDB
    Public objclscommRes2 As New CommonModule.ClsCommonDB
    Public objclscommRes3 As New CommonModule.ClsCommonDB
    Public objclscommRes4 As New CommonModule.ClsCommonDB
    Public obclscommGen As New CommonModule.ClsCommonGen
    Public objclscmmGen As New CommonModule.ClsCommonGen
    Public andr As String
    Public objclscommGen As New CommonModule.ClsCommonGen
    Public popSql As String
    Public dtmProductDateR As Date
    Public blnMresort As Boolean
    Public objclscommAcc As New CommonModule.ClsCommonDB
    Public objclscommAcc1 As New CommonModule.ClsCommonDB
    Public TMailFrom As String
    Public TMailTo As String
    Public TMailCc As String
    Public TMailSubject As String
    Public TMailBody As String
    Public TSmtp As String
    Public TDsnlogin As String
    Public TDsnPassword As String
    Public TDsnServer As String
    Public TDsnDatabase As String
    Public TdvstrReportname As String
    Public TdvstrFromtoDate As String
    Public TdvdtFromdate As Date
    Public ToDate As Date
    ''' <summary>
    ''' Declared as Short, so it holds only values from -32768 to 32767.
    ''' </summary>
    Public Treservationid As Short
    Public TReportpath As String
    Public TExportpath As String
End Module
