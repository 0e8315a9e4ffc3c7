Imports Xunit
Imports Main

''' <summary>
''' The log-in screen as a user works it: F9 / Set Company, user name, password and process date,
''' then Enter on the date. The installation lock date stays in force: the right password reaches
''' that check and stops there.
''' </summary>
<Collection("Main")>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>The installation starts unregistered again for the next test.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Exec("conacc", "delete from settinglog")
    End Sub

    Friend Const RegisterPrompt As String = "Please Register/Renewal this Installation , Do you want to register now? "

    ''' <summary>The admin's password stored as the log-in compares it (DotnetEncoding, key and upper-cased user name).</summary>
    Private Shared Sub SetAdminPassword(ByVal password As String)
        Dim encoded As String = New DotnetEncoding.clscryptor().EnCrypt(password, "<ENCRYPTION-KEY>" & UCase("admin"))
        Exec("conacc", "update users set userpwd = @p0 where userid = 1 and companyid = 1", encoded)
    End Sub

    ''' <summary>F9, choose the company, Set Company: the temporary registration the log-in screen writes.</summary>
    Private Shared Sub SetCompany(ByVal login As frmLogin)
        Raise(login, "frmLogin_KeyUp", New KeyEventArgs(Keys.F9))
        login.cboCompany.SelectedIndex = 0
        login.cmdSetCompany.PerformClick()
    End Sub

    ''' <summary>Types the user name and password and presses Enter on the process date.</summary>
    Friend Shared Sub LogIn(ByVal login As frmLogin, ByVal user As String, ByVal password As String)
        If Val(CStr(Scalar("conacc", "select count(*) from settinglog"))) = 0 Then SetCompany(login)
        login.txtUserName.Text = user
        login.txtPassword.Text = password
        Raise(login, "dtpProccessDate_KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    <Fact>
    Public Sub SetCompany_WritesTheTemporaryRegistration()
        ' an installation without a registration: the log-in offers the company list behind F9
        Exec("conacc", "delete from settinglog")
        Dim company As String = Nothing
        Dim outcome = Run(Function() New frmLogin(),
                          Sub(f)
                              Dim login = CType(f, frmLogin)
                              SetCompany(login)
                              company = login.cboCompany.Text
                          End Sub,
                          Function(text) "OK")
        Assert.Contains("This is only a temporary registeration.Please contact Caldanix support with the renewal key excel sheet for the Product Key.", outcome.Messages)
        Assert.Equal(1, CInt(Scalar("conacc", "select count(*) from settinglog")))
        Dim companyId = CInt(Scalar("conacc", "select companyid from companymaster where name = @p0", company))
        Assert.Equal(companyId, CInt(Scalar("conacc", "select companyid from settinglog")))
        ' the lock date it writes is yesterday, read back as the log-in reads it
        Dim lockdate = CStr(Scalar("conacc", "select lockdate from settinglog"))
        Dim decoded = New DotnetEncoding.clscryptor().DeCrypt(lockdate, "<ENCRYPTION-KEY>" & UCase(company).Remove(4))
        Assert.Equal(Date.Today.AddDays(-1), CDate(decoded).Date)
    End Sub

    <Fact>
    Public Sub EmptyUserName_AsksForTheUserName()
        Dim outcome = Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), "", "x"), Function(text) "OK")
        Assert.Contains("Enter User Name", outcome.Messages)
        Assert.Empty(outcome.Windows)
    End Sub

    <Fact>
    Public Sub WrongPassword_IsRefused()
        SetAdminPassword("admin")
        Dim outcome = Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), "admin", "not-the-password"), Function(text) "OK")
        Assert.Contains("The User Name/Password Entered is Not Valid", outcome.Messages)
        Assert.Empty(outcome.Windows)
    End Sub

    <Fact>
    Public Sub RightPassword_StopsAtTheLockDateCheck()
        SetAdminPassword("admin")
        Dim userName As String = "unset"
        OnUi(Sub() mdlReservation.strUserName = Nothing)
        ' the admin is offered the register screen; it is closed without a key
        Dim outcome = Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), "admin", "admin"),
                          Function(text) If(text = RegisterPrompt, "Yes", "OK"))
        OnUi(Sub() userName = mdlReservation.strUserName)
        Assert.Contains(RegisterPrompt, outcome.Messages)
        Assert.Single(outcome.Windows)
        Assert.StartsWith("frmcompany1:Register:", outcome.Windows(0))
        ' the log-in went no further: no user was signed in and no switch screen opened
        Assert.Null(userName)
        Assert.DoesNotContain(outcome.Windows, Function(w) w.StartsWith("frmSwitch"))
    End Sub

    ''' <summary>
    ''' A user saved in Admin's users list (New, name, password, a right, OK) signs in here and reaches
    ''' the lock-date check. Past the lock date the log-in offers the register screen to user id 1 and
    ''' ends the program for any other, so the user is the first of a company that has no users yet.
    ''' </summary>
    <Fact>
    Public Sub UserSavedInAdmin_StopsAtTheLockDateCheck()
        Dim company As Integer = CInt(Scalar("conacc", "select max(companyid) from companymaster")) + 50
        Dim name As String = "adminmade" & DateTime.Now.ToString("HHmmssfff")
        Try
            OnUi(Sub()
                     Global.Admin.mdlAdmin.intCompanyid = company
                     Global.Admin.mdlAdmin.intUserid = 1
                     Global.Admin.mdlAdmin.DatabaseConnection()
                 End Sub)
            Run(Function() Global.Admin.mdlAdmin.objMaster, Sub(f) CType(f, Global.Admin.FrmMaster).cmdnew.PerformClick(), Function(text) "OK",
                Sub(w)
                    Dim user = TryCast(w, Global.Admin.frmUser)
                    If user Is Nothing Then Return
                    user.txtUserName.Text = name
                    user.txtPassword.Text = "pw5"
                    user.txtConfirmPwd.Text = "pw5"
                    user.tabInterfaceRights.Tabs(0).Selected = True
                    user.chkNew.Checked = True
                    Raise(user, "chkNew_Click", EventArgs.Empty)
                    user.cmdOK.PerformClick()
                End Sub)
            Assert.Equal(1, CInt(Scalar("conacc", "select userid from users where username = @p0 and companyid = @p1", name, company)))
            Dim outcome = Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), name, "pw5"),
                              Function(text) If(text = RegisterPrompt, "Yes", "OK"))
            Assert.Contains(RegisterPrompt, outcome.Messages)
            Assert.StartsWith("frmcompany1:Register:", outcome.Windows.Single())
        Finally
            For Each t In {"users", "userrights"} : Exec("conacc", "delete from " & t & " where companyid = @p0", company) : Next
            For Each t In {"userheader", "userrightsdetails", "specialrights"} : Exec("conres", "delete from " & t & " where companyid = @p0", company) : Next
        End Try
    End Sub

    ''' <summary>Types the file name into the Save As dialog and presses Save.</summary>
    Private Shared Sub SaveAs(ByVal dialog As Form, ByVal file As String)
        If dialog.Text <> "Save As" Then Return
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>
    ''' On the register screen the log-in offers, Renew Product and Print Product Renewal Form save the
    ''' renewal form with the installation's company, code and date read back from its registration.
    ''' </summary>
    <Fact>
    Public Sub RegisterScreen_PrintsTheProductRenewalForm()
        SetAdminPassword("admin")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "renewal-" & Guid.NewGuid().ToString("N") & ".xls")
        Try
            Dim outcome = Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), "admin", "admin"),
                              Function(text) If(text = RegisterPrompt, "Yes", "OK"),
                              Sub(w)
                                  Dim register = TryCast(w, frmcompany1)
                                  If register Is Nothing Then SaveAs(w, file) : Return
                                  register.chkregister.Checked = True
                                  register.cmdprint.PerformClick()
                              End Sub)
            Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmcompany1:Register:"))
            Dim sheet As String = IO.File.ReadAllText(file)
            Assert.Contains(CStr(Scalar("conacc", "select tempchar from settinglog")), sheet)
            Assert.Contains(UCase(CStr(Scalar("conacc", "select name from companymaster c, settinglog s where c.companyid = s.companyid"))), sheet)
            Assert.Contains(Date.Today.ToString("dd-MMM-yy"), sheet)
        Finally
            IO.File.Delete(file)
            OnUi(Sub()
                     mdlReservation.objfrmcompany.Tag = Nothing
                     mdlReservation.strRegisterType = ""
                 End Sub)
        End Try
    End Sub

    ''' <summary>Edit renames the master company (its registration is written anew under the new name), then the renewal form is printed.</summary>
    <Fact>
    Public Sub RegisterScreen_RenameThenPrint_ReadsTheRegistrationUnderTheNewName()
        SetAdminPassword("admin")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "renewal-" & Guid.NewGuid().ToString("N") & ".xls")
        Dim name As String = CStr(Scalar("conacc", "select name from companymaster where companyid = 1"))
        Try
            Run(Function() New frmLogin(), Sub(f) LogIn(CType(f, frmLogin), "admin", "admin"),
                Function(text) If(text = RegisterPrompt OrElse text.StartsWith("This company is already set as the master company"), "Yes", "OK"),
                Sub(w)
                    Dim entry = TryCast(w, frmCompanyEntry)
                    If entry IsNot Nothing Then entry.txtComName.Text = "Nova Travel" : entry.cmdOk.PerformClick() : Return
                    Dim register = TryCast(w, frmcompany1)
                    If register Is Nothing Then SaveAs(w, file) : Return
                    register.cmdEdit.PerformClick()
                    register.cmdprint.PerformClick()
                End Sub)
            Dim sheet As String = IO.File.ReadAllText(file)
            Assert.Contains("NOVA TRAVEL", sheet)
            Assert.Contains(Date.Today.ToString("dd-MMM-yy"), sheet)
        Finally
            IO.File.Delete(file)
            Exec("conacc", "update companymaster set name = @p0 where companyid = 1", name)
            Exec("conres", "update company set companyname = @p0 where companyid = 1", name)
            OnUi(Sub()
                     mdlReservation.objfrmcompany.Tag = Nothing
                     mdlReservation.strRegisterType = ""
                 End Sub)
        End Try
    End Sub
End Class
