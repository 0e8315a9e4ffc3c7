Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Module mReservation
    Public clsRCommonDB As Object '--Reservation Common DB (mReservation.vb)
    'UPGRADE_NOTE: Object clsRCommonGen may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    Public clsRCommonGen As Object '--Reservation Common DB (mReservation.vb)
    Public gstrMsgBoxCaption As String

    Public strReservationType As String
    Public strarrGR() As String, strarrPT() As String, strarrSD() As String, strarrCD() As String
    Public strarrPD() As String, strarrERD() As String, strarrEPD() As String, strarrTEPD() As String
    Public intarrCDID() As Short, strarrCDStatus() As String, strarrCancel() As String 'Column Date Index array
    Public strRptName As String
    Public strSelectFormula As String

    Public strRights As String
    Public GintCompanyID As Short
    Public GintUserID As Short
    Public strProjectCode As String
    Public GintInterfaceID As Short
    Public GintReservationID As Long
    Public dtmProductDateR As Date

    '//People Entry Array
    Const gEPDPaxType As Short = 0
    ''' <summary>
    ''' Name columns 1 to 3 pair with ID columns 5 to 7, four apart: PaxName 1 goes with Paxid 5,
    ''' and DTName 2 with DTID 6.
    ''' </summary>
    Const gEPDPaxName As Short = 1
    Const gEPDDTName As Short = 2
    Const gEPDDFName As Short = 3
    Const gEPDRDID As Short = 4
    Const gEPDPaxid As Short = 5
    Const gEPDDTID As Short = 6
    Const gEPDDFID As Short = 7

    ''' <summary>
    ''' These objects are created once, when the module is first used, and every caller shares them,
    ''' so state left on these forms carries over to the next use.
    ''' </summary>
    Public objclsComnRes As CommonModule.ClsCommonDB = New CommonModule.ClsCommonDB   'object for database
    Public objclsComnRes1 As CommonModule.ClsCommonDB = New CommonModule.ClsCommonDB  ' New for View Property
    Public objfrmReservationSearch As frmReservationSearch = New frmReservationSearch ' New for View Property
    Public objFormView As frmView = New GalteRio.frmView
    Public objfrmList As frmList = New GalteRio.frmList
    Public Taborder As CommonModule.ClsCommonGen = New CommonModule.ClsCommonGen
    Public objfrmReport As frmReport = New GalteRio.frmReport
    'Global Variable for Report Setup ,coming for Application Config
    Public T_Reportpath As String
    Public intFlag As Integer
    Public T_login As String
    Public T_Password As String
    Public T_Server As String
    Public T_Database As String
    Public T_Companyid As Short
    Public T_ReservationtId As Short
    Public Function fnReturnCode(ByRef TableName As String, ByRef FieldName As String, ByRef FieldCode As String, ByVal FieldValue As String) As Short
    End Function
    Public Sub NextFocus(ByRef KeyAscii As Short)
        ' Only Enter (13) becomes a Tab press, moving focus to the next control in tab order;
        ' other keys pass through unchanged. KeyAscii itself is left as is.
        If KeyAscii = 13 Then
            'UPGRADE_WARNING: SendKeys has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="67152151"'
            SendKeys.Send("{TAB}")
        End If
    End Sub

End Module
