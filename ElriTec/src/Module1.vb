''' <summary>
''' Shared state for the component; Clstoc fills these globals before any form opens.
''' </summary>
Module Module1
    Public GintCompanyID As Short
    Public GintUserID As Short
    Public GintInterfaceID As Short
    Public GMsgBoxCaption As String
    Public objclsComnRes As New CommonModule.ClsCommonDB
    Public objclscommGen As New CommonModule.ClsCommonGen
    ''' <summary>
    ''' These forms are created once and reused for the life of the process.
    ''' </summary>
    Public objfrmTOResLst As New FrmTO
    Public objfrmTOContract As New frmTOContract
    Public objfrmperiods As New frmPeriods
    Public objfrmReport As New frmReport
    Public objfrmcancel As New frmCancel
    ''' <summary>
    ''' Nothing until show creates it, and replaced after it is disposed.
    ''' </summary>
    Public startup As FrmMaster
    Public strRights As String
    Public intIntialindex As Integer
    Public flagClose As Boolean
    Public intToconid As Integer
    Public intresid As Integer
    Public strcancelreason As String
    Public T_masterid As Integer
    Public dtmProductDateTC As Date
    '--- logon for the contract report
    Public T_login As String
    Public T_Password As String
    Public T_Server As String
    Public T_Database As String
End Module
