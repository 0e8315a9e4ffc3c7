''' <summary>
''' Hands a caller's connection, company, user, caption and product date to the component and opens
''' its screens. Each entry point first runs SetGlobals, which copies these public fields into
''' Module1's globals that the forms read, so the fields must be set before any call. show opens a
''' new FrmMaster modally; the overload with a parent reuses a live MDI child instead. Edit opens
''' the shared contract list in edit mode for intTocontractID.
''' </summary>
<System.Runtime.InteropServices.ProgId("Clstoc_NET.Clstoc")> Public Class Clstoc
    Public gstrMsgBoxCaption As String
    Public intCompanyID As Short
    Public intUserID As Short
    Public strProjectKey As String
    Public dtmProductDate As Date
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String
    Public intTocontractID As Integer '--- for Contract Edit

    Private Sub SetGlobals()
        objclsComnRes.initializeConnection(Server, database, userid, password)
        T_login = userid
        T_Password = password
        T_Server = Server
        T_Database = database
        GMsgBoxCaption = gstrMsgBoxCaption
        GintCompanyID = intCompanyID
        GintUserID = intUserID
        dtmProductDateTC = dtmProductDate
    End Sub

    Public Sub show()
        SetGlobals()
        startup = New FrmMaster()
        startup.ShowDialog()
    End Sub

    Public Sub show(ByRef mdiparent As System.Windows.Forms.Form)
        SetGlobals()
        ' A form never created or already disposed is replaced by a new MDI child; a live one is
        ' restored and raised.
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

    '--- Opens one contract for editing, as the list's Edit does for the selected row.
    Public Sub Edit()
        SetGlobals()
        GintInterfaceID = 1502
        objfrmTOContract.strAction = "E"
        objfrmTOContract.Tag = "edit"
        intToconid = intTocontractID
        objfrmTOResLst.Tag = "edit"
        flagClose = False
        objfrmTOResLst.ShowDialog()
        ' The list form is one module-level instance reused on every call, so its fields are
        ' cleared after the dialog closes.
        objfrmTOResLst.txtContractNo.Text = ""
        objfrmTOResLst.txtSignedBy.Text = ""
    End Sub
End Class
