Imports Xunit

''' <summary>The booking list (frmReservationGrid) as the hub's Reservation menu opens it.</summary>
Public Class ReservationListTests

    <Fact>
    Public Sub The_list_shows_each_booking_with_number_resort_operator_pax_and_status()
        Bookings.Create(880001, "TT/880001", "Booking  Request", ProductDate.AddDays(3), 4, "Mr Lister")
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                ' The list loads its rows after showing, so the row is waited for before its cells
                ' are read.
                s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880001) IsNot Nothing)
                Dim cells As String() = s.OnUi(Function()
                                                    Dim r As Object = UiSession.RowOf(grid, 880001)
                                                    ' Cells 2, 6, 7, 8 and 11 hold the number, resort,
                                                    ' operator, lead guest and status.
                                                    Return {CStr(r.Cells(2).Value), CStr(r.Cells(6).Value), CStr(r.Cells(7).Value), CStr(r.Cells(8).Value), CStr(r.Cells(11).Value)}
                                                End Function)
                Assert.Equal({"TT/880001", "Test Island Resort", "Test Travel", "Mr Lister", "Booking  Request"}, cells)
            End Sub)
    End Sub

    <Fact>
    Public Sub Cancel_marks_the_booking_cancelled_and_reinstate_brings_it_back_as_a_booking_request()
        Bookings.Create(880002, "TT/880002", "Booking  Request", ProductDate.AddDays(5), 2, "Ms Kochanski")
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880002) IsNot Nothing)
                ' A right click on the booking opens the list's menu; Cancel Booking is on it.
                s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880002), MouseButtons.Right))
                ' TCancel is a menu item, enabled by the right click for this booking.
                Assert.True(s.OnUi(Function() CBool(UiSession.Part(frm, "TCancel").Enabled)), "Cancel Booking is offered for the booking")
                ' "Do you want to cancel this Reservation" Yes, "... to be Invoiced ?" No.
                s.Answer("Yes", "No")
                ' The menu item is clicked through late binding on its Part, not cast to Button.
                s.Post(Sub() UiSession.Part(frm, "TCancel").PerformClick())
                ' The database flag is polled, because the cancellation is confirmed by what is
                ' stored, not by the grid.
                s.WaitUntil("the cancellation to be stored", Function() Bookings.Flag(880002, "cancelledbit"))
                Assert.Equal("Cancelled", CStr(Bookings.Header(880002, "reservationstatus")))
                Assert.False(Bookings.Flag(880002, "cancellationinvoice"))
                ' The cancellation date is the launcher's product date, not the machine's date.
                Assert.Equal(ProductDate, CDate(Bookings.Header(880002, "cancellationdate")))

                ' One "Yes" answers the re-instatement question.
                s.Answer("Yes")
                s.Post(Sub() CType(UiSession.Part(frm, "cmdReInstate"), Button).PerformClick())
                s.WaitUntil("the re-instatement to be stored", Function() Not Bookings.Flag(880002, "cancelledbit"))
                ' Re-instating sets the status back to "Booking  Request" (two spaces, as stored),
                ' sets bookingreqbit and adds a "Reinstated on" note to the internal remarks.
                Assert.Equal("Booking  Request", CStr(Bookings.Header(880002, "reservationstatus")))
                Assert.True(Bookings.Flag(880002, "bookingreqbit"))
                Assert.Contains("Reinstated on", CStr(Bookings.Header(880002, "internalremarks")))
            End Sub)
    End Sub

    <Fact>
    Public Sub Reinstate_is_refused_when_the_cancellation_was_invoiced()
        Bookings.Create(880003, "TT/880003", "Booking  Request", ProductDate.AddDays(6), 2, "Mr Holly")
        ' The booking is made cancelled and invoiced directly in the database, not through the
        ' list.
        Exec("update reservationheader set cancelledbit = 1, reservationstatus = 'Cancelled', cancellationinvoice = 1, cancellationdate = @p2 where companyid = @p0 and reservationid = @p1", CompanyID, 880003, ProductDate)
        ' The invoice tables are in the accounts database, so this opens its own connection; Exec
        ' connects to reservation.
        Using con As New SqlClient.SqlConnection("server=" & Server() & ";uid=sa;pwd=sa;database=accounts")
            con.Open()
            ' Invoice 770003 is recreated neither cancelled nor proforma, with one rate line of
            ' 100 tying it to the booking. All three parameters are added to each statement.
            For Each sql As String In {"delete from resaccountsinvoice where companyid = @p0 and invoiceid = @p1",
                                       "delete from resaccomodationrates where companyid = @p0 and invoiceid = @p1",
                                       "insert into resaccountsinvoice (companyid, invoiceid, cancelled, proforma) values (@p0, @p1, 0, 0)",
                                       "insert into resaccomodationrates (companyid, invoiceid, reservationid, amount) values (@p0, @p1, @p2, 100)"}
                Using cmd As New SqlClient.SqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@p0", CompanyID)
                    cmd.Parameters.AddWithValue("@p1", 770003)
                    cmd.Parameters.AddWithValue("@p2", 880003)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim frm As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880003) IsNot Nothing)
                ' A left click selects the booking so Re-Instate acts on it.
                s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880003)))
                s.Answer("OK")
                s.Post(Sub() CType(UiSession.Part(frm, "cmdReInstate"), Button).PerformClick())
                ' The refusal is detected from the message text the session recorded.
                s.WaitUntil("the refusal", Function() s.Messages.Any(Function(m) m.Contains("cannot reinstate")))
            End Sub)
        ' After the session, the booking is still flagged cancelled with its status unchanged.
        Assert.True(Bookings.Flag(880003, "cancelledbit"))
        Assert.Equal("Cancelled", CStr(Bookings.Header(880003, "reservationstatus")))
    End Sub

    <Fact>
    Public Sub Cancel_from_the_menu_is_refused_for_a_booking_of_another_user_without_the_right()
        Bookings.Create(880004, "TT/880004", "Booking  Request", ProductDate.AddDays(7), 2, "Mr Cat")
        ' A second user is recreated so the booking can belong to someone other than the test
        ' user.
        Exec("delete from userheader where companyid = @p0 and userid = 2", CompanyID)
        Exec("insert into userheader (userid, username, userpwd, companyid, createdday, designation, firstname, lastname, active) values (2, 'clerk', '', @p0, @p1, '', '', '', 1)", CompanyID, ProductDate)
        Exec("update reservationheader set createduser = 2 where companyid = @p0 and reservationid = @p1", CompanyID, 880004)
        ' blockresediting turns on the check for bookings of other users.
        Exec("update settings set blockresediting = 1 where companyid = @p0", CompanyID)
        ' The test user's right under interface 1838 is set to 'N'.
        Exec("update specialrights set functionrights = 'N' where companyid = @p0 and userid = @p1 and interfaceid = 1838", CompanyID, UserID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.WaitForm("frmReservationGrid")
                    Dim grid As Object = UiSession.Part(frm, "ugMasterGrid")
                    s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880004) IsNot Nothing)
                    s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880004), MouseButtons.Right))
                    ' Were the cancellation asked for, it would be answered Yes, and not invoiced.
                    s.Answer("Yes", "No")
                    s.Post(Sub() UiSession.Part(frm, "TCancel").PerformClick())
                    ' The wait ends on either the refusal or a stored cancellation, so the test
                    ' does not hang; the assertions after the session decide which happened.
                    s.WaitUntil("the refusal", Function() s.Messages.Any(Function(m) m.Contains("right to delete")) OrElse Bookings.Flag(880004, "cancelledbit"))
                End Sub)
        Finally
            ' The setting, the right and the extra user are restored before the assertions, so a
            ' failure leaves no changed setup behind.
            Exec("update settings set blockresediting = 0 where companyid = @p0", CompanyID)
            Exec("update specialrights set functionrights = 'Y' where companyid = @p0 and userid = @p1 and interfaceid = 1838", CompanyID, UserID)
            Exec("delete from userheader where companyid = @p0 and userid = 2", CompanyID)
        End Try
        ' The refused cancellation leaves the flag clear and the status as created.
        Assert.False(Bookings.Flag(880004, "cancelledbit"))
        Assert.Equal("Booking  Request", CStr(Bookings.Header(880004, "reservationstatus")))
    End Sub

End Class
