Imports Xunit

''' <summary>Resort: the resort list's entry form with its room, meal plan and transfer tree, rates and account heads.</summary>
Public Class ResortTests
    ''' <summary>
    ''' One id, 9711, is used for each master row. They live in different tables, so the shared
    ''' value never clashes, and Cleanup deletes by these same constants.
    ''' </summary>
    Const Cat As Integer = 9711
    Const RoomType As Integer = 9711
    Const Meal As Integer = 9711
    Const Transfer As Integer = 9711
    Const Account As Integer = 9711
    Const Group As Integer = 9711
    ''' <summary>
    ''' Serves both as a resort id and as the reservation id that makes a room category count as in
    ''' use.
    ''' </summary>
    Const UsedResort As Integer = 9712
    Const DayResort As Integer = 9713
    ''' <summary>
    ''' Cat2 and RoomType2 share the value 9712 with UsedResort, but in other tables.
    ''' </summary>
    Const Cat2 As Integer = 9712
    Const RoomType2 As Integer = 9712
    Const OrderResort As Integer = 9714
    Const BareResort As Integer = 9715

    ''' <summary>
    ''' Room categories, room types, a meal plan, a transfer type and an income account. The resort
    ''' form offers them for ticking and choosing.
    ''' </summary>
    Private Shared Sub SeedMasters()
        ' Clears first, so the fixed ids can be inserted again after a run that did not reach its
        ' Finally.
        Cleanup()
        Exec("insert into roomcategory (companyid, roomcategoryid, roomcategorycode, roomcategorydescription) values (1, @p0, 'ZRV', 'Zeta Reef Villa')", Cat)
        Exec("insert into roomtype (companyid, roomtypeid, roomtypecode, roomdescription, dorder, noofadult, noofpax) values (1, @p0, 'ZRD', 'Zeta Reef Double', 1, 2, 2)", RoomType)
        Exec("insert into roomcategory (companyid, roomcategoryid, roomcategorycode, roomcategorydescription) values (1, @p0, 'ZLS', 'Zeta Lagoon Suite')", Cat2)
        Exec("insert into roomtype (companyid, roomtypeid, roomtypecode, roomdescription, dorder, noofadult, noofpax) values (1, @p0, 'ZLT', 'Zeta Lagoon Twin', 2, 2, 2)", RoomType2)
        Exec("insert into mealplans (companyid, mealid, mealcode, mealdescription, dorder) values (1, @p0, 'ZHB', 'Zeta Half Board', 1)", Meal)
        Exec("insert into transfertype (companyid, transfertypeid, transfertypecode, transferdescription, dorder) values (1, @p0, 'ZSP', 'Zeta Speedboat', 1)", Transfer)
        ' The group is inserted before the account that refers to it by groupid. Cleanup deletes
        ' them in the reverse order.
        Exec("insert into accounts.dbo.groupmaster (companyid, groupid, accounttype) values (1, @p0, 'I')", Group)
        Exec("insert into accounts.dbo.accountmaster (companyid, groupid, accountid, accountdesc) values (1, @p0, @p1, 'Zeta Room Sales')", Group, Account)
    End Sub

    Private Shared Sub Cleanup()
        ' Finds every resort these tests create, by code or, for UsedResort, by id, including one
        ' a failed run left behind.
        Dim ids As DataTable = Table("select resortid from resort where companyid = 1 and (resortcode in ('ZRS', 'ZRU', 'ZRD', 'ZRO', 'ZRB') or resortid = @p0)", UsedResort)
        For Each r As DataRow In ids.Rows
            ' The child tables come first and "resort" last, so no child row is left pointing at a
            ' deleted resort.
            For Each t As String In New String() {"resortroomcategory", "resortroomtype", "resortmealplans", "resorttransfertypes", "resortdayuserate", "resortcontactperson", "resort"}
                Exec("delete from " & t & " where companyid = 1 and resortid = @p0", r(0))
            Next
            Exec("delete from accounts.dbo.vendormaster where companyid = 1 and resortid = @p0", r(0))
        Next
        ' The reservation rows are matched by UsedResort as their reservation id. Details are
        ' deleted before the header.
        Exec("delete from reservationaccomodationdetails where companyid = 1 and reservationid = @p0", UsedResort)
        Exec("delete from reservationheader where companyid = 1 and reservationid = @p0", UsedResort)
        Exec("delete from roomcategory where companyid = 1 and roomcategoryid in (@p0, @p1)", Cat, Cat2)
        Exec("delete from roomtype where companyid = 1 and roomtypeid in (@p0, @p1)", RoomType, RoomType2)
        Exec("delete from mealplans where companyid = 1 and mealid = @p0", Meal)
        Exec("delete from transfertype where companyid = 1 and transfertypeid = @p0", Transfer)
        Exec("delete from accounts.dbo.accountmaster where companyid = 1 and groupid = @p0", Group)
        Exec("delete from accounts.dbo.groupmaster where companyid = 1 and groupid = @p0", Group)
    End Sub

    Private Shared Function CheckItem(ByVal f As Form, ByVal list As String, ByVal text As String, ByVal value As Boolean) As Boolean
        ' Returns False when no item has exactly this text, so the step can be tried again once
        ' the list holds it.
        Dim lst As ListView = CType(Ctl(f, list), ListView)
        For Each it As ListViewItem In lst.Items
            If it.Text = text Then
                ' The change is passed to Later rather than set here. Whatever the tick brings up
                ' (the room-type form, a confirmation) is then handled by the steps that follow.
                Return Later(Sub() it.Checked = value)
            End If
        Next
        Return False
    End Function

    ''' <summary>A resort row with its vendor in accounts.</summary>
    Private Shared Sub SeedResort(ByVal id As Integer, ByVal code As String, ByVal name As String, ByVal contact As String)
        ' Columns the tests do not look at get blanks or zeros, with five rooms.
        Exec("insert into resort (companyid, resortid, resortcode, name, address1, atoll, phoneno, faxno, emailid, website, contactperson, comments, noofrooms, prefix, prelastnumber, validatepax, blockresort) " &
             "values (1, @p0, @p1, @p2, '', '', '', '', '', '', @p3, '', 5, '', 0, 0, 0)", id, code, name, contact)
        ' The vendor reuses the resort id as its vendorid and resortid, the name as vendorname and
        ' the code as vendorcode, with currencyid 1.
        Exec("insert into accounts.dbo.vendormaster (vendorid, companyid, vendorname, address1, address2, contactname, resortid, currencyid, vendorcode) values (@p0, 1, @p2, '', '', @p3, @p0, 1, @p1)", id, code, name, contact)
    End Sub

    ''' <summary>
    ''' Opens the resort list and runs open on it (New, or Edit of a row), then the steps; the list is
    ''' closed once frmResort is gone.
    ''' </summary>
    Private Shared Sub OnResortList(ByVal open As Func(Of Form, Boolean), ByVal ParamArray steps() As Func(Of Boolean))
        ' Captured by the first step, so the closing step can click Close on the same list.
        Dim list As Form = Nothing
        Dim all As New List(Of Func(Of Boolean))
        all.Add(Function()
                    list = VisibleForm("frmMaster")
                    If list Is Nothing OrElse list.Tag <> "resort" Then Return False
                    Return open(list)
                End Function)
        all.AddRange(steps)
        ' Close is clicked only once frmResort has gone, so the list is never closed under an open
        ' entry form.
        all.Add(Function() VisibleForm("frmResort") Is Nothing AndAlso Click(Ctl(list, "cmdClose")))
        all.Add(Function() VisibleForm("frmMaster") Is Nothing)
        OpenTool("Resort", all.ToArray())
    End Sub

    ''' <summary>A new resort is saved with its tree, a day-use rate and its vendor in accounts.</summary>
    <Fact>
    Public Sub NewResortIsSavedWithItsTreeRatesAndVendor()
        SeedMasters()
        ' Kept for the Finally. Setting it to 1 is what enables the account-head panel checked
        ' below.
        Dim accSettings As Object = Scalar("select resortaccsettings from settings where companyid = 1")
        Exec("update settings set resortaccsettings = 1 where companyid = 1")
        Try
            Dim resort As Form = Nothing
            OnResortList(Function(l) Click(Ctl(l, "cmdNew")),
                Function()
                    resort = VisibleForm("frmResort")
                    ' Waits for the currency combo to be filled, which shows the form has finished
                    ' loading.
                    If resort Is Nothing OrElse CType(Ctl(resort, "cboCurrency"), ComboBox).Items.Count = 0 Then Return False
                    Ctl(resort, "txtCode").Text = "ZRS"
                    Ctl(resort, "txtName").Text = "Zeta Reef Resort"
                    Dim cur As ComboBox = CType(Ctl(resort, "cboCurrency"), ComboBox)
                    cur.SelectedIndex = cur.FindStringExact("US Dollar")
                    Ctl(resort, "txtContactPerson").Text = "Rhea"
                    Assert.True(Ctl(resort, "cboAccAcHead").Parent.Enabled)
                    Dim acc As ComboBox = CType(Ctl(resort, "cboAccAcHead"), ComboBox)
                    acc.SelectedIndex = acc.FindStringExact("Zeta Room Sales")
                    ' Tab 1 holds the room, meal and transfer lists and the tree.
                    CObj(Ctl(resort, "ugMasterTab")).Tabs(1).Selected = True
                    ' The radio button decides what lstRoomcategory lists: room categories here,
                    ' meal plans and transfer types for the other two options.
                    CType(Ctl(resort, "OptRoomType"), RadioButton).Checked = True
                    ' Ticking a category brings up frmRoomTypeCharaterstic, which the next step
                    ' fills in.
                    Return CheckItem(resort, "lstRoomcategory", "Zeta Reef Villa", True)
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmRoomTypeCharaterstic")
                    If f Is Nothing Then Return False
                    Dim lst As ListView = CType(Ctl(f, "lstRoomType"), ListView)
                    For Each it As ListViewItem In lst.Items
                        If it.Text = "Zeta Reef Double" Then it.Checked = True
                    Next
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    ' The meal plan is only picked once the room-type form has closed.
                    If VisibleForm("frmRoomTypeCharaterstic") IsNot Nothing Then Return False
                    CType(Ctl(resort, "OptMealPlan"), RadioButton).Checked = True
                    ' Meal plans and transfer types are listed as "code-description", unlike room
                    ' categories.
                    Return CheckItem(resort, "lstRoomcategory", "ZHB-Zeta Half Board", True)
                End Function,
                Function()
                    CType(Ctl(resort, "OptTransferType"), RadioButton).Checked = True
                    Return CheckItem(resort, "lstRoomcategory", "ZSP-Zeta Speedboat", True)
                End Function,
                Function()
                    Dim tree As TreeView = CType(Ctl(resort, "TreDetails"), TreeView)
                    ' Waits until the transfer node (index 2) has a child, that is, until all
                    ' three ticks have reached the tree.
                    If tree.Nodes(2).Nodes.Count = 0 Then Return False
                    ' Room types sit four levels down: group node, category, the category's first
                    ' child, then room type.
                    Assert.Equal("Zeta Reef Double", tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Text)
                    Assert.Equal("ZHB-Zeta Half Board", tree.Nodes(1).Nodes(0).Text)
                    Dim use As Object = Ctl(resort, "UltraGridResortUse")
                    ' Cell 1 is the criteria and cell 3 the rate, so the save stores ratepercent
                    ' 50 for "Day Use" with dayuseid 1.
                    use.Rows(0).Cells(1).Value = "Day Use"
                    use.Rows(0).Cells(3).Value = 50
                    ' View order 1 becomes the dorder of the resort's only category.
                    CObj(Ctl(resort, "UltraGridViewOrder")).Rows(0).Cells(3).Value = 1
                    Return Click(Ctl(resort, "cmdOK"))
                End Function)
            ' The id is looked up, since the form assigns it.
            Dim id As Object = Scalar("select resortid from resort where companyid = 1 and resortcode = 'ZRS' and name = 'Zeta Reef Resort' and contactperson = 'Rhea'")
            Assert.NotNull(id)
            ' The vendor row carries the resort's name and code, and currencyid 1 for the chosen
            ' currency.
            Assert.Equal("Zeta Reef Resort", Scalar("select vendorname from accounts.dbo.vendormaster where companyid = 1 and resortid = @p0 and vendorcode = 'ZRS' and currencyid = 1", id))
            ' The first ticked category is stored with rrcid 1, and its room type with rrtid 1
            ' under that rrcid.
            Assert.Equal(1, CInt(Scalar("select dorder from resortroomcategory where companyid = 1 and resortid = @p0 and roomcategoryid = @p1 and rrcid = 1", id, Cat)))
            Assert.Equal(RoomType, CInt(Scalar("select roomtypeid from resortroomtype where companyid = 1 and resortid = @p0 and rrcid = 1 and rrtid = 1", id)))
            Assert.Equal(Meal, CInt(Scalar("select mealid from resortmealplans where companyid = 1 and resortid = @p0", id)))
            Assert.Equal(Transfer, CInt(Scalar("select transfertypeid from resorttransfertypes where companyid = 1 and resortid = @p0", id)))
            Assert.Equal(50D, CDec(Scalar("select ratepercent from resortdayuserate where companyid = 1 and resortid = @p0 and criteria = 'Day Use' and dayuseid = 1", id)))
            Assert.Equal("Rhea", Scalar("select name from resortcontactperson where companyid = 1 and resortid = @p0 and personid = 1", id))
            Assert.Equal(Account, CInt(Scalar("select accomodationaccid from resort where companyid = 1 and resortid = @p0", id)))
            ' Only the accommodation head was chosen, so the facility head stays null.
            Assert.True(IsDBNull(Scalar("select facilityaccid from resort where companyid = 1 and resortid = @p0", id)))
        Finally
            ' The setting is restored before Cleanup, whether or not the steps succeeded.
            Exec("update settings set resortaccsettings = @p0 where companyid = 1", accSettings)
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' A room category that a booking of the resort uses cannot be unticked: spCheckRoomCategoryUsed
    ''' reports it in use and the category stays in the resort's tree.
    ''' </summary>
    <Fact>
    Public Sub RoomCategoryInUseCannotBeRemovedFromTheResort()
        SeedMasters()
        SeedResort(UsedResort, "ZRU", "Zeta Used Resort", "Uma")
        ' The category and room type make up the resort's tree. The reservation below, with
        ' cancelledbit 0, uses the same category.
        Exec("insert into resortroomcategory (companyid, resortid, roomcategoryid, rrcid, dorder, active, noofrooms) values (1, @p0, @p1, 1, 1, 1, 5)", UsedResort, Cat)
        Exec("insert into resortroomtype (companyid, resortid, rrcid, rrtid, roomtypeid) values (1, @p0, 1, 1, @p1)", UsedResort, RoomType)
        Exec("insert into reservationheader (companyid, reservationid, reservationno, resortid, cancelledbit) values (1, @p0, 'ZU/1', @p0, 0)", UsedResort)
        ' This detail row is what makes Cat count as used by a booking of UsedResort.
        Exec("insert into reservationaccomodationdetails (companyid, reservationid, resaccid, roomcategoryid, noofrooms, arrdate, depdate) values (1, @p0, 1, @p1, 1, '2026-12-20', '2026-12-22')", UsedResort, Cat)
        Try
            Dim resort As Form = Nothing
            OnResortList(
                Function(l)
                    ' Column 1 of the resort list holds the resort code.
                    Assert.True(SelectRow(Ctl(l, "ugMasterGrid"), 1, "ZRU"))
                    Return Click(Ctl(l, "cmdEdit"))
                End Function,
                Function()
                    resort = VisibleForm("frmResort")
                    If resort Is Nothing OrElse Ctl(resort, "txtCode").Text <> "ZRU" Then Return False
                    CObj(Ctl(resort, "ugMasterTab")).Tabs(1).Selected = True
                    CType(Ctl(resort, "OptRoomType"), RadioButton).Checked = True
                    Dim lst As ListView = CType(Ctl(resort, "lstRoomcategory"), ListView)
                    ' The category must start out ticked. Otherwise unticking it would prove
                    ' nothing.
                    Assert.True(lst.Items.Cast(Of ListViewItem)().Single(Function(it) it.Text = "Zeta Reef Villa").Checked)
                    ' The untick brings up a removal confirmation (answered Yes), then the in-use
                    ' message (OK), then the room-type form, which is cancelled.
                    Return CheckItem(resort, "lstRoomcategory", "Zeta Reef Villa", False)
                End Function,
                Function() Answer("Yes"),
                Function() Answer("OK"),
                Function()
                    Dim f As Form = VisibleForm("frmRoomTypeCharaterstic")
                    If f Is Nothing Then Return False
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function()
                    If VisibleForm("frmRoomTypeCharaterstic") IsNot Nothing Then Return False
                    Dim tree As TreeView = CType(Ctl(resort, "TreDetails"), TreeView)
                    ' After the refusal the tree still holds just the one category, and the list
                    ' item is still ticked.
                    Assert.Equal(1, tree.Nodes(0).Nodes.Count)
                    Assert.Equal("Zeta Reef Villa", tree.Nodes(0).Nodes(0).Text)
                    Dim lst As ListView = CType(Ctl(resort, "lstRoomcategory"), ListView)
                    Assert.True(lst.Items.Cast(Of ListViewItem)().Single(Function(it) it.Text = "Zeta Reef Villa").Checked)
                    Return Click(Ctl(resort, "cmdCancel"))
                End Function)
            ' Messages are recorded in the order they showed: the confirmation first, then the
            ' refusal.
            Assert.Equal("Are you sure you want to remove the selected record?", Messages(0).Trim())
            Assert.Equal("Data in use. Can't uncheck.", Messages(1).Trim())
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Resort opened for edit from the list: a day-use rate entered in the grid is saved with OK,
    ''' and the grid shows it again, flag by flag, when the resort is opened next.
    ''' </summary>
    <Fact>
    Public Sub EditedResortSavesAndShowsItsDayUseRate()
        SeedMasters()
        SeedResort(DayResort, "ZRD", "Zeta Day Resort", "Dai")
        Exec("insert into resortroomcategory (companyid, resortid, roomcategoryid, rrcid, dorder, active, noofrooms) values (1, @p0, @p1, 1, 1, 1, 5)", DayResort, Cat)
        Exec("insert into resortroomtype (companyid, resortid, rrcid, rrtid, roomtypeid) values (1, @p0, 1, 1, @p1)", DayResort, RoomType)
        Exec("insert into resortmealplans (companyid, resortid, mealid) values (1, @p0, @p1)", DayResort, Meal)
        Exec("insert into resorttransfertypes (companyid, resortid, transfertypeid) values (1, @p0, @p1)", DayResort, Transfer)
        Try
            Dim resort As Form = Nothing
            Dim shown As String = Nothing
            ' Kept in a variable so the resort can be opened again from the list once the first
            ' save has closed it.
            Dim openEdit As Func(Of Form, Boolean) = Function(l) SelectRow(Ctl(l, "ugMasterGrid"), 1, "ZRD") AndAlso Click(Ctl(l, "cmdEdit"))
            OnResortList(openEdit,
                Function()
                    resort = VisibleForm("frmResort")
                    If resort Is Nothing OrElse Ctl(resort, "txtCode").Text <> "ZRD" Then Return False
                    Dim use As Object = Ctl(resort, "UltraGridResortUse")
                    ' Cells 2, 4 and 6 hold Y/N flags, and cells 3 and 5 hold rates.
                    use.Rows(0).Cells(1).Value = "Late Checkout"
                    use.Rows(0).Cells(2).Value = "Y"
                    use.Rows(0).Cells(3).Value = 30
                    use.Rows(0).Cells(4).Value = "N"
                    use.Rows(0).Cells(5).Value = 12
                    use.Rows(0).Cells(6).Value = "Y"
                    ' On the day-use tab, Enter in the last column opens the next day-use row.
                    CObj(Ctl(resort, "ugMasterTab")).Tabs(2).Selected = True
                    use.ActiveCell = use.Rows(0).Cells(6)
                    ' The next step waits for a second row before filling it, so a key press that
                    ' adds no row holds the run there.
                    Return Press(CType(use, Control), Keys.Enter)
                End Function,
                Function()
                    Dim use As Object = Ctl(resort, "UltraGridResortUse")
                    If use.Rows.Count < 2 Then Return False
                    use.Rows(1).Cells(1).Value = "Early Checkin"
                    use.Rows(1).Cells(3).Value = 20
                    ' Row 2 is given only a criteria and a rate. Its flags stay at their defaults.
                    Return Click(Ctl(resort, "cmdOK"))
                End Function,
                Function() VisibleForm("frmResort") Is Nothing AndAlso openEdit(VisibleForm("frmMaster")),
                Function()
                    resort = VisibleForm("frmResort")
                    If resort Is Nothing OrElse Ctl(resort, "txtCode").Text <> "ZRD" Then Return False
                    Dim row As Object = CObj(Ctl(resort, "UltraGridResortUse")).Rows(0)
                    ' The six cells are joined with "|" so a single comparison covers each of
                    ' them.
                    shown = String.Join("|", row.Cells(1).Text, row.Cells(2).Text, row.Cells(3).Text, row.Cells(4).Text, row.Cells(5).Text, row.Cells(6).Text)
                    Return Click(Ctl(resort, "cmdCancel"))
                End Function)
            ' The flags Y, N, Y are stored as bits, giving two 1s and one 0, and the rates 30 and
            ' 12 are stored with four decimals.
            Assert.Equal("1|Late Checkout|30.0000|1|1|0|12.0000", RowText("select dayuseid, criteria, ratepercent, percentage, active, percentagebill, ratepercentbill from resortdayuserate where companyid = 1 and resortid = @p0", DayResort))
            ' The second row gets dayuseid 2. Its untouched flags and bill rate are stored as 0.
            Assert.Equal("2|Early Checkin|20.0000|0|0|0|0.0000", RowText("select dayuseid, criteria, ratepercent, percentage, active, percentagebill, ratepercentbill from resortdayuserate where companyid = 1 and resortid = @p0 and dayuseid = 2", DayResort))
            ' Reopened, the grid shows the rates with two decimals (30.00, 12.00) and the flags as
            ' Y and N again.
            Assert.Equal("Late Checkout|Y|30.00|N|12.00|Y", shown)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Resort opened for edit and saved with OK: each room category keeps its own room types when
    ''' the view order runs opposite to the order the categories were stored in (RRCID).
    ''' </summary>
    <Fact>
    Public Sub EditedResortKeepsEachCategorysRoomTypes()
        SeedMasters()
        SeedResort(OrderResort, "ZRO", "Zeta Order Resort", "Ora")
        ' Cat is stored first (rrcid 1) but shown second (dorder 2), and Cat2 is the reverse. The
        ' view order thus runs against the stored order.
        Exec("insert into resortroomcategory (companyid, resortid, roomcategoryid, rrcid, dorder, active, noofrooms) values (1, @p0, @p1, 1, 2, 1, 5), (1, @p0, @p2, 2, 1, 1, 5)", OrderResort, Cat, Cat2)
        ' Each room type hangs on its category through rrcid: RoomType under 1, RoomType2 under 2.
        Exec("insert into resortroomtype (companyid, resortid, rrcid, rrtid, roomtypeid) values (1, @p0, 1, 1, @p1), (1, @p0, 2, 1, @p2)", OrderResort, RoomType, RoomType2)
        Exec("insert into resortmealplans (companyid, resortid, mealid) values (1, @p0, @p1)", OrderResort, Meal)
        Exec("insert into resorttransfertypes (companyid, resortid, transfertypeid) values (1, @p0, @p1)", OrderResort, Transfer)
        Try
            OnResortList(Function(l) SelectRow(Ctl(l, "ugMasterGrid"), 1, "ZRO") AndAlso Click(Ctl(l, "cmdEdit")),
                Function()
                    Dim resort As Form = VisibleForm("frmResort")
                    If resort Is Nothing OrElse Ctl(resort, "txtCode").Text <> "ZRO" Then Return False
                    ' OK with no edits: the save alone must not swap room types between
                    ' categories.
                    Return Click(Ctl(resort, "cmdOK"))
                End Function)
            ' Joins on rrcid, so each check finds the room type stored under that category's
            ' current rrcid.
            Dim sql As String = "select rrt.roomtypeid from resortroomtype rrt inner join resortroomcategory rrc on rrc.rrcid = rrt.rrcid and rrc.resortid = rrt.resortid and rrc.companyid = rrt.companyid where rrt.companyid = 1 and rrt.resortid = @p0 and rrc.roomcategoryid = @p1"
            Assert.Equal(RoomType, CInt(Scalar(sql, OrderResort, Cat)))
            Assert.Equal(RoomType2, CInt(Scalar(sql, OrderResort, Cat2)))
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' A resort row with only its code and name (no fax, website, comments, flags...) opens for
    ''' edit with its values and its room tree, and no message.
    ''' </summary>
    <Fact>
    Public Sub ResortWithEmptyOptionalColumnsOpensForEdit()
        SeedMasters()
        ' Only code and name are given. Every other resort column keeps whatever the table
        ' supplies, and no vendor row is made.
        Exec("insert into resort (companyid, resortid, resortcode, name) values (1, @p0, 'ZRB', 'Zeta Bare Resort')", BareResort)
        ' One category is given so the tree has something to show on opening.
        Exec("insert into resortroomcategory (companyid, resortid, roomcategoryid, rrcid, dorder, active, noofrooms) values (1, @p0, @p1, 1, 1, 1, 5)", BareResort, Cat)
        Try
            OnResortList(Function(l) SelectRow(Ctl(l, "ugMasterGrid"), 1, "ZRB") AndAlso Click(Ctl(l, "cmdEdit")),
                Function()
                    ' Any box showing is dismissed with OK and the step tried again. The empty
                    ' Messages check at the end still fails the test for it.
                    If AnswerBox("OK") Then Return False
                    Dim resort As Form = VisibleForm("frmResort")
                    If resort Is Nothing Then Return False
                    Assert.Equal("ZRB", Ctl(resort, "txtCode").Text)
                    Assert.Equal("Zeta Bare Resort", Ctl(resort, "txtName").Text)
                    ' An empty fax column must come through as blank text.
                    Assert.Equal("", Ctl(resort, "txtFaxNo").Text)
                    Dim tree As TreeView = CType(Ctl(resort, "TreDetails"), TreeView)
                    Assert.Equal("Zeta Reef Villa", tree.Nodes(0).Nodes(0).Text)
                    Return Click(Ctl(resort, "cmdCancel"))
                End Function)
            Assert.Empty(Messages)
        Finally
            Cleanup()
        End Try
    End Sub

    ''' <summary>A new resort: a key pressed in the view-order grid while it has no rows does nothing.</summary>
    <Fact>
    Public Sub KeyInTheEmptyViewOrderGridDoesNothing()
        OnResortList(Function(l) Click(Ctl(l, "cmdNew")),
            Function()
                Dim resort As Form = VisibleForm("frmResort")
                If resort Is Nothing Then Return False
                ' Tab 2 holds the view-order grid. On a new resort it has no rows yet.
                CObj(Ctl(resort, "ugMasterTab")).Tabs(2).Selected = True
                Dim grid As Object = Ctl(resort, "UltraGridViewOrder")
                Assert.Equal(0, CInt(grid.Rows.Count))
                ' Raised here rather than through Press, so that an error in the handlers fails the step.
                Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' The protected handlers are called by reflection. An exception from them then
                ' surfaces inside this step, wrapped in a TargetInvocationException.
                GetType(Control).GetMethod("OnKeyDown", flags).Invoke(grid, New Object() {New KeyEventArgs(Keys.Down)})
                ' A key press as well as a key down, since the grid can handle the two separately.
                GetType(Control).GetMethod("OnKeyPress", flags).Invoke(grid, New Object() {New KeyPressEventArgs("1"c)})
                Return True
            End Function,
            Function() Click(Ctl(VisibleForm("frmResort"), "cmdCancel")),
            Function()
                ' Cancel may leave a question open. It is answered No, and the step stays false
                ' until frmResort has closed.
                If VisibleForm("frmResort") Is Nothing Then Return True
                Answer("No")
                Return False
            End Function)
    End Sub

    ''' <summary>
    ''' New resort with two room categories, each given its room type as it is ticked: Edit Room
    ''' Types on the first category and OK leave the last category's room types as they were.
    ''' </summary>
    <Fact>
    Public Sub NewResortRoomTypesEditOfOneCategoryLeavesTheOther()
        SeedMasters()
        Try
            Dim resort As Form = Nothing
            Dim shown As New List(Of String)
            ' Ticks the named room type in the room-type form and confirms with OK. It returns
            ' False until that form is showing.
            Dim tick As Func(Of String, Boolean) = Function(roomType)
                                                      Dim f As Form = VisibleForm("frmRoomTypeCharaterstic")
                                                      If f Is Nothing Then Return False
                                                      For Each it As ListViewItem In CType(Ctl(f, "lstRoomType"), ListView).Items
                                                          If it.Text = roomType Then it.Checked = True
                                                      Next
                                                      Return Click(Ctl(f, "cmdOK"))
                                                  End Function
            OnResortList(Function(l) Click(Ctl(l, "cmdNew")),
                Function()
                    resort = VisibleForm("frmResort")
                    If resort Is Nothing OrElse CType(Ctl(resort, "cboCurrency"), ComboBox).Items.Count = 0 Then Return False
                    CObj(Ctl(resort, "ugMasterTab")).Tabs(1).Selected = True
                    CType(Ctl(resort, "OptRoomType"), RadioButton).Checked = True
                    ' Ticking Zeta Reef Villa first makes it the first category in the tree.
                    Return CheckItem(resort, "lstRoomcategory", "Zeta Reef Villa", True)
                End Function,
                Function() tick("Zeta Reef Double"),
                Function() VisibleForm("frmRoomTypeCharaterstic") Is Nothing AndAlso CheckItem(resort, "lstRoomcategory", "Zeta Lagoon Suite", True),
                Function() tick("Zeta Lagoon Twin"),
                Function()
                    If VisibleForm("frmRoomTypeCharaterstic") IsNot Nothing Then Return False
                    Dim lst As ListView = CType(Ctl(resort, "lstRoomcategory"), ListView)
                    For Each it As ListViewItem In lst.Items
                        ' Leaves Zeta Reef Villa as the only selected category, so Edit Room Types
                        ' acts on it alone.
                        it.Selected = (it.Text = "Zeta Reef Villa")
                    Next
                    Return Click(Ctl(resort, "cmdEditRT"))
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmRoomTypeCharaterstic")
                    If f Is Nothing Then Return False
                    ' OK without changing anything, so any change to either category comes from
                    ' the save path itself.
                    Return Click(Ctl(f, "cmdOK"))
                End Function,
                Function()
                    If VisibleForm("frmRoomTypeCharaterstic") IsNot Nothing Then Return False
                    ' The categories are read in tree order, each paired with the room types under
                    ' its first child.
                    For Each cat As TreeNode In CType(Ctl(resort, "TreDetails"), TreeView).Nodes(0).Nodes
                        For Each rt As TreeNode In cat.Nodes(0).Nodes
                            shown.Add(cat.Text & ": " & rt.Text)
                        Next
                    Next
                    Return Click(Ctl(resort, "cmdCancel"))
                End Function)
            ' Each category still lists only its own room type: Reef Villa with Reef Double, and
            ' Lagoon Suite with Lagoon Twin.
            Assert.Equal(New String() {"Zeta Reef Villa: Zeta Reef Double", "Zeta Lagoon Suite: Zeta Lagoon Twin"}, shown.ToArray())
        Finally
            ' Cleanup also covers the masters SeedMasters inserted, since this test saves no
            ' resort.
            Cleanup()
        End Try
    End Sub
End Class
