Imports Xunit
Imports Main

''' <summary>
''' The company list and company entry lie behind the log-in's lock-date check, so they are opened
''' the way the code opens them after that check: the signed-in admin's state set, then
''' objfrmcompany shown and its New button pressed.
''' </summary>
<Collection("Main")>
Public Class CompanyEntryTests

    ''' <summary>Fills the company entry (the company's name and code, market, country, currency, financial year) and saves.</summary>
    Friend Shared Sub FillAndSave(ByVal w As Form, ByVal name As String, ByVal code As String)
        Dim entry = TryCast(w, frmCompanyEntry)
        If entry Is Nothing Then Return
        entry.txtComName.Text = name
        entry.txtCompanycode.Text = code
        entry.chkReservation.Checked = True
        entry.txtMarketMasterCode.Text = "EU"
        entry.txtMarketMasterDescription.Text = "Europe"
        entry.txtCountryCode.Text = "GB"
        entry.txtCountryName.Text = "United Kingdom"
        entry.txtNationality.Text = "British"
        entry.txtCurrencySymbol.Text = "GBP"
        entry.txtCurrencyName.Text = "Pound"
        entry.cboStartMonth.SelectedIndex = 3
        entry.cboStartYear.SelectedIndex = 3
        entry.txtfinyearperiod.Text = "12"
        entry.cmdOk.PerformClick()
    End Sub

    <Fact>
    Public Sub NewCompany_IsSavedToBothDatabases()
        SignInAsAdmin()
        Dim name As String = "Test Company " & DateTime.Now.ToString("HHmmssfff")
        Dim outcome = Run(Function() mdlReservation.objfrmcompany,
                          Sub(f) CType(f, frmcompany1).cmdNew.PerformClick(),
                          Function(text) "OK",
                          Sub(w) FillAndSave(w, name, "TC"))
        Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmCompanyEntry:New:"))
        Dim id As Object = Scalar("conacc", "select companyid from companymaster where name = @p0", name)
        Assert.NotNull(id)
        Assert.Equal(name, CStr(Scalar("conres", "select companyname from company where companyid = @p0", id)))
        Assert.Equal("Europe", CStr(Scalar("conres", "select marketname from market where companyid = @p0", id)))
        Assert.Equal("United Kingdom", CStr(Scalar("conacc", "select countryname from countrymaster where companyid = @p0", id)))
        Assert.Equal("Pound", CStr(Scalar("conacc", "select currencyname from currencymaster where companyid = @p0", id)))
        Assert.Equal(2, CInt(Scalar("conacc", "select count(*) from financialyear where companyid = @p0", id)))
        Assert.Contains("Company has been created successfully.Need Registration to use further.Please Register. ", outcome.Messages)
        RemoveCompany(id)
    End Sub

    ''' <summary>Takes the test's company out again (the rows the save and its default-value procedures wrote).</summary>
    Private Shared Sub RemoveCompany(ByVal id As Object)
        For Each t In {"companymaster", "countrymaster", "currencymaster", "financialyear", "miscsettings"}
            Exec("conacc", "delete from " & t & " where companyid = @p0", id)
        Next
        For Each t In {"company", "market", "country", "settings", "userrightsdetails"}
            Exec("conres", "delete from " & t & " where companyid = @p0", id)
        Next
    End Sub
End Class

''' <summary>
''' First run: with no company in companymaster the log-in opens the company entry (Tag "New"), and
''' the company saved there becomes the installation's company. The test empties the tables that
''' the first run fills and puts their rows back afterwards.
''' </summary>
<Collection("Main")>
Public Class FirstRunTests

    Private Shared ReadOnly AccountsTables As String() = {"companymaster", "settinglog", "users", "countrymaster", "currencymaster", "financialyear", "miscsettings"}
    Private Shared ReadOnly ReservationTables As String() = {"company", "userheader", "market", "country", "settings", "userrightsdetails"}

    <Fact>
    Public Sub FirstRun_CompanyEntrySavesTheCompany()
        Dim saved As New List(Of KeyValuePair(Of String, DataTable))
        For Each t In AccountsTables : saved.Add(New KeyValuePair(Of String, DataTable)("conacc", Snapshot("conacc", t))) : Next
        For Each t In ReservationTables : saved.Add(New KeyValuePair(Of String, DataTable)("conres", Snapshot("conres", t))) : Next
        Try
            For Each s In saved : Exec(s.Key, "delete from " & s.Value.TableName) : Next
            Dim name As String = "First Company " & DateTime.Now.ToString("HHmmss")
            Dim outcome = Run(Function() New frmLogin(), Sub(f) Return, Function(text) "OK",
                              Sub(w) CompanyEntryTests.FillAndSave(w, name, "FC"))
            Assert.Contains(outcome.Windows, Function(w) w.StartsWith("frmCompanyEntry:New:"))
            Assert.Equal(1, CInt(Scalar("conacc", "select companyid from companymaster where name = @p0", name)))
            Assert.Equal(name, CStr(Scalar("conres", "select companyname from company where companyid = 1")))
            Assert.Equal(1, CInt(Scalar("conacc", "select companyid from settinglog")))
            Assert.Equal("admin", CStr(Scalar("conacc", "select username from users where userid = 1 and companyid = 1")))
            Assert.Equal("admin", CStr(Scalar("conres", "select username from userheader where userid = 1 and companyid = 1")))
            Assert.Equal("Europe", CStr(Scalar("conres", "select marketname from market where companyid = 1")))
            Assert.Equal(2, CInt(Scalar("conacc", "select count(*) from financialyear where companyid = 1")))
            ' the admin it saved signs in with its password at the next start and stops at the lock-date check
            Dim login = Run(Function() New frmLogin(), Sub(f) LoginTests.LogIn(CType(f, frmLogin), "admin", "admin"),
                            Function(text) If(text = LoginTests.RegisterPrompt, "Yes", "OK"))
            Assert.Contains(LoginTests.RegisterPrompt, login.Messages)
        Finally
            For Each s In saved : Restore(s.Key, s.Value) : Next
        End Try
    End Sub
End Class
