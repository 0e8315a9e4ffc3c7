' Keeps the program's shared state in one module: database and general helper objects, single form
' and message-box instances made with New on first use, parallel string arrays, and report
' connection settings that other code reads and writes directly.
Option Strict Off
Option Explicit On
Module mReservation
    ''' <summary>
    ''' With no type given and Option Strict Off, these are Object, so calls on them bind late.
    ''' </summary>
    Public clsRCommonDB
    Public clsRCommonGen
    Public gstrMsgBoxCaption As String
    Public strReservationType As String
    Public strarrGR() As String
    Public strarrPT() As String
    Public strarrSD() As String
    Public strarrCD() As String
    Public strarrPD() As String
    Public strarrERD() As String
    Public strarrEPD() As String
    Public strarrTEPD() As String
    Public intarrCDID() As Short
    Public strarrCDStatus() As String
    Public strarrCancel() As String
    Public strRptName As String
    Public strSelectFormula As String
    Public strRights As String
    Public GintCompanyID As Short
    Public GintUserID As Short
    Public strProjectCode As String
    Public GintInterfaceID As Short
    Public GintReservationID As Long
    Public objclsComnRes As New CommonModule.ClsCommonDB
    Public objclsComnRes1 As New CommonModule.ClsCommonDB
    Public dtmProductDateR As Date
    Public objFormView As New frmView
    Public Taborder As New CommonModule.ClsCommonGen
    Public objfrmReservationSearch As frmReservationSearch
    Public CaldanixMsgBox As New CaldanixMessageBox.CaldanixMsgBox
    Public CaldanixAdvMsgBox As New CaldanixMessageBox.CaldanixMsgBoxAdvanced
    Public objfrmReport As New frmReport
    Public objLog As New VelraLia.WriteEventLog
    Public intFlag As Integer
    ''' <summary>
    ''' The As String applies to every name in this list.
    ''' </summary>
    Public T_Reportpath, T_login, T_Password, T_Server, T_Database As String
    ''' <summary>
    ''' These name positions 0 to 7, and with no access modifier they are private to this module.
    ''' </summary>
    Const gEPDPaxType As Short = 0
    Const gEPDPaxName As Short = 1
    Const gEPDDTName As Short = 2
    Const gEPDDFName As Short = 3
    Const gEPDRDID As Short = 4
    Const gEPDPaxid As Short = 5
    Const gEPDDTID As Short = 6
    Const gEPDDFID As Short = 7
End Module
