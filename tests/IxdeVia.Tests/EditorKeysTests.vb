Imports Xunit

''' <summary>
''' The booking editor's keys (frmReservationDetails KeyDown), in the editor opened by Amend from
''' the booking list as the hub's Reservation menu opens it: F12 total pax (frmTotalPax), F5
''' rates (FrmRateView) and F3 allotment chart (frmAlotmentChart).
''' </summary>
Public Class EditorKeysTests

    ''' <summary>The key pressed on the editor (its KeyPreview hands it to the form's KeyDown).</summary>
    Private Shared Sub Press(ByVal s As UiSession, ByVal frm As Form, ByVal key As Keys)
        ' The key is raised through the form's protected OnKeyDown and posted rather than run with
        ' OnUi. The window it opens (total pax, rates or chart) can then show while the test goes
        ' on to wait for it with WaitForm.
        s.Post(Sub() UiSession.Raise(frm, "OnKeyDown", New KeyEventArgs(key)))
    End Sub

    ''' <summary>Closes the editor as the user does, without saving (the key marked the booking as changed).</summary>
    Private Shared Sub Close(ByVal s As UiSession, ByVal frm As Form)
        ' The "No" is queued before the close is posted, so it is ready for the save question the
        ' editor raises because the key marked the booking as changed.
        s.Answer("No")
        s.Post(Sub() frm.Close())
        ' A disposed or a hidden editor both count as closed, which covers a form that is hidden
        ' rather than disposed when it closes.
        s.WaitUntil("the editor to close", Function() frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub F12_in_the_editor_stores_the_total_pax_and_children_on_the_booking()
        ' The fixed id is used twice: to open the booking with Amend and to read its header back
        ' once the session is over.
        Bookings.Create(880101, "TT/880101", "Confirmed", ProductDate.AddDays(80), 4, "Mr Lister")
        ' The first delegate opens the module from a launcher on the MDI parent; the second drives
        ' the windows through the session s.
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                ' Amend opens the editor on the booking with this id and returns its form, which
                ' receives the key.
                Dim frm As Form = s.Amend(880101)
                Press(s, frm, Keys.F12)
                Dim pax As Form = s.WaitForm("frmTotalPax")
                ' The two counts are set on the UI thread before the save is posted, so the save
                ' sees both values.
                s.OnUi(Sub()
                           UiSession.Part(pax, "txtTotalnoOfpax").Text = "5"
                           UiSession.Part(pax, "txtTotalnoOfchild").Text = "2"
                       End Sub)
                s.Post(Sub() CType(UiSession.Part(pax, "btnSavePax"), Button).PerformClick())
                ' Waiting for the total pax window to close makes sure its save has run before the
                ' editor is closed without saving.
                s.WaitUntil("the total pax to close", Function() pax.IsDisposed OrElse Not pax.Visible)
                Close(s, frm)
            End Sub)
        ' The header is read after Run returns. The 5 and 2 typed in must land in totalpax and
        ' totalchild.
        Assert.Equal(New Integer() {5, 2}, New Integer() {CInt(Bookings.Header(880101, "totalpax")), CInt(Bookings.Header(880101, "totalchild"))})
    End Sub

    <Fact>
    Public Sub F5_in_the_editor_shows_the_operator_rate_sheet_of_the_booking_market_for_its_stay()
        ' The market and the rate sheet share the id 8811 but live in different tables.
        Const marketID As Integer = 8811
        Const rateSheetID As Integer = 8811
        Bookings.Create(880102, "TT/880102", "Confirmed", ProductDate.AddDays(82), 4, "Mr Cat")
        ' The delete before the insert leaves a fresh market row even if an earlier run stopped
        ' before its cleanup.
        Exec("delete from market where companyid = @p0 and marketid = @p1", CompanyID, marketID)
        Exec("insert into market (companyid, marketid, marketcode, marketname) values (@p0, @p1, 'KTM', 'Keys Test Market')", CompanyID, marketID)
        ' The booking is moved to the test market, which the rate view should show ticked.
        Exec("update reservationheader set marketid = @p1 where companyid = @p0 and reservationid = 880102", CompanyID, marketID)
        For Each t As String In {"ratesheetheader", "ratesheetdetail", "ratesheetaccodetail"}
            Exec("delete from " & t & " where companyid = @p0 and ratesheetid = @p1", CompanyID, rateSheetID)
        Next
        ' This is one verified sheet for the test operator, resort and market; its code and
        ' description reappear in the grid check.
        Exec("insert into ratesheetheader (companyid, ratesheetid, ratesheetcode, ratesheetdesc, toid, resortid, marketid, sprate, verified, infantbedrate) values (@p0, @p1, 'KT24', 'Keys Test 2024', @p2, @p3, @p4, 0, 1, 0)",
             CompanyID, rateSheetID, TOID, ResortID, marketID)
        ' A single period covers the whole year, which gives the 01/01/2024 and 31/12/2024 in the
        ' expected row.
        Exec("insert into ratesheetdetail (companyid, ratesheetid, ratecodeperiodid, startdate, enddate) values (@p0, @p1, 1, @p2, @p3)", CompanyID, rateSheetID, New Date(2024, 1, 1), New Date(2024, 12, 31))
        Exec("insert into ratesheetaccodetail (companyid, ratesheetid, ratesheetperiodid, rateaccid, roomcategoryid, roomtypeid, mealplanid, rate, childrate, sprate) values (@p0, @p1, 1, 1, @p2, @p3, @p4, 135, 0, 0)",
             CompanyID, rateSheetID, RoomCategoryID, RoomTypeID, MealID)
        ' The Try makes sure the sheet, the booking and the market are removed even when an
        ' assertion inside the session fails.
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880102)
                    Press(s, frm, Keys.F5)
                    Dim rates As Form = s.WaitForm("FrmRateView")
                    ' The grid is held as Object, so its Rows and Cells are reached by late
                    ' binding.
                    Dim sheets As Object = UiSession.Part(rates, "ugItemDetails")
                    Dim lst As ListView = CType(UiSession.Part(rates, "lstMarket"), ListView)
                    ' The market list fills after the form shows, so the ticks are read only once
                    ' it has items.
                    s.WaitUntil("the markets to show", Function() lst.Items.Count > 0)
                    ' The booking's market is ticked; the user clicks it to see its sheets for the stay's dates.
                    Dim market As String = s.OnUi(Function() String.Join(";", lst.Items.Cast(Of ListViewItem)().Where(Function(i) i.Checked).Select(Function(i) i.Text & "|" & i.SubItems(1).Text)))
                    ' Each ticked item gives its text and first subitem, and items are joined by
                    ' ";". A second ticked market would add a part and fail the check.
                    Assert.Equal("Keys Test Market|" & marketID, market)
                    s.OnUi(Sub()
                               ' Selecting the first ticked item and raising the list's Click is
                               ' what loads that market's sheets for the stay.
                               lst.Items.Cast(Of ListViewItem)().First(Function(i) i.Checked).Selected = True
                               UiSession.Raise(lst, "OnClick", EventArgs.Empty)
                           End Sub)
                    s.WaitUntil("the rate sheets to show", Function() sheets.Rows.Count > 0)
                    ' The first eight cells of each row are joined by "|" and the rows by ";", so
                    ' any extra sheet makes the string differ.
                    Dim shown As String = s.OnUi(Function() String.Join(";", Enumerable.Range(0, sheets.Rows.Count).Select(Function(i) String.Join("|", Enumerable.Range(0, 8).Select(Function(c) CStr(sheets.Rows(i).Cells(c).Value))))))
                    Assert.Equal(rateSheetID & "|" & marketID & "|T/O Rates|Keys Test Market|KT24|Keys Test 2024|01/01/2024|31/12/2024", shown)
                    ' Departure is four days after arrival, the same 4 passed to Bookings.Create.
                    ' Both date pickers read dd/MM/yyyy.
                    Assert.Equal(Format(ProductDate.AddDays(82), "dd/MM/yyyy") & "-" & Format(ProductDate.AddDays(86), "dd/MM/yyyy"), s.OnUi(Function() UiSession.Part(rates, "DtpArr").Text & "-" & UiSession.Part(rates, "DTPDep").Text))
                    ' The rate view is closed before the editor it was opened from.
                    s.Post(Sub() rates.Close())
                    s.WaitUntil("the rates to close", Function() rates.IsDisposed OrElse Not rates.Visible)
                    Close(s, frm)
                End Sub)
        Finally
            For Each t As String In {"ratesheetheader", "ratesheetdetail", "ratesheetaccodetail"}
                Exec("delete from " & t & " where companyid = @p0 and ratesheetid = @p1", CompanyID, rateSheetID)
            Next
            Bookings.Remove(880102)
            Exec("delete from market where companyid = @p0 and marketid = @p1", CompanyID, marketID)
        End Try
    End Sub

    <Fact>
    Public Sub F3_in_the_editor_charts_the_resort_allotment_and_occupancy_of_the_room_category_night_by_night()
        Const contractID As Integer = 8813
        ' The arrival is fixed rather than taken from ProductDate, because the contract below
        ' covers March 2025 only.
        Dim arrival As New Date(2025, 3, 10)
        Bookings.Create(880103, "TT/880103", "Confirmed", arrival, 3, "Mr Kryten")
        Bookings.EnsureResortRooms()
        For Each t As String In {"resortcontractheader", "resortcontractdetail", "resortcontractallotmentdetail"}
            Exec("delete from " & t & " where companyid = @p0 and rescontractid = @p1", CompanyID, contractID)
        Next
        ' The contract belongs to the test resort and is not cancelled.
        Exec("insert into resortcontractheader (companyid, rescontractid, resortid, contractno, contractdate, cancelled) values (@p0, @p1, @p2, 'KT-2025', @p3, 0)", CompanyID, contractID, ResortID, New Date(2025, 1, 1))
        ' Its one period spans the whole month, with no release period and no minimum bed nights.
        Exec("insert into resortcontractdetail (companyid, rescontractid, resortcontractdetailid, fromdate, todate, releaseperiod, minbednights) values (@p0, @p1, 1, @p2, @p3, 0, 0)", CompanyID, contractID, New Date(2025, 3, 1), New Date(2025, 3, 31))
        ' Seven rooms of the test category are allotted to that period; this is the 7 in the
        ' chart's alloted column.
        Exec("insert into resortcontractallotmentdetail (companyid, rescontractid, rescontractdetailid, rcadid, roomcategoryid, noofrooms) values (@p0, @p1, 1, 1, @p2, 7)", CompanyID, contractID, RoomCategoryID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880103)
                    Press(s, frm, Keys.F3)
                    Dim chart As Form = s.WaitForm("frmAlotmentChart")
                    Dim grid As Object = UiSession.Part(chart, "mfgress")
                    ' Date, total pax, alloted, occupancy, available, occupied %: 7 rooms contracted, the booking's room taken
                    ' each night of the stay and free again on the day it leaves.
                    Dim shown As String() = s.OnUi(Function() Enumerable.Range(0, grid.Rows.Count).Select(Function(i) Trim(CStr(grid.Rows(i).Cells(0).Value)) & "|" & String.Join("|", Enumerable.Range(2, 5).Select(Function(c) CStr(grid.Rows(i).Cells(c).Value)))).ToArray())
                    ' One room taken of seven leaves 6 available, and 1/7 = 14.2857% shows as
                    ' 14.29. On the day the booking leaves, pax and occupancy drop to 0, all 7 are
                    ' available and the percentage is 0.00. Cell 1 is skipped because the range
                    ' reads cells 2 to 6.
                    Assert.Equal(New String() {"10/03/2025|2|7|1|6|14.29", "11/03/2025|2|7|1|6|14.29", "12/03/2025|2|7|1|6|14.29", "13/03/2025|0|7|0|7|0.00"}, shown)
                    ' The chart is closed with its own Close button, then the editor.
                    s.Post(Sub() CType(UiSession.Part(chart, "cmdClose"), Button).PerformClick())
                    s.WaitUntil("the chart to close", Function() chart.IsDisposed OrElse Not chart.Visible)
                    Close(s, frm)
                End Sub)
        Finally
            For Each t As String In {"resortcontractheader", "resortcontractdetail", "resortcontractallotmentdetail"}
                Exec("delete from " & t & " where companyid = @p0 and rescontractid = @p1", CompanyID, contractID)
            Next
            Bookings.Remove(880103)
        End Try
    End Sub

End Class
