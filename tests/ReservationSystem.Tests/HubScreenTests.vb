Imports Xunit

''' <summary>The hub's own screens that its File menu and Help ribbon open.</summary>
Public Class HubScreenTests

    ''' <summary>Main's log-in compares UserPwd with clscryptor.EnCrypt(password, key & UCase(user name)).</summary>
    Private Shared Function Encoded(ByVal password As String) As String
        ' Tests compare stored UserPwd values against this result, so the seeded password and the
        ' assertions agree only while this key and the upper-cased user name match what the log-in
        ' uses.
        Return New DotnetEncoding.clscryptor().EnCrypt(password, "<ENCRYPTION-KEY>" & "ADMIN")
    End Function

    <Fact>
    Public Sub ChangePasswordChecksTheOldOneAndStoresTheNewOneInBothDatabases()
        ' Both databases' passwords are saved before anything changes, and the Finally block
        ' writes them back so later tests still see the original values.
        Dim oldAcc As Object = Scalar("select UserPwd from accounts.dbo.Users where UserID = 1 and CompanyID = 1")
        Dim oldRes As Object = Scalar("select UserPwd from UserHeader where UserID = 1 and CompanyID = 1")
        ' Seeds a known old password only in the accounts copy, so the second attempt with "admin"
        ' passes the old-password check. UserHeader is not seeded, yet both copies must hold the
        ' new value at the end.
        Exec("update accounts.dbo.Users set UserPwd = @p0 where UserID = 1 and CompanyID = 1", Encoded("admin"))
        Try
            ' Each step returns False while its form has not appeared yet. The two Answer("OK")
            ' steps dismiss the refusal message and then the message after the successful change.
            OpenTool("Change Password",
                Function()
                    Dim f As Form = VisibleForm("frmChangePassword")
                    If f Is Nothing Then Return False
                    ' A wrong old password is entered first, so the refusal path runs before the
                    ' change is accepted.
                    Ctl(f, "txtOldPassword").Text = "wrong"
                    Ctl(f, "txtNewPassword").Text = "hub2pw"
                    Ctl(f, "txtConfirmPassword").Text = "hub2pw"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() Answer("OK"),
                Function()
                    ' After a refusal the form must still be open, so a missing form fails at once
                    ' instead of being waited for.
                    Dim f As Form = VisibleForm("frmChangePassword")
                    Assert.NotNull(f)
                    ' Only the old password is corrected; the new and confirm fields keep "hub2pw"
                    ' from the first attempt.
                    Ctl(f, "txtOldPassword").Text = "admin"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function() Answer("OK"),
                Function() VisibleForm("frmChangePassword") Is Nothing)
            ' Messages(0) is the first message shown, the refusal. The later success message is
            ' not checked.
            Assert.Equal("The Password Entered is Not Valid", Messages(0).Trim())
            Assert.Equal(Encoded("hub2pw"), Scalar("select UserPwd from accounts.dbo.Users where UserID = 1 and CompanyID = 1"))
            Assert.Equal(Encoded("hub2pw"), Scalar("select UserPwd from UserHeader where UserID = 1 and CompanyID = 1"))
        Finally
            Exec("update accounts.dbo.Users set UserPwd = @p0 where UserID = 1 and CompanyID = 1", oldAcc)
            Exec("update UserHeader set UserPwd = @p0 where UserID = 1 and CompanyID = 1", oldRes)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSaveUpdatesTheCompanySettingsRow()
        ' The settings values and the rights rows for interfaces 1828 and 1829 are saved because
        ' the Finally block puts them back after the form's save.
        Dim days As Object = Scalar("select noofpreviousdays from settings where companyid = 1")
        Dim msg As Object = Scalar("select msgvoucher from settings where companyid = 1")
        Dim prefix As Object = Scalar("select voucherprefix from settings where companyid = 1")
        Dim rights As DataTable = Table("select interfaceid, functionrights from userrightsdetails where userid = 1 and companyid = 1 and interfaceid in (1828, 1829)")
        Try
            OpenTool("Settings",
                Function()
                    Dim f As Form = VisibleForm("frmSettingss")
                    If f Is Nothing Then Return False
                    ' With 45 back days and a new voucher message, the asserts read the settings
                    ' row directly to confirm the save reached the database.
                    Ctl(f, "txtnoofbackdays").Text = "45"
                    Ctl(f, "txtvouchermsg").Text = "Thank you for staying"
                    Return Click(Ctl(f, "cmdok"))
                End Function,
                Function() VisibleForm("frmSettingss") Is Nothing)
            Assert.Equal(45, CInt(Scalar("select noofpreviousdays from settings where companyid = 1")))
            Assert.Equal("Thank you for staying", Scalar("select msgvoucher from settings where companyid = 1"))
        Finally
            ' voucherprefix is restored too, although the test does not edit it.
            Exec("update settings set noofpreviousdays = @p0, msgvoucher = @p1, voucherprefix = @p2 where companyid = 1", days, msg, prefix)
            ' The rights rows are deleted and reinserted from the snapshot with ModuleCode 'res',
            ' whatever the save wrote for those two interface ids.
            Exec("delete from userrightsdetails where userid = 1 and companyid = 1 and interfaceid in (1828, 1829)")
            For Each r As DataRow In rights.Rows
                Exec("insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights) values (1, 1, 'res', @p0, @p1)", r(0), r(1))
            Next
        End Try
    End Sub

    ''' <summary>Saving the settings keeps the options left alone: multiple client entry on, date in reservation number off.</summary>
    <Fact>
    Public Sub SettingsSaveKeepsTheOptionsLeftAlone()
        ' A full snapshot of the company's settings row is kept, because any of its columns may be
        ' rewritten by the save.
        Dim old As DataTable = Table("select * from settings where companyid = 1")
        Dim rights As DataTable = Table("select interfaceid, functionrights from userrightsdetails where userid = 1 and companyid = 1 and interfaceid in (1828, 1829)")
        ' Seeds known option values so the assert can show that a save with no edits leaves them
        ' as they were.
        Exec("update settings set multipleclientEntry = 1, dateInresNO = '0' where companyid = 1")
        Try
            OpenTool("Settings",
                Function()
                    Dim f As Form = VisibleForm("frmSettingss")
                    If f Is Nothing Then Return False
                    Return Click(Ctl(f, "cmdok"))
                End Function,
                Function() VisibleForm("frmSettingss") Is Nothing)
            ' "1|0" stands for multipleclientEntry 1 and dateInresNO 0, in the order the columns
            ' are selected.
            Assert.Equal("1|0", RowText("select multipleclientEntry, dateInresNO from settings where companyid = 1"))
        Finally
            ' Builds one "column = @pN" pair per snapshot column, in the same order as ItemArray.
            ' For example, three columns give "a = @p0, b = @p1, c = @p2". Because companyid is
            ' included, it is set to its own value.
            Dim columns As New List(Of String)
            For i As Integer = 0 To old.Columns.Count - 1
                columns.Add(old.Columns(i).ColumnName & " = @p" & i)
            Next
            Exec("update settings set " & String.Join(", ", columns) & " where companyid = 1", old.Rows(0).ItemArray)
            Exec("delete from userrightsdetails where userid = 1 and companyid = 1 and interfaceid in (1828, 1829)")
            For Each r As DataRow In rights.Rows
                Exec("insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights) values (1, 1, 'res', @p0, @p1)", r(0), r(1))
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Changing the process date checks the installation's lock date (accounts settinglog). This
    ''' installation has no lock date, so every date is refused and the process date stays.
    ''' </summary>
    <Fact>
    Public Sub ChangeProcessDateIsRefusedWithoutALockDate()
        ' The title is read on the window thread so it can be compared after the refused change.
        Dim title As String = Nothing
        Run(Sub()
                StartHub()
                title = MainForm.Text
                ' The dialog is opened directly and modally rather than from the ribbon.
                ' ShowDialog blocks, so the following steps act on it while it is shown.
                Dim f As New ReservationSystem.frmLogoffSystem
                f.ShowDialog()
            End Sub,
            Function()
                Dim f As Form = VisibleForm("frmLogoffSystem")
                If f Is Nothing Then Return False
                CType(Ctl(f, "OptChgDate"), RadioButton).Checked = True
                ' Any date is refused without a lock date; this one simply differs from the
                ' current process date.
                CType(Ctl(f, "dtplogDate"), DateTimePicker).Value = New Date(2026, 12, 20)
                Return Click(Ctl(f, "cmdOK"))
            End Function,
            Function() Answer("OK"),
            Function() VisibleForm("frmLogoffSystem") Is Nothing)
        Assert.Equal("This Process date has exceeded the Expiry date. So cannot proceed further", Messages(0).Trim())
        ' Both process-date variables must still hold the date from Hub.Argument.
        Assert.Equal(New Date(2026, 12, 14), ReservationSystem.Module1.dtmProductDateR)
        Assert.Equal(New Date(2026, 12, 14), ReservationSystem.Module1.gdtProcessDate)
        ' An unchanged title shows the main window was not refreshed for a new date.
        Assert.Equal(title, MainForm.Text)
    End Sub

    ''' <summary>Change Company lists the user's companies other than the current one, here the only one.</summary>
    <Fact>
    Public Sub ChangeCompanyListsTheOnlyOtherCompany()
        ' clean runs before setup as well as afterwards, so rows left by an interrupted run cannot
        ' collide with the inserts.
        Dim clean As Action = Sub()
                                  Exec("delete from accounts.dbo.Users where CompanyID = 9625")
                                  Exec("delete from accounts.dbo.companymaster where companyid = 9625")
                              End Sub
        clean()
        Exec("insert into accounts.dbo.companymaster (companyid, name) values (9625, 'Zeta Second Travel')")
        ' Copies user 1's name and password into the new company, so the user belongs to both
        ' companies.
        Exec("insert into accounts.dbo.Users (UserID, CompanyID, UserName, UserPwd) select 1, 9625, UserName, UserPwd from accounts.dbo.Users where UserID = 1 and CompanyID = 1")
        Try
            Dim listed As New List(Of String)
            OpenTool("Change Company",
                Function()
                    Dim f As Form = VisibleForm("frmChangeCompany")
                    If f Is Nothing Then Return False
                    ' Cell 1 of each row is read as the company name. Company 1, the current one,
                    ' must not appear in the list.
                    For Each r As Object In CObj(Ctl(f, "ugcompany")).Rows
                        listed.Add(CStr(r.Cells(1).Text))
                    Next
                    ' The form is closed without choosing a row, so the current company stays the
                    ' same.
                    f.Close()
                    Return True
                End Function,
                Function() VisibleForm("frmChangeCompany") Is Nothing)
            Assert.Equal(New String() {"Zeta Second Travel"}, listed.ToArray())
        Finally
            clean()
        End Try
    End Sub

    ''' <summary>
    ''' A contact import that fails (here a user id beyond the import's Short user field) is
    ''' reported, and the hub stays open without asking to log off.
    ''' </summary>
    <Fact>
    Public Sub FailedContactImportLeavesTheHubOpen()
        ' The hub is started in its own run, so intUserID is read after the main window has
        ' initialised it.
        Run(Sub() StartHub())
        Dim oldUser As Integer = ReservationSystem.Module1.intUserID
        Dim reported As Boolean = False
        Run(Sub()
                ' 40000 is above the Short maximum of 32767, so the import's conversion overflows.
                ReservationSystem.Module1.intUserID = 40000
                Try
                    MainForm.mnuImportContact.PerformClick()
                Finally
                    ' The user id is restored in Finally, even if PerformClick throws.
                    ReservationSystem.Module1.intUserID = oldUser
                End Try
                ' The error form is checked and closed inside the same step that raised it.
                Dim errForm As Form = VisibleForm("frmException")
                reported = errForm IsNot Nothing
                If reported Then errForm.Close()
            End Sub,
            Function() Answer("OK"))
        Assert.True(reported)
        ' The first message must mention the overflow.
        Assert.Contains("overflow", Messages(0).ToLower())
        Assert.True(MainForm.Visible)
        ' No log-off dialog appeared, so the failure did not lead to a log-off prompt.
        Assert.Null(VisibleForm("frmLogoffSystem"))
    End Sub
End Class
