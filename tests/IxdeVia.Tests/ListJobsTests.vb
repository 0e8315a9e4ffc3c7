Imports Xunit

''' <summary>The booking list's Search (frmReservationSearch) and History (frmRemarks), as the hub's Reservation menu opens the list.</summary>
Public Class ListJobsTests

    ''' <summary>
    ''' Cell 0 holds the booking id. Val reads its leading number and CInt makes it an integer,
    ''' keeping the order the grid shows.
    ''' </summary>
    Private Shared Function ListedIDs(ByVal grid As Object) As Integer()
        Dim ids As New List(Of Integer)
        For i As Integer = 0 To grid.Rows.Count - 1
            ids.Add(CInt(Val(grid.Rows(i).Cells(0).Value)))
        Next
        Return ids.ToArray()
    End Function

    <Fact>
    Public Sub Search_by_guest_name_lists_only_the_bookings_of_that_guest()
        ' Two guests share the searched word and a third does not, so the search has one booking
        ' to leave out.
        Bookings.Create(880061, "TT/880061", "Confirmed", ProductDate.AddDays(40), 3, "Mr Quixotic")
        Bookings.Create(880062, "TT/880062", "Booking  Request", ProductDate.AddDays(41), 3, "Mrs Quixotic")
        Bookings.Create(880063, "TT/880063", "Confirmed", ProductDate.AddDays(42), 3, "Mr Panza")
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim list As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(list, "ugMasterGrid")
                ' Waiting for the last booking created makes sure all three are loaded before
                ' searching.
                s.WaitUntil("the bookings in the list", Function() UiSession.RowOf(grid, 880063) IsNot Nothing)
                s.Post(Sub() CType(UiSession.Part(list, "cmdSearch"), Button).PerformClick())
                Dim search As Form = s.WaitForm("frmReservationSearch")
                s.OnUi(Sub() UiSession.Part(search, "txtPAXName").Text = "Quixotic")
                s.Post(Sub() CType(UiSession.Part(search, "cmdOK"), Button).PerformClick())
                ' The list is read only after the search window has gone, once it has reloaded the
                ' grid.
                s.WaitUntil("the search to close", Function() search.IsDisposed OrElse Not search.Visible)
                ' The list now holds the two bookings whose lead guest is named so, in order of arrival.
                Assert.Equal(New Integer() {880061, 880062}, s.OnUi(Function() ListedIDs(grid)))
            End Sub)
    End Sub

    <Fact>
    Public Sub History_shows_the_booking_and_keeps_a_remark_added_to_it()
        Bookings.Create(880064, "TT/880064", "Confirmed", ProductDate.AddDays(15), 2, "Ms Lister")
        ' A known internal remark and an empty user remark let the test show the new remark is
        ' added after the old text.
        Exec("update reservationheader set internalremarks = 'Booked by phone.', userremarks = '' where companyid = @p0 and reservationid = @p1", CompanyID, 880064)
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim list As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(list, "ugMasterGrid")
                s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880064) IsNot Nothing)
                ' The row is clicked first so History opens on that booking.
                s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880064)))
                s.Post(Sub() CType(UiSession.Part(list, "cmdRemarks"), Button).PerformClick())
                Dim history As Form = s.WaitForm("frmRemarks")
                Dim booking As Object = UiSession.Part(history, "mfgReservationDetails")
                ' Row 0 gives the booking number in cell 0 and the lead guest in cell 5.
                Assert.Equal(New String() {"TT/880064", "Ms Lister"}, s.OnUi(Function() New String() {CStr(booking.Rows(0).Cells(0).Value), CStr(booking.Rows(0).Cells(5).Value)}))
                Assert.StartsWith("Booked by phone.", s.OnUi(Function() CStr(UiSession.Part(history, "txtRemarks").Text)))
                s.OnUi(Sub() UiSession.Part(history, "txtRemarks1").Text = "Guest asked for a quiet room")
                s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                s.WaitUntil("the history to close", Function() history.IsDisposed OrElse Not history.Visible)
            End Sub)
        ' After the session, userremarks holds just the new text. internalremarks keeps the old
        ' text and gains a history line naming the user "admin", spaced as the module writes it.
        Assert.Equal("Guest asked for a quiet room", CStr(Bookings.Header(880064, "userremarks")))
        Dim remarks As String = CStr(Bookings.Header(880064, "internalremarks"))
        Assert.StartsWith("Booked by phone.", remarks)
        Assert.Contains("History  added : Guest asked for a quiet room Last Modified by : admin", remarks)
    End Sub

End Class
