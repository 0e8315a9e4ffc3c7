' Holds the state that clsSpecialRate and the project's forms share: database handles, session
' globals copied in by the entry methods, form references and flags passed between screens. Values
' set before a form opens are how the entry class tells that form what to do.
#Region "Imports"
Imports CommonModule
#End Region

Module mdlSpecialRate

#Region " Common to Project "

    ''' <summary>
    ''' The entry methods open every handle here except objclsComnResNew, each with the same server
    ''' and credentials, and accounts on the "accounts" database.
    ''' </summary>
    Public objclsComnRes As New ClsCommonDB
    Public objclsComnAcc As New ClsCommonDB
    Public objclsComnResNew As New ClsCommonDB
    Public objclsComnRes1 As New ClsCommonDB
    Public objclsComnRes2 As New ClsCommonDB
    Public objclsComnRes3 As New ClsCommonDB
    Public objclsComnRes4 As New ClsCommonDB
    Public objclsComnRes5 As New ClsCommonDB
    Public objclsComnRes6 As New ClsCommonDB
    Public objclsComnGen As New ClsCommonGen
    Public blnSellingRate As Boolean
    ''' <summary>
    ''' These forms are created on first use of the module, not by the entry methods.
    ''' </summary>
    Public objfrmMaster As New frmMaster
    Public objfrmDate As New frmDate
    Public objclscommGen As New ClsCommonGen
    Public objLog As New VelraLia.WriteEventLog
    Public GintUserID As Int16
    Public GintCompanyID As Int16
    Public GintFinancialId As Int16
    Public GintInterfaceid As Int16
    Public GintMode As Integer
    Public GServer As String
    Public Gdatabase As String
    Public Guserid As String
    Public Gpassword As String
    Public GdtProcessDate As Date
    Public GstrProjectKey As String
    Public GStrMsgBoxCaption As String
    Public strRights As String
    Public intResortId As Int16
#End Region

#Region " Variables used all over "
    'for not starting grid listing page
    Public objdata As Object
    Public objgen As Object
    Public StrNewEditFlag As String
    Public blnTo As Boolean
    Public blnNewTo As Boolean
    Public gintToGen As Int16
    Public GblnSave As Boolean
    Public blnDuplicate As Boolean
    Public blnHotel As Boolean
#End Region

    'screen colours
    Public Objskin As Object

    'Project Forms
    Public objfrmRates As frmRates
    Public objfrmMarkup As frmMarkup
    Public objfrmRatesheetPopup As frmRateSheetPopup
    ''' <summary>
    ''' The MDI Show reuses these instances, one for each mode, until they are disposed.
    ''' </summary>
    Public frmob As frmMaster
    Public frmobspecial As frmMaster
    'Test Code 
    Public resId As Integer
    Public marketId As Integer
    Public flag As Integer
    Public Strmode As String
    Public StrCheckMode As String
    Public TransferTypeId As Integer
    Public strStartDate As String
    Public strEndDate As String
    ''' <summary>
    ''' Set by clsSpecialRate.edit from editMaster to choose the record the rates form opens.
    ''' </summary>
    Public MasterID As Integer
    Public strStartDat As String
    Public strEndDat As String
    Public strStartDat_EndDat As String
    Public intChkedFlag As Integer
    Public strSelectedMode As String
    Public intTourOpID As Integer
    Public intToId As Integer
    Public intAccoFlag As Integer
    ''' <summary>
    ''' edit sets this to 1 and intDuplicateFlag to 0 before opening the rates form.
    ''' </summary>
    Public intEditFlag As Integer
    Public intDuplicateFlag As Integer
    Public intCboFlag As Integer
    Public intGridIndex As Integer
    Public blnActivate As Boolean
    Public strClick As String
    Public blnRateSheetType As Boolean
    Public strCancelType As String
    Public blnFirstTimeLoad As Boolean
    Public objFrmMaxValue As frmMaxValue
    Public objfrmMaxLimit As frmMaxLimitMaster
    Public objfrmReport As New frmReport

    'Test code
    Public T_Reportpath As String
    Public T_login As String
    Public T_Password As String
    Public T_Server As String
    Public T_Database As String
    Public T_RateSheetId As Int16
    Public T_Companyid As Int16
End Module
