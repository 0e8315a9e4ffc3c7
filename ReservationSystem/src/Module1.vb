Imports System.Data.OleDb
Imports CrystalDecisions
Imports Microsoft.Win32

''' <summary>
''' Holds the program-wide shared objects and login state, which main sets up at startup. main reads
''' two application settings, "conres" for the reservation database and "conacc" for the account
''' database. It splits each into name=value parts and initializes the matching ClsCommonDB objects.
''' It then reads the build version for message captions and takes company, user, process date and
''' project code from the first command-line argument. Without that argument it hides the main form,
''' shows a message and ends the program.
''' </summary>
Module Module1

    Public objclsComnGen As New CommonModule.ClsCommonGen
    Public objcryt As New DotnetEncoding.clscryptor
    Public objclscommRes As New CommonModule.ClsCommonDB
    Public objclscommRes2 As New CommonModule.ClsCommonDB
    Public objclscommRes3 As New CommonModule.ClsCommonDB
    Public objclscommAcc As New CommonModule.ClsCommonDB
    Public objclsUserActivity As New CommonModule.ClsCommonDB
    ''' <summary>
    ''' Starts as the system date and is replaced in main by the date from the command line. The
    ''' alert queries filter on this process date, not on the system clock.
    ''' </summary>
    Public gdtProcessDate As Date = Today.Date
    Public objclscommGen As New CommonModule.ClsCommonGen
    Public objLog As New VelraLia.WriteEventLog
    Public CaldanixMsgBox As New CaldanixMessageBox.CaldanixMsgBox
    Public CaldanixAdvMsgBox As New CaldanixMessageBox.CaldanixMsgBoxAdvanced
    Public objfrmMain As New frmmain
    Public MasterID As Integer '--- Contact Number
    Public GblnChangeCompany As Boolean = False
    Public objencode As DotnetEncoding.clscryptor = New DotnetEncoding.clscryptor()
    Public objfrmRommAllocationChart As frmRoomAllocationChart
    Public objfrmAlert As frmAlert
    Public intCheckBox As Integer '--- 0=False, 1=True, 2=Undefined
    Public blnFirstTime As Boolean
    Public intCmnRoomCatID As Integer
    Public intRoomCatSelectedNode As Integer = 0
    Public GStrMsgBoxCaption As String
    Public strProjectCode As String
    Public GintCompanyID As Integer
    Public intCompanyID As Integer
    Public strCompany As String
    Public intUserID As Integer
    Public strUserRights As String
    Public intInterfaceid As Integer
    Public intFinancialid As Integer
    Public blnMresort As Boolean
    Public server As String
    Public resdatabase As String
    Public accdatabase As String
    Public resuserid As String
    Public accuserid As String
    Public respassword As String
    Public accpassword As String
    Public objfrmMastermarket As frmMaster
    Public objfrmMastercountry As frmMaster
    Public objfrmMastercity As frmMaster
    Public objfrmMasterPerson As frmMaster
    Public objfrmMasterRoomCategory As frmMaster
    Public objfrmMasterRoomType As frmMaster
    Public objfrmMasterMealplan As frmMaster
    Public objfrmMastersuppliment As frmMaster
    Public objfrmMasterPayment As frmMaster
    Public objfrmMasterResortAgent As frmMaster
    Public objfrmMasterReort As frmMaster
    Public objfrmpersonfacilities As frmMaster
    Public objfrmspecialrequest As frmMaster
    Public objfrmmanuOprator As frmMaster
    Public objfrmmTicker As frmMaster
    Public objfrmtransfertype As frmMaster
    Public objfrmsalesperson As frmMaster
    Public objfrmContact As frmMaster
    Public objfrmstatus As frmRoomStatus
    Public objfrmAllotmentChart As frmAllotmentChart
    Public objfrmRoomStatus As frmRoomStatus
    Public objfrmResorts As frmResort
    Public blnDeleteResort As Boolean
    Public blnRoomEnterResort As Boolean
    Public strModeResort As String
    Public blnMealsEnter As Boolean
    Public blnTransferEnter As Boolean
#Region ""


    Public GintUserID As Integer
    Public dtmProductDateR As Date
    Public intIntialindex As Integer
    Public Const strprojkey = "CALDANIX/VB/PROJ/002"
