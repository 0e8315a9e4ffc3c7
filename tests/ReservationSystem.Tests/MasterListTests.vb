Imports Xunit

''' <summary>The frmMaster lists with their entry forms, opened from the ribbon.</summary>
Public Class MasterListTests
    ''' <summary>
    ''' The code typed into the new country. The edit step later changes it to ZQ2, so the checks
    ''' after the edit look for ZQ2 and not for this value.
    ''' </summary>
    Const Code As String = "ZQ1"

    Private Shared Sub Cleanup()
        ' Covers the code the first test adds (ZQ1), the code it renames to (ZQ2) and the two
        ' codes SeedLowAndHigh inserts (ZQ3, ZQ4). Every test in this class therefore starts and
        ' ends with none of them in company 1.
        Exec("delete from country where companyid = 1 and countrycode in ('ZQ1', 'ZQ2', 'ZQ3', 'ZQ4')")
    End Sub

    ''' <summary>Zequa Low (ZQ3) and Zequa High (ZQ4); the list is ordered by countryID desc: the lowest ids make Zequa Low its last row.</summary>
    Private Shared Sub SeedLowAndHigh()
        ' Clears first, so a run that stopped before its Finally cannot leave a second ZQ3 or ZQ4
        ' row beside the fresh ones.
        Cleanup()
        Exec("insert into country (companyid, countryid, marketid, countrycode, countryname, countrytelephonecode, nationality) values (1, 3, 1, 'ZQ3', 'Zequa Low', '1', 'Zq'), (1, 4, 1, 'ZQ4', 'Zequa High', '1', 'Zq')")
    End Sub

    <Fact>
    Public Sub CountryIsAddedEditedAndDeletedThroughTheList()
        ' Cleared before opening the tool, so the new ZQ1 row is the only one with that code when
        ' the list is searched.
        Cleanup()
        Try
            Dim list As Form = Nothing
            OpenTool("country",
                Function()
                    list = VisibleForm("frmMaster")
                    ' frmMaster serves several lists (this class also sees the Tags "resort" and
                    ' "Resortagent"). The Tag tells the steps the country list is the one showing.
                    If list Is Nothing OrElse list.Tag <> "country" Then Return False
                    Return Click(Ctl(list, "cmdNew"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmCountry")
                    ' Waits until the region combo has been filled. Before that,
                    ' FindStringExact("General") returns -1, and setting SelectedIndex to -1
                    ' leaves no region chosen.
                    If f Is Nothing OrElse CType(Ctl(f, "cboRegion"), ComboBox).Items.Count = 0 Then Return False
                    Dim cbo As ComboBox = CType(Ctl(f, "cboRegion"), ComboBox)
                    cbo.SelectedIndex = cbo.FindStringExact("General")
                    Ctl(f, "txtCode").Text = Code
                    Ctl(f, "txtName").Text = "Zequland"
                    Ctl(f, "txtTelePhoneCode").Text = "999"
                    Ctl(f, "txtNationality").Text = "Zequish"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmCountry")
                    ' After OK on a new country, this step waits for a blank txtCode (the form
                    ' cleared for another entry) before leaving with Cancel.
                    If Ctl(f, "txtCode").Text <> "" Then Return False
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function()
                    If VisibleForm("frmCountry") IsNot Nothing Then Return False
                    ' Column 3 holds the country name here. Assert.True makes a missing row fail
                    ' the test outright instead of leaving the step to wait.
                    Assert.True(SelectRow(Ctl(list, "ugMasterGrid"), 3, "Zequland"))
                    Return Click(Ctl(list, "cmdEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmCountry")
                    ' Waits until the edit form has loaded the saved row, recognised by its code.
                    If f Is Nothing OrElse Ctl(f, "txtCode").Text <> Code Then Return False
                    Assert.Equal("Zequish", Ctl(f, "txtNationality").Text)
                    Ctl(f, "txtName").Text = "Zequland Isles"
                    ' Changing the code as well as the name checks that the code itself can be
                    ' edited. The lookup after the save is by ZQ2.
                    Ctl(f, "txtCode").Text = "ZQ2"
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmCountry") IsNot Nothing Then Return False
                    Assert.Equal("Zequland Isles", Scalar("select countryname from country where companyid = 1 and countrycode = 'ZQ2'"))
                    Assert.True(SelectRow(Ctl(list, "ugMasterGrid"), 3, "Zequland Isles"))
                    ' Delete brings up a confirmation, which the next step answers Yes.
                    Return Click(Ctl(list, "cmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    ' Stays false until the ZQ2 row has gone from the table, so Close is only
                    ' clicked after the delete has been stored.
                    If CInt(Scalar("select count(*) from country where companyid = 1 and countrycode = 'ZQ2'")) <> 0 Then Return False
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
            ' Checked after the tool has closed: the add and the rename together must leave no row
            ' under either code.
            Assert.Equal(0, CInt(Scalar("select count(*) from country where companyid = 1 and countrycode in ('ZQ1', 'ZQ2')")))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' The last row opened for edit, then a row above it deleted: the list is left with fewer rows
    ''' than that row's index, reselects a row and shows no "Data in Use" after the delete.
    ''' </summary>
    <Fact>
    Public Sub DeleteBelowTheLastEditedRowReselectsWithoutDataInUse()
        SeedLowAndHigh()
        Try
            Dim list As Form = Nothing
            OpenTool("country",
                Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "country" Then Return False
                    Dim grid As Object = Ctl(list, "ugMasterGrid")
                    ' With ids 3 and 4 in descending order, Zequa Low is the last row. Opening it
                    ' for edit makes the last row the one the list remembers.
                    Return SelectRow(grid, 3, "Zequa Low") AndAlso Click(Ctl(list, "cmdEdit"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmCountry")
                    If f Is Nothing Then Return False
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function()
                    If VisibleForm("frmCountry") IsNot Nothing Then Return False
                    ' Zequa High sits above the remembered row. Deleting it leaves one fewer row
                    ' than the remembered index needs.
                    Return SelectRow(Ctl(list, "ugMasterGrid"), 3, "Zequa High") AndAlso Click(Ctl(list, "cmdDelete"))
                End Function,
                Function() Answer("Yes"),
                Function()
                    If CInt(Scalar("select count(*) from country where companyid = 1 and countrycode = 'ZQ4'")) <> 0 Then Return False
                    ' No frmCYMessage may be showing once the delete has gone through.
                    Assert.Null(VisibleForm("frmCYMessage"))
                    ' Exactly one row must be selected after the grid has been refilled.
                    Assert.Equal(1, CInt(CObj(Ctl(list, "ugMasterGrid")).Selected.Rows.Count))
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
            ' Over the whole run, the delete confirmation must be the only message raised.
            Assert.Equal(1, Messages.Count)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>A search that leaves one country in the list selects that row and keeps the list open.</summary>
    <Fact>
    Public Sub SearchLeavingOneRowSelectsIt()
        SeedLowAndHigh()
        Try
            Dim list As Form = Nothing
            OpenTool("country",
                Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "country" Then Return False
                    Dim cbo As ComboBox = CType(Ctl(list, "cboSearch"), ComboBox)
                    ' Searches by the name column. "Zequa L" matches Zequa Low but not Zequa High.
                    cbo.SelectedIndex = cbo.FindStringExact("Country Name")
                    Ctl(list, "txtsearch").Text = "Zequa L"
                    ' Nothing is clicked: typing the text is all that filters the list.
                    Return True
                End Function,
                Function()
                    ' The same list form must still be the visible frmMaster, so the search
                    ' neither closed nor replaced it.
                    Assert.Same(list, VisibleForm("frmMaster"))
                    Dim grid As Object = Ctl(list, "ugMasterGrid")
                    Assert.Equal(1, CInt(grid.Rows.FilteredInRowCount))
                    ' Cell 3 is the same name column that SelectRow uses elsewhere in this class.
                    Assert.Equal("Zequa Low", CStr(grid.ActiveRow.Cells(3).Text))
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Resort Agent, which the resort right (1001) enables, opens for a user without the market
    ''' right (1013) that the list reads for its buttons: the list shows with New, Edit and Delete off.
    ''' </summary>
    <Fact>
    Public Sub ResortAgentListOpensWithoutItsRightsRow()
        Run(AddressOf StartHub)
        ' The rights value is kept so the Finally can put it back.
        Dim rights As Object = Scalar("select functionrights from userrightsdetails where userid = 1 and companyid = 1 and interfaceid = 1013")
        ' The row is deleted rather than changed, so the list finds no rights row for 1013 at all.
        Exec("delete from userrightsdetails where userid = 1 and companyid = 1 and interfaceid = 1013")
        Try
            OpenTool("Resort Agent",
                Function()
                    Dim list As Form = VisibleForm("frmMaster")
                    ' This list's Tag is "Resortagent", not "country".
                    If list Is Nothing OrElse list.Tag <> "Resortagent" Then Return False
                    Assert.False(Ctl(list, "cmdNew").Enabled)
                    Assert.False(Ctl(list, "cmdEdit").Enabled)
                    Assert.False(Ctl(list, "cmdDelete").Enabled)
                    Return Click(Ctl(list, "cmdClose"))
                End Function,
                Function() VisibleForm("frmMaster") Is Nothing)
        Finally
            ' Restored by inserting a fresh row with the saved value, since the old row was
            ' deleted.
            Exec("insert into userrightsdetails (UserID, CompanyID, ModuleCode, InterfaceID, FunctionRights) values (1, 1, 'res', 1013, @p0)", rights)
        End Try
    End Sub
End Class
