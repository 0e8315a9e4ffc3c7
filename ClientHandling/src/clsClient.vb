''' <summary>
''' Exposes a launcher to COM under the given ProgId: the caller fills the public fields (connection
''' details, company, user, process date, caption, project key and, for editing, a client id), then
''' calls show or Edit. Each entry point initializes the shared database helpers and copies the
''' fields into Module1's globals, which the forms read. A form opens only when strProjectKey is
''' "CALDANIX/VB/PROJ/002". The parameterless show opens the master form modally, show(mdiparent)
''' opens it as an MDI child, and Edit opens the client-handling form in edit mode.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsClient_NET.clsClient")> _
Public Class clsClient
    Public strMsgboxCaption As String
    Public gintCompanyID As Int16
    Public gintUserID As Int16
    Public strProjectKey As String
    Public dtProcessDate As DateTime
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String

    Public intClientID As Integer

    Public Sub show()

        ' Only objClient is initialized here, while Edit and show(mdiparent) also initialize
        ' objUserActivity with the same credentials.
        objClient.initializeConnection(Server, database, userid, password)

        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        strDBUserID = userid
        strDBPassword = password
        strCompany = strMsgboxCaption
        GStrMsgBoxCaption = strMsgboxCaption

        ' Any other project key opens nothing, but the globals above have already been
        ' overwritten.
        Select Case strProjectKey

            Case "CALDANIX/VB/PROJ/002"
                ' Reuses the shared master form unless it was never created or has been closed and
                ' disposed. ShowDialog then blocks until the user closes it.
                If IsNothing(startup) OrElse startup.IsDisposed Then
                    startup = New FrmMaster()
                End If
                startup.ShowDialog()


        End Select

    End Sub

    Public Sub Edit()
        objClient.initializeConnection(Server, database, userid, password)
        objUserActivity.initializeConnection(Server, database, userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        strDBUserID = userid
        strDBPassword = password
        strCompany = strMsgboxCaption
        GStrMsgBoxCaption = strMsgboxCaption
        ' Passes the client id through the module-level id before the form opens.
        id = intClientID
        Select Case strProjectKey

            Case "CALDANIX/VB/PROJ/002"
                ' The Tag is set before ShowDialog so that it is in place when the form opens. The
                ' same module-level form instance is used on every call.
                objfrmclinthan.Tag = "edit"
                objfrmclinthan.ShowDialog()

        End Select
    End Sub
    Public Sub show(ByRef mdiparent As Form)

        objClient.initializeConnection(Server, database, userid, password)
        objUserActivity.initializeConnection(Server, database, userid, password)

        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        strDBUserID = userid
        strDBPassword = password
        strCompany = strMsgboxCaption
        GStrMsgBoxCaption = strMsgboxCaption

        Select Case strProjectKey

            Case "CALDANIX/VB/PROJ/002"

                ' A live master form is restored and brought forward instead of opening a second
                ' one. Otherwise a new one becomes a child of the given MDI parent and is shown
                ' non-modally, so this call returns at once.
                If Not IsNothing(startup) Then
                    If Not startup.IsDisposed Then
                        startup.WindowState = FormWindowState.Normal
                        startup.BringToFront()
                    Else
                        startup = New FrmMaster()
                        startup.MdiParent = mdiparent

                        startup.Show()
                    End If
                Else
                    startup = New FrmMaster()
                    startup.MdiParent = mdiparent

                    startup.Show()
                End If


        End Select

    End Sub


End Class
