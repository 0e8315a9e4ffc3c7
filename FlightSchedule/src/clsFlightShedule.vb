' Copies caller-set public fields into the shared globals in mdlFlightSchudule, opens the three
' shared ClsCommonDB connections with the same credentials, and only then opens a form if
' strProjectKey equals the one accepted key. Show opens FrmMaster modally; Show(mdiparent) reuses
' the one shared FrmMaster child or creates it; edit and showNew open frmFlightShedule modally,
' tagged "edit" or "new". Server, database, userid, password and the session fields must be set
' before any call, since each method reads them at once. With any other key no form opens, but the
' connections and globals are still set.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

<System.Runtime.InteropServices.ProgId("clsFlightShedule_NET.clsFlightShedule")> Public Class clsFlightShedule
    Public strProjectKey As String
    Public strMsgBoxCaption As String
    Public intUserID As Short
    Public intCompanyID As Short
    Public intFinancialID As Short
    Public dtProcessDate As Date
    Public masterIdEdit As Integer
    Public intInterfaceId As Integer
    Dim MasterID As Integer
    Public Server, database, userid, password As String
    ''' <summary>
    ''' Created once per clsFlightShedule and not disposed here, so repeated edit calls reuse the
    ''' same form object and overwrite its id and Tag each time.
    ''' </summary>
    Dim flightobj As New frmFlightShedule
    Sub Show()
        '----- To declare the Data Base-----
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        objUserActivity.initializeConnection(Server, database, userid, password)
        GintCompanyID = intCompanyID
        '-----To Declare Gloabal Variables
        GdtProcessDate = dtProcessDate
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        GintInterfaceid = intInterfaceId

        '--To Check The Project Key
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                ' Resets the shared grid index before the master form opens.
                intGridIndex = 0
                frmob = New FrmMaster
                frmob.ShowDialog()
                ' ShowDialog blocks until the form closes. Dispose then leaves frmob pointing at a
                ' disposed form, so a later Show(mdiparent) sees IsDisposed and builds a fresh
                ' one.
                frmob.Dispose()
        End Select
    End Sub
    Sub Show(ByRef mdiparent As Form)
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)

        objUserActivity.initializeConnection(Server, database, userid, password)
        GintCompanyID = intCompanyID
        '-----To Declare Gloabal Variables
        GdtProcessDate = dtProcessDate
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        GintInterfaceid = intInterfaceId
        intGridIndex = 0
        '--To Check The Project Key
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                ' frmob is shared module state. It is Nothing on the first call and disposed once
                ' closed. Otherwise it is a live child, which is restored and raised instead of
                ' being opened twice.
                If Not IsNothing(frmob) Then
                    If Not frmob.IsDisposed Then
                        frmob.WindowState = FormWindowState.Normal
                        frmob.BringToFront()
                    Else
                        frmob = New FrmMaster
                        ' The parent is set before Show so the new form opens inside the caller's
                        ' MDI window.
                        frmob.MdiParent = mdiparent
                        frmob.Show()
                    End If
                Else
                    frmob = New FrmMaster
                    frmob.MdiParent = mdiparent
                    frmob.Show()
                End If
        End Select
    End Sub
    Sub edit()
        '----- To declare the Data Base-----
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)

        objUserActivity.initializeConnection(Server, database, userid, password)
        GintCompanyID = intCompanyID

        '-----To Declare Gloabal Variables
        GdtProcessDate = dtProcessDate
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        ' The caller's masterIdEdit passes through MasterID and becomes flightobj.id just before
        ' the dialog opens.
        MasterID = masterIdEdit
        GintInterfaceid = intInterfaceId
        ' Tag is set before the key check, so it changes even when the key does not match and no
        ' dialog opens.
        flightobj.Tag = "edit"

        '--To Check The Project Key
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                flightobj.id = MasterID
                flightobj.ShowDialog()
        End Select
    End Sub
    Sub showNew()
        '----- To declare the Data Base-----
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)

        objUserActivity.initializeConnection(Server, database, userid, password)
        GintCompanyID = intCompanyID

        '-----To Declare Gloabal Variables
        GdtProcessDate = dtProcessDate
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintFinancialId = intFinancialID
        GintInterfaceid = intInterfaceId

        '--To Check The Project Key
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002"
                ' A new form is built on every call and held in the shared objFlight. It is
                ' disposed once the modal dialog returns.
                objFlight = New frmFlightShedule
                objFlight.Tag = "new"
                objFlight.ShowDialog()
                objFlight.Dispose()
        End Select
    End Sub
End Class
