' Lists the users of the current company in a grid and lets the operator add, edit or delete them,
' or close the form, from buttons, toolbar items, menu items, keys and double-clicks. Every
' alternate entry point forwards to one of four handlers: cmdnew_Click, CmdEdit_Click,
' CmdDelete_Click or CmdClose_Click. The grid is loaded from a SQL string kept in strsql.
' fillGrid, the radio options and the search boxes each rebuild that string, and the new, delete
' and toolbar-search paths re-run whatever it last held, so the current filter survives a refresh.
' Adding and editing go through the shared objfrmUsers dialog, whose Tag carries the mode ("New"
' or "Edit"). Most handlers catch any exception, write it to the event log, show a message and
' close the form.
Imports CommonModule
Imports CaldanixMessageBox

Friend Class FrmMaster
    Inherits System.Windows.Forms.Form
    Public GFTDID As Short
    Public GStrMasterTable As String
    Public GStrMasterRelationTable As String
    Public GStrMasterSql As String
    Public GStrMsgboxCaption As String
    Public blnNewRec As Boolean
    ''' <summary>
    ''' Last query used to fill the grid. It is written by fillGrid and by the search handlers, and
    ''' re-run by cmdnew_Click and CmdDelete_Click to refresh the list without changing the filter.
    ''' </summary>
    Private strsql As String
    Private strTableMain As String
    Private strTableRelation As String
    Private ObjMaster As Object
    Private ObjMast As Object
    Dim objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' 1 shows active users and 0 shows the others. It is set on load and by the two radio options,
    ''' and read by fillGrid and the TS_search queries.
    ''' </summary>
    Public intActiveUsers As Integer
    ''' <summary>
    ''' Escape closes the form. As in most handlers below, an exception is logged with
    ''' objfrmUsers.Tag as context and reported, and then the form is closed.
    ''' </summary>
    Private Sub FrmMaster_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Escape) Then
                Me.Close()
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The order matters here: fillGrid must bind data before Gridsettings, because Gridsettings
    ''' addresses columns by index and fails if the band has no columns yet.
    ''' </summary>
    Private Sub FrmMaster_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            intActiveUsers = 1
            Call fillGrid(intActiveUsers)
            Call Gridsettings()
            ToolStriptxtSearch.TextBox.Focus()
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Any intActive other than 0 takes the active branch. Because SQL gives AND priority over OR,
    ''' the active query reads as (active=1 and companyid=X) or username='admin'. With company 5,
    ''' that returns active company-5 users plus every row named admin, whatever its company or
    ''' active flag. The inactive query adds no admin row.
    ''' </summary>
    Public Sub fillGrid(ByVal intActive As Integer)
        If intActive = 0 Then
            strsql = "SELECT userID,username,companyid,UserPwd from users " & _
                        "where  active=" & intActive & " and companyid=" & intCompanyid & "  order by username"
        Else
            strsql = "SELECT userID,username,companyid,UserPwd from users " & _
                      "where  active=" & intActive & " and companyid=" & intCompanyid & " or username='admin' order by username"
        End If
        ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)
        ' Selecting row 0 gives the Edit and Delete handlers a row in Selected.Rows(0). With an
        ' empty result, nothing is selected.
        If ugMaster.Rows.Count <> 0 Then ugMaster.Rows(0).Selected = True
    End Sub

    ''' <summary>
    ''' The column indices follow the SELECT order used by every query in this form: userID 0,
    ''' username 1, companyid 2, UserPwd 3. Only the username column stays visible. Reordering the
    ''' SELECT lists would hide or rename the wrong columns.
    ''' </summary>
    Public Sub Gridsettings()
        Try
            ugMaster.DisplayLayout.Bands(0).Columns(1).Header.Caption = "User Name"
            ugMaster.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMaster.DisplayLayout.Bands(0).Columns(2).Hidden = True
            ugMaster.DisplayLayout.Bands(0).Columns(3).Hidden = True
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub FrmMaster_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' objfrmUsers is a shared instance reused across calls, so every field and checkbox is cleared
    ''' before it is shown in new mode. After the dialog closes, the grid is reloaded from strsql,
    ''' keeping whatever filter was active, and the column settings are applied again.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, ClsCommonDB.Activity.NewRecord, Me, "None", "None")
            objfrmUsers.Tag = "New"
            objfrmUsers.txtUserName.Text = ""
            objfrmUsers.txtConfirmPwd.Text = ""
            objfrmUsers.txtPassword.Text = ""
            objfrmUsers.chkFullReservationReports.Checked = False
            objfrmUsers.chkAccReports.Checked = False
            objfrmUsers.Chkrateverify.Checked = False
            objfrmUsers.Chkrateament.Checked = False
            objfrmUsers.chkToinvNo.Checked = False
            objfrmUsers.ChkStopSalesAmend.Checked = False
            objfrmUsers.ShowDialog()
            ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)
            If ugMaster.Rows.Count <> 0 Then ugMaster.Rows(0).Selected = True

            Call Gridsettings()
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' intUserid and intCompanyid are not fields of this form. Assigning them from the selected row
    ''' changes the values that later LogActivity calls and other code read. A row whose name is
    ''' "admin" in any letter case opens the separate admin password dialog instead, and
    ''' intCompanyid is left unchanged. Unlike cmdnew_Click, this handler does not reload the grid
    ''' after the dialog closes.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click
        Dim strSelectedUser As String
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, ClsCommonDB.Activity.EditRecord, Me, "None", "None")
            If ugMaster.Rows.Count > 0 Then
                objfrmUsers.Tag = "Edit"
                ' Cell 0 is userID and cell 2 is companyid, following the SELECT column order.
                intUserid = ugMaster.Selected.Rows(0).Cells(0).Value
                strSelectedUser = ugMaster.Selected.Rows(0).Cells(1).Value
                If UCase(strSelectedUser) = "ADMIN" Then
                    objfrmChangeAdminPasswd.ShowDialog()
                Else
                    intCompanyid = ugMaster.Selected.Rows(0).Cells(2).Value
                    objfrmUsers.ShowDialog()
                End If
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The check is case-insensitive, so "Admin" and "admin" are both refused and nothing is
    ''' deleted.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, ClsCommonDB.Activity.DeleteRecord, Me, "None", "None")
            If ugMaster.Rows.Count > 0 Then
                If UCase(ugMaster.Selected.Rows(0).Cells(1).Text) = "ADMIN" Then
                    CaldanixMsgBox.Show("Admin Cannot be deleted", strMsgCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Exclamation)
                    Exit Sub
                End If
                Dim strmsg As String
                Dim msgvalue As DialogResult
                strmsg = "Are you sure you want to delete the User : " & ugMaster.Selected.Rows(0).Cells(1).Text & " ?"
                msgvalue = CaldanixMsgBox.Show(strmsg, strMsgCaption, CaldanixMsgBox.CYButtons.YesNo, CaldanixMsgBox.CYIcon.Question)
                ' Any answer other than Yes leaves all five tables and the grid untouched.
                If msgvalue = DialogResult.Yes Then
                    ' Rights rows go before the users row, and every delete is keyed on both
                    ' userid and intCompanyid. userrights and users go through objclsAcc, while
                    ' userrightsdetails, userheader and specialrights go through objclsRes.
                    objclsAcc.fnDeleteSelectedRecord("userrights", "userid=" & ugMaster.Selected.Rows(0).Cells(0).Value & " and companyid=" & intCompanyid & "")
                    objclsAcc.fnDeleteSelectedRecord("users", "userid=" & ugMaster.Selected.Rows(0).Cells(0).Value & " and companyid=" & intCompanyid & "")
                    objclsRes.fnDeleteSelectedRecord("userrightsdetails", "userid=" & ugMaster.Selected.Rows(0).Cells(0).Value & " and companyid=" & intCompanyid & "")
                    objclsRes.fnDeleteSelectedRecord("userheader", "userid=" & ugMaster.Selected.Rows(0).Cells(0).Value & " and companyid=" & intCompanyid & "")
                    ' Unlike the string-built deletes above, this one passes userid and companyid
                    ' as parameters. It runs on objclsRes.ConString, the connection object for the
                    ' objclsRes side.
                    Using cmdSpecialRights As New SqlClient.SqlCommand("delete from specialrights where userid=@UserID and companyid=@CompanyID", objclsRes.ConString)
                        cmdSpecialRights.Parameters.AddWithValue("@UserID", ugMaster.Selected.Rows(0).Cells(0).Value)
                        cmdSpecialRights.Parameters.AddWithValue("@CompanyID", intCompanyid)
                        cmdSpecialRights.ExecuteNonQuery()
                    End Using

                    ' Reloading from strsql keeps the current search or active filter, and the
                    ' deleted user drops out of the list.
                    ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)

                    If ugMaster.Rows.Count > 0 Then ugMaster.Rows(0).Selected = True
                End If
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, ClsCommonDB.Activity.CloseWindow, Me, "None", "None")
            Me.Close()
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar and menu handlers only forward to the four main handlers. An exception caught
    ''' inside the target is already handled there, so these outer catches only see errors that
    ''' escape it.
    ''' </summary>
    Private Sub ToolStripBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnNew.Click
        Try
            cmdnew_Click(cmdnew(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripBtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnEdit.Click
        Try
            CmdEdit_Click(CmdEdit(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other delete entry points, this one selects the first row again after the call,
    ''' so the selection moves to row 0 even when the delete is declined.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            CmdDelete_Click(CmdDelete(), New System.EventArgs())
            If ugMaster.Rows.Count > 0 Then ugMaster.Rows(0).Selected = True
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        Try
            CmdClose_Click(CmdClose(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Try
            cmdnew_Click(cmdnew(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            CmdDelete_Click(CmdDelete(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        Try
            CmdEdit_Click(CmdEdit(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Try
            CmdClose_Click(CmdClose(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter in this search box opens the selected row for editing, but only when the grid has
    ''' rows.
    ''' </summary>
    Private Sub ToolStriptxtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStriptxtSearch.KeyPress
        Try
            If e.KeyChar = Chr(Keys.Enter) Then
                If ugMaster.Rows.Count > 0 Then
                    CmdEdit_Click(CmdEdit(), New System.EventArgs())
                End If
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The placeholder prompt is skipped so it is never used as a filter. Doubling single quotes
    ''' keeps input such as ab'c inside the literal (ab''c). For "ab" and company 5, the query
    ''' returns company-5 users of any active state whose names start with ab, plus userid 1 from
    ''' any company if its name starts with ab. An empty box gives like '%', which matches every
    ''' name.
    ''' </summary>
    Private Sub ToolStriptxtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStriptxtSearch.TextChanged
        Try
            If Not (ToolStriptxtSearch.Text = "Enter User Name...") Then
                strsql = "SELECT userID,username,companyid,UserPwd from users " & _
                                     "where companyid=" & intCompanyid & "  and username like '" & ToolStriptxtSearch.Text.Replace("'", "''") & "%' " & _
                                     "or (username like '" & ToolStriptxtSearch.Text.Replace("'", "''") & "%'" & _
                                     " and userid = 1) order by username "
                ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)
                If ugMaster.Rows.Count > 0 Then ugMaster.Rows(0).Selected = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMaster_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMaster.DoubleClickRow
        Try
            CmdEdit_Click(CmdEdit(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Up or Down makes CmdEdit the accept button, so Enter from the form edits the highlighted
    ''' row. Left or Right moves focus to the new button.
    ''' </summary>
    Private Sub ugMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMaster.KeyDown
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Me.AcceptButton = CmdEdit
        End If
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            cmdnew.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on the grid edits the selected row, and only when there is at least one row.
    ''' </summary>
    Private Sub ugMaster_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMaster.KeyPress
        Try
            If ugMaster.Rows.Count > 0 Then
                If e.KeyChar = Chr(Keys.Enter) Then
                    CmdEdit_Click(CmdEdit(), New System.EventArgs())
                End If
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMaster_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMaster.InitializeLayout

    End Sub

    ''' <summary>
    ''' This query keeps the active filter from intActiveUsers. For text "ab", active 1 and company
    ''' 5, it returns active company-5 users starting with ab, plus userid 1 in company 5 starting
    ''' with ab whatever its active flag. The result overwrites strsql, so later refreshes keep this
    ''' filter.
    ''' </summary>
    Private Sub TS_search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_search.TextChanged
        Try
            If Not (TS_search.Text = "Enter User Name...") Then
                strsql = "SELECT userID,username,companyid,UserPwd from users " & _
                         "where active=" & intActiveUsers & " and  companyid=" & intCompanyid & "  and username like '" & TS_search.Text.Replace("'", "''") & "%' " & _
                         "or (username like '" & TS_search.Text.Replace("'", "''") & "%'" & _
                         " and userid = 1 and companyid=" & intCompanyid & ") order by username "
                ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)
                If ugMaster.Rows.Count > 0 Then ugMaster.Rows(0).Selected = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TS_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_new.Click
        Try
            cmdnew_Click(cmdnew(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TS_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_Edit.Click
        Try
            CmdEdit_Click(CmdEdit(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub TS_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_Delete.Click
        Try
            CmdDelete_Click(CmdDelete(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this item closes the form through CmdClose_Click.
    ''' </summary>
    Private Sub TS_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_del.Click
        Try
            CmdClose_Click(CmdClose(), New System.EventArgs())
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the search box runs the same query as TS_search_TextChanged, which rebuilds the
    ''' grid from the current text.
    ''' </summary>
    Private Sub TS_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TS_search.Click
        Try
            If Not (TS_search.Text = "Enter User Name...") Then
                strsql = "SELECT userID,username,companyid,UserPwd from users " & _
                         "where active=" & intActiveUsers & " and companyid=" & intCompanyid & "  and username like '" & TS_search.Text.Replace("'", "''") & "%' " & _
                         "or (username like '" & TS_search.Text.Replace("'", "''") & "%'" & _
                         " and userid = 1 and companyid=" & intCompanyid & ") order by username "
                ugMaster.DataSource = objclsAcc.fnReturnDataTable(strsql)
                If ugMaster.Rows.Count > 0 Then ugMaster.Rows(0).Selected = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(mdlAdmin.intCompanyid, mdlAdmin.intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each option maps its own checked state to intActiveUsers, 1 when this one is checked, and
    ''' then rebuilds the grid through fillGrid, which also resets strsql and drops any search
    ''' filter.
    ''' </summary>
    Private Sub optActiveUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optActiveUsers.Click
        If optActiveUsers.Checked = True Then
            intActiveUsers = 1
        Else
            intActiveUsers = 0
        End If
        Call fillGrid(intActiveUsers)
    End Sub

    Private Sub optOtherUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOtherUsers.CheckedChanged

    End Sub

    ''' <summary>
    ''' This option is the reverse of optActiveUsers_Click: checked gives 0 (the other users),
    ''' unchecked gives 1. It then refills the grid the same way.
    ''' </summary>
    Private Sub optOtherUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOtherUsers.Click
        If optOtherUsers.Checked = True Then
            intActiveUsers = 0
        Else
            intActiveUsers = 1
        End If
        Call fillGrid(intActiveUsers)
    End Sub

End Class
