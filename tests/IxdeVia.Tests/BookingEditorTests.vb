Imports Xunit

''' <summary>The booking editor (frmReservationDetails) opened from the booking list as the hub's Reservation menu opens it.</summary>
Public Class BookingEditorTests

    <Fact>
    Public Sub Amending_a_booking_stores_the_change_with_its_history_and_marks_it_amended()
        Bookings.Create(880031, "TT/880031", "Confirmed", ProductDate.AddDays(20), 5, "Mr Lister")
        ' Seeds an earlier history entry, so the test can check that the new one is added to it
        ' rather than written over it.
        Exec("update reservationheader set internalremarks = @p1 where companyid = @p0 and reservationid = 880031", CompanyID, "Arrival moved a day Last Modified by : admin")
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim list As Form = s.WaitForm("frmReservationGrid")
                Dim grid As Object = UiSession.Part(list, "ugMasterGrid")
                ' The list may fill after it is shown, so the test waits until the booking's row
                ' is present.
                s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880031) IsNot Nothing)
                ' Amend is on the menu a right click on the booking opens.
                s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880031), MouseButtons.Right))
                ' Posted; the editor is waited for separately on the next line.
                s.Post(Sub() UiSession.Part(list, "ToolStripMenuItemAmend").PerformClick())
                Dim frm As Form = s.WaitForm("frmReservationDetails")
                Dim shown As String() = s.OnUi(Function() New String() {CStr(UiSession.Part(frm, "lblRes").Text), CStr(UiSession.Part(frm, "cmbTOName").Text),
                                                                        CStr(UiSession.Part(frm, "cmbResortName").Text), CStr(UiSession.Part(frm, "cboPayment").Text)})
                ' The editor shows the booking's number, operator, resort and payment mode, loaded
                ' from the stored booking.
                Assert.Equal(New String() {"TT/880031", "Test Travel", "Test Island Resort", "Credit"}, shown)
                s.OnUi(Sub() UiSession.Part(frm, "TxtTORemarks").Text = "Late arrival by seaplane")
                ' Answers are queued before the click that raises the prompts, because each modal
                ' prompt blocks until it is answered. The four Yes answers cover the save's
                ' confirmations.
                s.Answer("Yes", "Yes", "Yes", "Yes")
                s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                ' The history of the change is shown before it is stored; OK keeps it.
                Dim history As Form = s.WaitForm("frmRemarks")
                Dim told As String = s.OnUi(Function() CStr(UiSession.Part(history, "txtRemarks").Text))
                Assert.Contains("changed to Late arrival by seaplane", told)
                s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                ' The save happens only after OK on the history form, so the test polls the stored
                ' remark rather than watching the form.
                s.WaitUntil("the amendment to be stored", Function() CStr(Bookings.Header(880031, "toremarks")) = "Late arrival by seaplane", 20)
            End Sub)
        ' The booking is flagged as amended, and saving leaves its resort and payment ids
        ' unchanged.
        Assert.True(Bookings.Flag(880031, "amend"))
        Assert.Equal(ResortID, CInt(Bookings.Header(880031, "resortid")))
        Assert.Equal(PaymentModeID, CInt(Bookings.Header(880031, "modeofpayments")))
        ' The history keeps the earlier change as well as this one.
        Assert.Contains("Arrival moved a day", CStr(Bookings.Header(880031, "internalremarks")))
        Assert.Contains("changed to Late arrival by seaplane", CStr(Bookings.Header(880031, "internalremarks")))
        ' The save keeps exactly two guest rows and one room row for the booking.
        Assert.Equal(2, CInt(Scalar("select count(*) from reservationpaxdetails where companyid = @p0 and reservationid = @p1", CompanyID, 880031)))
        Assert.Equal(1, CInt(Scalar("select count(*) from reservationaccomodationdetails where companyid = @p0 and reservationid = @p1", CompanyID, 880031)))
    End Sub

    <Fact>
    Public Sub Amending_a_booking_without_a_TO_status_shows_its_number_and_payment()
        Bookings.Create(880034, "TT/880034", "Confirmed", ProductDate.AddDays(22), 3, "Mr Rimmer")
        ' A null TO status is the case under test; the editor still has to fill in the number and
        ' payment.
        Exec("update reservationheader set tostatus = null where companyid = @p0 and reservationid = 880034", CompanyID)
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                ' Returns the editor form opened for this booking.
                Dim frm As Form = s.Amend(880034)
                Dim shown As String() = s.OnUi(Function() New String() {CStr(UiSession.Part(frm, "lblRes").Text), CStr(UiSession.Part(frm, "cboPayment").Text)})
                Assert.Equal(New String() {"TT/880034", "Credit"}, shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Each_change_of_operator_or_resort_on_a_booking_with_rooms_is_asked_and_No_keeps_the_last_one_taken()
        Bookings.Create(880035, "TT/880035", "Confirmed", ProductDate.AddDays(24), 3, "Mr Cat")
        ' Two extra operators are recreated on each run; deleting first avoids duplicates left by
        ' an earlier failed run.
        For Each op As Object() In {New Object() {9202, "Ubu Travel"}, New Object() {9203, "Vega Travel"}}
            Exec("delete from touroperator where companyid = @p0 and toid = @p1", CompanyID, op(0))
            Exec("insert into touroperator (companyid, toid, toname, tocode, stopsales, creditlimit, prefix, prelastnumber, invlastnumber, maxresno) values (@p0, @p1, @p2, 'OT', 0, 0, 'OT', 0, 0, 0)", CompanyID, op(0), op(1))
        Next
        Exec("delete from resort where companyid = @p0 and resortid = 9102", CompanyID)
        ' A second resort to switch to, recreated the same way.
        Exec("insert into resort (companyid, resortid, name, resortcode, blockresort, noofrooms, prefix, prelastnumber, billlastnumber) values (@p0, 9102, 'Test Atoll Resort', 'TAR', 0, 20, 'TA', 0, 0)", CompanyID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880035)
                    Dim operators As ComboBox = CType(UiSession.Part(frm, "cmbTOName"), ComboBox)
                    ' "Changing the Operator will clear off all the booking details... Continue ?" Yes, and at the next change No.
                    s.Answer("Yes")
                    s.OnUi(Sub() operators.SelectedValue = 9202)
                    s.Answer("No")
                    s.OnUi(Sub() operators.SelectedValue = 9203)
                    ' Both changes were asked about, and No kept the operator from the accepted
                    ' first change (9202) rather than 9203.
                    Assert.Equal(2, s.Messages.Where(Function(m) m.Contains("Changing the Operator")).Count())
                    Assert.Equal(9202, s.OnUi(Function() CInt(operators.SelectedValue)))
                    Dim resorts As ComboBox = CType(UiSession.Part(frm, "cmbResortName"), ComboBox)
                    s.Answer("Yes")
                    s.OnUi(Sub() resorts.SelectedValue = 9102)
                    s.Answer("No")
                    ' Switching back to the booking's own resort is asked again, and No refuses
                    ' it.
                    s.OnUi(Sub() resorts.SelectedValue = Bookings.ResortID)
                    Assert.Equal(2, s.Messages.Where(Function(m) m.Contains("Changing the Resort")).Count())
                End Sub)
        Finally
            ' Runs even when the session fails, so the seeded operators and resort never outlive
            ' the test.
            Exec("delete from touroperator where companyid = @p0 and toid in (9202, 9203)", CompanyID)
            Exec("delete from resort where companyid = @p0 and resortid = 9102", CompanyID)
        End Try
    End Sub

    <Fact>
    Public Sub Amending_a_booking_with_two_proformas_marks_altered_only_the_one_that_differs()
        Dim arrival As Date = ProductDate.AddDays(26)
        Bookings.Create(880036, "TT/880036", "Confirmed", arrival, 3, "Mr Kryten")
        Bookings.EnsureRateSheet(50D)
        ' The market and rate sheet let the amendment price the stay at the seeded rate of 50.
        Exec("update reservationheader set marketid = @p1, ratesheetid = @p2 where companyid = @p0 and reservationid = 880036", CompanyID, MarketID, RateSheetID)
        ' Two adults for three nights at 50 come to 300: the first proforma holds 250, the second 300.
        For Each proforma As Object() In {New Object() {880361, 250D}, New Object() {880362, 300D}}
            ' Old rows for both invoice ids are removed first, so the inserts cannot clash with a
            ' previous run.
            Exec("delete from accounts.dbo.resaccountsinvoice where companyid = @p0 and invoiceid = @p1", CompanyID, proforma(0))
            Exec("delete from accounts.dbo.resaccomodationrates where companyid = @p0 and invoiceid = @p1", CompanyID, proforma(0))
            Exec("insert into accounts.dbo.resaccountsinvoice (companyid, invoiceid, cancelled, proforma) values (@p0, @p1, 0, 1)", CompanyID, proforma(0))
            ' Each proforma gets one room line covering the three nights from arrival. Its figure
            ' is used as both rate and amount, and altered starts at 0.
            Exec("insert into accounts.dbo.resaccomodationrates (companyid, invoiceid, reservationid, fromdate, todate, noofrooms, offdays, rate, tourleaderrate, nooftourleader, amount, altered) values (@p0, @p1, 880036, @p2, @p3, 1, 0, @p4, 0, 0, @p4, 0)",
                 CompanyID, proforma(0), arrival, arrival.AddDays(3), proforma(1))
        Next
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880036)
                    s.OnUi(Sub() UiSession.Part(frm, "TxtTORemarks").Text = "Two proformas")
                    s.Answer("Yes", "Yes", "Yes", "Yes")
                    s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                    Dim history As Form = s.WaitForm("frmRemarks")
                    s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                    ' The check is finished once the editor closes or hides, which is when the
                    ' flags can be read.
                    s.WaitUntil("the amendment to be checked", Function() frm.IsDisposed OrElse Not frm.Visible, 20)
                End Sub)
            Dim altered As DataTable = Table("select invoiceid, altered from accounts.dbo.resaccomodationrates where companyid = @p0 and reservationid = 880036 order by invoiceid", CompanyID)
            ' Ordered by invoice id: 250 differs from the recomputed 300, so 880361 is marked 1,
            ' while 880362 already holds 300 and stays 0.
            Assert.Equal("880361:1 880362:0", String.Join(" ", altered.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
        Finally
            Exec("delete from accounts.dbo.resaccountsinvoice where companyid = @p0 and invoiceid in (880361, 880362)", CompanyID)
            Exec("delete from accounts.dbo.resaccomodationrates where companyid = @p0 and invoiceid in (880361, 880362)", CompanyID)
            Bookings.Remove(880036)
        End Try
    End Sub

    <Fact>
    Public Sub Adults_added_to_a_room_line_get_guests_numbered_on_from_the_line_s_last_guest()
        Bookings.Create(880032, "TT/880032", "Confirmed", ProductDate.AddDays(25), 4, "Mr Rimmer")
        ' Room and contract rows the room entry needs; the contract rate is 100.
        Bookings.EnsureResortRooms()
        Bookings.EnsureResortContract(100)
        ' Sets each existing guest's sharing number equal to its guest id, giving the starting
        ' numbers that the later check builds on.
        Exec("update reservationpaxdetails set roomslno = paxid where companyid = @p0 and reservationid = 880032", CompanyID)
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim frm As Form = s.Amend(880032)
                ' A double click on the room line opens its room entry; the line goes from two adults to four.
                Dim roomLines As Object = UiSession.Part(frm, "ugMasterGrid")
                ' Posted, because the double click opens the room entry that the next line waits
                ' for.
                s.Post(Sub() UiSession.DoubleClickRow(roomLines, roomLines.Rows(0)))
                Dim rooms As Form = s.WaitForm("FfrmResEntry")
                Dim items As Object = UiSession.Part(rooms, "ugItemDetails")
                s.OnUi(Sub()
                           ' Total pax and adults both become 4, so the line gains two adults.
                           items.Rows(0).Cells("Total Pax").Value = 4
                           items.Rows(0).Cells("Adult").Value = 4
                       End Sub)
                s.Post(Sub() CType(UiSession.Part(rooms, "cmdOK"), Button).PerformClick())
                Dim guests As Object = UiSession.Part(frm, "UgpaxDetails")
                ' Before saving, the room entry must close and the editor's guest grid must reach
                ' four rows.
                s.WaitUntil("the guests to be added", Function() Not rooms.Visible AndAlso guests.Rows.Count = 4)
                s.Answer("Yes", "Yes", "Yes", "Yes")
                s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                Dim history As Form = s.WaitForm("frmRemarks")
                s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                ' The stored guest count reaching 4 shows the amendment has been saved.
                s.WaitUntil("the amendment to be stored", Function() CInt(Scalar("select count(*) from reservationpaxdetails where companyid = @p0 and reservationid = 880032", CompanyID)) = 4, 20)
            End Sub)
        Try
            ' Each added guest takes the next sharing number after the line's last guest (2).
            Dim sharing As DataTable = Table("select roomslno from reservationpaxdetails where companyid = @p0 and reservationid = 880032 order by roomslno", CompanyID)
            ' Sorted, the sharing numbers run from 1 to 4: the two existing guests keep 1 and 2,
            ' and the two new ones take 3 and 4.
            Assert.Equal(New Integer() {1, 2, 3, 4}, sharing.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("roomslno"))).ToArray())
        Finally
            Bookings.Remove(880032)
        End Try
    End Sub

    <Fact>
    Public Sub Free_nights_typed_beyond_the_stay_of_a_one_line_room_entry_are_put_back_to_none()
        Bookings.Create(880033, "TT/880033", "Confirmed", ProductDate.AddDays(25), 4, "Mr Rimmer")
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880033)
                    Dim roomLines As Object = UiSession.Part(frm, "ugMasterGrid")
                    s.Post(Sub() UiSession.DoubleClickRow(roomLines, roomLines.Rows(0)))
                    Dim rooms As Form = s.WaitForm("FfrmResEntry")
                    Dim items As Object = UiSession.Part(rooms, "ugItemDetails")
                    ' Nine free nights are typed into the line of a four-night stay.
                    s.OnUi(Sub()
                               ' The value is typed through the grid's own edit mode rather than
                               ' set on the cell, so the grid handles leaving edit mode as it
                               ' would for a user.
                               items.ActiveCell = items.Rows(0).Cells("Free Nights")
                               items.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
                               ' The cell editor is taken as the first visible TextBox among the
                               ' grid's child controls or their children.
                               Dim editor As TextBox = CType(CType(items, Control).Controls.Cast(Of Control)().Concat(CType(items, Control).Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)())).First(Function(c) TypeOf c Is TextBox AndAlso c.Visible), TextBox)
                               editor.Text = "9"
                               items.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
                           End Sub)
                    ' Leaving edit mode puts the out-of-range nine back to 0.
                    Assert.Equal("0", s.OnUi(Function() CStr(items.Rows(0).Cells("Free Nights").Value)))
                    s.Answer("No", "No")
                End Sub)
        Finally
            Bookings.Remove(880033)
        End Try
    End Sub

End Class
