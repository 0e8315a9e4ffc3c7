Imports Xunit

''' <summary>A new booking entered through the booking list's New, as the hub's Reservation menu opens it.</summary>
Public Class NewBookingTests

    <Fact>
    Public Sub A_new_booking_with_a_room_and_its_guests_is_numbered_and_stored()
        Bookings.EnsureResortRooms()
        Bookings.EnsureResortContract(100)
        Bookings.EnsureRateSheet(120D)
        Dim arrival As Date = ProductDate.AddDays(30)
        Dim lastID As Integer = CInt(Scalar("select coalesce(max(reservationid), 0) from reservationheader where companyid = @p0", CompanyID))
        Dim maxResNo As Integer = CInt(Scalar("select maxresno from settings where companyid = @p0", CompanyID))
        UiSession.Run(Sub(mdi) Launcher().Show(mdi),
            Sub(s)
                Dim list As Form = s.WaitForm("frmReservationGrid")
                s.Post(Sub() CType(UiSession.Part(list, "cmdnew"), Button).PerformClick())
                Dim frm As Form = s.WaitForm("frmReservationDetails")
                ' The operator and the resort are picked as a keyboard user does: Down until each shows, then Enter
                ' (Enter also on the payment and transfer lists, whose picks stay); Enter on the resort shows the
                ' rates, then the room entry.
                Dim pick As Action(Of String, Integer) = Sub(name, value)
                                                             Dim combo As ComboBox = CType(UiSession.Part(frm, name), ComboBox)
                                                             Do While CInt(combo.SelectedValue) <> value AndAlso combo.SelectedIndex < combo.Items.Count - 1
                                                                 UiSession.Key(combo, Keys.Down)
                                                             Loop
                                                         End Sub
                s.OnUi(Sub()
                           pick("cmbTOName", Bookings.TOID)
                           UiSession.Key(CType(UiSession.Part(frm, "cmbTOName"), ComboBox), Keys.Enter)
                           pick("cmbResortName", Bookings.ResortID)
                           CType(UiSession.Part(frm, "cboPayment"), ComboBox).SelectedValue = Bookings.PaymentModeID
                           For Each name As String In New String() {"cboPayment", "lstAt", "lstDt"}
                               UiSession.Key(CType(UiSession.Part(frm, name), ComboBox), Keys.Enter)
                           Next
                       End Sub)
                s.Post(Sub() UiSession.Key(CType(UiSession.Part(frm, "cmbResortName"), ComboBox), Keys.Enter))
                ' The stay's dates list the markets the operator has rates for; the market is picked.
                Dim rates As Form = s.WaitForm("FrmRateView")
                Dim markets As ListView = CType(UiSession.Part(rates, "lstMarket"), ListView)
                s.OnUi(Sub()
                           UiSession.Part(rates, "DtpArr").Text = Format(arrival, "dd/MM/yyyy")
                           UiSession.Part(rates, "DTPDep").Text = Format(arrival.AddDays(7), "dd/MM/yyyy")
                           UiSession.Raise(UiSession.Part(rates, "DTPDep"), "OnLeave", EventArgs.Empty)
                       End Sub)
                Assert.Equal("General", s.OnUi(Function() If(markets.Items.Count = 1, markets.Items(0).Text, "")))
                s.OnUi(Sub()
                           markets.Items(0).Selected = True
                           markets.Items(0).Checked = True
                           UiSession.Raise(markets, "OnClick", EventArgs.Empty)
                       End Sub)
                s.Post(Sub() CType(UiSession.Part(rates, "CmdOK"), Button).PerformClick())
                Dim rooms As Form = s.WaitForm("FfrmResEntry")
                Dim items As Object = UiSession.Part(rooms, "ugItemDetails")
                ' One room, two adults, seven nights on two lines (the first leaves after three nights); the room
                ' types listed are those of the category picked. Enter walks a line from Infant through the
                ' dates (the arrival's drop-down opens and keeps its date) and on Free Nights opens the next line.
                Dim enter As Action(Of String) = Sub(col) s.OnUi(Sub()
                                                                     items.ActiveCell = items.ActiveRow.Cells(col)
                                                                     UiSession.Raise(items, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                                                 End Sub)
                For line As Integer = 0 To 1
                    s.OnUi(Sub()
                               Dim r As Object = items.Rows(line)
                               UiSession.PickFromList(items, r.Cells("Room Category"), "SUP")
                               UiSession.PickFromList(items, r.Cells("Room Type"), "DBL")
                               UiSession.PickFromList(items, r.Cells("Meal Plan"), "HB")
                               r.Cells("Rooms").Value = 1
                               r.Cells("Total Pax").Value = 2
                               r.Cells("Adult").Value = 2
                               r.Cells("Child").Value = 0
                               r.Cells("Infant").Value = 0
                               If line = 0 Then r.Cells("Dep Date").Value = arrival.AddDays(3)
                           End Sub)
                    enter("Infant")
                    enter("Arr Date")
                    If line = 0 Then enter("Free Nights")
                Next
                s.Post(Sub() CType(UiSession.Part(rooms, "cmdOK"), Button).PerformClick())
                Dim roomLines As Object = UiSession.Part(frm, "ugMasterGrid")
                s.WaitUntil("the rooms to be entered", Function() Not rooms.Visible AndAlso roomLines.Rows.Count = 2)
                Assert.Equal(New String() {"SUP", "DBL", "HB"}, s.OnUi(Function() New String() {CStr(roomLines.Rows(0).Cells(1).Value), CStr(roomLines.Rows(0).Cells(2).Value), CStr(roomLines.Rows(0).Cells(3).Value)}))
                ' A double click on the empty guest list opens the guest entry; it adds a guest for each place of each
                ' room line under the lead guest's name. A double click on the last guest edits it (and closes the entry).
                Dim guests As Object = UiSession.Part(frm, "UgpaxDetails")
                EnterGuest(s, Sub() UiSession.Raise(guests, "OnDoubleClick", EventArgs.Empty), "Mr Lister")
                Assert.Equal(4, s.OnUi(Function() CInt(guests.Rows.Count)))
                EnterGuest(s, Sub() UiSession.DoubleClickRow(guests, guests.Rows(3)), "Ms Kochanski")
                ' "Booking number is ..." OK, "Do you want to make another Booking ?" No.
                s.Answer("OK", "No")
                s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                s.WaitUntil("the booking to be stored", Function() s.Messages.Any(Function(m) m.Contains("another Booking")))
                Assert.Contains(s.Messages, Function(m) m.Contains("Booking  number is:  " & maxResNo & "/24"))
                ' The list shows the new booking.
                Dim listed As Object = UiSession.Part(list, "ugMasterGrid")
                s.WaitUntil("the booking in the list", Function() listed.Rows.Count > 0 AndAlso CStr(listed.Rows(0).Cells(2).Value) = maxResNo & "/24")
            End Sub)
        Dim h As DataTable = Table("select reservationid, reservationno, resortrequestno, reservationstatus, resortid, toid, modeofpayments, marketid from reservationheader where companyid = @p0 and reservationid > @p1", CompanyID, lastID)
        Assert.Equal(1, h.Rows.Count)
        Dim id As Integer = CInt(h.Rows(0)("reservationid"))
        Try
            Assert.Equal(New Object() {maxResNo & "/24", "TI-1", "Confirmed", Bookings.ResortID, Bookings.TOID, Bookings.PaymentModeID, Bookings.MarketID},
                         New Object() {CStr(h.Rows(0)("reservationno")), CStr(h.Rows(0)("resortrequestno")), CStr(h.Rows(0)("reservationstatus")),
                                       CInt(h.Rows(0)("resortid")), CInt(h.Rows(0)("toid")), CInt(h.Rows(0)("modeofpayments")), CInt(h.Rows(0)("marketid"))})
            ' Numbered: the booking counter and the resort's request counter moved on by one.
            Assert.Equal(maxResNo + 1, CInt(Scalar("select maxresno from settings where companyid = @p0", CompanyID)))
            Assert.Equal(1, CInt(Scalar("select prelastnumber from resort where companyid = @p0 and resortid = @p1", CompanyID, Bookings.ResortID)))
            Dim a As DataTable = Table("select roomcategoryid, roomtypeid, mealplanid, noofrooms, noofadults, noofchild, arrdate, depdate from reservationaccomodationdetails where companyid = @p0 and reservationid = @p1 order by arrdate", CompanyID, id)
            Assert.Equal(2, a.Rows.Count)
            For line As Integer = 0 To 1
                Assert.Equal(New Object() {Bookings.RoomCategoryID, Bookings.RoomTypeID, Bookings.MealID, 1, 2, 0, arrival.AddDays(3 * line), arrival.AddDays(3 + 4 * line)},
                             New Object() {CInt(a.Rows(line)(0)), CInt(a.Rows(line)(1)), CInt(a.Rows(line)(2)), CInt(a.Rows(line)(3)), CInt(a.Rows(line)(4)), CInt(a.Rows(line)(5)), CDate(a.Rows(line)(6)), CDate(a.Rows(line)(7))})
            Next
            Dim p As DataTable = Table("select paxname, paxtypeid, countryid, arrresortid from reservationpaxdetails where companyid = @p0 and reservationid = @p1 order by paxid", CompanyID, id)
            Assert.Equal(New String() {"Mr Lister", "Mr Lister", "Mr Lister", "Ms Kochanski"}, p.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("paxname"))).ToArray())
            Assert.All(p.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal(New Integer() {Bookings.AdultTypeID, Bookings.CountryID, Bookings.ResortID}, New Integer() {CInt(r("paxtypeid")), CInt(r("countryid")), CInt(r("arrresortid"))}))
            ' spReservationRates priced the stay from the operator's sheet: 120 a night a person, 3 + 4 nights, 2 adults.
            Assert.Equal(1680D, CDec(Scalar("select sum(amount) from reservationaccomodationrates where companyid = @p0 and reservationid = @p1", CompanyID, id)))
        Finally
            Bookings.Remove(id)
        End Try
    End Sub

    Private Shared Sub EnterGuest(ByVal s As UiSession, ByVal open As Action, ByVal name As String)
        s.Post(open)
        Dim pax As Form = s.WaitForm("FrmPaxEntry")
        s.OnUi(Sub()
                   UiSession.Part(pax, "TxtPaxName").Text = name
                   CType(UiSession.Part(pax, "cmbPAXType"), ComboBox).SelectedValue = Bookings.AdultTypeID
                   CType(UiSession.Part(pax, "CmbDepResort"), ComboBox).SelectedValue = Bookings.ResortID
                   CType(UiSession.Part(pax, "CmbArrTransfer"), ComboBox).SelectedValue = Bookings.TransferTypeID
                   CType(UiSession.Part(pax, "CmbDepTransfer"), ComboBox).SelectedValue = Bookings.TransferTypeID
                   CType(UiSession.Part(pax, "cmbCountry"), ComboBox).SelectedValue = Bookings.CountryID
               End Sub)
        ' The arrival resort is picked as a keyboard user does: Down until it shows, then Enter.
        Dim arrival As ComboBox = CType(UiSession.Part(pax, "CmbArrResort"), ComboBox)
        s.OnUi(Sub()
                   Do While CInt(arrival.SelectedValue) <> Bookings.ResortID AndAlso arrival.SelectedIndex < arrival.Items.Count - 1
                       UiSession.Key(arrival, Keys.Down)
                   Loop
                   UiSession.Key(arrival, Keys.Enter)
               End Sub)
        Assert.Equal(Bookings.ResortID, s.OnUi(Function() CInt(arrival.SelectedValue)))
        s.Post(Sub() CType(UiSession.Part(pax, "cmdOK"), Button).PerformClick())
        s.WaitUntil("the guest entry to close", Function() pax.IsDisposed OrElse Not pax.Visible)
    End Sub

End Class
