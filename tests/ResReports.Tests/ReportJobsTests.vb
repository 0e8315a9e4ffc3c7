Imports System.Reflection
Imports Infragistics.Win.UltraWinChart
Imports Xunit
Imports TestData

''' <summary>
''' The other jobs of ResReports.exe, started as ReservationSystem starts it and driven through its explorer, criteria
''' panel, OK button and tab menu: the Excel occupancy forecast and company room status (written into
''' the Excel stand-in's workbook, read back from the window it shows), a chart report, the explorer
''' a user with few resR rights gets, and the tab context menu. All against the SQL Server stand-in.
''' </summary>
<Collection("database")>
Public Class ReportJobsTests

    ''' <summary>
    ''' The explorer tests insert resR rights rows for this user id, and each Finally deletes every
    ''' rights row of the user in the company. Its explorer therefore reflects only the rows that
    ''' test added.
    ''' </summary>
    Private Const FewRightsUser As Integer = 9731

    ''' <summary>
    ''' The launch argument is handed to ReportScreenTests.StartArgument before the form is
    ''' constructed. Show, unlike ShowDialog, returns at once. Pump then runs the pending messages
    ''' so the caller gets a form that is already up.
    ''' </summary>
    Private Shared Function OpenReports(ByVal arg As String) As Resreports.frmReport
        ReportScreenTests.StartArgument(arg)
        Dim frm As New Resreports.frmReport
        frm.Show()
        Pump()
        Return frm
    End Function

    ''' <summary>Clicks an item of the report explorer, as the user picks a report.</summary>
    Private Shared Sub OpenItem(ByVal frm As Form, ByVal text As String)
        ' FindLink looks inside the UReports explorer for a link with exactly this text, trailing
        ' spaces included. Nothing means the current user's explorer lacks the report, and that
        ' becomes an error naming the item.
        Dim link As LinkLabel = ReportScreenTests.FindLink(Find(frm, "UReports"), text)
        If link Is Nothing Then Throw New InvalidOperationException(text & " is not in the explorer")
        ' LinkLabel's protected OnLinkClicked is invoked by reflection with the label's first
        ' link. This raises LinkClicked as a mouse click would, with no need for the label to be
        ' on screen.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Pump()
    End Sub

    ''' <summary>
    ''' Depth-first in control order: a direct child of type T is returned at once, otherwise the
    ''' first match in that child's subtree, before later siblings are tried. The result is Nothing
    ''' when no control of type T exists.
    ''' </summary>
    Private Shared Function FirstOf(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim inner As T = FirstOf(Of T)(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>The cells (1-based) of the first sheet that the Excel stand-in shows once the program makes Excel visible; closes that window.</summary>
    Private Shared Function TakeSheet(ByVal rows As Integer, ByVal cols As Integer) As String(,)
        ' Last takes the most recently opened window titled Spreadsheet, so an older one is not
        ' read. Last throws if no such window is open.
        Dim win As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text = "Spreadsheet")
        Dim grid As DataGridView = FirstOf(Of DataGridView)(win)
        ' Sized rows+1 by cols+1 so the indexes can be 1-based like Excel cells. Row 0 and column
        ' 0 stay Nothing, as do cells past the grid: asking for 14 rows of a 12-row grid leaves
        ' rows 13 and 14 Nothing.
        Dim cells(rows, cols) As String
        For r As Integer = 1 To Math.Min(rows, grid.Rows.Count)
            For c As Integer = 1 To Math.Min(cols, grid.Columns.Count)
                ' Sheet cell (r, c) is grid cell (r-1, c-1). Convert.ToString turns a Nothing or
                ' DBNull value into an empty string.
                cells(r, c) = Convert.ToString(grid.Rows(r - 1).Cells(c - 1).Value)
            Next
        Next
        ' Closing the window here keeps a later TakeSheet from finding it again through Last.
        win.Close()
        Return cells
    End Function

    ''' <summary>
    ''' Returns columns 1 to cols of one 1-based row. Row(cells, 11, 9) gives cells(11,1) through
    ''' cells(11,9).
    ''' </summary>
    Private Shared Function Row(ByVal cells As String(,), ByVal r As Integer, ByVal cols As Integer) As String()
        Return Enumerable.Range(1, cols).Select(Function(c) cells(r, c)).ToArray()
    End Function

    ''' <summary>Resort, dates to two nights after arrival, OK: the sheet the report writes.</summary>
    Private Shared Function RunSheetReport(ByVal item As String, ByVal checkCategory As Boolean, ByVal rows As Integer, ByVal cols As Integer) As String(,)
        ' Assigned inside the RunUi lambda and read only after RunUi has returned.
        Dim cells As String(,) = Nothing
        RunUi(Sub()
                  Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                  OpenItem(frm, item)
                  ' The resort is chosen by value, the seeded Id. Pump follows so that whatever
                  ' the resort change sets off has run before the category list is read.
                  CType(Find(frm, "cboresortname"), ComboBox).SelectedValue = Id
                  Pump()
                  If checkCategory Then
                      For Each it As ListViewItem In CType(Find(frm, "lstRoomcategory"), ListView).Items
                          ' Column 1 of each category item holds its id as text, so only the
                          ' seeded category gets ticked.
                          If it.SubItems(1).Text = CStr(Id) Then it.Checked = True
                      Next
                  End If
                  ' The range ends two days after ProcessDate. That gives three dated rows, sheet
                  ' rows 11 to 13, ahead of the Total row at 14.
                  CType(Find(frm, "dtpTo"), DateTimePicker).Value = ProcessDate.AddDays(2)
                  Click(Find(frm, "btnOK"))
                  Pump()
                  cells = TakeSheet(rows, cols)
                  frm.Close()
              End Sub, Nothing, 90)
        Return cells
    End Function

    <Fact>
    Public Sub OccupancyForecastWritesTheBookedRoomIntoExcel()
        Seed()
        Try
            ' The item text keeps its trailing space because FindLink matches the explorer text
            ' exactly. No category is ticked for this report.
            Dim cells As String(,) = RunSheetReport("Occupancy Forecast Resort wise ", False, 14, 9)
            ' Row 6 holds the heading with the resort name appended. Row 9 column 2 holds the
            ' category code.
            Assert.Equal("Occupancy forecast:" & ResortName, cells(6, 1))
            Assert.Equal(CategoryCode, cells(9, 2))
            ' date, Allo, Occp, Avl, Occp %, then Tot Pax, Tot Rms, Avl, Tot Occ % over the categories
            Assert.Equal(New String() {"2026/12/14", "2", "1", "1", "50.00", "2", "1", "1", "50.00"}, Row(cells, 11, 9))
            Assert.Equal(New String() {"2026/12/16", "2", "0", "2", "0.00", "0", "0", "2", "0.00"}, Row(cells, 13, 9))
            ' Totals over the three days. Allo 2+2+2 = 6; Occp 1+1+0 = 2, so the middle night also
            ' has one room; Avl 6-2 = 4; 2/6 gives 33.33. Tot Pax 2+2+0 = 4.
            Assert.Equal(New String() {"Total", "6", "2", "4", "33.33", "4", "2", "4", "33.33"}, Row(cells, 14, 9))
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyRoomStatusWritesTheBookedRoomIntoExcel()
        Seed()
        Try
            ' This report is run with the seeded category ticked in lstRoomcategory.
            Dim cells As String(,) = RunSheetReport("Company Room Status ", True, 14, 10)
            Assert.Equal("Resort:" & ResortName, cells(6, 1))
            Assert.Equal(CategoryCode, cells(9, 2))
            ' date, Allo, Occp, Avl, Occp %, then Tot Pax, Tot Occ, Tot Avl, Tot Altd, Tot Occ %
            Assert.Equal(New String() {"2026/12/14", "2", "1", "1", "50.00", "2", "1", "1", "2", "50.00"}, Row(cells, 11, 10))
            Assert.Equal(New String() {"2026/12/16", "2", "0", "2", "0.00", "0", "0", "2", "2", "0.00"}, Row(cells, 13, 10))
            ' Tot Altd repeats the allotment per day, 2 each, for a total of 6. Tot Avl is 6
            ' allotted minus 2 occupied, which is 4.
            Assert.Equal(New String() {"Total", "6", "2", "4", "33.33", "4", "2", "4", "6", "33.33"}, Row(cells, 14, 10))
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Reservation Count by Resort for the arrival date, the seeded resort ticked: one more tab with its chart.</summary>
    Private Shared Sub RunCountChart(ByVal frm As Resreports.frmReport)
        ' The chart range covers ProcessDate to the next day. Here it is set before the item is
        ' opened; the occupancy graph test sets it after.
        CType(Find(frm, "dtpGfrom"), DateTimePicker).Value = ProcessDate
        CType(Find(frm, "dtpGTO"), DateTimePicker).Value = ProcessDate.AddDays(1)
        OpenItem(frm, "Reservation Count by Resort")
        ' Operators are ticked by the id in column 1, so only the seeded operator is counted.
        For Each it As ListViewItem In CType(Find(frm, "lstOperators"), ListView).Items
            If it.SubItems(1).Text = CStr(Id) Then it.Checked = True
        Next
        Click(Find(frm, "btnOK"))
        Pump()
    End Sub

    <Fact>
    Public Sub ReservationCountChartIsBoundToTheBooking()
        Seed()
        Try
            ' The booking is marked Confirmed so it falls into the first of the four series.
            ' Scalar's return value is not used.
            Scalar("update reservationheader set reservationstatus = @p0 where companyid = @p1 and reservationid = @p2", "Confirmed", CompanyId, Id)
            Dim tabText As String = Nothing, title As String = Nothing, categories As List(Of String) = Nothing, values As Double(,) = Nothing
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      RunCountChart(frm)
                      Dim tabs As Object = Find(frm, "UtabReportViewer")
                      tabText = tabs.SelectedTab.Text
                      Dim chart As UltraChart = FirstOf(Of UltraChart)(tabs.SelectedTab.TabPage)
                      title = chart.TitleTop.Text
                      ' what the chart draws after DataBind: one category per row, one series per number column
                      categories = CType(GetType(UltraChart).GetField("categories", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(chart), List(Of String))
                      values = CType(GetType(UltraChart).GetField("values", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(chart), Double(,))
                      frm.Close()
                  End Sub, Nothing, 90)
            Assert.Equal("Reservation Count by Resort", tabText)
            Assert.Equal("Reservation Count by Resort", title)
            Assert.Equal(New String() {ResortName}, categories.ToArray())
            ' Confirmed, BookingRequest, Cancelled, WaitList
            Assert.Equal(New Double() {1, 0, 0, 0}, Enumerable.Range(0, values.GetLength(1)).Select(Function(c) values(0, c)).ToArray())
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Occupancy Analysis Graph T/O Wise over the booked nights, the seeded operator ticked: a tab whose chart has the operator's row, named and with each night's rooms.</summary>
    <Fact>
    Public Sub OccupancyGraphByOperatorOpens()
        Seed()
        Try
            Dim tabText As String = Nothing, row As Object() = Nothing
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      OpenItem(frm, "Occupancy Analysis Graph T/O Wise")
                      CType(Find(frm, "dtpGfrom"), DateTimePicker).Value = ProcessDate
                      CType(Find(frm, "dtpGTO"), DateTimePicker).Value = ProcessDate.AddDays(1)
                      For Each it As ListViewItem In CType(Find(frm, "lstOperators"), ListView).Items
                          If it.SubItems(1).Text = CStr(Id) Then it.Checked = True
                      Next
                      Click(Find(frm, "btnOK"))
                      Pump()
                      Dim tabs As Object = Find(frm, "UtabReportViewer")
                      tabText = tabs.SelectedTab.Text
                      ' The chart's DataSource is cast to a DataSet, and the test reads the first
                      ' row of its first table as plain values.
                      row = CType(FirstOf(Of UltraChart)(tabs.SelectedTab.TabPage).DataSource, DataSet).Tables(0).Rows(0).ItemArray
                      frm.Close()
                  End Sub, Nothing, 90)
            Assert.Equal("Occupancy Analysis Graph T/O Wise", tabText)
            ' The operator's name followed by one room on each of the two nights in the range.
            Assert.Equal(New Object() {"Test Tours", 1, 1}, row)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Arrival Forecast, T/O-wise, the seeded operator chosen: the selection names the operator and the viewer reads its booking.</summary>
    <Fact>
    Public Sub ArrivalForecastByOperatorReadsTheOperatorsBooking()
        Seed()
        Try
            Dim viewerText As String = Nothing
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      OpenItem(frm, "Arrival Forecast")
                      ' optTO switches the forecast to operator-wise, so the cboTouroperator
                      ' choice is the one that matters.
                      Click(Find(frm, "optTO"))
                      CType(Find(frm, "cboTouroperator"), ComboBox).SelectedValue = Id
                      CType(Find(frm, "dtpTo"), DateTimePicker).Value = ProcessDate.AddDays(1)
                      Click(Find(frm, "btnOK"))
                      Pump()
                      viewerText = AllText(CType(Find(frm, "UtabReportViewer"), Object).SelectedTab.TabPage)
                      frm.Close()
                  End Sub, Nothing, 90)
            ' The viewer text shows the selection formula with the operator id. "Rows: 1" is
            ' matched with its line break so that, for example, "Rows: 10" would not pass.
            Assert.Contains("{vwToReplay.toid}= " & Id, viewerText)
            Assert.Contains("Rows: 1" & vbCrLf, viewerText)
            ' the report logs on as the program's configured login (user=sa in the tests' settings)
            Assert.Contains("Log-on: user sa", viewerText)
            ' The negative lookahead fails on any "Log-on: user" entry naming someone other than
            ' sa.
            Assert.DoesNotMatch("Log-on: user (?!sa\b)", viewerText)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Audit Reports for the admin user and one of the user's interfaces: the report gets that interface as pTransaction.</summary>
    <Fact>
    Public Sub AuditReportsPassesThePickedInterface()
        Dim picked As String = Nothing, viewerText As String = Nothing
        RunUi(Sub()
                  Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                  OpenItem(frm, "Audit Reports")
                  ' User 1 is the admin user named in the summary above.
                  CType(Find(frm, "cboSalesPerson"), ComboBox).SelectedValue = 1
                  Dim box As ComboBox = CType(Find(frm, "cboInterface"), ComboBox)
                  ' Index 0 takes the first interface the box offers. Its text is kept so the
                  ' viewer's pTransaction can be compared with it.
                  box.SelectedIndex = 0
                  picked = box.Text
                  ' picked in the box, then OK takes the focus as a click on it does
                  box.Focus()
                  Find(frm, "btnOK").Focus()
                  Click(Find(frm, "btnOK"))
                  Pump()
                  viewerText = AllText(CType(Find(frm, "UtabReportViewer"), Object).SelectedTab.TabPage)
                  frm.Close()
              End Sub, Nothing, 90)
        ' Guards against an empty box: with no interface, the Contains check below could match
        ' trivially.
        Assert.NotEqual("", picked)
        Assert.Contains("pTransaction = " & picked, viewerText)
    End Sub

    ''' <summary>Confirmed run for the seeded operator (not the first in the list), then Confirmed again with no operator: the second run names no operator and reads the booking.</summary>
    <Fact>
    Public Sub ConfirmedAfterAnOperatorRunReadsItsOwnSelection()
        Seed()
        Try
            ' A second operator with a different name is added under id Id+1 so that the seeded
            ' one is not first in the list. The Finally deletes it by that toid.
            Scalar("insert into touroperator (companyid, touroperatorid, toid, toname, tocode, stopsales) values (@p0, @p1, @p1, @p2, @p3, 0)", CompanyId, Id + 1, "A Test Tours", "AT")
            Dim viewerText As String = Nothing
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      OpenItem(frm, "Confirmed ")
                      CType(Find(frm, "cboTouroperator"), ComboBox).SelectedValue = Id
                      Click(Find(frm, "btnOK"))
                      Pump()
                      ' The item is opened again and OK pressed with no operator chosen, so the
                      ' second run must not carry over the first run's operator filter.
                      OpenItem(frm, "Confirmed ")
                      Click(Find(frm, "btnOK"))
                      Pump()
                      viewerText = AllText(CType(Find(frm, "UtabReportViewer"), Object).SelectedTab.TabPage)
                      frm.Close()
                  End Sub, Nothing, 90)
            ' No toid term may appear in the second run's selection formula.
            Assert.DoesNotContain("{vwToReplay.toid}", viewerText)
            Assert.Contains("Rows: 1" & vbCrLf, viewerText)
        Finally
            Scalar("delete from touroperator where companyid = @p0 and toid = @p1", CompanyId, Id + 1)
            Remove()
        End Try
    End Sub

    ''' <summary>Operator Confirmation puts the resort box on the T/O box's place; Confirmed opened next gives the T/O box back.</summary>
    <Fact>
    Public Sub ConfirmedAfterOperatorConfirmationLeavesTheOperatorBoxFree()
        Dim covered As Boolean = True
        RunUi(Sub()
                  Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                  OpenItem(frm, "Operator Confirmation ")
                  OpenItem(frm, "Confirmed ")
                  ' True when the rectangles of the resort box and the operator box overlap, after
                  ' Confirmed has been opened following Operator Confirmation.
                  covered = Find(frm, "cboresortname").Bounds.IntersectsWith(Find(frm, "cboTouroperator").Bounds)
                  frm.Close()
              End Sub, Nothing, 90)
        Assert.False(covered)
    End Sub

    ''' <summary>Operator Confirmation for the seeded operator's booking with a message: the comment formula is one closed string.</summary>
    <Fact>
    Public Sub OperatorConfirmationMessageIsAClosedFormulaString()
        Seed()
        Try
            Dim viewerText As String = Nothing
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      OpenItem(frm, "Operator Confirmation ")
                      CType(Find(frm, "dtpTo"), DateTimePicker).Value = ProcessDate.AddDays(1)
                      CType(Find(frm, "cboTouroperator"), ComboBox).SelectedValue = Id
                      Pump()
                      For Each it As ListViewItem In CType(Find(frm, "lstRoomcategory"), ListView).Items
                          If it.SubItems(1).Text = CStr(Id) Then it.Checked = True
                      Next
                      ' The message goes into the comment formula. The assert expects it quoted
                      ' and followed directly by a line end.
                      Find(frm, "txtMessage").Text = "Please confirm"
                      Click(Find(frm, "btnOK"))
                      Pump()
                      viewerText = AllText(CType(Find(frm, "UtabReportViewer"), Object).SelectedTab.TabPage)
                      frm.Close()
                  End Sub, Nothing, 90)
            Assert.Contains("comment = ""Please confirm""" & vbCrLf, viewerText)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Scheduled Arrival on a machine whose week starts on Sunday: the Monday process date lists the Monday flight.</summary>
    <Fact>
    Public Sub ScheduledArrivalListsTheFlightsOfTheDateOnASundayFirstMachine()
        ' DayOfWeek.ToString gives the English enum name whatever the culture, so the schedule row
        ' names the process date's weekday. The Finally deletes the row again by Id.
        Scalar("insert into flightschedules (CompanyID, FlightSheduleID, ArrFltNo, ArrFltDay) values (@p0, @p1, @p2, @p3)", CompanyId, Id, "TA9731", ProcessDate.DayOfWeek.ToString())
        Try
            Dim flights As New List(Of String)
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                      ' en-US starts its week on Sunday. Only opening the item runs under it,
                      ' since OpenReports ran before the switch, and the previous culture is
                      ' restored before the form closes.
                      Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
                      Try
                          OpenItem(frm, "Scheduled Arrival ")
                          Dim box As ComboBox = CType(Find(frm, "cboFlight"), ComboBox)
                          For Each item As Object In box.Items
                              flights.Add(box.GetItemText(item))
                          Next
                      Finally
                          Threading.Thread.CurrentThread.CurrentCulture = culture
                          frm.Close()
                      End Try
                  End Sub, Nothing, 90)
            Assert.Contains("TA9731", flights)
        Finally
            Scalar("delete from flightschedules where companyid = @p0 and flightsheduleid = @p1", CompanyId, Id)
        End Try
    End Sub

    <Fact>
    Public Sub TabMenuClosesOtherTabsAndTheSelectedOne()
        Seed()
        Try
            Dim counts As New List(Of Integer), kept As String = Nothing, left As String = Nothing, othersEnabled As Boolean, shown As Boolean
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(LaunchArgument)
                      ' Two chart runs leave two tabs in the viewer, the first count recorded
                      ' below.
                      RunCountChart(frm)
                      RunCountChart(frm)
                      Dim tabs As Infragistics.Win.UltraWinTabControl.UltraTabControl = CType(Find(frm, "UtabReportViewer"), Infragistics.Win.UltraWinTabControl.UltraTabControl)
                      ' TabMenu is a non-public property of the form, so it is fetched by
                      ' reflection.
                      Dim menu As ContextMenuStrip = CType(GetType(Resreports.frmReport).GetProperty("TabMenu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm, Nothing), ContextMenuStrip)
                      ' Control's protected OnMouseUp is invoked with a right-button event at
                      ' (10,10) to act as a right click on the tab strip.
                      Dim rightUp As MethodInfo = GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic)
                      counts.Add(tabs.Tabs.Count)
                      ' The first tab is selected and its key kept, so the test can check that
                      ' Close Others keeps this one.
                      tabs.Tabs(0).Selected = True
                      kept = tabs.SelectedTab.Key
                      ' a right click on the tabs opens the menu; Close Others, then Close
                      rightUp.Invoke(tabs, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0)})
                      Pump()
                      shown = menu.Visible
                      othersEnabled = menu.Items("TSCloseOthers").Enabled
                      ' Close Others runs on the selected tab. The menu is then closed so the next
                      ' right click opens it afresh.
                      menu.Items("TSCloseOthers").PerformClick()
                      menu.Close()
                      counts.Add(tabs.Tabs.Count)
                      left = tabs.Tabs(0).Key
                      rightUp.Invoke(tabs, New Object() {New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0)})
                      Pump()
                      menu.Items("TSClose").PerformClick()
                      menu.Close()
                      counts.Add(tabs.Tabs.Count)
                      frm.Close()
                  End Sub, Nothing, 90)
            ' Two tabs after both runs, one after Close Others, none after Close.
            Assert.Equal(New Integer() {2, 1, 0}, counts.ToArray())
            Assert.True(shown)
            Assert.True(othersEnabled)
            Assert.Equal(kept, left)
        Finally
            Remove()
        End Try
    End Sub

    <Fact>
    Public Sub ExplorerShowsOnlyTheUsersReports()
        Try
            ' Only these two interfaces are granted, both with the same function-rights string.
            For Each interfaceId As Integer In New Integer() {1801, 1806}
                Scalar("insert into userrightsdetails (companyid, userid, modulecode, interfaceid, functionrights) values (@p0, @p1, @p2, @p3, @p4)", CompanyId, FewRightsUser, "resR", interfaceId, "NEDCPVAU")
            Next
            Dim groups As New List(Of String), occupancyLink As LinkLabel = Nothing, voucherLink As LinkLabel = Nothing
            RunUi(Sub()
                      ' The argument is built from CompanyId and FewRightsUser, so the screen
                      ' opens for the limited user rather than the one in LaunchArgument.
                      Dim frm As Resreports.frmReport = OpenReports(CompanyId & ":" & FewRightsUser & ":2026/12/14:CALDANIX/VB/PROJ/002")
                      Dim bar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar = CType(Find(frm, "UReports"), Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)
                      For Each g As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup In bar.Groups
                          ' Each group is recorded as its text, a colon, then its item texts
                          ' joined by a bar, so both group names and item order are checked.
                          groups.Add(g.Text & ": " & String.Join("|", g.Items.Cast(Of Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem)().Select(Function(i) i.Text)))
                      Next
                      occupancyLink = ReportScreenTests.FindLink(bar, "Occupancy Forecast Resort wise ")
                      voucherLink = ReportScreenTests.FindLink(bar, "Vouchers ")
                      frm.Close()
                  End Sub, Nothing, 60)
            ' Arrivals (1801) and Vouchers (1806) only: no other booking report, no occupancy group
            Assert.Equal(New String() {
                "Arrivals: Arrival Forecast|Arrival Statistics|Scheduled Arrival |Nationality Wise Arrival |Sum of Pax Arrivals by T/O|Sum of Pax Arrivals by Resort",
                "Bookings : Vouchers "}, groups.ToArray())
            ' The occupancy report must be absent from the whole explorer, while the voucher link
            ' must be present.
            Assert.Null(occupancyLink)
            Assert.NotNull(voucherLink)
        Finally
            ' Removes every rights row of this user in the company, including both inserted above.
            Scalar("delete from userrightsdetails where companyid = @p0 and userid = @p1", CompanyId, FewRightsUser)
        End Try
    End Sub

    ''' <summary>A user holding 1817 and then 1819 but none of 1811 to 1816: the report screen opens with the Others group.</summary>
    <Fact>
    Public Sub ExplorerOpensForOthersRightsWithoutRates()
        Try
            ' Rights are inserted in this order, 1817 before 1819, with none from 1811 to 1816.
            For Each interfaceId As Integer In New Integer() {1817, 1819}
                Scalar("insert into userrightsdetails (companyid, userid, modulecode, interfaceid, functionrights) values (@p0, @p1, @p2, @p3, @p4)", CompanyId, FewRightsUser, "resR", interfaceId, "NEDCPVAU")
            Next
            Dim groups As New List(Of String)
            RunUi(Sub()
                      Dim frm As Resreports.frmReport = OpenReports(CompanyId & ":" & FewRightsUser & ":2026/12/14:CALDANIX/VB/PROJ/002")
                      For Each g As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup In CType(Find(frm, "UReports"), Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar).Groups
                          groups.Add(g.Text)
                      Next
                      frm.Close()
                  End Sub, Nothing, 60)
            ' Only the Others group, its text with a trailing space, is expected.
            Assert.Equal(New String() {"Others "}, groups.ToArray())
        Finally
            Scalar("delete from userrightsdetails where companyid = @p0 and userid = @p1", CompanyId, FewRightsUser)
        End Try
    End Sub

End Class
