Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The jobs that write buying rate sheets, run as a user runs them from the hub: from the list
''' (clsSpecialRate.Show(mdiParent)) a new sheet (periods 2032) and a duplicated period (2033), from
''' the search pane (clsSpecialRate.edit()) an edited sheet (2034).
''' </summary>
Public Class JobTests

    ''' <summary>Clicks OK on the rates form; a form still open afterwards did not save.</summary>
    Private Shared Sub Save(ByVal f As Form)
        ' The check right after the click relies on the form hiding or closing only when its save
        ' succeeded. A validation message that keeps the form open therefore fails the test here,
        ' before any database assertion.
        Ui.Find(Of Button)(f, "cmdOk").PerformClick()
        Assert.False(f.Visible, "the rates form stayed open")
    End Sub

    ''' <summary>Opens the list from the hub and clicks New; the sheet's steps are set on ui beforehand.</summary>
    Private Shared Sub OpenNew(ByVal ui As Ui)
        ' The handlers that fill in the rates form are registered on ui with OnForm before this
        ' call, so callers must register them first. Run itself only opens the list and clicks
        ' New.
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Ui.Find(Of Button)(Ui.Master(hub), "cmdnew").PerformClick()
               End Sub)
    End Sub

    ''' <summary>OpenNew, and the sheet's steps ran with no message.</summary>
    Private Shared Sub RunFromNew(ByVal ui As Ui)
        OpenNew(ui)
        ' Any entry in Messages fails the test, and joining the entries with " | " puts their text
        ' into the failure output.
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
    End Sub

    ''' <summary>Fills a new sheet's header for the seeded resort and market, its first period March of the year.</summary>
    Private Shared Sub Header(ByVal f As Form, ByVal code As String, ByVal desc As String, ByVal year As Integer)
        ' These header values come back in the save tests. The infant rate typed as "5" is read
        ' back as infantbedrate 5.0000, and for 2032 the pickers make period 1 run from 2032-03-01
        ' to 2032-03-31.
        Ui.Find(Of ComboBox)(f, "cboResort").SelectedValue = Seed.Resort
        Ui.Find(Of ComboBox)(f, "cbomarket").SelectedValue = Seed.Market
        Ui.Find(Of ComboBox)(f, "cboCrrency").SelectedValue = 1
        Ui.Find(Of TextBox)(f, "txtRateCode").Text = code
        Ui.Find(Of TextBox)(f, "txtDesc").Text = desc
        Ui.Find(Of TextBox)(f, "txtInfentRate").Text = "5"
        ' Both pickers are set before cmdPeriod is clicked, so the first period added through the
        ' popup spans this month. A test that adds a second period sets no dates for it.
        Ui.Find(Of DateTimePicker)(f, "dtpFrmDt").Value = New Date(year, 3, 1)
        Ui.Find(Of DateTimePicker)(f, "dtpToDt").Value = New Date(year, 3, 31)
    End Sub

    ''' <summary>On New: the header, then a period of the popup's first room category, room type and meal plan; then the steps on the rates form.</summary>
    Private Shared Sub FirstPeriod(ByVal ui As Ui, ByVal code As String, ByVal desc As String, ByVal year As Integer, ByVal steps As Action(Of Form))
        ' The first rates-form handler only fills the header and opens the period popup. The
        ' caller's steps wait because the grids have no row until a period is added.
        ui.OnForm("frmRates", Sub(f)
                                  Header(f, code, desc, year)
                                  Ui.Find(Of Button)(f, "cmdPeriod").PerformClick()
                              End Sub)
        ui.OnForm("frmRateSheetPopup", Sub(p)
                                           For Each name As String In {"lvwRoomCategory", "lvwRoomType", "lvwMealPlans"}
                                               ' Only the first item of each list is checked. That
                                               ' gives one room category, one room type and one
                                               ' meal plan, and so a single row in the room rate
                                               ' grid.
                                               Ui.Find(Of ListView)(p, name).Items(0).Checked = True
                                           Next
                                           Ui.Find(Of Button)(p, "cmdOK").PerformClick()
                                           ' The steps are registered from inside the popup
                                           ' handler. They therefore apply to the rates form seen
                                           ' after the popup's OK has added the period and its
                                           ' rows, not to the form's first appearance.
                                           ui.OnForm("frmRates", steps)
                                       End Sub)
    End Sub

    ''' <summary>Types the first period's room rate 120, child rate 30 and transfer 9201 at 25 and 10.</summary>
    Private Shared Sub TypeRates(ByVal f As Form)
        ' Cell indexes are positional. Cell 5 of the room grid and cell 3 of the child grid are
        ' read back by the save tests as rate 120.0000 and childrate 30.0000.
        Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
        Ui.Type(rooms, rooms.Rows(0).Cells(5), "120")
        Dim children As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugChildRateMstr")
        Ui.Type(children, children.Rows(0).Cells(3), "30")
        Dim transfers As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTransferDetails")
        ' The transfer id is assigned through Value on the active cell, while its rate and child
        ' rate in cells 3 and 4 are typed. They come back as transferid 9201, rate 25.0000 and
        ' childrate 10.0000.
        transfers.ActiveCell = transfers.Rows(0).Cells(2)
        transfers.Rows(0).Cells(2).Value = 9201
        Ui.Type(transfers, transfers.Rows(0).Cells(3), "25")
        Ui.Type(transfers, transfers.Rows(0).Cells(4), "10")
    End Sub

    ''' <summary>
    ''' Sheet id of January to June of first's year, with transfer 9201 at 25 and 10, edited from the list:
    ''' its period is duplicated to first..last through the room grid's menu, then OK on the rates form.
    ''' </summary>
    Private Shared Sub DuplicatePeriod(ByVal ui As Ui, ByVal id As Integer, ByVal code As String, ByVal first As Date, ByVal last As Date)
        ' The sheet is seeded from January 1 to June 30 of first's year, and a transfer row for
        ' period 1 is inserted directly. The duplicate then has both room and transfer rates to
        ' copy.
        Seed.Reference()
        Seed.ClearYear(first.Year)
        Seed.Sheet(id, code, False, fromDate:=first.Year & "-01-01", toDate:=first.Year & "-06-30")
        Ui.Exec("insert into ratesheettransferdetail(companyid,ratesheetid,ratesheetperiodid,transferid,rate,childrate,infantrate) values(1,@p0,1,9201,25,10,0)", id)
        ui.OnForm("frmRates", Sub(f)
                                  Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                                  ' The active cell is placed on the first room row's rate, so the
                                  ' menu item is used from a row of period 1.
                                  rooms.ActiveCell = rooms.Rows(0).Cells(5)
                                  ' DuplicateGridPeriod is a non-public instance property of the
                                  ' form, so it is read by reflection. If it were renamed or made
                                  ' a field, GetProperty would return Nothing and this line would
                                  ' throw.
                                  CType(f.GetType().GetProperty("DuplicateGridPeriod", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), ToolStripMenuItem).PerformClick()
                              End Sub)
        ui.OnForm("frmDuplicateRate", Sub(d)
                                          ' The pickers take first and last exactly as given, time
                                          ' of day included.
                                          ' DuplicateStartingOnThePeriodsLastDayIsRefused relies
                                          ' on this by passing 10:15.
                                          Ui.Find(Of DateTimePicker)(d, "dtpFrmDt").Value = first
                                          Ui.Find(Of DateTimePicker)(d, "dtpToDt").Value = last
                                          Ui.Find(Of Button)(d, "cmdOk").PerformClick()
                                          ' When the duplicate is refused, the dialog stays
                                          ' visible. Closing it returns control to the rates form,
                                          ' so the Save handler below still runs and the sheet is
                                          ' saved with its original period.
                                          If d.Visible Then d.Close()
                                          ' Save is registered only after the dialog is handled,
                                          ' so it applies to the rates form once the duplicate has
                                          ' been added or refused.
                                          ui.OnForm("frmRates", AddressOf Save)
                                      End Sub)
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   ' The assertion stops the test before Edit is clicked if no master grid row was
                   ' picked for the seeded id in column 0.
                   Assert.True(Ui.Pick(Ui.Find(Of UltraGrid)(m, "ugMasterGrid"), 0, id))
                   Ui.Find(Of Button)(m, "CmdEdit").PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' A new sheet with one room row, a transfer and two supplements is saved through the popup,
    ''' then read back table by table.
    ''' </summary>
    <Fact>
    Public Sub NewBuyingSheetIsSavedWithThePopupChoices()
        ' Every test starts with Answer set to "No". Tests that close a form unsaved expect "Do
        ' you want to save the changes?" among the messages.
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2032)
        ' Each supplement is deleted before it is inserted, so a rerun against the same database
        ' does not leave two rows for one id.
        For Each s As Object() In {New Object() {9295, "RTSV", "Rate Test Sea View"}, New Object() {9296, "RTBA", "Rate Test Balcony"}}
            Ui.Exec("delete from supplements where companyid=1 and supplementid=@p0", s(0))
            Ui.Exec("insert into supplements(companyid,supplementid,supplementcode,supplementdetails) values(1,@p0,@p1,@p2)", s)
        Next
        ' the list has a blank item first, then the supplements by code
        Dim downs As Integer = CInt(Ui.Scalar("select count(*) from supplements where companyid=1 and supplementcode<'RTSV'")) + 1
        FirstPeriod(ui, "RT-NEW", "New villa sheet", 2032,
                    Sub(f)
                        ' One checked item in each popup list gives exactly one room row.
                        Assert.Equal(1, Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr").Rows.Count)
                        TypeRates(f)
                        ' two supplements: Enter on the rate of the last row opens the next row with its list
                        ' down, where the second is picked by keyboard, past the first
                        Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(4).Selected = True
                        Dim supplements As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugSuppleDetails")
                        ' The first row gets Rate Test Balcony (9296) at 15, and the second row
                        ' gets Rate Test Sea View (9295) at 20 by keyboard. The final assertion,
                        ' ordered by supplementid, therefore reads 9295|20 before 9296|15.
                        Ui.Choose(supplements, supplements.Rows(0).Cells(2), "Rate Test Balcony")
                        Ui.Type(supplements, supplements.Rows(0).Cells(3), "15")
                        ' Enter is pressed while the last row's rate cell is in edit mode, which
                        ' is the case the test expects to open a second row.
                        supplements.ActiveCell = supplements.Rows(0).Cells(3)
                        supplements.PerformAction(UltraGridAction.EnterEditMode)
                        Ui.KeyIn(f, Keys.Enter)
                        ' Both conditions are required, a second row and its supplement cell in
                        ' edit mode. The F4, Down and Enter keys that follow are sent to the form
                        ' and must act on that cell.
                        Assert.True(Ui.WaitFor(Function() supplements.Rows.Count = 2 AndAlso supplements.Rows(1).Cells(2).IsInEditMode, 5), "Enter on the rate opened no next row")
                        ' the form drops the list down by SendKeys("{F4}"), which reaches no window under the tests' X server
                        Ui.KeyIn(f, Keys.F4)
                        ' downs is the blank item plus each supplement whose code sorts before
                        ' RTSV. If RTBA is the only such code, downs is 2: starting on the blank
                        ' item, one Down reaches RTBA and the second reaches RTSV.
                        For i As Integer = 1 To downs
                            Ui.KeyIn(f, Keys.Down)
                        Next
                        ' Enter takes the highlighted item as the second row's supplement before
                        ' its rate of 20 is typed.
                        Ui.KeyIn(f, Keys.Enter)
                        Ui.Type(supplements, supplements.Rows(1).Cells(3), "20")
                        ' Save fails the test at once if the form stays open, so the database
                        ' assertions below only run after a successful save.
                        Save(f)
                    End Sub)
        RunFromNew(ui)
        ' The id is looked up by code because the form assigns it for a new sheet. max() picks the
        ' newest row if an earlier run left rows with the same code.
        Dim id As Integer = CInt(Ui.Scalar("select max(ratesheetid) from ratesheetheader where companyid=1 and ratesheetcode=@p0", "RT-NEW"))
        ' Fields are joined by "|" in the select's column order. tobit and verified are expected
        ' False, and currencyid 1 matches the value chosen in cboCrrency.
        Assert.Equal("New villa sheet|9201|9201|5.0000|False|0.0000|False|1", Seed.Rows("select ratesheetdesc,resortid,marketid,infantbedrate,tobit,sprate,verified,currencyid from ratesheetheader where companyid=1 and ratesheetid=@p0", id))
        Assert.Equal("1|2032-03-01|2032-03-31", Seed.Rows("select ratecodeperiodid,date_format(startdate,'%Y-%m-%d'),date_format(enddate,'%Y-%m-%d') from ratesheetdetail where companyid=1 and ratesheetid=@p0", id))
        ' One row is expected: period 1, the first item of each popup list, and the typed room and
        ' child rates.
        Assert.Equal("1|9201|9201|9201|120.0000|30.0000", Seed.Rows("select ratesheetperiodid,roomcategoryid,roomtypeid,mealplanid,rate,childrate from ratesheetaccodetail where companyid=1 and ratesheetid=@p0", id))
        Assert.Equal("1|9201|25.0000|10.0000", Seed.Rows("select ratesheetperiodid,transferid,rate,childrate from ratesheettransferdetail where companyid=1 and ratesheetid=@p0", id))
        ' Rows are joined by ";" in supplementid order.
        Assert.Equal("1|9295|20.0000;1|9296|15.0000", Seed.Rows("select ratesheetperiodid,supplementid,rate from ratesheetsuppdetail where companyid=1 and ratesheetid=@p0 order by supplementid", id))
    End Sub

    ''' <summary>A new sheet whose period lies in a sheet of the same resort, market and room category.</summary>
    <Fact>
    Public Sub NewSheetOverlappingAnotherIsRefused()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2039)
        ' RT-HELD spans all of 2039, so it contains the new sheet's March period. The steps type
        ' full rates, which leaves the overlap as the reason for the refusal.
        Seed.Sheet(9233, "RT-HELD", False, fromDate:="2039-01-01", toDate:="2039-12-31")
        FirstPeriod(ui, "RT-OVERLAP", "Overlapping sheet", 2039,
                    Sub(f)
                        TypeRates(f)
                        Ui.Find(Of Button)(f, "cmdOk").PerformClick()
                        ' The refused save keeps the form open, so it is closed here while Answer
                        ' is still "No".
                        If f.Visible Then f.Close()
                    End Sub)
        OpenNew(ui)
        ' The overlap text must be in the first message, and no header with code RT-OVERLAP may
        ' exist afterwards.
        Assert.True(ui.Messages.Count > 0 AndAlso ui.Messages(0).Contains("overlapping with other rates"), String.Join(" | ", ui.Messages))
        Assert.Equal(0, CInt(Ui.Scalar("select count(*) from ratesheetheader where companyid=1 and ratesheetcode=@p0", "RT-OVERLAP")))
    End Sub

    ''' <summary>A new sheet of four room categories whose rates are typed row by row, moving by the arrow keys; its one tour leader rate is typed after Down and Up.</summary>
    <Fact>
    Public Sub RatesEnteredByArrowsSaveAsTyped()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2035)
        ' Three room categories are added to the seeded resort. With the seeded category, the
        ' popup offers four, and checking them all yields four room rows.
        For Each id As Integer In {9297, 9298, 9299}
            Ui.Exec("delete from roomcategory where companyid=1 and roomcategoryid=@p0", id)
            Ui.Exec("insert into roomcategory(companyid,roomcategoryid,roomcategorycode,roomcategorydescription) values(1,@p0,@p1,@p1)", id, "Rate Test Room " & id)
            Ui.Exec("insert into resortroomcategory(companyid,resortid,roomcategoryid,dorder,active) values(1,@p0,@p1,2,1)", Seed.Resort, id)
        Next
        ui.OnForm("frmRates", Sub(f)
                                  Header(f, "RT-ARROWS", "Rates by arrows", 2035)
                                  Ui.Find(Of Button)(f, "cmdPeriod").PerformClick()
                              End Sub)
        ui.OnForm("frmRateSheetPopup", Sub(p)
                                           ' Every room category is checked but only the first
                                           ' room type and meal plan, giving one room row per
                                           ' category.
                                           For Each item As ListViewItem In Ui.Find(Of ListView)(p, "lvwRoomCategory").Items
                                               item.Checked = True
                                           Next
                                           Ui.Find(Of ListView)(p, "lvwRoomType").Items(0).Checked = True
                                           Ui.Find(Of ListView)(p, "lvwMealPlans").Items(0).Checked = True
                                           Ui.Find(Of Button)(p, "cmdOK").PerformClick()
                                           ui.OnForm("frmRates", Sub(f)
                                                                     Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                                                                     Assert.Equal(4, rooms.Rows.Count)
                                                                     rooms.ActiveCell = rooms.Rows(0).Cells(5)
                                                                     rooms.PerformAction(UltraGridAction.EnterEditMode)
                                                                     ' D1 D1 D0 types "110" into the first row's rate,
                                                                     ' and each Down moves to the same column of the next
                                                                     ' row, so the rows get 110, 120, 130 and 140. The
                                                                     ' three Ups then move back to the first row.
                                                                     Ui.KeyIn(f, Keys.D1, Keys.D1, Keys.D0, Keys.Down, Keys.D1, Keys.D2, Keys.D0, Keys.Down, Keys.D1, Keys.D3, Keys.D0, Keys.Down, Keys.D1, Keys.D4, Keys.D0, Keys.Up, Keys.Up, Keys.Up)
                                                                     Dim children As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugChildRateMstr")
                                                                     For Each row As UltraGridRow In children.Rows
                                                                         Ui.Type(children, row.Cells(3), "30")
                                                                     Next
                                                                     Dim transfers As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTransferDetails")
                                                                     transfers.ActiveCell = transfers.Rows(0).Cells(2)
                                                                     transfers.Rows(0).Cells(2).Value = 9201
                                                                     Ui.Type(transfers, transfers.Rows(0).Cells(3), "25")
                                                                     Ui.Type(transfers, transfers.Rows(0).Cells(4), "10")
                                                                     Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(2).Selected = True
                                                                     Dim leader As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTourLeader")
                                                                     leader.ActiveCell = leader.Rows(0).Cells(1)
                                                                     leader.PerformAction(UltraGridAction.EnterEditMode)
                                                                     ' Down and Up come before the digits, so 1 and 5
                                                                     ' must land in the cell the keys started from and be
                                                                     ' saved as tourleaderrate 15.0000.
                                                                     Ui.KeyIn(f, Keys.Down, Keys.Up, Keys.D1, Keys.D5)
                                                                     Save(f)
                                                                 End Sub)
                                       End Sub)
        RunFromNew(ui)
        ' The saved rates are ordered by value, so the assertion checks that each typed rate was
        ' kept, not which row holds it.
        Assert.Equal("110.0000;120.0000;130.0000;140.0000", Seed.Rows("select a.rate from ratesheetaccodetail a inner join ratesheetheader h on h.companyid=a.companyid and h.ratesheetid=a.ratesheetid where h.companyid=1 and h.ratesheetcode=@p0 order by a.rate", "RT-ARROWS"))
        Assert.Equal("15.0000", Seed.Rows("select d.tourleaderrate from ratesheetdetail d inner join ratesheetheader h on h.companyid=d.companyid and h.ratesheetid=d.ratesheetid where h.companyid=1 and h.ratesheetcode=@p0", "RT-ARROWS"))
    End Sub

    ''' <summary>A new sheet whose one transfer row is tabbed through before its type is picked.</summary>
    <Fact>
    Public Sub TabThroughTheOnlyTransferRowKeepsIt()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2037)
        FirstPeriod(ui, "RT-TAB", "Tab through transfers", 2037,
                    Sub(f)
                        Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                        Ui.Type(rooms, rooms.Rows(0).Cells(5), "120")
                        Dim children As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugChildRateMstr")
                        Ui.Type(children, children.Rows(0).Cells(3), "30")
                        Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(3).Selected = True
                        Dim transfers As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugTransferDetails")
                        ' Cell 7 is edited and left with Tab while the row has no transfer picked
                        ' yet. The row count must stay 1, so tabbing out of the only row neither
                        ' drops it nor adds one.
                        transfers.ActiveCell = transfers.Rows(0).Cells(7)
                        transfers.PerformAction(UltraGridAction.EnterEditMode)
                        Ui.KeyIn(f, Keys.Tab)
                        Assert.Equal(1, transfers.Rows.Count)
                        transfers.ActiveCell = transfers.Rows(0).Cells(2)
                        transfers.Rows(0).Cells(2).Value = 9201
                        Ui.Type(transfers, transfers.Rows(0).Cells(3), "25")
                        Ui.Type(transfers, transfers.Rows(0).Cells(4), "10")
                        Save(f)
                    End Sub)
        RunFromNew(ui)
        ' The single saved row must be period 1 with the transfer picked after the Tab.
        Assert.Equal("1|9201|25.0000|10.0000", Seed.Rows("select d.ratesheetperiodid,d.transferid,d.rate,d.childrate from ratesheettransferdetail d inner join ratesheetheader h on h.companyid=d.companyid and h.ratesheetid=d.ratesheetid where h.companyid=1 and h.ratesheetcode=@p0", "RT-TAB"))
    End Sub

    ''' <summary>A new sheet of two room categories and two periods, each added through the period popup, its rates typed row by row.</summary>
    <Fact>
    Public Sub SheetOfTwoPeriodsSavesEachPeriodsRates()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2036)
        Ui.Exec("delete from roomcategory where companyid=1 and roomcategoryid=9297")
        Ui.Exec("insert into roomcategory(companyid,roomcategoryid,roomcategorycode,roomcategorydescription) values(1,9297,'Rate Test Room 9297','Rate Test Room 9297')")
        Ui.Exec("insert into resortroomcategory(companyid,resortid,roomcategoryid,dorder,active) values(1,@p0,9297,2,1)", Seed.Resort)
        ' period registers the popup handler before clicking cmdPeriod, so the handler is in place
        ' when the popup opens. The handler checks every item of all three lists and then
        ' registers after for the rates form that follows.
        Dim period As Action(Of Form, Action(Of Form)) =
            Sub(f, after)
                ui.OnForm("frmRateSheetPopup", Sub(p)
                                                   For Each name As String In {"lvwRoomCategory", "lvwRoomType", "lvwMealPlans"}
                                                       For Each item As ListViewItem In Ui.Find(Of ListView)(p, name).Items
                                                           item.Checked = True
                                                       Next
                                                   Next
                                                   Ui.Find(Of Button)(p, "cmdOK").PerformClick()
                                                   ui.OnForm("frmRates", after)
                                               End Sub)
                Ui.Find(Of Button)(f, "cmdPeriod").PerformClick()
            End Sub
        ui.OnForm("frmRates", Sub(f)
                                  Header(f, "RT-TWO", "Two periods", 2036)
                                  ' period runs twice in a nested chain. The second call comes
                                  ' from the rates form after the first popup is confirmed, and
                                  ' the typing runs only after the second, when the grid holds
                                  ' both periods: two categories times two periods gives four
                                  ' rows.
                                  period(f, Sub(f2) period(f2, Sub(f3)
                                                                   ' each room row's rate: its category id, and 1000 more in the second period
                                                                   Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f3, "ugRoomRateMstr")
                                                                   Assert.Equal(4, rooms.Rows.Count)
                                                                   For Each row As UltraGridRow In rooms.Rows
                                                                       ' The rate is the category id in cell 0 minus 9000,
                                                                       ' plus 1000 when cell 2 contains "Apr". So category
                                                                       ' 9297 in the April period gets 297 + 1000 = 1297,
                                                                       ' and 9201 in March gets 201.
                                                                       Ui.Type(rooms, row.Cells(5), CStr(CInt(row.Cells(0).Value) - 9000 + If(CStr(row.Cells(2).Value).Contains("Apr"), 1000, 0)))
                                                                   Next
                                                                   Dim children As UltraGrid = Ui.Find(Of UltraGrid)(f3, "ugChildRateMstr")
                                                                   For Each row As UltraGridRow In children.Rows
                                                                       Ui.Type(children, row.Cells(3), "30")
                                                                   Next
                                                                   Dim transfers As UltraGrid = Ui.Find(Of UltraGrid)(f3, "ugTransferDetails")
                                                                   ' Each transfer row, one per period, gets the same
                                                                   ' transfer, rate and child rate.
                                                                   For Each row As UltraGridRow In transfers.Rows
                                                                       transfers.ActiveCell = row.Cells(2)
                                                                       row.Cells(2).Value = 9201
                                                                       Ui.Type(transfers, row.Cells(3), "25")
                                                                       Ui.Type(transfers, row.Cells(4), "10")
                                                                   Next
                                                                   Save(f3)
                                                               End Sub))
                              End Sub)
        RunFromNew(ui)
        Dim id As Integer = CInt(Ui.Scalar("select max(ratesheetid) from ratesheetheader where companyid=1 and ratesheetcode=@p0", "RT-TWO"))
        ' The test never sets period 2's dates. The assertion expects April 1 to April 30, the
        ' month after the header's March.
        Assert.Equal("1|2036-03-01|2036-03-31;2|2036-04-01|2036-04-30", Seed.Rows("select ratecodeperiodid,date_format(startdate,'%Y-%m-%d'),date_format(enddate,'%Y-%m-%d') from ratesheetdetail where companyid=1 and ratesheetid=@p0 order by ratecodeperiodid", id))
        Assert.Equal("1|9201|201.0000;1|9297|297.0000;2|9201|1201.0000;2|9297|1297.0000", Seed.Rows("select ratesheetperiodid,roomcategoryid,rate from ratesheetaccodetail where companyid=1 and ratesheetid=@p0 order by ratesheetperiodid,roomcategoryid", id))
    End Sub

    ''' <summary>After a period is added, another resort is picked and the clearing confirmed: the label shows that resort's currency.</summary>
    <Fact>
    Public Sub ResortPickedAfterAPeriodShowsItsCurrency()
        Const Other As Integer = 9202
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        ' Other's resort, room type and meal plan rows are deleted and reinserted, so each run
        ' starts from the same data.
        Ui.Exec("delete from resort where resortid=@p0 and companyid=1", Other)
        Ui.Exec("insert into resort(companyid,resortid,name,resortcode,blockresort) values(1,@p0,'Rate Test Atoll','RTA',0)", Other)
        Ui.Exec("delete from resortroomtype where resortid=@p0 and companyid=1", Other)
        Ui.Exec("insert into resortroomtype(companyid,resortid,roomtypeid) values(1,@p0,9201)", Other)
        Ui.Exec("delete from resortmealplans where resortid=@p0 and companyid=1", Other)
        Ui.Exec("insert into resortmealplans(companyid,mealid,resortid) values(1,9201,@p0)", Other)
        ' the resort's vendor has an id of its own, as the resort screen gives it
        Ui.Exec("delete from accounts.dbo.vendormaster where companyid=1 and (resortid=@p0 or vendorid=9292)", Other)
        ' The delete matches either resortid or vendorid, so a vendor left by an earlier run under
        ' either key is gone before the insert.
        Ui.Exec("insert into accounts.dbo.vendormaster(vendorid,companyid,vendorname,resortid,currencyid,vendorcode) values(9292,1,'Rate Test Atoll',@p0,1,'RTA')", Other)
        Dim shown As String = Nothing
        FirstPeriod(ui, "RT-CUR", "Currency of the resort", 2038,
                    Sub(f)
                        ' Answer is "Yes" only while the resort is changed, so the clearing prompt
                        ' is accepted. It is set back to "No" before Close, so the close prompt is
                        ' declined.
                        ui.Answer = "Yes"
                        Ui.Find(Of ComboBox)(f, "cboResort").SelectedValue = Other
                        ui.Answer = "No"
                        ' The label is read inside the handler, before Close, and kept in shown
                        ' for the assertion after the run.
                        shown = Ui.Find(Of Label)(f, "lblResortCurrencyValue").Text
                        f.Close()
                    End Sub)
        OpenNew(ui)
        ' Assert.Contains passes if any message has the text, since the close also raises a
        ' prompt.
        Assert.Contains(ui.Messages, Function(m) m.Contains("All the entered data will clear"))
        Assert.Equal("US Dollar", shown)
    End Sub

    ''' <summary>A digit typed in the tour leader grid of a new sheet before any period is added.</summary>
    <Fact>
    Public Sub DigitInTheEmptyTourLeaderGridIsLeftAlone()
        Dim ui As New Ui With {.Answer = "No"}
        ui.OnForm("frmRates", Sub(f)
                                  Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(2).Selected = True
                                  Ui.Find(Of UltraGrid)(f, "ugTourLeader").Focus()
                                  ' The digit is sent while the tour leader grid has focus and no
                                  ' period exists. The only message allowed is the save prompt
                                  ' from Close, so any other message from the keystroke fails the
                                  ' test.
                                  Ui.KeyIn(f, Keys.D5)
                                  f.Close()
                              End Sub)
        OpenNew(ui)
        Assert.Equal("Do you want to save the changes?", String.Join(" | ", ui.Messages))
    End Sub

    ''' <summary>
    ''' The seeded January to June period is duplicated to July 1 to December 31, 2033, and the
    ''' sheet is saved.
    ''' </summary>
    <Fact>
    Public Sub DuplicatedPeriodIsSavedWithTheSameRates()
        Dim ui As New Ui With {.Answer = "No"}
        DuplicatePeriod(ui, 9231, "RT-DUP", New Date(2033, 7, 1), New Date(2033, 12, 31))
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        ' Both periods must exist. Each room and transfer rate of period 1 must appear unchanged
        ' in period 2, so 150 and 40 are the seeded room rates carried over.
        Assert.Equal("1|2033-01-01|2033-06-30;2|2033-07-01|2033-12-31", Seed.Rows("select ratecodeperiodid,date_format(startdate,'%Y-%m-%d'),date_format(enddate,'%Y-%m-%d') from ratesheetdetail where companyid=1 and ratesheetid=@p0 order by ratecodeperiodid", 9231))
        Assert.Equal("1|9201|9201|150.0000|40.0000;2|9201|9201|150.0000|40.0000", Seed.Rows("select ratesheetperiodid,roomcategoryid,mealplanid,rate,childrate from ratesheetaccodetail where companyid=1 and ratesheetid=@p0 order by ratesheetperiodid", 9231))
        Assert.Equal("1|9201|25.0000;2|9201|25.0000", Seed.Rows("select ratesheetperiodid,transferid,rate from ratesheettransferdetail where companyid=1 and ratesheetid=@p0 order by ratesheetperiodid", 9231))
    End Sub

    ''' <summary>A duplicate whose first day is the last day of the sheet's period is refused; the picker keeps the time of day it was opened at.</summary>
    <Fact>
    Public Sub DuplicateStartingOnThePeriodsLastDayIsRefused()
        Dim ui As New Ui With {.Answer = "No"}
        DuplicatePeriod(ui, 9232, "RT-DUPDAY", New Date(2037, 6, 30, 10, 15, 0), New Date(2037, 12, 31, 10, 15, 0))
        ' June 30 is the seeded period's last day, so the duplicate would overlap it by one day.
        ' Exactly one "already selected" message and period 1 alone remaining show the refusal,
        ' while Save still closed the form.
        Assert.Equal(1, ui.Messages.Count)
        Assert.Contains("already selected", ui.Messages(0))
        Assert.Equal("1|2037-01-01|2037-06-30", Seed.Rows("select ratecodeperiodid,date_format(startdate,'%Y-%m-%d'),date_format(enddate,'%Y-%m-%d') from ratesheetdetail where companyid=1 and ratesheetid=@p0 order by ratecodeperiodid", 9232))
    End Sub

    ''' <summary>
    ''' The search pane opens a sheet after the user has started (and dropped) a new special offer
    ''' in its list: the sheet saves (its own period is no overlap) and the user's Rate Sheet
    ''' rights, not the special offer ones, decide whether it may be verified.
    ''' </summary>
    <Fact>
    Public Sub SheetEditedFromTheSearchPaneIsSaved()
        ' User gets rights rows for interfaces 1508 and 1509 only, and the test reads whether
        ' chkVerified is enabled under them.
        Const User As Integer = 9272
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2034)
        Seed.Sheet(9241, "RT-EDIT", False, fromDate:="2034-01-01", toDate:="2034-12-31")
        Ui.Exec("insert into ratesheettransferdetail(companyid,ratesheetid,ratesheetperiodid,transferid,rate,childrate,infantrate) values(1,9241,1,9201,25,10,0)")
        Ui.Exec("delete from userrightsdetails where companyid=1 and userid=@p0", User)
        Ui.Exec("insert into userrightsdetails(userid,companyid,modulecode,interfaceid,functionrights) values(@p0,1,'res',1508,'NEDCPVAU'),(@p0,1,'res',1509,'NE')", User)
        Dim mayVerify As Boolean
        ' This first handler closes, untouched, the rates form that New opens in the offers list.
        ' The handler registered inside Run then applies to the form that Edit opens for sheet
        ' 9241.
        ui.OnForm("frmRates", Sub(f) f.Close())
        ui.Run(Sub(hub)
                   ' intUserID is set before Show, so the rights rows inserted above belong to the
                   ' user the list runs as.
                   Dim offers As SpecialRate.clsSpecialRate = Ui.Launcher(1)
                   offers.intUserID = User
                   offers.Show(hub)
                   Ui.Find(Of Button)(Ui.Master(hub), "cmdnew").PerformClick()
                   ui.OnForm("frmRates", Sub(f)
                                             ' Enabled is read before anything is typed, as the
                                             ' form opened it.
                                             mayVerify = Ui.Find(Of CheckBox)(f, "chkVerified").Enabled
                                             Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                                             Ui.Type(rooms, rooms.Rows(0).Cells(5), "170")
                                             Save(f)
                                         End Sub)
                   ' Edit also gets User, so the sheet opened from the search pane runs under the
                   ' same rights rows.
                   Ui.Edit(9241, User)
               End Sub)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.True(mayVerify, "the verify box is locked")
        ' The seeded sheet has one room row, which must now carry 170. A second row would add a
        ' second value and fail the comparison.
        Assert.Equal("170.0000", Seed.Rows("select rate from ratesheetaccodetail where companyid=1 and ratesheetid=@p0", 9241))
    End Sub

    ''' <summary>A sheet with no transfer rate, edited from the list and saved.</summary>
    <Fact>
    Public Sub SheetWithoutTransfersIsSaved()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2038)
        Seed.Sheet(9242, "RT-NOTRANS", False, fromDate:="2038-01-01", toDate:="2038-12-31")
        ' No transfer row is inserted for this sheet, so the save runs with an empty transfer
        ' grid.
        ui.OnForm("frmRates", Sub(f)
                                  Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                                  Ui.Type(rooms, rooms.Rows(0).Cells(5), "180")
                                  Save(f)
                              End Sub)
        ui.Run(Sub(hub)
                   Ui.Launcher(0).Show(hub)
                   Dim m As Form = Ui.Master(hub)
                   Assert.True(Ui.Pick(Ui.Find(Of UltraGrid)(m, "ugMasterGrid"), 0, 9242))
                   Ui.Find(Of Button)(m, "CmdEdit").PerformClick()
               End Sub)
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        Assert.Equal("180.0000", Seed.Rows("select rate from ratesheetaccodetail where companyid=1 and ratesheetid=@p0", 9242))
    End Sub

    ''' <summary>A tour operator's sheet with no tariff or revised date, edited from the search pane and saved.</summary>
    <Fact>
    Public Sub SellingSheetKeepsItsDatesUnset()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2040)
        Seed.Sheet(9244, "RT-TOBUY", True, fromDate:="2040-01-01", toDate:="2040-12-31")
        ' 9245 points at 9244 through refno and belongs to Seed.TourOp. Only 9245 is edited and
        ' read back.
        Seed.Sheet(9245, "RT-TODATES", False, refno:=9244, toid:=Seed.TourOp, fromDate:="2040-01-01", toDate:="2040-12-31")
        ui.OnForm("frmRates", Sub(f)
                                  Dim rooms As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugRoomRateMstr")
                                  Ui.Type(rooms, rooms.Rows(0).Cells(5), "190")
                                  Save(f)
                              End Sub)
        ' Edit is called without a user id and with no list shown first.
        ui.Run(Sub(hub) Ui.Edit(9245))
        Assert.True(ui.Messages.Count = 0, String.Join(" | ", ui.Messages))
        ' tariffdate and reviseddate must still read null after the save, alongside the typed
        ' rate.
        Assert.Equal("190.0000|null|null", Seed.Rows("select a.rate,h.tariffdate,h.reviseddate from ratesheetheader h inner join ratesheetaccodetail a on a.companyid=h.companyid and a.ratesheetid=h.ratesheetid where h.companyid=1 and h.ratesheetid=@p0", 9245))
    End Sub

    ''' <summary>A new sheet's cancellation policy: a range with its charge, then Enter on the last column opens the next range, which the user leaves empty.</summary>
    <Fact>
    Public Sub CancellationRangeWithAnEmptyNextRowIsSaved()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        Seed.ClearYear(2039)
        FirstPeriod(ui, "RT-CANCEL", "Cancellation ranges", 2039,
                    Sub(f)
                        TypeRates(f)
                        ' Tab 7 of ugMstrTab is selected before the cancellation grid is used.
                        Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(7).Selected = True
                        Dim policy As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugCancellationGrid")
                        Ui.Type(policy, policy.Rows(0).Cells(1), "0")
                        Ui.Type(policy, policy.Rows(0).Cells(2), "7")
                        ' The range covers days 0 to 7 with 100 in cell 3. It is read back as
                        ' fromday 0, today 7 and accommodation 100.
                        Ui.Type(policy, policy.Rows(0).Cells(3), "100")
                        policy.ActiveCell = policy.Rows(0).Cells(10)
                        ' Enter on cell 10, the row's last column, must open a second row.
                        Ui.Press(policy, Keys.Enter)
                        Assert.Equal(2, policy.Rows.Count)
                        ' Typing an empty string into the new row's first cell leaves that range
                        ' empty.
                        Ui.Type(policy, policy.Rows(1).Cells(1), "")
                        Save(f)
                    End Sub)
        RunFromNew(ui)
        Dim id As Integer = CInt(Ui.Scalar("select max(ratesheetid) from ratesheetheader where companyid=1 and ratesheetcode=@p0", "RT-CANCEL"))
        ' The today>0 filter keeps any row saved for the empty range out of the result, so only
        ' the typed range is checked, for period 1.
        Assert.Equal("1|0|7|100", Seed.Rows("select periodid,fromday,today,accommodation from cancellationpolicytype where companyid=1 and ratesheetid=@p0 and today>0", id))
    End Sub

    ''' <summary>A digit typed in a new sheet's cancellation policy before any period is added, when the grid has no row.</summary>
    <Fact>
    Public Sub DigitInTheEmptyCancellationPolicyIsIgnored()
        Dim ui As New Ui With {.Answer = "No"}
        Seed.Reference()
        ui.OnForm("frmRates", Sub(f)
                                  Ui.Find(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)(f, "ugMstrTab").Tabs(7).Selected = True
                                  Dim policy As UltraGrid = Ui.Find(Of UltraGrid)(f, "ugCancellationGrid")
                                  policy.Focus()
                                  Ui.KeyIn(f, Keys.D5)
                                  ' The keystroke must not create a row in the empty grid.
                                  Assert.Equal(0, policy.Rows.Count)
                                  f.Close()
                              End Sub)
        OpenNew(ui)
        ' All is also true for an empty list, so the test accepts no message or only save prompts.
        ' Any other message, such as one raised by the key, fails.
        Assert.True(ui.Messages.All(Function(m) m.Contains("save the changes")), String.Join(" | ", ui.Messages))
    End Sub
End Class
