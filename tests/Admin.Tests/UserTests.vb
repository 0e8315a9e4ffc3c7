Imports Xunit
Imports Admin

''' <summary>
''' The users list (FrmMaster) and the user entry (frmUser) as the admin works them, after Admin.exe
''' started with frmSwitch's argument: company 1, user 1, project key CALDANIX/VB/PROJ/002.
''' </summary>
<Collection("Admin")>
Public Class UserTests

    Private Const ProjectKey As String = "CALDANIX/VB/PROJ/002"

    ''' <summary>
    ''' Sets the shared session fields in mdlAdmin on the UI thread through OnUi and only then calls
    ''' DatabaseConnection, so each test starts as company 1, user 1 with this project key, whatever
    ''' an earlier test left in those module fields.
    ''' </summary>
    Private Shared Sub StartAdmin()
        OnUi(Sub()
                 mdlAdmin.intCompanyid = 1
                 mdlAdmin.intUserid = 1
                 mdlAdmin.strprojkey = ProjectKey
                 mdlAdmin.DatabaseConnection()
             End Sub)
    End Sub

    ''' <summary>The password as Admin stores it and Main's log-in checks it: DotnetEncoding, key and upper-cased user name.</summary>
    Private Shared Function Stored(ByVal password As String, ByVal user As String) As String
        ' Builds the value the tests expect in userpwd by encrypting the password with the key
        ' joined to the upper-cased user name. Stored(p, "admin") and Stored(p, "ADMIN") therefore
        ' agree, while two users with the same password get different stored values.
        Return New DotnetEncoding.clscryptor().EnCrypt(password, "<ENCRYPTION-KEY>" & UCase(user))
    End Function

    ''' <summary>Selects the row of the named user in the users list, as a click on it does.</summary>
    Private Shared Sub SelectUser(ByVal master As FrmMaster, ByVal name As String)
        ' Clears the grid's selection first so that only the matched row ends up selected. The row
        ' also becomes the active row, as a click would make it.
        master.ugMaster.Selected.Rows.Clear()
        For i As Integer = 0 To master.ugMaster.Rows.Count - 1
            ' Matches on cell 1 with an exact string comparison and stops at the first hit.
            If CStr(master.ugMaster.Rows(i).Cells(1).Value) = name Then
                master.ugMaster.Rows(i).Selected = True
                master.ugMaster.ActiveRow = master.ugMaster.Rows(i)
                Return
            End If
        Next
        ' Fails the test outright when no row matches, so the next button press never acts on
        ' whatever row happened to be active.
        Throw New InvalidOperationException(name & " is not in the users list")
    End Sub

    ''' <summary>New in the users list: name, password, all New rights on the reservation tab, OK.</summary>
    Private Shared Function AddUser(ByVal name As String, ByVal password As String) As Ui.Outcome
        ' Clicks New on the users list and answers every message box with OK. The window callback
        ' skips every window except frmUser, so other windows pass through untouched.
        Return Run(Function() mdlAdmin.objMaster, Sub(f) CType(f, FrmMaster).cmdnew.PerformClick(), Function(text) "OK",
                   Sub(w)
                       Dim user = TryCast(w, frmUser)
                       If user Is Nothing Then Return
                       user.txtUserName.Text = name
                       user.txtPassword.Text = password
                       user.txtConfirmPwd.Text = password
                       ' Tab 0 is the reservation tab. Its New box is ticked, and chkNew_Click is
                       ' then raised by name. NewUser_WithRights_IsSavedAndReadBack counts on that
                       ' handler to give the New right to every screen on the tab.
                       user.tabInterfaceRights.Tabs(0).Selected = True
                       user.chkNew.Checked = True
                       Raise(user, "chkNew_Click", EventArgs.Empty)
                       user.cmdOK.PerformClick()
                   End Sub)
    End Function

    ''' <summary>Takes a test's user out again.</summary>
    Private Shared Sub RemoveUser(ByVal name As String)
        ' Does nothing when the user was never saved. Otherwise it deletes the user's rows through
        ' both connections: users and userrights through conacc, and userheader, userrightsdetails
        ' and specialrights through conres, always within company 1.
        Dim id = UserId(name)
        If id Is Nothing Then Return
        For Each t In {"users", "userrights"}
            Exec("conacc", "delete from " & t & " where userid = @p0 and companyid = 1", id)
        Next
        For Each t In {"userheader", "userrightsdetails", "specialrights"}
            Exec("conres", "delete from " & t & " where userid = @p0 and companyid = 1", id)
        Next
    End Sub

    ''' <summary>
    ''' Returns the userid as an Object. It is Nothing when no users row in company 1 has this name,
    ''' and the callers test for that.
    ''' </summary>
    Private Shared Function UserId(ByVal name As String) As Object
        Return Scalar("conacc", "select userid from users where username = @p0 and companyid = 1", name)
    End Function

    <Fact>
    Public Sub NewUser_WithRights_IsSavedAndReadBack()
        StartAdmin()
        ' The name ends in the time of day down to milliseconds, so each run makes a new user. At
        ' 14:05:09.123 it is tester140509123.
        Dim name As String = "tester" & DateTime.Now.ToString("HHmmssfff")
        Dim outcome = AddUser(name, "pw1")
        ' Windows records each window the run opened. A "frmUser:New:" entry shows the entry form
        ' opened in New mode.
        Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmUser:New:"))
        Dim id = UserId(name)
        Assert.NotNull(id)
        ' The stored password must match Stored for the same password and user name, the same
        ' value the log-in check compares against.
        Assert.Equal(Stored("pw1", name), CStr(Scalar("conacc", "select userpwd from users where userid = @p0 and companyid = 1", id)))
        Assert.Equal(name, CStr(Scalar("conres", "select username from userheader where userid = @p0 and companyid = 1", id)))
        Dim screens = CInt(Scalar("conres", "select count(*) from interfaces where modulecode = 'res' and InterfaceID not in (1828, 1829, 1832, 1835, 1836, 1837)"))
        ' 1831 (Audit Reports) is listed with the screens but saved under 'resR', where Resreports reads it
        Dim granted = CInt(Scalar("conres", "select count(*) from userrightsdetails where userid = @p0 and companyid = 1 and (modulecode = 'res' or (modulecode = 'resR' and interfaceid = 1831)) and functionrights like '%N%'", id))
        ' Requiring at least one screen stops the next equality from passing when both counts are
        ' zero.
        Assert.True(screens > 0)
        Assert.Equal(screens, granted)

        ' read back: Edit on the new user's row shows the New right ticked on every screen
        Dim shownName As String = Nothing
        ' Both counts start at -1, so a window callback that never ran fails the row asserts
        ' instead of looking like an empty grid.
        Dim ticked As Integer = -1, rows As Integer = -1
        Run(Function() mdlAdmin.objMaster,
            Sub(f)
                SelectUser(CType(f, FrmMaster), name)
                CType(f, FrmMaster).CmdEdit.PerformClick()
            End Sub,
            Function(text) "OK",
            Sub(w)
                Dim user = TryCast(w, frmUser)
                If user Is Nothing Then Return
                shownName = user.txtUserName.Text
                rows = user.UgResRights.Rows.Count
                ticked = 0
                For i As Integer = 0 To rows - 1
                    ' Cells(2) is the New column of the rights grid. Each ticked row adds one, so
                    ' ticked must equal screens when the New right was read back on every screen.
                    If CBool(user.UgResRights.Rows(i).Cells(2).Value) Then ticked += 1
                Next
            End Sub)
        Assert.Equal(name, shownName)
        Assert.Equal(screens, rows)
        Assert.Equal(screens, ticked)
        RemoveUser(name)
    End Sub

    <Fact>
    Public Sub EditUser_SavesTheChange()
        StartAdmin()
        Dim name As String = "editor" & DateTime.Now.ToString("HHmmssfff")
        AddUser(name, "pw1")
        Run(Function() mdlAdmin.objMaster,
            Sub(f)
                SelectUser(CType(f, FrmMaster), name)
                CType(f, FrmMaster).CmdEdit.PerformClick()
            End Sub,
            Function(text) "OK",
            Sub(w)
                Dim user = TryCast(w, frmUser)
                If user Is Nothing Then Return
                ' The password and its confirmation are typed again before OK, alongside the new
                ' designation.
                user.txtPassword.Text = "pw1"
                user.txtConfirmPwd.Text = "pw1"
                user.txtDesignation.Text = "Reservations clerk"
                user.cmdOK.PerformClick()
            End Sub)
        Dim id = UserId(name)
        ' The designation must reach both copies of the user: the users row through conacc and the
        ' userheader row through conres.
        Assert.Equal("Reservations clerk", CStr(Scalar("conacc", "select designation from users where userid = @p0 and companyid = 1", id)))
        Assert.Equal("Reservations clerk", CStr(Scalar("conres", "select designation from userheader where userid = @p0 and companyid = 1", id)))
        RemoveUser(name)
    End Sub

    <Fact>
    Public Sub Delete_RefusesTheAdmin_AndDeletesAUser()
        StartAdmin()
        Dim name As String = "leaver" & DateTime.Now.ToString("HHmmssfff")
        AddUser(name, "pw1")
        Dim id = UserId(name)
        ' Checks that AddUser left specialrights rows, so the zero count after the delete shows
        ' they were removed and not simply never written.
        Assert.True(CInt(Scalar("conres", "select count(*) from specialrights where userid = @p0 and companyid = 1", id)) > 0)
        Dim refused = Run(Function() mdlAdmin.objMaster,
                          Sub(f)
                              ' The built-in admin row is chosen first. The delete must be refused
                              ' with the message asserted below, and user 1 must still exist
                              ' afterwards.
                              SelectUser(CType(f, FrmMaster), "admin")
                              CType(f, FrmMaster).CmdDelete.PerformClick()
                          End Sub,
                          Function(text) "OK")
        Assert.Contains("Admin Cannot be deleted", refused.Messages)
        Assert.Equal(1, CInt(Scalar("conacc", "select count(*) from users where userid = 1 and companyid = 1")))

        Dim deleted = Run(Function() mdlAdmin.objMaster,
                          Sub(f)
                              SelectUser(CType(f, FrmMaster), name)
                              CType(f, FrmMaster).CmdDelete.PerformClick()
                          End Sub,
                          Function(text) If(text.StartsWith("Are you sure you want to delete the User"), "Yes", "OK"))
        Assert.Contains("Are you sure you want to delete the User : " & name & " ?", deleted.Messages)
        Assert.Equal(0, CInt(Scalar("conacc", "select count(*) from users where userid = @p0 and companyid = 1", id)))
        Assert.Equal(0, CInt(Scalar("conres", "select count(*) from userheader where userid = @p0 and companyid = 1", id)))
        Assert.Equal(0, CInt(Scalar("conres", "select count(*) from userrightsdetails where userid = @p0 and companyid = 1", id)))
        Assert.Equal(0, CInt(Scalar("conres", "select count(*) from specialrights where userid = @p0 and companyid = 1", id)))
    End Sub

    <Fact>
    Public Sub ToolbarDelete_OfTheOnlyListedUser_KeepsTheListOpen()
        StartAdmin()
        Dim name As String = "single" & DateTime.Now.ToString("HHmmssfff")
        AddUser(name, "pw1")
        Dim id = UserId(name)
        Dim stillOpen As Boolean = False, rows As Integer = -1
        Dim outcome = Run(Function() mdlAdmin.objMaster,
                          Sub(f)
                              Dim master = CType(f, FrmMaster)
                              ' Typing the name and raising TS_search_Click narrows the list to
                              ' the one test user before the toolbar's delete button is pressed.
                              master.TS_search.Text = name
                              Raise(master, "TS_search_Click", EventArgs.Empty)
                              Assert.Equal(1, master.ugMaster.Rows.Count)
                              master.ToolStripButton4.PerformClick()
                              stillOpen = master.Visible
                              rows = master.ugMaster.Rows.Count
                          End Sub,
                          Function(text) If(text.StartsWith("Are you sure you want to delete the User"), "Yes", "OK"))
        ' Exactly one message may appear, the confirmation. After the delete the list must still
        ' be visible with zero rows.
        Assert.Equal(New String() {"Are you sure you want to delete the User : " & name & " ?"}, outcome.Messages.ToArray())
        Assert.True(stillOpen)
        Assert.Equal(0, rows)
        Assert.Equal(0, CInt(Scalar("conacc", "select count(*) from users where userid = @p0 and companyid = 1", id)))
    End Sub

    <Fact>
    Public Sub EditOnTheAdminRow_ChangesThePassword()
        StartAdmin()
        ' Both stored admin passwords are read first, so the Finally block can put them back even
        ' when an assert fails.
        Dim before = CStr(Scalar("conacc", "select userpwd from users where userid = 1 and companyid = 1"))
        Dim beforeRes = CStr(Scalar("conres", "select userpwd from userheader where userid = 1 and companyid = 1"))
        Try
            ' Only the conacc copy is set to a known old password, and the dialog must accept it.
            ' The asserts below then show that the change is written to both users and userheader.
            Exec("conacc", "update users set userpwd = @p0 where userid = 1 and companyid = 1", Stored("old-secret", "admin"))
            Dim outcome = Run(Function() mdlAdmin.objMaster,
                              Sub(f)
                                  SelectUser(CType(f, FrmMaster), "admin")
                                  CType(f, FrmMaster).CmdEdit.PerformClick()
                              End Sub,
                              Function(text) "OK",
                              Sub(w)
                                  ' Edit on the admin row opens frmChangeAdminPassword instead of
                                  ' frmUser, so the callback ignores every other window.
                                  Dim dialog = TryCast(w, frmChangeAdminPassword)
                                  If dialog Is Nothing Then Return
                                  dialog.txtOldPassword.Text = "old-secret"
                                  dialog.txtNewPassword.Text = "new-secret"
                                  dialog.txtConfirmPassword.Text = "new-secret"
                                  dialog.cmdOK.PerformClick()
                              End Sub)
            Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmChangeAdminPassword:"))
            Assert.Contains("Password changed succesfully", outcome.Messages)
            Assert.Equal(Stored("new-secret", "admin"), CStr(Scalar("conacc", "select userpwd from users where userid = 1 and companyid = 1")))
            Assert.Equal(Stored("new-secret", "admin"), CStr(Scalar("conres", "select userpwd from userheader where userid = 1 and companyid = 1")))
        Finally
            Exec("conacc", "update users set userpwd = @p0 where userid = 1 and companyid = 1", If(before, ""))
            Exec("conres", "update userheader set userpwd = @p0 where userid = 1 and companyid = 1", If(beforeRes, ""))
        End Try
    End Sub
End Class
