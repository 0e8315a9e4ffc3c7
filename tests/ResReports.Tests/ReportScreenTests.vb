Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Xunit
Imports TestData

''' <summary>
''' Each job started as the programs start it: ResReports.exe with its command-line argument (ReservationSystem
''' starts it), clsOccupancy.show(mdi) as IxdeVia's F9 opens it on a booking's resort and dates, and
''' ChartLauncher.Show as IxdeVia opens the release period chart. All against the SQL Server stand-in.
''' </summary>
<Collection("database")>
Public Class ReportScreenTests

    ''' <summary>Gives ResReports the argument that ReservationSystem starts it with (My.Application.CommandLineArgs).</summary>
    Friend Shared Sub StartArgument(ByVal arg As String)
        ' The ResReports assembly is found through frmReport, so the My namespace type inside it
        ' can be reached by name.
        Dim asm As Assembly = GetType(Resreports.frmReport).Assembly
        ' MyProject.Application is a shared, non-public property, so reflection is needed to get
        ' the application object that My.Application.CommandLineArgs reads from.
        Dim app As Object = asm.GetType("Resreports.My.MyProject").GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing, Nothing)
        ' Replacing the non-public InternalCommandLine with a one-item collection makes
        ' CommandLineArgs return only this argument. Tests call this before they create frmReport,
        ' which reads the argument.
        GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(app, New ReadOnlyCollection(Of String)(New String() {arg}), Nothing)
    End Sub

    ''' <summary>
    ''' Depth-first search of the control tree. It returns the first LinkLabel whose text matches
    ''' exactly, trailing spaces included (the explorer's link is "Vouchers "), or Nothing when no
    ''' control under parent matches.
    ''' </summary>
    Friend Shared Function FindLink(ByVal parent As Control, ByVal text As String) As LinkLabel
        For Each c As Control In parent.Controls
            If TypeOf c Is LinkLabel AndAlso c.Text = text Then Return CType(c, LinkLabel)
            Dim inner As LinkLabel = FindLink(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Voucher run from the explorer: the seeded booking is ticked in the voucher list and OK is
    ''' pressed. The booking must come out marked with a voucher number, and a Vouchers tab must
    ''' show one row.
    ''' </summary>
    <Fact>
    Public Sub VoucherRunMarksTheBookingAndOpensItsTab()
        ' Seed first removes any rows left under the test key, and Remove in Finally clears them
        ' again even when an assertion fails.
        Seed()
        Try
            ' These are captured by the lambda, filled on the UI side and checked only after RunUi
            ' returns.
            Dim listed As Integer = 0, tabText As String = Nothing, viewerText As String = Nothing
            RunUi(Sub()
                      StartArgument(LaunchArgument)
                      Dim frm As New Resreports.frmReport
                      frm.Show()
                      Pump()
                      ' Bookings > Vouchers in the explorer built from the user's resR rights
                      Dim link As LinkLabel = FindLink(Find(frm, "UReports"), "Vouchers ")
                      Assert.NotNull(link)
                      ' LinkLabel raises LinkClicked only from its protected OnLinkClicked, so
                      ' that method is invoked through reflection with the label's first link, as
                      ' a mouse click would.
                      GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                      Pump()
                      For Each it As ListViewItem In CType(Find(frm, "lvwVoucher"), ListView).Items
                          ' Sub-item 7 holds the reservation id as text. Counting the matches
                          ' checks that the booking is listed exactly once before it is ticked.
                          If it.SubItems(7).Text = CStr(Id) Then
                              it.Checked = True
                              listed += 1
                          End If
                      Next
                      Click(Find(frm, "btnOK"))
                      Pump()
                      ' The tab control is read late-bound as Object, so SelectedTab and its
                      ' TabPage resolve at run time.
                      Dim tabs As Object = Find(frm, "UtabReportViewer")
                      tabText = tabs.SelectedTab.Text
                      viewerText = AllText(tabs.SelectedTab.TabPage)
                      frm.Close()
                  End Sub, Nothing, 90)
            Assert.Equal(1, listed)
            ' voucherchkbit was seeded as 0. The run must set it to 1 and store "V" &
            ' ReservationNo, that is VR9731, as the voucher number.
            Assert.Equal(1, Convert.ToInt32(Scalar("select voucherchkbit from reservationheader where companyid = @p0 and reservationid = @p1", CompanyId, Id)))
            Assert.Equal("V" & ReservationNo, CStr(Scalar("select voucherno from reservationheader where companyid = @p0 and reservationid = @p1", CompanyId, Id)))
            Assert.Equal("Vouchers ", tabText)
            ' The viewer's text must report a single row, the one ticked booking.
            Assert.Contains("Rows: 1", viewerText)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Separate voucher numbers without a prefix and no voucher yet this year: a booking with a blank voucher number gets the year's first number.</summary>
    <Fact>
    Public Sub FirstUnprefixedVoucherOfTheYearIsNumberOne()
        Seed()
        Try
            ' Separate voucher numbering is turned on, the prefix is turned off for interface
            ' 1806, and the booking's voucher number is blanked; the case asserted below needs all
            ' three together.
            Exec("update settings set seperatevoucherno = 1 where companyid = @p0", CompanyId)
            Exec("update interfaces set prefixneeded = 0 where interfaceid = 1806")
            Exec("update reservationheader set voucherno = '' where companyid = @p0 and reservationid = @p1", CompanyId, Id)
            RunUi(Sub()
                      StartArgument(LaunchArgument)
                      Dim frm As New Resreports.frmReport
                      frm.Show()
                      Pump()
                      Dim link As LinkLabel = FindLink(Find(frm, "UReports"), "Vouchers ")
                      GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                      Pump()
                      For Each it As ListViewItem In CType(Find(frm, "lvwVoucher"), ListView).Items
                          If it.SubItems(7).Text = CStr(Id) Then it.Checked = True
                      Next
                      Click(Find(frm, "btnOK"))
                      Pump()
                      frm.Close()
                  End Sub, Nothing, 90)
            ' With no prefix, the stored number is "1/26", which starts with 1, the year's first
            ' number, rather than the "V" & ReservationNo form the first test expects.
            Assert.Equal("1/26", CStr(Scalar("select voucherno from reservationheader where companyid = @p0 and reservationid = @p1", CompanyId, Id)))
        Finally
            ' These are set back even when the test fails, so later tests in the database
            ' collection run with separate numbering off and the prefix on again.
            Exec("update interfaces set prefixneeded = 1 where interfaceid = 1806")
            Exec("update settings set seperatevoucherno = 0 where companyid = @p0", CompanyId)
            Remove()
        End Try
    End Sub

    ''' <summary>The occupancy chart of the booking's resort and dates, as IxdeVia's F9 opens it (show with an MDI host); returns the host.</summary>
    Private Shared Function ShowOccupancy() As Form
        ' The host is an MDI container and is shown before clsOccupancy.show receives it. Callers
        ' read the chart from host.MdiChildren(0).
        Dim host As New Form With {.IsMdiContainer = True}
        host.Show()
        ' The resort id is Id, the key under which TestData seeds the resort, and the dates span
        ' the seeded stay from ProcessDate to two days later.
        Dim occ As New Occupancy.clsOccupancy With {
            .server = Server, .database = "reservation", .Userid = "sa", .password = "sa",
            .gintCompanyID = CompanyId, .gintUserID = 1, .strMsgboxCaption = "Test", .strProjectKey = "CALDANIX/VB/PROJ/002",
            .dtProcessDate = ProcessDate, .gintresortid = Id, .gdtArrdate = ProcessDate, .gdtdepdate = ProcessDate.AddDays(2)}
        occ.show(host)
        Pump()
        Return host
    End Function

    ''' <summary>
    ''' F9 occupancy chart: the header captions, the date rows, the colours of the first date's room
    ''' cells and the release cell are all read from the ugresort grid.
    ''' </summary>
    <Fact>
    Public Sub OccupancyChartPaintsTheBookedRoom()
        Seed()
        Try
            Dim captions As New List(Of String), dates As New List(Of String), colours As New List(Of Integer), release As String = Nothing
            RunUi(Sub()
                      Dim host As Form = ShowOccupancy()
                      Dim grid As Object = Find(host.MdiChildren(0), "ugresort")
                      ' Columns 4 to 7 carry the resort name and then one caption per room. The
                      ' seeded category has 3 rooms, hence three CategoryCode captions.
                      For c As Integer = 4 To 7
                          captions.Add(grid.DisplayLayout.Bands(0).Columns(c).Header.Caption)
                      Next
                      ' Rows 4 to 6 are the date rows; row 4, the first of them, is also the row
                      ' whose room colours are read below.
                      For r As Integer = 4 To 6
                          dates.Add(grid.Rows(r).Cells(0).Value)
                      Next
                      For c As Integer = 5 To 7
                          colours.Add(CType(grid.Rows(4).Cells(c).Appearance.BackColor, Color).ToArgb())
                      Next
                      ' Row 0, column 5 holds the release text, expected as "RP-7", matching the
                      ' 7-day release period of the seeded resort contract.
                      release = grid.Rows(0).Cells(5).Value
                      host.Close()
                  End Sub, Nothing, 60)
            Assert.Equal(New String() {ResortName, CategoryCode, CategoryCode, CategoryCode}, captions.ToArray())
            Assert.Equal(New String() {"14-Dec-26", "15-Dec-26", "16-Dec-26"}, dates.ToArray())
            ' the booked room green, the other allotted room white, the third room grey
            Assert.Equal(New Integer() {Color.FromArgb(146, 208, 80).ToArgb(), Color.White.ToArgb(), Color.FromArgb(127, 127, 127).ToArgb()}, colours.ToArray())
            Assert.Equal("RP-7", release)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Export the occupancy chart to a file, then export again and cancel the save dialog: the file is left alone.</summary>
    <Fact>
    Public Sub OccupancyExportCancelledLeavesTheLastFile()
        Seed()
        ' The file name carries Id. The file is deleted first, so the first export has to create
        ' it.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "occupancy" & Id & ".xls")
        IO.File.Delete(path)
        Try
            Dim dialogs As Integer = 0, earlier As New Date(2026, 1, 1)
            RunUi(
                Sub()
                    Dim host As Form = ShowOccupancy()
                    Click(Find(host.MdiChildren(0), "cmdExport"))
                    Pump()
                    ' Backdating the file means any write by the second, cancelled export would
                    ' move its time away from earlier. This call also throws if the first export
                    ' made no file.
                    IO.File.SetLastWriteTime(path, earlier)
                    Click(Find(host.MdiChildren(0), "cmdExport"))
                    Pump()
                    host.Close()
                End Sub,
                Sub(frm As Form)
                    ' The handler is given other forms as well; only save dialogs, recognised by
                    ' their caption, are answered.
                    If frm.Text <> "Save As" Then Return
                    dialogs += 1
                    If dialogs = 1 Then
                        ' The file name box is the combo box with DropDown style, and it gets the
                        ' path only in the first dialog.
                        For Each c As ComboBox In frm.Controls.OfType(Of ComboBox)()
                            If c.DropDownStyle = ComboBoxStyle.DropDown Then c.Text = path
                        Next
                    End If
                    For Each b As Button In frm.Controls.OfType(Of Button)()
                        ' Ampersands are stripped from the button captions before comparing. The
                        ' first dialog is saved and the second is cancelled.
                        If b.Text.Replace("&", "") = If(dialogs = 1, "Save", "Cancel") Then b.PerformClick()
                    Next
                End Sub, 60)
            ' Two dialogs show that both exports reached the save step, and the unchanged time
            ' shows that the cancel wrote nothing.
            Assert.Equal(2, dialogs)
            Assert.Equal(earlier, IO.File.GetLastWriteTime(path))
        Finally
            IO.File.Delete(path)
            Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Release period chart: both grids are filled for a two-day range, and their DataTables are
    ''' checked against the seeded contracts.
    ''' </summary>
    <Fact>
    Public Sub ReleaseChartShowsResortAndOperatorFigures()
        Seed()
        Try
            Dim resort As DataTable = Nothing, tour As DataTable = Nothing
            RunUi(Sub()
                      Dim chart As New RelChart.ChartLauncher With {
                          .server = Server, .database = "reservation", .Rdatabase = "accounts", .userid = "sa", .password = "sa",
                          .auserid = "sa", .apassword = "sa", .strMsgCaption = "Test", .intCompanyID = CompanyId, .intUserID = 1,
                          .dtmProductDate = ProcessDate}
                      chart.Show()
                  End Sub,
                  Sub(frm As Form)
                      ' ChartLauncher.Show opens frmChart, and this handler fills its filters once
                      ' that form appears.
                      If frm.Name <> "frmChart" Then Return
                      CType(Find(frm, "dtpFromDate"), DateTimePicker).Value = ProcessDate
                      CType(Find(frm, "dtpToDate"), DateTimePicker).Value = ProcessDate.AddDays(1)
                      ' The resort, the operator and the category were all seeded under the same
                      ' Id, so one value selects each of them.
                      CType(Find(frm, "cboResort"), ComboBox).SelectedValue = Id
                      CType(Find(frm, "cboTouroperator"), ComboBox).SelectedValue = Id
                      CType(Find(frm, "cboCategory"), ComboBox).SelectedValue = Id
                      ' A booking date 10 days back puts the booking ahead of the 7-day resort
                      ' release period, and the first row's inside/outside split depends on that.
                      CType(Find(frm, "dtpbkdate"), DateTimePicker).Value = ProcessDate.AddDays(-10)
                      Click(Find(frm, "cmdOK"))
                      Dim g1 As Object = Find(frm, "mfgress"), g2 As Object = Find(frm, "mfgTo")
                      ' DataSource is read late-bound; the asserts below use it as a DataTable.
                      resort = g1.DataSource
                      tour = g2.DataSource
                      frm.Close()
                  End Sub, 60)
            Assert.NotNull(resort)
            Assert.NotNull(tour)
            Assert.Equal(New String() {"Date", CategoryCode, "Total Pax", "Alloted", "Occupancy", "InsideAvailable", "OutSideAvailable", "Occupied %"},
                         resort.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
            ' A range from the process date to the next day gives two rows, one per date.
            Assert.Equal(2, resort.Rows.Count)
            ' resort contract: 2 rooms, 1 booked, booked 10 days ahead of a 7-day release: the free room is inside
            Assert.Equal(New String() {"2", "2", "1", "1", "0", "50.00"}, Figures(resort.Rows(0)))
            ' tour operator contract: 1 room, booked by the operator
            Assert.Equal(New String() {"2", "1", "1", "0", "0", "100"}, Figures(tour.Rows(0)))
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>Release chart with the to date before the from date: both grids find nothing, say so, and the chart stays usable.</summary>
    <Fact>
    Public Sub ReleaseChartWithoutDetailsSaysSo()
        Seed()
        Try
            ' clicked stops the handler from acting on frmChart a second time, and failure holds
            ' the message of any exception the click raises.
            Dim failure As String = Nothing, clicked As Boolean = False
            Dim boxes As List(Of String) = RunUi(
                Sub()
                    Dim chart As New RelChart.ChartLauncher With {
                        .server = Server, .database = "reservation", .Rdatabase = "accounts", .userid = "sa", .password = "sa",
                        .auserid = "sa", .apassword = "sa", .strMsgCaption = "Test", .intCompanyID = CompanyId, .intUserID = 1,
                        .dtmProductDate = ProcessDate}
                    chart.Show()
                End Sub,
                Sub(frm As Form)
                    If frm.Name <> "frmChart" OrElse clicked Then Return
                    clicked = True
                    CType(Find(frm, "dtpFromDate"), DateTimePicker).Value = ProcessDate.AddDays(1)
                    CType(Find(frm, "dtpToDate"), DateTimePicker).Value = ProcessDate
                    CType(Find(frm, "cboResort"), ComboBox).SelectedValue = Id
                    CType(Find(frm, "cboTouroperator"), ComboBox).SelectedValue = Id
                    CType(Find(frm, "cboCategory"), ComboBox).SelectedValue = Id
                    ' The click is posted with BeginInvoke, so it runs after this handler has
                    ' returned. Any exception is kept in failure, and the form is closed either
                    ' way.
                    frm.BeginInvoke(New Action(
                        Sub()
                            Try
                                Click(Find(frm, "cmdOK"))
                            Catch ex As Exception
                                failure = ex.GetBaseException().Message
                            End Try
                            frm.Close()
                        End Sub))
                End Sub, 60)
            Assert.Null(failure)
            ' The list RunUi returns must hold two entries, one for each grid that finds nothing.
            Assert.Equal(2, boxes.Count)
        Finally
            Remove()
        End Try
    End Sub

    ''' <summary>
    ''' Returns columns 2 through 7, from Range(2, 6), as strings. For the resort table that is
    ''' Total Pax to Occupied %, leaving out the date and category columns.
    ''' </summary>
    Private Shared Function Figures(ByVal row As DataRow) As String()
        Return Enumerable.Range(2, 6).Select(Function(i) Convert.ToString(row(i))).ToArray()
    End Function

End Class