#End Region
    Public strVersion As String

    Sub main()
        'resort constring
        Dim configurationAppSettings As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
        Dim configurationString As String = ""
        configurationString = System.Configuration.ConfigurationManager.AppSettings("conres")
        Dim resdata(5) As String
        ' Split replaces the six-slot array declared above with one entry per ';'-separated part.
        ' A trailing ';' gives an empty part, whose name matches no case below and is skipped.
        resdata = configurationString.Split(";")
        Dim strNameValue(1) As String
        Dim strConnPart As String
        server = ""
        resdatabase = ""
        resuserid = ""
        respassword = ""
        Dim cnt As Integer
        For cnt = 0 To resdata.GetUpperBound(0) Step 1
            strConnPart = resdata(cnt)
            ' Only the text before the first '=' is taken as the name, and only the text between
            ' the first and second '=' is taken as the value. A value that itself contains '=' is
            ' therefore cut short. Names other than user, database, pwd and server are ignored.
            strNameValue = strConnPart.Split("=")
            Select Case strNameValue(0)
                Case "user"
                    resuserid = strNameValue(1)
                Case "database"
                    resdatabase = strNameValue(1)
                Case "pwd"
                    respassword = strNameValue(1)
                Case "server"
                    server = strNameValue(1)
            End Select

        Next

        ' All four reservation-side objects are initialized with the same server, database and
        ' login, each as its own ClsCommonDB instance.
        objclscommRes3.initializeConnection(server, resdatabase, resuserid, respassword)


        objclscommRes2.initializeConnection(server, resdatabase, resuserid, respassword)
        objclscommRes.initializeConnection(server, resdatabase, resuserid, respassword)
        objclsUserActivity.initializeConnection(server, resdatabase, resuserid, respassword)

        'account database
        configurationString = ""
        configurationString = System.Configuration.ConfigurationManager.AppSettings("conacc")
        Dim Accdata() As String = configurationString.Split(";")
        ' These are cleared before the second parse, so a key missing from conacc stays empty
        ' instead of keeping the reservation value. After this loop the global server holds the
        ' account server.
        server = ""
        accdatabase = ""
        accuserid = ""
        accpassword = ""
        For cnt = 0 To Accdata.GetUpperBound(0) Step 1
            strConnPart = Accdata(cnt)
            strNameValue = strConnPart.Split("=")
            Select Case strNameValue(0)
                Case "user"
                    accuserid = strNameValue(1)
                Case "database"
                    accdatabase = strNameValue(1)
                Case "pwd"
                    accpassword = strNameValue(1)
                Case "server"
                    server = strNameValue(1)
            End Select
        Next

        objclscommAcc.initializeConnection(server, accdatabase, accuserid, accpassword)

        Dim strCmdLine As String = ""
        ' Only the first command-line argument is read.
        If My.Application.CommandLineArgs.Count > 0 Then
            strCmdLine = My.Application.CommandLineArgs(0)
        End If

        ' Reads Version from the Build row with the highest BuildId. This runs before the argument
        ' check, so the error message below can show the version in its text and caption.
        strVersion = objclscommRes.fnReturnField("select Version from Build where BuildId = (select MAX(BuildId) from Build)")
        GStrMsgBoxCaption = strVersion
        If strCmdLine <> "" Then
            Dim Arrdata(3) As String
            ' Split replaces the four-slot array, and the parts are read as company id, user id,
            ' process date and project code. An argument with fewer than four parts raises an
            ' index error. Option Strict Off lets the id text convert implicitly to Integer, and
            ' the time is dropped from the converted date. Because ':' is the separator, the date
            ' part cannot carry a time of day. Example: "3:12:<date>:P1" gives company 3 and user
            ' 12.
            Arrdata = strCmdLine.Split(":")
            intCompanyID = Arrdata(0)
            intUserID = Arrdata(1)
            gdtProcessDate = Convert.ToDateTime(Arrdata(2)).Date
            strProjectCode = Arrdata(3)
            GintCompanyID = intCompanyID
            GintUserID = intUserID
            dtmProductDateR = gdtProcessDate

        Else
            ' The main form is hidden before the message, and End then stops the process at once,
            ' so no further startup runs.
            frmmain.Visible = False
            CaldanixMsgBox.Show("Invalid use of ReservationSystem. Use Main.exe for running " & GStrMsgBoxCaption & ".", GStrMsgBoxCaption, 1, 3)
            End
        End If
    End Sub
End Module
