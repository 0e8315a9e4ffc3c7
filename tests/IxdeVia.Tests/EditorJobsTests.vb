Imports Xunit

''' <summary>
''' Jobs reached from the booking list (frmReservationGrid) as the hub's Reservation menu opens it:
''' the operator's confirmation mail (frmviewmail) offered after an amendment, a booking over
''' several resorts (frmmultipleresort), and the editor's supplements (frmSupp) and facilities (frmFaci).
''' </summary>
Public Class EditorJobsTests

    ''' <summary>The first item of the form's tool strips whose text reads text (a toolbar button as the user sees it).</summary>
    Private Shared Function ToolItem(ByVal parent As Control, ByVal text As String) As ToolStripItem
        ' The search is depth-first. Each control's own tool strips are checked before its
        ' children are searched, and the first match found anywhere is returned.
        For Each c As Control In parent.Controls
            If TypeOf c Is ToolStrip Then
                For Each item As ToolStripItem In CType(c, ToolStrip).Items
                    ' Ampersands are stripped, so a mnemonic caption such as "&Send" matches
                    ' "Send".
                    If item.Text.Replace("&", "") = text Then Return item
                Next
            End If
            ' The search recurses into every child control, including tool strips themselves, so
            ' strips nested inside panels or containers are found too.
            Dim found As ToolStripItem = ToolItem(c, text)
            If found IsNot Nothing Then Return found
        Next
        ' Nothing comes back when no strip under parent holds an item with that text.
        Return Nothing
    End Function

    ''' <summary>The folder where the SMTP stand-in that tests/run.sh starts keeps the messages (build/mail).</summary>
    Private Shared Function MailFolder() As IO.DirectoryInfo
        ' The path climbs three folders up from the folder of the test assembly and then enters
        ' mail.
        Return New IO.DirectoryInfo(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EditorJobsTests).Assembly.Location), "..", "..", "..", "mail"))
    End Function

    <Fact>
    Public Sub The_operator_confirmation_mail_offered_after_an_amendment_is_sent_with_the_booking_and_marks_it_mailed()
        ' The booking's arrival is fifty days after ProductDate.
        Bookings.Create(880071, "TT/880071", "Confirmed", ProductDate.AddDays(50), 3, "Mr Talkie")
        ' The test operator gets an address and a contact, so that the mail has a recipient and
        ' the contact's name can be checked in its text below.
        Exec("update touroperator set emailid = 'bookings@testtravel.example', contactperson = 'Ms Toaster' where companyid = @p0 and toid = @p1", CompanyID, TOID)
        ' The current mailtoto setting is kept so the Finally block can put it back whatever the
        ' outcome.
        Dim mailToTO As Object = Scalar("select mailtoto from settings where companyid = @p0", CompanyID)
        ' With mailtoto set to 1, saving the amendment is expected to lead on to the confirmation
        ' mail preview awaited below.
        Exec("update settings set mailtoto = 1 where companyid = @p0", CompanyID)
        ' Mail files written before this moment come from earlier runs and are ignored. The one
        ' second taken off allows for a file stamped in the same second the test began.
        Dim since As Date = Date.Now.AddSeconds(-1)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    ' Amend opens booking 880071 in the editor. Changing the TO remarks gives the
                    ' save a real amendment to store.
                    Dim frm As Form = s.Amend(880071)
                    s.OnUi(Sub() UiSession.Part(frm, "TxtTORemarks").Text = "Honeymoon couple")
                    ' The store's questions Yes; then "send Tour Operator Confirmation again ?" Yes.
                    s.Answer("Yes", "Yes", "Yes", "Yes")
                    ' The OK click is posted rather than run in place, since it raises the
                    ' answered questions and then the remarks history form, which the test must
                    ' wait for.
                    s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                    Dim history As Form = s.WaitForm("frmRemarks")
                    ' Confirming the history form lets the save carry on to offering the operator
                    ' mail.
                    s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                    Dim mail As Form = s.WaitForm("frmviewmail")
                    s.Post(Sub() ToolItem(mail, "Send").PerformClick())
                    ' The wait ends on either a success message or one containing "failed". A
                    ' failed send then shows up in the assertion that follows rather than as a
                    ' timeout.
                    s.WaitUntil("the mail to be sent", Function() s.Messages.Any(Function(m) m.Contains("Email sent")) OrElse s.Messages.Any(Function(m) m.Contains("failed")))
                    Assert.Contains("Email sent successfully.", s.Messages)
                    ' The preview must be gone before the session ends, so the check of the stored
                    ' flag runs after the send has finished.
                    s.WaitUntil("the mail preview to close", Function() mail.IsDisposed OrElse Not mail.Visible)
                End Sub)
            ' The tomail flag records that the operator mail went out for this booking.
            Assert.True(Bookings.Flag(880071, "tomail"))
            ' The mail went to the operator's address and tells the booking, its contact and its guests.
            Dim sent As List(Of String) = MailFolder().GetFiles("*.eml").Where(Function(f) f.LastWriteTime >= since).Select(Function(f) IO.File.ReadAllText(f.FullName)).
                Where(Function(t) t.Contains("X-Envelope-To: <bookings@testtravel.example>")).ToList()
            ' Only files written since the test began and addressed in their envelope to the
            ' operator count, and exactly one must be found. A second match would mean the mail
            ' was sent twice.
            Assert.Equal(1, sent.Count)
            ' Each fragment is checked on its own: the subject, the voucher number, the operator's
            ' contact and the lead guest's name.
            For Each part As String In {"Subject: Tour Operator Confirm", "TT/880071", "Ms Toaster", "Mr Talkie"}
                Assert.Contains(part, sent(0))
            Next
            ' Only the operator flag changes; the resort mail flag stays unset because no mail
            ' went to the resort.
            Assert.False(Bookings.Flag(880071, "resortmail"))
        Finally
            ' The saved mailtoto value is restored even when an assertion above failed.
            Exec("update settings set mailtoto = @p1 where companyid = @p0", CompanyID, mailToTO)
        End Try
    End Sub

    <Fact>
    Public Sub View_on_the_send_mail_screen_previews_the_booking_s_mail()
        ' The booking's arrival is seventy-four days after ProductDate. The booking is removed in
        ' the Finally block, since nothing else in this test cleans it up.
        Bookings.Create(880093, "TT/880093", "Confirmed", ProductDate.AddDays(74), 3, "Mr Holly")
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    ' Waiting for the booking list ensures the program has finished starting
                    ' before a form is opened outside its menus.
                    s.WaitForm("frmReservationGrid")
                    Dim send As Form = s.OnUi(Function()
                                                  ' The send mail screen is built directly with the
                                                  ' fields the program would otherwise fill: the
                                                  ' booking, the recipient, the heading, an operator
                                                  ' mail type, the contact and the user. It is then
                                                  ' shown on the UI thread.
                                                  Dim f As New IxdeVia.frmsendmail With {.ResevationFlag = "Reservation", .Companyid = CompanyID, .reservationid = 880093, .emailidto = "bookings@testtravel.example",
                                                                                         .heading = "Tour Operator Confirm", .emailtype = "TO", .contactperson = "Ms Toaster", .username = "admin"}
                                                  f.Show()
                                                  Return CType(f, Form)
                                              End Function)
                    ' The View click is posted because it opens the preview form, which is awaited
                    ' next.
                    s.Post(Sub() CType(UiSession.Part(send, "cmdview"), Button).PerformClick())
                    Dim preview As Form = s.WaitForm("frmviewmail")
                    ' The browser shows no text under Mono: the mail the preview built for it is read instead.
                    Dim shown As String = s.OnUi(Function() CStr(UiSession.Part(preview, "objEmail").getemail()))
                    For Each part As String In {"TT/880093", "Ms Toaster", "Mr Holly"}
                        Assert.Contains(part, shown)
                    Next
                    ' Closing the preview is expected to close the send mail screen as well, so
                    ' the wait that follows watches the send screen rather than the preview.
                    s.Post(Sub() preview.Close())
                    s.WaitUntil("the send mail screen to close", Function() send.IsDisposed OrElse Not send.Visible)
                End Sub)
        Finally
            Bookings.Remove(880093)
        End Try
    End Sub

    <Fact>
    Public Sub A_booking_over_two_resorts_opens_from_the_list_with_each_stay_and_each_stay_opens_its_own_booking()
        ' The second resort's ID is fixed. Deleting any row with that ID first lets the insert
        ' succeed even after an earlier run left one behind.
        Const secondResortID As Integer = 9102
        ' The first stay arrives on day 60 for 3 nights, so it leaves on day 63. The second
        ' booking shares the same voucher number and arrives on day 63 for 4 nights, leaving on
        ' day 67. These are the dates the stays grid must show.
        Bookings.Create(880081, "TT/880081", "Confirmed", ProductDate.AddDays(60), 3, "Mr Ace")
        Bookings.Create(880082, "TT/880081", "Confirmed", ProductDate.AddDays(63), 4, "Mr Ace")
        Exec("delete from resort where companyid = @p0 and resortid = @p1", CompanyID, secondResortID)
        Exec("insert into resort (companyid, resortid, name, resortcode, blockresort, noofrooms, prefix, prelastnumber, billlastnumber) values (@p0, @p1, 'Test Atoll Resort', 'TAR', 0, 20, 'TA', 0, 0)", CompanyID, secondResortID)
        ' Moving the second booking to the new resort turns the two bookings into one booking over
        ' two resorts.
        Exec("update reservationheader set resortid = @p1 where companyid = @p0 and reservationid = 880082", CompanyID, secondResortID)
        ' Both headers get the test market, which the multiple-resort form is expected to show in
        ' its market box.
        Exec("update reservationheader set marketid = @p1 where companyid = @p0 and reservationid in (880081, 880082)", CompanyID, MarketID)
        ' Both bookings' room lines get an arrival time of 14:30 and a departure time of 11:00.
        Exec("update reservationaccomodationdetails set arrtime = @p1, deptime = @p2 where companyid = @p0 and reservationid in (880081, 880082)", CompanyID, New Date(1900, 1, 1, 14, 30, 0), New Date(1900, 1, 1, 11, 0, 0))
        ' The second stay's guests come and go by the seaplane, which the second resort offers too.
        Bookings.EnsureResortRooms()
        ' The transfer type is linked to the second resort before the second stay's guests are set
        ' to use it for arrival and departure.
        Exec("insert into resorttransfertypes (companyid, resortid, transfertypeid) values (@p0, @p1, @p2)", CompanyID, secondResortID, TransferTypeID)
        Exec("update reservationpaxdetails set arrtransfer = @p1, deptransfer = @p1 where companyid = @p0 and reservationid = 880082", CompanyID, TransferTypeID)
        ' The multiple-resort setting is saved here, switched on for the test, and restored in the
        ' Finally block.
        Dim multipleResort As Object = Scalar("select multipleresort from settings where companyid = @p0", CompanyID)
        Exec("update settings set multipleresort = 1 where companyid = @p0", CompanyID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim list As Form = s.WaitForm("frmReservationGrid")
                    Dim grid As Object = UiSession.Part(list, "ugMasterGrid")
                    ' The list fills in the background, so the row is awaited before it is
                    ' clicked.
                    s.WaitUntil("the booking in the list", Function() UiSession.RowOf(grid, 880081) IsNot Nothing)
                    ' A right click picks the row, and the Amend item of its menu is then posted
                    ' so the form it opens can be awaited.
                    s.OnUi(Sub() UiSession.ClickRow(grid, UiSession.RowOf(grid, 880081), MouseButtons.Right))
                    s.Post(Sub() UiSession.Part(list, "ToolStripMenuItemAmend").PerformClick())
                    Dim multi As Form = s.WaitForm("frmmultipleresort")
                    Dim stays As Object = UiSession.Part(multi, "ugItemDetails")
                    ' The operator and market boxes are read together on the UI thread and
                    ' compared by their shown text.
                    Assert.Equal(New String() {"Test Travel", "General"}, s.OnUi(Function() New String() {CStr(UiSession.Part(multi, "cboTo").Text), CStr(UiSession.Part(multi, "cboMarket").Text)}))
                    Dim shown As String() = s.OnUi(Function()
                                                       Dim rows As New List(Of String)
                                                       For i As Integer = 0 To stays.Rows.Count - 1
                                                           ' Rows with an empty booking cell, such as the
                                                           ' grid's blank entry row, are skipped. Each other
                                                           ' row becomes resort|arrival|departure|booking
                                                           ' number, with both dates formatted as
                                                           ' day/month/year.
                                                           If CStr(stays.Rows(i).Cells(6).Text) <> "" Then rows.Add(stays.Rows(i).Cells(1).Text & "|" & Format(CDate(stays.Rows(i).Cells(2).Value), "dd/MM/yyyy") & "|" & Format(CDate(stays.Rows(i).Cells(4).Value), "dd/MM/yyyy") & "|" & stays.Rows(i).Cells(6).Text)
                                                       Next
                                                       Return rows.ToArray()
                                                   End Function)
                    ' The stays are expected in order: the first resort from day 60 to day 63,
                    ' then the second from day 63 to day 67.
                    Assert.Equal(New String() {"Test Island Resort|" & Format(ProductDate.AddDays(60), "dd/MM/yyyy") & "|" & Format(ProductDate.AddDays(63), "dd/MM/yyyy") & "|880081",
                                               "Test Atoll Resort|" & Format(ProductDate.AddDays(63), "dd/MM/yyyy") & "|" & Format(ProductDate.AddDays(67), "dd/MM/yyyy") & "|880082"}, shown)
                    ' A double click on the second stay opens that resort's booking in the editor.
                    s.Post(Sub()
                               ' The second stay is made the active row and cell, so the handlers
                               ' see it as the clicked one.
                               stays.ActiveRow = stays.Rows(1)
                               stays.ActiveCell = stays.Rows(1).Cells(1)
                               ' An event cannot be raised from outside its class. The grid's
                               ' private DoubleClickCell field, which holds the subscribed
                               ' handlers, is therefore read by reflection, and DynamicInvoke
                               ' calls them all with the grid as sender.
                               Dim handlers As [Delegate] = CType(CObj(stays).GetType().GetField("DoubleClickCell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(stays), [Delegate])
                               handlers.DynamicInvoke(stays, New Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs(stays.Rows(1).Cells(1)))
                           End Sub)
                    Dim frm As Form = s.WaitForm("frmReservationDetails")
                    ' The editor shows the shared voucher number together with the second resort,
                    ' which means the second booking was the one opened.
                    Assert.Equal(New String() {"TT/880081", "Test Atoll Resort"}, s.OnUi(Function() New String() {CStr(UiSession.Part(frm, "lblRes").Text), CStr(UiSession.Part(frm, "cmbResortName").Text)}))
                    Dim guests As Object = UiSession.Part(frm, "UgpaxDetails")
                    ' Both guest rows must show the transfer type added earlier in their arrival
                    ' and departure transfer cells, 5 and 6. This shows the second resort's
                    ' transfer list held that type.
                    Assert.Equal(New String() {"Seaplane|Seaplane", "Seaplane|Seaplane"}, s.OnUi(Function() Enumerable.Range(0, guests.Rows.Count).Select(Function(i) guests.Rows(i).Cells(5).Text & "|" & guests.Rows(i).Cells(6).Text).ToArray()))
                End Sub)
        Finally
            Exec("update settings set multipleresort = @p1 where companyid = @p0", CompanyID, multipleResort)
            Bookings.Remove(880081)
            Bookings.Remove(880082)
            Exec("delete from resort where companyid = @p0 and resortid = @p1", CompanyID, secondResortID)
            Exec("delete from resorttransfertypes where companyid = @p0 and resortid = @p1", CompanyID, secondResortID)
        End Try
    End Sub


    <Fact>
    Public Sub A_booking_over_several_resorts_begun_with_New_opens_its_first_stay_with_the_market_picked_by_keyboard_and_the_typed_dates_and_times()
        ' Rooms are ensured for the test resort before the new stay is opened in the editor.
        Bookings.EnsureResortRooms()
        ' The stay runs from day 40 to day 43 after ProductDate.
        Dim arrival As Date = ProductDate.AddDays(40)
        Dim multipleResort As Object = Scalar("select multipleresort from settings where companyid = @p0", CompanyID)
        Exec("update settings set multipleresort = 1 where companyid = @p0", CompanyID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim list As Form = s.WaitForm("frmReservationGrid")
                    s.Post(Sub() CType(UiSession.Part(list, "cmdnew"), Button).PerformClick())
                    Dim multi As Form = s.WaitForm("frmmultipleresort")
                    Dim stays As Object = UiSession.Part(multi, "ugItemDetails")
                    ' The market is picked as a keyboard user does: Down, then Enter, which goes on to the stays.
                    s.OnUi(Sub()
                               CType(UiSession.Part(multi, "cboTo"), ComboBox).SelectedValue = Bookings.TOID
                               ' Down then Enter are sent to the market box the way keys arrive
                               ' from a keyboard, so the form's own key handling picks the market
                               ' and moves on to the stays.
                               UiSession.Key(CType(UiSession.Part(multi, "cboMarket"), ComboBox), Keys.Down)
                               UiSession.Key(CType(UiSession.Part(multi, "cboMarket"), ComboBox), Keys.Enter)
                           End Sub)
                    ' The stay: its resort, dates typed in the date masks and times as typed in the time masks (digits only); F3 opens it.
                    s.OnUi(Sub()
                               Dim r As Object = stays.Rows(0)
                               ' The resort is set by its ID in cell 1 of the first stay row.
                               r.Cells(1).Value = CDbl(Bookings.ResortID)
                               ' Cell 2 takes the arrival and cell 4 the departure. Each is typed
                               ' through edit mode as eight digits in day-month-year order; for
                               ' example, a date of 5 March would be typed as 05 03 followed by
                               ' the four-digit year.
                               For Each typed As Object() In {New Object() {r.Cells(2), arrival}, New Object() {r.Cells(4), arrival.AddDays(3)}}
                                   stays.ActiveCell = typed(0)
                                   stays.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
                                   typed(0).SelText = Format(typed(1), "ddMMyyyy")
                                   stays.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
                               Next
                               ' The times go in as four digits. The editor is expected to read
                               ' "1430" as 14:30 and "1100" as 11:00, as asserted below.
                               r.Cells(3).Value = "1430"
                               r.Cells(5).Value = "1100"
                               ' The resort cell is made active again before F3 is raised.
                               stays.ActiveCell = r.Cells(1)
                           End Sub)
                    ' The grid's OnKeyDown is raised with F3, which opens the stay in the editor.
                    s.Post(Sub() UiSession.Raise(stays, "OnKeyDown", New KeyEventArgs(Keys.F3)))
                    Dim frm As Form = s.WaitForm("frmReservationDetails")
                    ' The editor's date and time fields are read late-bound, then formatted the
                    ' same way as the values typed in, so the two can be compared as text.
                    Assert.Equal(New String() {"Test Island Resort", Format(arrival, "dd/MM/yyyy"), "14:30", Format(arrival.AddDays(3), "dd/MM/yyyy"), "11:00"}, s.OnUi(Function() New String() {CStr(UiSession.Part(frm, "cmbResortName").Text), Format(CObj(frm).MarrDate, "dd/MM/yyyy"), Format(CObj(frm).MArrTime, "HH:mm"), Format(CObj(frm).MDepDate, "dd/MM/yyyy"), Format(CObj(frm).MdepTime, "HH:mm")}))
                    ' Closed unsaved: "Do you want to save the changes ?" No.
                    s.Post(Sub() frm.Close())
                    s.WaitUntil("the stay to close", Function() frm.IsDisposed OrElse Not frm.Visible)
                    ' This No is answered before the multiple-resort form is closed, which ends
                    ' the test with nothing saved.
                    s.Answer("No")
                    s.Post(Sub() CType(UiSession.Part(multi, "cmdClose"), Button).PerformClick())
                    s.WaitUntil("the booking to close", Function() multi.IsDisposed OrElse Not multi.Visible)
                End Sub)
        Finally
            Exec("update settings set multipleresort = @p1 where companyid = @p0", CompanyID, multipleResort)
        End Try
    End Sub


    <Fact>
    Public Sub A_supplement_added_in_the_editor_is_stored_with_the_booking_counted_per_adult_and_night()
        ' The supplement's ID is fixed. The earlier deletes clear leftovers from a previous run,
        ' so exactly one detail row can be counted afterwards.
        Const supplementID As Integer = 9851
        Bookings.Create(880091, "TT/880091", "Confirmed", ProductDate.AddDays(70), 5, "Mrs Rimmer")
        ' The editor keeps a room line's bill nights in dayuseid.
        Exec("update reservationaccomodationdetails set dayuseid = 5 where companyid = @p0 and reservationid = 880091", CompanyID)
        Exec("delete from reservationsupdetails where companyid = @p0 and reservationid = 880091", CompanyID)
        Exec("delete from supplements where companyid = @p0 and supplementid = @p1", CompanyID, supplementID)
        ' The new supplement is inserted with a supplement type of 'A'.
        Exec("insert into supplements (companyid, supplementid, supplementcode, supplementdetails, suptype) values (@p0, @p1, 'GD', 'Gala Dinner', 'A')", CompanyID, supplementID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880091)
                    Dim supplements As Object = UiSession.Part(frm, "UltraSupplmtts")
                    ' A double click on the supplements' blank row opens the supplement entry.
                    s.Post(Sub() UiSession.DoubleClickRow(supplements, supplements.Rows(supplements.Rows.Count - 1)))
                    Dim supp As Form = s.WaitForm("frmSupp")
                    s.OnUi(Sub()
                               ' The supplement is picked by its ID and counted per person per
                               ' night.
                               CType(UiSession.Part(supp, "cboSupplements"), ComboBox).SelectedValue = supplementID
                               CType(UiSession.Part(supp, "cboType"), ComboBox).SelectedItem = "Per Person / Night"
                           End Sub)
                    ' OK runs in place and adds the line, but leaves the entry open. Close is then
                    ' posted, and the test waits for the entry to go.
                    s.OnUi(Sub() CType(UiSession.Part(supp, "cmdOK"), Button).PerformClick())
                    s.Post(Sub() CType(UiSession.Part(supp, "cmdClose"), Button).PerformClick())
                    s.WaitUntil("the supplement entry to close", Function() supp.IsDisposed OrElse Not supp.Visible)
                    ' The new line is expected in the editor's first supplement row, showing its
                    ' description and its counting type.
                    Assert.Equal("Gala Dinner|Per Person / Night", s.OnUi(Function() CStr(supplements.Rows(0).Cells(1).Value) & "|" & CStr(supplements.Rows(0).Cells(2).Value)))
                    ' The remarks are changed because the stored remarks are the sign, awaited
                    ' below, that the save reached the database.
                    s.OnUi(Sub() UiSession.Part(frm, "TxtTORemarks").Text = "Gala dinner each night")
                    s.Answer("Yes", "Yes", "Yes", "Yes")
                    s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                    Dim history As Form = s.WaitForm("frmRemarks")
                    s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                    ' This wait is given a larger limit, 20, than the waits that pass none.
                    s.WaitUntil("the amendment to be stored", Function() CStr(Bookings.Header(880091, "toremarks")) = "Gala dinner each night", 20)
                End Sub)
            ' Two adults for five nights: the supplement is taken ten times. The editor takes no rate for a
            ' supplement, so none is stored (not the count of guest rows).
            Dim sup As DataTable = Table("select supplementid, supplementtype, nooftimes, supplementrate, supplementbillrate from reservationsupdetails where companyid = @p0 and reservationid = 880091", CompanyID)
            Assert.Equal(1, sup.Rows.Count)
            ' nooftimes should be 2 adults × 5 nights = 10. Both rates should be 0, since none was
            ' entered.
            Assert.Equal(New Object() {supplementID, "Per Person / Night", 10, 0D, 0D}, New Object() {CInt(sup.Rows(0)(0)), CStr(sup.Rows(0)(1)), CInt(sup.Rows(0)(2)), CDec(sup.Rows(0)(3)), CDec(sup.Rows(0)(4))})
        Finally
            Exec("delete from reservationsupdetails where companyid = @p0 and reservationid = 880091", CompanyID)
            Exec("delete from supplements where companyid = @p0 and supplementid = @p1", CompanyID, supplementID)
        End Try
    End Sub


    <Fact>
    Public Sub A_facility_added_in_the_editor_is_stored_with_the_booking_with_its_times_and_rates()
        ' The facility's ID is fixed. The earlier deletes clear leftovers, so exactly one detail
        ' row can be counted afterwards.
        Const facilityID As Integer = 9861
        Bookings.Create(880092, "TT/880092", "Confirmed", ProductDate.AddDays(72), 4, "Mr Rimmer")
        Exec("delete from reservationfacdetails where companyid = @p0 and reservationid = 880092", CompanyID)
        Exec("delete from facilities where companyid = @p0 and fsid = @p1", CompanyID, facilityID)
        Exec("insert into facilities (companyid, fsid, fscode, fsdescription) values (@p0, @p1, 'SPA', 'Spa Treatment')", CompanyID, facilityID)
        Try
            UiSession.Run(Sub(mdi) Launcher().Show(mdi),
                Sub(s)
                    Dim frm As Form = s.Amend(880092)
                    Dim facilities As Object = UiSession.Part(frm, "ultraFecilites")
                    ' A double click on the facilities' blank row opens the facility entry.
                    s.Post(Sub() UiSession.DoubleClickRow(facilities, facilities.Rows(facilities.Rows.Count - 1)))
                    Dim faci As Form = s.WaitForm("frmFaci")
                    s.OnUi(Sub()
                               ' The facility is picked by its ID and given a count of 2, a rate
                               ' of 40 and a bill rate of 55.
                               CType(UiSession.Part(faci, "cboFacilities"), ComboBox).SelectedValue = facilityID
                               UiSession.Part(faci, "txtNo").Text = "2"
                               UiSession.Part(faci, "txtInvRate").Text = "40"
                               UiSession.Part(faci, "txtBillRate").Text = "55"
                           End Sub)
                    ' OK runs in place and adds the line; Close is then posted, and the test waits
                    ' for the entry to go.
                    s.OnUi(Sub() CType(UiSession.Part(faci, "cmdOK"), Button).PerformClick())
                    s.Post(Sub() CType(UiSession.Part(faci, "cmdClose"), Button).PerformClick())
                    s.WaitUntil("the facility entry to close", Function() faci.IsDisposed OrElse Not faci.Visible)
                    s.OnUi(Sub() UiSession.Part(frm, "TxtTORemarks").Text = "Spa for two")
                    s.Answer("Yes", "Yes", "Yes", "Yes")
                    s.Post(Sub() CType(UiSession.Part(frm, "cmdOK"), Button).PerformClick())
                    Dim history As Form = s.WaitForm("frmRemarks")
                    s.Post(Sub() CType(UiSession.Part(history, "cmdOK"), Button).PerformClick())
                    ' The stored remarks show that the save of the amendment has finished.
                    s.WaitUntil("the amendment to be stored", Function() CStr(Bookings.Header(880092, "toremarks")) = "Spa for two", 20)
                End Sub)
            Dim fac As DataTable = Table("select facilityid, nooftimes, facilityrate, facilitybillrate from reservationfacdetails where companyid = @p0 and reservationid = 880092", CompanyID)
            Assert.Equal(1, fac.Rows.Count)
            ' The row must hold the facility's ID with the count and both rates exactly as typed,
            ' so 2, 40 and 55, with no night or guest multiplier applied.
            Assert.Equal(New Object() {facilityID, 2, 40D, 55D}, New Object() {CInt(fac.Rows(0)(0)), CInt(fac.Rows(0)(1)), CDec(fac.Rows(0)(2)), CDec(fac.Rows(0)(3))})
        Finally
            Exec("delete from reservationfacdetails where companyid = @p0 and reservationid = 880092", CompanyID)
            Exec("delete from facilities where companyid = @p0 and fsid = @p1", CompanyID, facilityID)
        End Try
    End Sub

End Class
