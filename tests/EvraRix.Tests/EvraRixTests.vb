Imports Xunit

''' <summary>
''' Rate updating through EvraRix.clsUpdateRate.Show(hub) as the hub calls it: the confirmed
''' booking that has no adult rate is listed, and applying rates is refused while no verified rate
''' sheet covers its stay.
''' </summary>
Public Class EvraRixTests
    ''' <summary>
    ''' Fixed id shared by every row the first test inserts: reservation, resort, operator, room
    ''' category and rights user all use 9407. Each other test uses its own id (9417, 9427, 9437,
    ''' 9447), so their rows never overlap.
    ''' </summary>
    Const Id As Integer = 9407

    ''' <summary>
    ''' Removes every row the first test inserts, keyed on Id. It deletes the reservation's rate,
    ''' room, pax and header rows first, then the resort, operator and category they point at, which
    ''' is the reverse of the insert order. It runs before the test so rows left by an aborted run
    ''' cannot clash with the fixed ids, and again in Finally.
    ''' </summary>
    Private Shared Sub Cleanup()
        Exec("delete from reservationaccomodationrates where reservationid = @p0", Id)
        Exec("delete from reservationaccomodationdetails where reservationid = @p0", Id)
        Exec("delete from reservationpaxdetails where reservationid = @p0", Id)
        Exec("delete from reservationheader where reservationid = @p0", Id)
        Exec("delete from roomcategory where roomcategoryid = @p0", Id)
        Exec("delete from touroperator where toid = @p0", Id)
        Exec("delete from resort where resortid = @p0", Id)
        Exec("delete from userrightsdetails where userid = @p0", Id)
    End Sub

    ''' <summary>
    ''' Builds a clsUpdateRate with its connection and session fields set, ready for Show(hub). The
    ''' user id is passed in so each test can pair it with a rights row keyed on that id, or leave
    ''' that row out.
    ''' </summary>
    Private Shared Function Launcher(ByVal user As Integer) As EvraRix.clsUpdateRate
        Dim c As New EvraRix.clsUpdateRate
        ' Server, database, user and password for the reservation side come from the "conres"
        ' settings section; the accounts side reuses the same server, user and password against
        ' the "accounts" database.
        c.server = Setting("conres", "server")
        c.resdatabase = Setting("conres", "database")
        c.accdatabase = "accounts"
        c.resuserid = Setting("conres", "user")
        c.accuserid = c.resuserid
        c.respassword = Setting("conres", "pwd")
        c.accpassword = c.respassword
        c.dtmProductDate = New Date(2024, 1, 31)
        c.intCompanyID = 1
        c.intUserID = user
        c.strMsgCaption = "Rates test"
        c.strProjectKey = "CALDANIX/VB/PROJ/002"
        ' Interface 1505 is the same id the tests write into userrightsdetails, so the rights
        ' lookup for this user finds that row.
        c.intInterfaceId = 1505
        Return c
    End Function

    <Fact>
    Public Sub BookingWithoutRatesIsListedAndNeedsARateSheet()
        Cleanup()
        ' Seeds a confirmed, uncancelled, unrejected booking with one pax, one room for 10 to 17
        ' February, and a rate row whose adultrate is 0. No rate sheet is inserted for its resort
        ' or operator.
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'NRR', 'No Rate Resort')", Id)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'NRT', 'No Rate Tours')", Id)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'NRRC', 'No rate room')", Id)
        Exec("insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, reservationdate, cancelledbit, rejectchk, confirmchk, reservationstatus, resortrequestno, toreqno) values (@p0, 1, 'NR-9407', @p0, @p0, '2024-01-15', 0, 0, 1, 'Confirmed', 'RR1', 'TR1')", Id)
        Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname) values (@p0, 1, 1, 'Rateless Guest')", Id)
        Exec("insert into reservationaccomodationdetails (reservationid, companyid, resaccid, roomcategoryid, arrdate, depdate, noofrooms) values (@p0, 1, 1, @p0, '2024-02-10', '2024-02-17', 1)", Id)
        ' The zero adultrate is what puts this booking in the list of bookings without rates.
        Exec("insert into reservationaccomodationrates (reservationid, companyid, adultrate, fromdate, todate) values (@p0, 1, 0, '2024-02-10', '2024-02-17')", Id)
        ' Rights row for the test user on interface 1505. The last test shows the rate button is
        ' off without such a row.
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1505, 'NEDP')", Id)
        Try
            Dim c As EvraRix.clsUpdateRate = Launcher(Id)
            Dim hub As Form = Nothing
            Dim list As Form = Nothing
            ' Run gets a start action that opens an MDI hub and shows the class inside it, then a
            ' chain of steps. Each step returns False while the form it needs is not open yet, so
            ' it never acts on a missing form.
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.Show(hub)
                End Sub,
                Function()
                    ' Column 0 of the grid holds the reservation id, column 1 the reservation
                    ' number and column 7 the pax name; the asserts below check those against the
                    ' seeded values.
                    list = VisibleForm("frmnorateres")
                    If list Is Nothing Then Return False
                    Dim grid As Object = Ctl(list, "Ugreservationdetails")
                    Dim found As Object = Nothing
                    ' Scans every row and keeps the last one whose id matches, so the test does
                    ' not depend on where the booking sorts among other rateless bookings.
                    For i As Integer = 0 To grid.Rows.Count - 1
                        If CInt(grid.Rows(i).Cells(0).Value) = Id Then found = grid.Rows(i)
                    Next
                    Assert.NotNull(found)
                    Assert.Equal("NR-9407", found.Cells(1).Text)
                    Assert.Equal("Rateless Guest", found.Cells(7).Text)
                    ' The row is made both active and selected before cmdrate is clicked, so the
                    ' rate command works on this booking.
                    found.Activated = True
                    found.Selected = True
                    Return Click(Ctl(list, "cmdrate"))
                End Function,
                Function() Answer("OK"),
                Function()
                    ' With no verified sheet covering 10 to 17 February, the rate command shows
                    ' this message instead of opening FrmRateView. All captured messages are
                    ' joined so the text can appear in any of them.
                    Assert.Contains("Rate sheet not available", String.Join(" | ", Messages))
                    Assert.Null(VisibleForm("FrmRateView"))
                    list.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            ' Runs whether or not an assert failed, so the fixed-id rows never leak into a later
            ' run.
            Cleanup()
        End Try
    End Sub

    ''' <summary>
    ''' Applying rates: the booking's market is picked in FrmRateView and OK runs spReservationRates,
    ''' which writes the selling and billing rates of the stay; the booking then leaves the list.
    ''' </summary>
    <Fact>
    Public Sub RatesOfTheMarketAreAppliedToTheBooking()
        Const B As Integer = 9417
        ' Local cleanup for this test's id 9417 and its second rate sheet 9418. Sheet rows go
        ' detail-first, and billing and transfer rates are cleared too, because applying rates can
        ' write them.
        Dim clean As Action = Sub()
                                  Exec("delete from reservationaccomodationrates where reservationid = @p0", B)
                                  Exec("delete from reservationaccomodationbillrates where reservationid = @p0", B)
                                  Exec("delete from reservationtransferrates where reservationid = @p0", B)
                                  Exec("delete from reservationaccomodationdetails where reservationid = @p0", B)
                                  Exec("delete from reservationpaxdetails where reservationid = @p0", B)
                                  Exec("delete from reservationheader where reservationid = @p0", B)
                                  Exec("delete from ratesheetaccodetail where ratesheetid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from ratesheetdetail where ratesheetid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from ratesheetheader where ratesheetid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from market where marketid = @p0", B)
                                  Exec("delete from roomcategory where roomcategoryid = @p0", B)
                                  Exec("delete from touroperator where toid = @p0", B)
                                  Exec("delete from resort where resortid = @p0", B)
                                  Exec("delete from userrightsdetails where userid = @p0", B)
                              End Sub
        clean()
        ' The resort's ratesonperroom is set to 0; the expected amounts below are computed per
        ' adult, not per room.
        Exec("insert into resort (resortid, companyid, resortcode, name, ratesonperroom) values (@p0, 1, 'RAR', 'Rated Resort', 0)", B)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'RAT', 'Rated Tours')", B)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'RARC', 'Rated room')", B)
        Exec("insert into market (companyid, marketid, marketcode, marketname) values (1, @p0, 'RM', 'Rated Market')", B)
        ' the operator's selling sheet (100 a night per adult) and the resort's billing sheet (80)
        Exec("insert into ratesheetheader (companyid, ratesheetid, resortid, toid, marketid, sprate, verified, ratesheetcode, ratesheetdesc) values (1, @p0, @p0, @p0, @p0, 0, 1, 'RS-SELL', 'Selling rates')", B)
        ' The billing sheet has a null toid while the selling sheet carries the operator. That
        ' null toid is the only difference between the two sheets' headers apart from id, code and
        ' description. Both are verified, both have sprate 0, and both belong to the one market.
        Exec("insert into ratesheetheader (companyid, ratesheetid, resortid, toid, marketid, sprate, verified, ratesheetcode, ratesheetdesc) values (1, @p1, @p0, null, @p0, 0, 1, 'RS-BILL', 'Billing rates')", B, B + 1)
        ' Each sheet gets one period covering all of February, which contains the whole 10 to 17
        ' stay. It also gets one room rate for the booking's room category, room type 1 and meal
        ' plan 1, with child rate 0.
        For Each sheet As Integer In New Integer() {B, B + 1}
            Exec("insert into ratesheetdetail (companyid, ratesheetid, ratecodeperiodid, startdate, enddate) values (1, @p0, 1, '2024-02-01', '2024-02-29')", sheet)
            ' Rate is 100 on the selling sheet (id B) and 80 on the billing sheet (id B + 1).
            Exec("insert into ratesheetaccodetail (companyid, ratesheetid, ratesheetperiodid, rateaccid, roomcategoryid, roomtypeid, mealplanid, rate, childrate) values (1, @p0, 1, 1, @p1, 1, 1, @p2, 0)", sheet, B, If(sheet = B, 100, 80))
        Next
        Exec("insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, reservationdate, cancelledbit, rejectchk, confirmchk, reservationstatus, resortrequestno, toreqno) values (@p0, 1, 'RA-9417', @p0, @p0, '2024-01-15', 0, 0, 1, 'Confirmed', 'RR2', 'TR2')", B)
        Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname) values (@p0, 1, 1, 'Rated Guest')", B)
        ' Two adults, no children or infants and no off days. Those counts drive the amounts
        ' checked after Run: the adult rate times nights times adults.
        Exec("insert into reservationaccomodationdetails (reservationid, companyid, resaccid, roomcategoryid, roomtypeid, mealplanid, arrdate, depdate, noofrooms, noofadults, noofchild, noofinfants, offdays) values (@p0, 1, 1, @p0, 1, 1, '2024-02-10', '2024-02-17', 1, 2, 0, 0, 0)", B)
        Exec("insert into reservationaccomodationrates (reservationid, companyid, adultrate, fromdate, todate) values (@p0, 1, 0, '2024-02-10', '2024-02-17')", B)
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1505, 'NEDP')", B)
        Try
            Dim c As EvraRix.clsUpdateRate = Launcher(B)
            Dim hub As Form = Nothing
            Dim list As Form = Nothing
            Dim view As Form = Nothing
            ' True while the booking's row is in the grid, found by matching column 0 to B. The
            ' final step uses it to confirm the booking left the list once rates were applied.
            Dim listed As Func(Of Boolean) = Function() PickRow(Ctl(list, "Ugreservationdetails"), 0, B)
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.Show(hub)
                End Sub,
                Function()
                    list = VisibleForm("frmnorateres")
                    If list Is Nothing Then Return False
                    Assert.True(listed())
                    ' PickRow must have left the booking as the grid's first selected row, because
                    ' cmdrate acts on the selection.
                    Assert.Equal(B, CInt(CObj(Ctl(list, "Ugreservationdetails")).Selected.Rows(0).Cells(0).Value))
                    Return Click(Ctl(list, "cmdrate"))
                End Function,
                Function()
                    view = VisibleForm("FrmRateView")
                    If view Is Nothing Then Return False
                    ' Only one market has a verified sheet for this resort and operator, so
                    ' exactly one entry is expected and it is selected before the click.
                    Dim markets As ListView = CType(Ctl(view, "lstMarket"), ListView)
                    Assert.Equal(1, markets.Items.Count)
                    Assert.Equal("Rated Market", markets.Items(0).Text)
                    markets.Items(0).Selected = True
                    ' The special-rate box is cleared, matching sprate 0 on both seeded sheets,
                    ' before the market click loads rates.
                    CType(Ctl(view, "chkSpecialRate"), CheckBox).Checked = False
                    ' Raises the list view's click handler directly, since setting Selected alone
                    ' does not fire it. The step's result is whatever Raise returns.
                    Return Raise(markets, "OnClick")
                End Function,
                Function()
                    Dim rates As Object = Ctl(view, "ugRate")
                    ' Waits until the rate grid has filled. Column 2 of its first row must be the
                    ' selling sheet's code, which shows the selling sheet, not the billing one,
                    ' feeds the first row.
                    If CInt(rates.Rows.Count) = 0 Then Return False
                    Assert.Equal("RS-SELL", rates.Rows(0).Cells(2).Text)
                    Return Click(Ctl(view, "cmdOK"))
                End Function,
                Function()
                    ' Once OK has run, the view closes. The booking's adult rate is no longer
                    ' zero, so it drops out of the list.
                    If VisibleForm("FrmRateView") IsNot Nothing Then Return False
                    Assert.False(listed())
                    list.Close()
                    hub.Close()
                    Return True
                End Function)
            ' 7 nights for 2 adults: 100 a night sold, 80 a night billed
            Assert.Equal("1|2024-02-10|2024-02-17|1|1400.0000|0.0000|1400.0000", RowText("select count(*), max(fromdate), max(todate), max(noofrooms), max(adultrate), max(childrate), max(amount) from reservationaccomodationrates where companyid = 1 and reservationid = @p0", B))
            ' RowText joins the columns with "|", and money columns come back with four decimals.
            Assert.Equal("1|1120.0000|1120.0000", RowText("select count(*), max(adultbillrate), max(amount) from reservationaccomodationbillrates where companyid = 1 and reservationid = @p0", B))
        Finally
            clean()
        End Try
    End Sub

    ''' <summary>
    ''' The rate view marks the market of the booking's latest invoice in the Invoice column and the
    ''' market of its latest bill in the Bill column, also when the two markets differ.
    ''' </summary>
    <Fact>
    Public Sub InvoiceAndBillMarketsAreMarkedInTheirOwnColumns()
        Const B As Integer = 9427
        ' Also clears the accounts database's invoice and bill rows and their rate lines. These
        ' are what tell the view which market the booking was last invoiced and billed in.
        Dim clean As Action = Sub()
                                  Exec("delete from accounts.dbo.resaccomodationrates where reservationid = @p0", B)
                                  Exec("delete from accounts.dbo.resaccountsinvoice where invoiceid = @p0", B)
                                  Exec("delete from accounts.dbo.resaccomodationbillrates where reservationid = @p0", B)
                                  Exec("delete from accounts.dbo.resaccountsbill where billid = @p0", B)
                                  Exec("delete from reservationaccomodationrates where reservationid = @p0", B)
                                  Exec("delete from reservationaccomodationdetails where reservationid = @p0", B)
                                  Exec("delete from reservationpaxdetails where reservationid = @p0", B)
                                  Exec("delete from reservationheader where reservationid = @p0", B)
                                  Exec("delete from ratesheetdetail where ratesheetid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from ratesheetheader where ratesheetid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from market where marketid in (@p0, @p1)", B, B + 1)
                                  Exec("delete from roomcategory where roomcategoryid = @p0", B)
                                  Exec("delete from touroperator where toid = @p0", B)
                                  Exec("delete from resort where resortid = @p0", B)
                                  Exec("delete from userrightsdetails where userid = @p0", B)
                              End Sub
        clean()
        Exec("insert into resort (resortid, companyid, resortcode, name) values (@p0, 1, 'MKR', 'Marked Resort')", B)
        Exec("insert into touroperator (toid, companyid, tocode, toname) values (@p0, 1, 'MKT', 'Marked Tours')", B)
        Exec("insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, 1, 'MKRC', 'Marked room')", B)
        ' Two markets, 9427 and 9428, each named "Market " plus its id and each with one verified
        ' February sheet. Because both qualify, the view lists both and the test can check that
        ' each gets its own mark.
        For Each m As Integer In New Integer() {B, B + 1}
            Exec("insert into market (companyid, marketid, marketcode, marketname) values (1, @p0, @p1, @p1)", m, "Market " & m)
            ' Both sheets use the same resort and operator, B, so only the market separates them.
            Exec("insert into ratesheetheader (companyid, ratesheetid, resortid, toid, marketid, sprate, verified, ratesheetcode, ratesheetdesc) values (1, @p0, @p1, @p1, @p0, 0, 1, @p2, 'Selling rates')", m, B, "RS-" & m)
            Exec("insert into ratesheetdetail (companyid, ratesheetid, ratecodeperiodid, startdate, enddate) values (1, @p0, 1, '2024-02-01', '2024-02-29')", m)
        Next
        Exec("insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, reservationdate, cancelledbit, rejectchk, confirmchk, reservationstatus, resortrequestno, toreqno) values (@p0, 1, 'MK-9427', @p0, @p0, '2024-01-15', 0, 0, 1, 'Confirmed', 'RR3', 'TR3')", B)
        Exec("insert into reservationpaxdetails (reservationid, companyid, paxid, paxname) values (@p0, 1, 1, 'Marked Guest')", B)
        Exec("insert into reservationaccomodationdetails (reservationid, companyid, resaccid, roomcategoryid, arrdate, depdate, noofrooms) values (@p0, 1, 1, @p0, '2024-02-10', '2024-02-17', 1)", B)
        Exec("insert into reservationaccomodationrates (reservationid, companyid, adultrate, fromdate, todate) values (@p0, 1, 0, '2024-02-10', '2024-02-17')", B)
        ' invoiced in the first market, billed in the second
        Exec("insert into accounts.dbo.resaccountsinvoice (companyid, invoiceid, cancelled) values (1, @p0, 0)", B)
        ' The invoice rate line ties the booking to market B, and the bill rate line below ties it
        ' to market B + 1, so the two marks must land on different rows.
        Exec("insert into accounts.dbo.resaccomodationrates (companyid, invoiceid, reservationid, marketid) values (1, @p0, @p0, @p0)", B)
        Exec("insert into accounts.dbo.resaccountsbill (companyid, billid, cancelled) values (1, @p0, 0)", B)
        ' Invoice and bill headers are seeded with cancelled 0 so both count as live documents.
        Exec("insert into accounts.dbo.resaccomodationbillrates (companyid, billid, reservationid, marketid) values (1, @p0, @p0, @p1)", B, B + 1)
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1505, 'NEDP')", B)
        Try
            Dim c As EvraRix.clsUpdateRate = Launcher(B)
            Dim hub As Form = Nothing
            Dim list As Form = Nothing
            Dim view As Form = Nothing
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.Show(hub)
                End Sub,
                Function()
                    list = VisibleForm("frmnorateres")
                    If list Is Nothing Then Return False
                    Assert.True(PickRow(Ctl(list, "Ugreservationdetails"), 0, B))
                    Return Click(Ctl(list, "cmdrate"))
                End Function,
                Function()
                    view = VisibleForm("FrmRateView")
                    If view Is Nothing Then Return False
                    ' the view gains the focus when it opens, and again when a window over it closes
                    Raise(view, "OnActivated")
                    ' The step's result comes from the second activation. Marks must hold after
                    ' the view is activated a second time as well as after it opens.
                    Return Raise(view, "OnActivated")
                End Function,
                Function()
                    ' Each list item becomes its subitem texts joined by commas. The first item is
                    ' the market name, then id, Res, Invoice and Bill as far as the item has
                    ' subitems.
                    Dim marks As New List(Of String)
                    For Each item As ListViewItem In CType(Ctl(view, "lstMarket"), ListView).Items
                        Dim cells As New List(Of String)
                        For Each cell As ListViewItem.ListViewSubItem In item.SubItems
                            cells.Add(cell.Text)
                        Next
                        marks.Add(String.Join(",", cells))
                    Next
                    ' name, market id, Res, Invoice, Bill
                    Assert.Equal("Market 9427,9427,,X | Market 9428,9428,,,X", String.Join(" | ", marks))
                    ' Closing the view here lets the next step wait until it is gone before
                    ' closing the list and hub.
                    view.Close()
                    Return True
                End Function,
                Function()
                    If VisibleForm("FrmRateView") IsNot Nothing Then Return False
                    list.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            clean()
        End Try
    End Sub

    ''' <summary>A key released in the booking list while no row is active leaves the list open.</summary>
    <Fact>
    Public Sub KeyReleasedInTheListWithNoActiveRowKeepsItOpen()
        ' No booking rows are seeded here; only the rights row is needed, so the list opens with
        ' the cmdrate button usable.
        Const U As Integer = 9437
        Exec("delete from userrightsdetails where userid = @p0", U)
        Exec("insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (1, @p0, 1505, 'NEDP')", U)
        Try
            Dim c As EvraRix.clsUpdateRate = Launcher(U)
            Dim hub As Form = Nothing
            Dim list As Form = Nothing
            Run(Sub()
                    hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                    hub.Show()
                    c.Show(hub)
                End Sub,
                Function()
                    list = VisibleForm("frmnorateres")
                    If list Is Nothing Then Return False
                    Dim grid As Control = Ctl(list, "Ugreservationdetails")
                    ' Clears the grid's active row so the key handler runs with nothing to act on.
                    CObj(grid).ActiveRow = Nothing
                    ' the Tab that brought the focus into the grid is released there
                    Return Later(Sub() GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New KeyEventArgs(Keys.Tab)}))
                End Function,
                Function()
                    Assert.NotNull(VisibleForm("frmnorateres"))
                    list.Close()
                    hub.Close()
                    Return True
                End Function)
        Finally
            ' Only the rights row was inserted, so it is the only row removed.
            Exec("delete from userrightsdetails where userid = @p0", U)
        End Try
    End Sub

    ''' <summary>A user without a rights row for the interface gets the list with the rate button off.</summary>
    <Fact>
    Public Sub ListOpensWithoutARightsRowAndRatesOff()
        Const U As Integer = 9447
        ' Removing any rights row for this user is the whole setup; nothing is inserted, so no
        ' Finally cleanup is needed.
        Exec("delete from userrightsdetails where userid = @p0", U)
        Dim c As EvraRix.clsUpdateRate = Launcher(U)
        Dim hub As Form = Nothing
        Run(Sub()
                hub = New Form With {.IsMdiContainer = True, .Name = "hub"}
                hub.Show()
                c.Show(hub)
            End Sub,
            Function()
                Dim list As Form = VisibleForm("frmnorateres")
                If list Is Nothing Then Return False
                ' Without a rights row for interface 1505 the list still opens, but cmdrate starts
                ' disabled.
                Assert.False(Ctl(list, "cmdrate").Enabled)
                list.Close()
                hub.Close()
                Return True
            End Function)
    End Sub
End Class
