''' <summary>
''' Holds the process-wide state shared by clsClient and the forms: one instance each of the
''' database helpers and forms, plus globals that clsClient fills before opening a form. Because
''' these are module-level, every clsClient instance in the process shares and overwrites the same
''' values.
''' </summary>
Module Module1
    ''' <summary>
    ''' Nothing until clsClient first creates it. It is replaced once it has been disposed.
    ''' </summary>
    Public startup As FrmMaster
    Public objClient As New CommonModule.ClsCommonDB
    ''' <summary>
    ''' This is a second helper, separate from objClient. clsClient initializes both with the same
    ''' server and login.
    ''' </summary>
    Public objUserActivity As New CommonModule.ClsCommonDB
    Public objclscommGen As New CommonModule.ClsCommonGen
    Public GStrMasterSql As String
    Public GStrMasterNewEditFlag As String
    Public GStrMasterRelationTable As String
    Public GStrMsgBoxCaption As String
    Public strUserRights As String
    ''' <summary>
    ''' Created once when the module initializes. Later calls show these same instances again.
    ''' </summary>
    Public objfrmclinthan As New frmClientHandling
    Public objfrmwaitres As New frmWaitResortConfirm
    Public objfrmresortConfimreq As New frmResortConfirmRequest
    Public objfrmgetconfirmdetails As New frmGetConfirmDetails
    Public objpaxdet As New frmPAXDetails
    Public dtProcessDate As Date
    Public strcancelreason As String
    Public intCompanyID As Int16
    Public intUserID As Int16
    Public intInterfaceid As Int16
    Public strProjectCode As String
    Public strCompany As String
    ''' <summary>
    ''' clsClient sets this one from its dtProcessDate. The dtProcessDate above is not assigned by
    ''' clsClient.
    ''' </summary>
    Public gdtProcessDate As DateTime
    Public GstrNewnew As Boolean
    Public intClientHeaderID As Integer
    Public objfrmTOconrim As New frmTOConfirm
    Public objfrmReport As frmReport
    Public conn_for_report As New System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' The reservation login the launcher was given; the letters' reports log on with it.
    ''' </summary>
    Public strDBUserID As String
    ''' <summary>
    ''' Set together with strDBUserID from clsClient's password field on every entry point.
    ''' </summary>
    Public strDBPassword As String
    Public intIntialindex As Integer
    ''' <summary>
    ''' Set only by clsClient.Edit, from intClientID.
    ''' </summary>
    Public id As Integer


End Module
