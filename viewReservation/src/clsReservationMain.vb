' Copies the caller's settings into the shared globals imported from mReservation, opens the
' objclsComnRes and objclsComnRes1 connections, and then opens a reservation form. Show() opens a
' new search form modally and disposes it after it closes. Show(mdiParent) reuses a search form
' that is still open, or else opens a new one as a child of the given MDI form. edit() also sets
' the reservation ID from editMaster and shows objFormView modally. Callers must set the public
' fields before calling any of these, because each call copies them at that moment.
Imports viewReservation.mReservation

Public Class clsReservationMain
    Public strMsgCaption As String
    Public intCompanyID As Int16
    Public intUserID As Int16
    Public strProjectKey As String
    Public dtmProductDate As DateTime
    Public editMaster As Long
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String
    Public Reportpath As String
    Public Dsnlogin As String
    Public DsnPassword As String
    Public DsnServer As String
    Public DsnDatabase As String
    Public intInterfaceId As Integer
    Public Sub Show()
        ' Report settings go into the T_ globals, which frmReport uses for its database logon.
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintInterfaceID = intInterfaceId

        strProjectCode = strProjectKey
        ' The date is stored as text in year, month, day order, not as a DateTime.
        dtmProductDateR = Format(dtmProductDate, "yyyy/MM/dd")
        objfrmReservationSearch = New frmReservationSearch()
        ' ShowDialog blocks until the user closes the form, so the Dispose below runs only after
        ' that.
        objfrmReservationSearch.ShowDialog()
        objfrmReservationSearch.Dispose()
    End Sub
    Public Sub Show(ByRef mdiParent As Form)
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintInterfaceID = intInterfaceId

        strProjectCode = strProjectKey
        dtmProductDateR = Format(dtmProductDate, "yyyy/MM/dd")
        ' The form field persists between calls, so a second call restores the existing window
        ' instead of opening a duplicate.
        If Not IsNothing(objfrmReservationSearch) Then
            If Not objfrmReservationSearch.IsDisposed Then
                ' Restoring first makes a minimized form visible before it is raised.
                objfrmReservationSearch.WindowState = FormWindowState.Normal
                objfrmReservationSearch.BringToFront()
            Else
                objfrmReservationSearch = New frmReservationSearch()
                objfrmReservationSearch.MdiParent = mdiParent
                objfrmReservationSearch.Show()
            End If
        Else
            objfrmReservationSearch = New frmReservationSearch()
            objfrmReservationSearch.MdiParent = mdiParent
            objfrmReservationSearch.Show()
        End If
    End Sub
    Public Sub edit()
        T_Reportpath = Reportpath
        T_login = Dsnlogin
        T_Password = DsnPassword
        T_Server = DsnServer
        T_Database = DsnDatabase
        objclsComnRes.initializeConnection(Server, database, userid, password)
        objclsComnRes1.initializeConnection(Server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        GintInterfaceID = intInterfaceId
        strProjectCode = strProjectKey
        dtmProductDateR = Format(dtmProductDate, "yyyy/MM/dd")
        ' This selects the reservation that objFormView edits and that frmReport filters its
        ' records on.
        GintReservationID = editMaster
        ' The same objFormView instance is shown on each call and is not disposed here.
        objFormView.ShowDialog()
    End Sub
End Class
