' Opens the stop-sales screens for a caller that first fills the public fields. Each public method
' loads the connection settings into the three shared database objects and copies company, user,
' process date and message caption into the module globals. It then opens a form only when the
' project key matches a fixed value. show() opens FrmMaster modally and disposes it afterwards,
' show(mdiParent) restores or rebuilds one shared FrmMaster as an MDI child, and edit() opens the
' shared entry form in edit mode for one record.
Imports System.Runtime.InteropServices
<ProgId("clsStopSales_NET.clsStopSales")> _
Public Class clsStopSales

    ''' <summary>
    ''' Set by the caller before show or edit, since every call reads them again into the
    ''' connections and module globals.
    ''' </summary>
    Public strMsgboxCaption As String
    Public gintCompanyID As Short
    Public gintUserID As Short
    Public strProjectKey As String
    Public dtProcessDate As DateTime
    Public server, database, Userid, password As String
    Public intstopsalesid As Integer
    Public intMasterEditid As Integer
    Public intEditMode As Integer

    Public Sub show()
        obj.initializeConnection(server, database, Userid, password)
        objsto.initializeConnection(server, database, Userid, password)
        objUserActivity.initializeConnection(server, database, Userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        GStrMsgBoxCaption = strMsgboxCaption
        ' Any other key exits after the connections and globals are already set, so no form opens.
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        End If
        objfrmmaster = New FrmMaster()
        objfrmmaster.ShowDialog()
        objfrmmaster.Dispose()
    End Sub
    Public Sub edit()
        obj.initializeConnection(server, database, Userid, password)
        objsto.initializeConnection(server, database, Userid, password)
        objUserActivity.initializeConnection(server, database, Userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        GStrMsgBoxCaption = strMsgboxCaption
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        End If
        ' The entry form reads these module globals to load the record in edit mode, so they must
        ' be set before ShowDialog.
        MasterID = intMasterEditid
        GStrMasterNewEditFlag = "E"
        directEdit = intEditMode
        objfrmst.blnFirstKeyPress = False
        objfrmst.StartPosition = FormStartPosition.CenterScreen
        objfrmst.ShowDialog()
    End Sub

    Public Sub show(ByRef mdiParent As Form)
        obj.initializeConnection(server, database, Userid, password)
        objsto.initializeConnection(server, database, Userid, password)
        objUserActivity.initializeConnection(server, database, Userid, password)
        intCompanyID = gintCompanyID
        gdtProcessDate = dtProcessDate
        intUserID = gintUserID
        GStrMsgBoxCaption = strMsgboxCaption
        If strProjectKey <> "CALDANIX/VB/PROJ/002" Then
            Exit Sub
        Else
            ' A master form that is still open is restored and raised instead of opening a second
            ' one, while a disposed or never-created one is built again under the given MDI
            ' parent.
            If Not IsNothing(objfrmmaster) Then
                If Not objfrmmaster.IsDisposed Then
                    objfrmmaster.WindowState = FormWindowState.Normal
                    objfrmmaster.BringToFront()
                Else
                    objfrmmaster = New FrmMaster()
                    objfrmmaster.MdiParent = mdiParent
                    objfrmmaster.Show()
                End If
            Else
                objfrmmaster = New FrmMaster()
                objfrmmaster.MdiParent = mdiParent
                objfrmmaster.Show()
            End If
        End If
    End Sub
End Class
