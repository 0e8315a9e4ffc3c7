''' <summary>
''' COM-visible entry point for the resort-contract screens: the host sets the public fields first,
''' then calls a show overload or Edit. Each of these copies the values into basresortcontract's
''' globals and opens the shared database connection before displaying a form. The forms read the
''' settings from those globals, so fields set after the call do not reach an open form.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsResortContract_NET.clsResortContract")> Public Class clsResortContract
    Public MsgBoxCaption As String
    Public intCompanyID As Short
    Public intUserID As Short
    Public strProjectKey As String
    Public dtmProductDate As Date
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String
    Public ResortConID As Integer '--- for Contract Edit
    Public intDirEdit As Integer    '--- ' for direct edit
    Public strCan As String ' for ContractNo Available 
    '--- Below for Crystal Report---
    Public Dsnlogin As String
    Public DsnPassword As String
    Public DsnServer As String
    Public DsnDatabase As String

    ''' <summary>
    ''' Opens a fresh FrmMaster modally and disposes it once closed, so each call starts a new main
    ''' form.
    ''' </summary>
    Public Sub show()
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        With objclsComnRes
            .initializeConnection(Server, database, userid, password)
        End With
        GStrMsgBoxCaption = MsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        dtmProductDateRC = dtmProductDate
        startup = New FrmMaster()
        startup.ShowDialog()
        startup.Dispose()
    End Sub
    '--- For Edit Resort Contract from FlightSchedule DETAIL 
    Public Sub Edit()
        ' Opens the shared objfrmResContract modally for the contract in ResortConID, which is
        ' passed through resconid with the form's Tag set to "edit"; the Dsn report fields are not
        ' copied here.
        With objclsComnRes
            .initializeConnection(Server, database, userid, password)
        End With
        GStrMsgBoxCaption = MsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        dtmProductDateRC = dtmProductDate
        resconid = ResortConID
        objfrmResContract.Tag = "edit"
        intDirectEdit = intDirEdit
        StrCancelContract = strCan
        objfrmResContract.ShowDialog()
    End Sub
    Public Sub show(ByRef mdiparent As System.Windows.Forms.Form)
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        ' Only this overload opens the activity-log connection.
        objclsActivityLog.initializeConnection(Server, database, userid, password)
        With objclsComnRes
            .initializeConnection(Server, database, userid, password)
        End With
        GStrMsgBoxCaption = MsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        dtmProductDateRC = dtmProductDate
        ' Keeps one main form: a live one is restored and brought forward, keeping its first MDI
        ' parent, while a missing or disposed one is replaced by a new modeless MDI child.
        If Not IsNothing(startup) Then
            If startup.IsDisposed() = False Then
                startup.WindowState = FormWindowState.Normal
                startup.BringToFront()
            Else
                startup = New FrmMaster
                startup.MdiParent = mdiparent
                startup.Show()
            End If
        Else
            startup = New FrmMaster
            startup.MdiParent = mdiparent
            startup.Show()
        End If

    End Sub

End Class
