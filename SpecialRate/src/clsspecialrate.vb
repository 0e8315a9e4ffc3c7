' Runs the special-rate screens for a host application that fills the public fields and then calls
' one of the entry methods. Each entry copies report and DSN settings and the rate-sheet id into
' the module's T_ fields, opens the shared database handles, and copies session values into module
' globals. Only then does it check the project key and open a form, so the forms find connections
' and globals ready. The modal Show and edit block until the dialog closes, while the MDI Show
' returns at once and keeps one open form for each mode.
Imports Microsoft.VisualBasic.Strings
Public Class clsSpecialRate

#Region "Common Variables To Project"
    ''' <summary>
    ''' Each entry method compares this with a fixed key; any other value ends the call after
    ''' connections and globals are already set, and no form is shown.
    ''' </summary>
    Public strProjectKey As String
    Public strMsgBoxCaption As String
    Public intUserID As Int16
    Public intCompanyID As Int16
    Public intFinancialID As Int16
    Public intinterfaceID As Int16
    Public dtProcessDate As Date
    ''' <summary>
    ''' Only edit reads this, copying it into MasterID for the rates form.
    ''' </summary>
    Public editMaster As Integer
    ''' <summary>
    ''' Copied to GintMode; the MDI Show also uses it to pick a form slot, 0 or 1.
    ''' </summary>
    Public intmode As Integer
    Public strType As String
#End Region

    Public Server As String
    Public database As String
    Public userid As String
    Public password As String
    Public Reportpath As String

    Public Dsnlogin As String
    Public DsnPassword As String
    Public DsnServer As String
    Public DsnDatabase As String
    ' TEST CODE END

    Public dvintRateSheetId As Int16
    Public dvintCompanyid As Int16
    ''' <summary>
    ''' Modal entry: builds a new frmMaster on each call and returns only after the dialog closes.
    ''' </summary>
    Public Sub Show()
        ' TEST CODE START
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        ' TEST CODE END

        ' TEST CODE START
        T_RateSheetId = dvintRateSheetId
        T_Companyid = dvintCompanyid

        ' TEST CODE END
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        objclsComnRes2.initializeConnection(Server, database, userid, password)
        objclsComnRes3.initializeConnection(Server, database, userid, password)
        objclsComnRes4.initializeConnection(Server, database, userid, password)
        objclsComnRes5.initializeConnection(Server, database, userid, password)
        objclsComnRes6.initializeConnection(Server, database, userid, password)
        ' Parses the "conacc" setting as a connection string and takes only its user and password;
        ' the server is the one passed in and the database is always "accounts".
        Dim accLogin As New SqlClient.SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conacc"))
        objclsComnAcc.initializeConnection(Server, "accounts", accLogin.UserID, accLogin.Password)
        GServer = Server
        Gpassword = password
        Gdatabase = database
        Guserid = userid
        ' Formatting to year/month/day and parsing back drops the time part, so the global date is
        ' the same day at midnight.
        GdtProcessDate = CDate(Format([dtProcessDate], "yyyy/MM/dd"))
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        GintInterfaceid = intinterfaceID
        GstrProjectKey = strProjectKey

        GintMode = intmode
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        End If
        ' The form is disposed as soon as ShowDialog returns, so nothing held by that instance
        ' carries over to the next call.
        Dim frmDialog As New frmMaster
        frmDialog.ShowDialog()
        frmDialog.Dispose()
    End Sub
    ''' <summary>
    ''' MDI entry: opens the master form as a child of mdiParent and returns without waiting for it.
    ''' </summary>
    Public Sub Show(ByRef mdiParent As System.Windows.Forms.Form)
        ' TEST CODE START
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        ' TEST CODE END

        ' TEST CODE START
        T_RateSheetId = dvintRateSheetId
        T_Companyid = dvintCompanyid

        ' TEST CODE END
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        objclsComnRes2.initializeConnection(Server, database, userid, password)
        objclsComnRes3.initializeConnection(Server, database, userid, password)
        objclsComnRes4.initializeConnection(Server, database, userid, password)
        objclsComnRes5.initializeConnection(Server, database, userid, password)
        objclsComnRes6.initializeConnection(Server, database, userid, password)
        Dim accLogin As New SqlClient.SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conacc"))
        objclsComnAcc.initializeConnection(Server, "accounts", accLogin.UserID, accLogin.Password)
        ' Unlike the modal Show, this leaves GServer, Gdatabase, Guserid, Gpassword and
        ' GstrProjectKey as an earlier call left them.
        GdtProcessDate = CDate(Format([dtProcessDate], "yyyy/MM/dd"))
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        GintInterfaceid = intinterfaceID
        GintMode = intmode
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        End If
        ' Modes 0 and 1 each keep their own form in frmob or frmobspecial, so both can be open at
        ' once; any other mode opens nothing.
        Select Case intmode
            Case 0
                ' A form that is still open is restored and brought forward instead of duplicated;
                ' a form the user has closed is disposed, so a new one replaces it.
                If Not IsNothing(frmob) Then
                    If Not frmob.IsDisposed Then
                        frmob.WindowState = FormWindowState.Normal
                        frmob.BringToFront()
                    Else
                        frmob = New frmMaster
                        frmob.MdiParent = mdiParent
                        frmob.Show()
                    End If
                Else
                    frmob = New frmMaster
                    frmob.MdiParent = mdiParent
                    frmob.Show()
                End If
            Case 1
                If Not IsNothing(frmobspecial) Then
                    If Not frmobspecial.IsDisposed Then
                        frmobspecial.WindowState = FormWindowState.Normal
                        frmobspecial.BringToFront()
                    Else
                        frmobspecial = New frmMaster
                        frmobspecial.MdiParent = mdiParent
                        frmobspecial.Show()
                    End If
                Else
                    frmobspecial = New frmMaster
                    frmobspecial.MdiParent = mdiParent
                    frmobspecial.Show()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Modal entry for the rate editing dialog of editMaster. It opens the same connections as Show,
    ''' the accounts one included (the rates form reads its currencies there).
    ''' </summary>
    Public Sub edit()
        ' TEST CODE START
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        ' TEST CODE END

        ' TEST CODE START
        T_RateSheetId = dvintRateSheetId
        T_Companyid = dvintCompanyid

        ' TEST CODE END
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        objclsComnRes2.initializeConnection(Server, database, userid, password)
        objclsComnRes3.initializeConnection(Server, database, userid, password)
        objclsComnRes4.initializeConnection(Server, database, userid, password)
        objclsComnRes5.initializeConnection(Server, database, userid, password)
        objclsComnRes6.initializeConnection(Server, database, userid, password)
        Dim accLogin As New SqlClient.SqlConnectionStringBuilder(Configuration.ConfigurationManager.AppSettings("conacc"))
        objclsComnAcc.initializeConnection(Server, "accounts", accLogin.UserID, accLogin.Password)

        GdtProcessDate = CDate(Format([dtProcessDate], "yyyy/MM/dd"))
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        ' The rates form opens the record given by editMaster in the mode given by strType.
        MasterID = editMaster
        GintInterfaceid = intinterfaceID
        GintMode = intmode
        Strmode = strType
        ' These flags mark the session as an edit rather than a duplicate, so the rates form loads
        ' the existing record.
        strClick = "edit"
        intEditFlag = 1
        intDuplicateFlag = 0
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        End If

        ' Each call replaces the global with a new instance, so the form reached through
        ' objfrmRates is always the one now showing.
        objfrmRates = New frmRates
        objfrmRates.ShowDialog()
    End Sub

End Class
