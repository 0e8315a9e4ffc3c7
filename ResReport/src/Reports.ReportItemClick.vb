' Rebuilds the criteria panel of the Reports form whenever an item in the UReports explorer bar is
' clicked. First it resets shared state: it hides the main criteria frame, calls invisibleAll,
' ticks the all-category box and stores the clicked item's key and text in form-level fields. A
' Select Case on the item key then turns on only the labels, date pickers, combos and lists that
' the chosen report uses. It also sets the frame caption, moves controls into place and fills
' combos or lists through objclsres with queries limited to Gintcompanyid. Several branches reuse
' the same controls for different meanings, such as cboFlight serving as a flight, nationality or
' rate-code picker, so the order of assignments inside a branch decides the final layout.
Partial Public Class Reports
    Inherits System.Windows.Forms.Form
    Private Sub UReports_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UReports.ItemClick
        ' The main frame is hidden before anything else. Each branch that uses it makes it visible
        ' again as one of its last steps, so a key that reaches no such step leaves it hidden.
        fraResOccupancy.Visible = False
        lblfrom.Text = "From :"
        invisibleAll()
        ' The all-category box is re-ticked on every click, so a report never opens with an
        ' earlier untick carried over.
        chkAllCategory.Checked = True
        ' The key and caption are kept in form-level fields so the choice outlives this handler.
        ' The Select Case below reads e.Item.Key directly rather than these copies.
        strselectedKey = e.Item.Key
        strselectedtext = e.Item.Text
        ' There is no Case Else. A key not listed here leaves the form exactly as the reset steps
        ' above left it, with only the all-category box ticked.
        Select Case e.Item.Key
            Case "CTorates"
                ' The rates report uses its own pair of pickers and its own frame (fraTorates)
                ' instead of the shared fraResOccupancy controls. Both ends of the range start at
                ' the process date.
                dtptoratefrom.Value = GdtProcessdate
                dtptorateto.Value = GdtProcessdate
                fraTorates.Visible = True
            ' Six client and forecast keys share one setup. The If chain below only picks the
            ' caption and fills the flight combo. Arrival keys query ArrFltNo and departure keys
            ' query DepFltNo, each restricted to non-null numbers of the current company.
            Case "cArrivalForecast", "cClientArrival", "cDepartureForecast", "CClientDeparture", "CClientShdDeparture", "cClientShdArrival"
                If e.Item.Key = "cArrivalForecast" Then
                    fraResOccupancy.Text = "Booking Arrival Forecast"
                    ' Only the arrival forecast exposes both the meal-plan-wise and payment
                    ' options. The departure forecast below exposes just the meal-plan-wise one.
                    optMpwise.Visible = True
                    optPayment.Visible = True
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by ArrFltNo")
                ElseIf e.Item.Key = "cDepartureForecast" Then
                    fraResOccupancy.Text = "Booking Departure Forecast"
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct DepFltNo from FlightSchedules where depfltno is not null and companyid = " & Gintcompanyid & " order by DepFltNo")
                    optMpwise.Visible = True
                ElseIf e.Item.Key = "cClientArrival" Then
                    fraResOccupancy.Text = "Handling Clients Arrival Forecast "
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by arrfltno")
                End If
                ' Runs the All option's click handler directly, so whatever it configures is
                ' applied as if the user had clicked it. The visibility assignments that follow
                ' run afterwards, so they are the ones that take effect.
                optAll_Click(optAll, New System.EventArgs)
                optAll.Visible = True
                lblfrom.Visible = True
                lblfrom.Text = "From :"
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                lblTo.Visible = True
                dtpTo.Visible = True
                fraCriteria.Visible = True
                fraResOccupancy.Visible = True
                fraOption.Visible = False
                ' The two scheduled keys narrow the range to a single day. They hide the To picker
                ' and label and relabel From as "On". They also place txtMessage at (7,207) with
                ' height 127 so it sits under the criteria.
                If e.Item.Key = "CClientShdDeparture" Then
                    txtMessage.Location = New System.Drawing.Point(7, 207)
                    txtMessage.Height = 127
                    txtMessage.Visible = True
                    dtpTo.Visible = False
                    lblTo.Visible = False
                    lblfrom.Text = " On :"
                    fraResOccupancy.Text = "Handling Clients Scheduled Departure "
                ElseIf e.Item.Key = "cClientShdArrival" Then
                    txtMessage.Location = New System.Drawing.Point(7, 207)
                    txtMessage.Height = 127
                    txtMessage.Visible = True
                    lblfrom.Text = " On :"
                    dtpTo.Visible = False
                    lblTo.Visible = False
                    fraResOccupancy.Text = "Handling Clients Scheduled Arrivals "
                    ' Scheduled arrivals refill the flight combo with arrival numbers, replacing
                    ' anything loaded earlier in this click.
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by arrfltno")
                End If
            Case "CTicketDepList", "CTicketArrList"
                ' blnTicketing selects between two layouts for the ticket lists. Both give the
                ' same captions and flight queries. The true path clears the resort and
                ' tour-operator selections without changing their visibility. The false path
                ' explicitly shows the flight picker and hides the resort and tour-operator
                ' pickers.
                If blnTicketing Then
                    optAll_Click(optAll, New System.EventArgs)
                    optAll.Visible = True
                    lblfrom.Visible = True
                    lblfrom.Text = "From :"
                    dtpFrom.Visible = True
                    dtpFrom.Value = GdtProcessdate
                    lblTo.Visible = True
                    cboresortname.SelectedIndex = -1
                    cboTouroperator.SelectedIndex = -1
                    dtpTo.Visible = True
                    If e.Item.Key = "CTicketArrList" Then
                        ' These ticket queries have no ORDER BY, unlike the forecast queries
                        ' above, so flight numbers appear in whatever order the database returns
                        ' them.
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & "")
                        lblfrom.Text = "Arr. date From:"
                        fraResOccupancy.Text = "Ticket Handling Arrival List"
                    Else
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct DepFltNo from FlightSchedules where DepFltNo is not null and companyid = " & Gintcompanyid & "")
                        lblfrom.Text = "Dep. date From:"
                        fraResOccupancy.Text = "Ticket Handling Departure List"
                    End If
                    txtMessage.Visible = True
                    ' The From value was already set a few lines up. Setting it again alongside To
                    ' leaves both ends of the range at the process date whichever inner branch
                    ' ran.
                    dtpFrom.Value = GdtProcessdate
                    lblfrom.Visible = True
                    dtpFrom.Visible = True
                    dtpTo.Value = GdtProcessdate
                    lblTo.Visible = True
                    dtpTo.Visible = True
                    fraCriteria.Visible = True
                    fraResOccupancy.Visible = True
                Else
                    If e.Item.Key = "CTicketArrList" Then
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & "")
                        fraResOccupancy.Text = "Ticket Handling Arrival List"
                    Else
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct DepFltNo from FlightSchedules where DepFltNo is not null and companyid = " & Gintcompanyid & "")
                        fraResOccupancy.Text = "Ticket Handling Departure List"
                    End If
                    txtMessage.Visible = True
                    lblFlt.Visible = True
                    cboFlight.Visible = True
                    lblresName.Visible = False
                    cboresortname.Visible = False
                    lblToName.Visible = False
                    cboTouroperator.Visible = False
                    dtpFrom.Value = GdtProcessdate
                    lblfrom.Visible = True
                    dtpFrom.Visible = True
                    dtpTo.Value = GdtProcessdate
                    lblTo.Visible = True
                    dtpTo.Visible = True
                    ' The label text differs from the ticketing path only in spacing
                    ' ("Arr.dateFrom:" against "Arr. date From:").
                    If e.Item.Key = "CTicketArrList" Then
                        lblfrom.Text = "Arr.dateFrom:"
                    Else
                        lblfrom.Text = "Dep.dateFrom:"
                    End If
                    fraResOccupancy.Visible = True
                    ChkTOwithRefNo.Visible = False
                End If
            ' Three arrival-statistics keys share a common tail after the If chain. That tail
            ' resets both dates, shows both pickers and forces the From caption to "Arrival Date:"
            ' for all three.
            Case "carrStat", "cOccpNation", "cArrNation"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "carrStat" Then
                    ' For arrival statistics the option frame is moved to (111,110) and the
                    ' resort-wise option is checked. Its click handler is then invoked so its
                    ' setup is applied programmatically.
                    fraOption.Location = New System.Drawing.Point(111, 110)
                    fraOption.Visible = True
                    optArrResort.Checked = True
                    fraResOccupancy.Visible = True

                    optArrResort_Click(optArrResort, New System.EventArgs)
                    dtpFrom.Value = GdtProcessdate
                    lblfrom.Visible = True
                    dtpFrom.Visible = True
                    lblfrom.Text = "Arrival Date:"
                    dtpTo.Value = GdtProcessdate
                    lblTo.Visible = True
                    dtpTo.Visible = True
                    fraResOccupancy.Visible = True
                ElseIf e.Item.Key = "cArrNation" Then
                    fraResOccupancy.Text = "Nationality wise Arrivals"
                    ' Nationality-wise arrivals reuse the flight label and combo as a nationality
                    ' picker. The combo is filled from the Country table with Nationality as
                    ' display text and countryid as value, filtered to the current company.
                    lblFlt.Text = "Nationality:"
                    lblFlt.Location = New System.Drawing.Point(20, 81)
                    lblFlt.Visible = True
                    cboFlight.Visible = True
                    objclsres.PopulateCombo(cboFlight, "Country", "Nationality", "countryid", "Companyid=" & Gintcompanyid & "")
                    lblresName.Visible = True
                    cboresortname.Visible = True
                    ' The resort combo moves down to (83,126) so it sits below the relabelled
                    ' nationality row at y=81.
                    cboresortname.Location = New System.Drawing.Point(83, 126)
                    lblresName.Location = New System.Drawing.Point(7, 130)
                ElseIf e.Item.Key = "cOccpNation" Then
                    fraResOccupancy.Text = "Nationality wise Occupancy"
                    ' The occupancy variant fills the same nationality list but leaves the resort
                    ' controls at their current positions. Its label text also has no trailing
                    ' colon.
                    lblFlt.Text = "Nationality"
                    lblFlt.Location = New System.Drawing.Point(20, 81)
                    objclsres.PopulateCombo(cboFlight, "Country", "Nationality", "countryid", "Companyid=" & Gintcompanyid & "")
                    lblresName.Visible = True
                    cboresortname.Visible = True

                    lblFlt.Visible = True
                    cboFlight.Visible = True
                End If
                dtpFrom.Value = GdtProcessdate
                lblfrom.Visible = True
                dtpFrom.Visible = True
                dtpTo.Value = GdtProcessdate
                lblTo.Visible = True
                dtpTo.Visible = True
                ' This overrides any earlier From caption in the three sub-branches, so every
                ' report in this case shows "Arrival Date:".
                lblfrom.Text = "Arrival Date:"
                fraResOccupancy.Visible = True
            Case "cShdArr", "cShdDep"
                ' The From date must be set before the flight query is built, because the query
                ' filters on the weekday name of dtpFrom.
                dtpFrom.Value = GdtProcessdate
                If e.Item.Key = "cShdArr" Then
                    fraResOccupancy.Text = "Scheduled Arrivals "
                    ' Weekday and WeekdayName both use FirstDayOfWeek.System, so the number
                    ' round-trips to the date's real day name. For example, a process date that
                    ' falls on a Tuesday yields ArrFltDay='Tuesday', listing only flights
                    ' scheduled on that day.
                    objclsres.PopulateCombo(cboFlight, "FlightSchedules", "ArrFltNo", "FlightSheduleID", "arrfltno is not null and Companyid=" & Gintcompanyid & " and ArrFltDay='" & WeekdayName(Weekday(dtpFrom.Value.Date, FirstDayOfWeek.System), False, FirstDayOfWeek.System) & "'")

                Else
                    fraResOccupancy.Text = "Scheduled Departures"
                    ' Departures use the same weekday round-trip but filter on depFltDay and list
                    ' DepFltNo. In both cases FlightSheduleID is the value member.
                    objclsres.PopulateCombo(cboFlight, "FlightSchedules", "DepFltNo", "FlightSheduleID", "depfltno is not null and Companyid=" & Gintcompanyid & " and depFltDay='" & WeekdayName(Weekday(dtpFrom.Value.Date, FirstDayOfWeek.System), False, FirstDayOfWeek.System) & "'")
                End If
                txtMessage.Visible = True
                lblfrom.Text = "      On :"
                ' The resort option is checked and its click handler run directly. The remaining
                ' lines then show the single "On" date, hide To and the All option, and expose the
                ' meal-plan-wise option.
                optResort.Checked = True
                optResort_Click(optResort, New System.EventArgs)
                fraCriteria.Visible = True
                lblfrom.Visible = True
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpTo.Visible = False
                fraResOccupancy.Visible = True
                optAll.Visible = False
                optMpwise.Visible = True
            ' Nine booking and status reports share one layout that starts with both the resort
            ' and tour-operator pickers visible. The If chain then sets the caption and adjusts
            ' that layout per key.
            Case "cConfirm", "cCancel", "cUnconfirm", "COccpStat", "cBookings", "CResNotBilled", "CResNotinvoiced", "cStopSales", "cOccupRpt"
                cboTouroperator.Visible = True
                cboresortname.Visible = True
                lblToName.Visible = True
                lblresName.Visible = True
                If e.Item.Key = "cConfirm" Then
                    fraResOccupancy.Text = "Confirmed Booking "
                ElseIf e.Item.Key = "cCancel" Then
                    fraResOccupancy.Text = "Cancelled Booking "
                    ' Cancelled and booking reports expose the condition frame and relabel its two
                    ' options. The "&" marks the access-key letter, so Alt+A picks arrival-date
                    ' ordering and Alt+D the other.
                    fraCondition.Visible = True
                    optSummary.Text = "&Arrival date wise"
                    optDetailed.Text = "Cancellation &date wise"
                ElseIf e.Item.Key = "cUnconfirm" Then
                    fraResOccupancy.Text = "Uncomfirmed Booking "
                ElseIf e.Item.Key = "COccpStat" Then
                    fraResOccupancy.Text = "Occupany status "
                ElseIf e.Item.Key = "cBookings" Then
                    fraResOccupancy.Text = "Bookings "
                    fraCondition.Visible = True
                    cboresortname.Location = New System.Drawing.Point(83, 126)
                    lblresName.Location = New System.Drawing.Point(7, 130)
                    optSummary.Text = "&Arrival date wise"
                    optDetailed.Text = "Booking &date wise"
                ElseIf e.Item.Key = "CResNotBilled" Then
                    lblresName.Location = New System.Drawing.Point(7, 130)
                    cboresortname.Location = New System.Drawing.Point(83, 126)
                    fraResOccupancy.Text = "Reservations not Billed"
                ElseIf e.Item.Key = "CResNotinvoiced" Then
                    lblresName.Location = New System.Drawing.Point(7, 130)
                    cboresortname.Location = New System.Drawing.Point(83, 126)
                    fraResOccupancy.Text = "Reservations not Invoiced"
                    ' For reservations not invoiced, the same two options are relabelled to mean
                    ' confirmed and unconfirmed instead of summary and detailed.
                    optSummary.Text = "Comfirmed"
                    optDetailed.Text = "UnComfirmed"
                    fraCondition.Visible = True
                ElseIf e.Item.Key = "cStopSales" Then
                    fraResOccupancy.Text = "Stop Sales Report"
                ElseIf e.Item.Key = "cOccupRpt" Then
                    ' The room night report hides the four resort and tour-operator controls that
                    ' the start of this case made visible. It must stay after those assignments to
                    ' win.
                    cboTouroperator.Visible = False
                    cboresortname.Visible = False
                    lblToName.Visible = False
                    lblresName.Visible = False
                    fraResOccupancy.Text = "Room Night Status Report"
                End If

                ' Selections are cleared after the layout so every report in the group opens with
                ' no resort or tour operator chosen, whatever was picked before.
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                lblfrom.Visible = True
                dtpFrom.Visible = True
                lblTo.Visible = True
                dtpTo.Visible = True
                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False
            Case "cRooming", "cToConfirm"

                ' The reply-to-tour-operator layout stacks the resort row at y=78, the message box
                ' at y=130 and a shortened room-category list (height 125) at y=195. The
                ' tour-operator picker is also made visible.
                If e.Item.Key = "cToConfirm" Then
                    fraResOccupancy.Text = "Reply to Tour operator "
                    lblresName.Location = New System.Drawing.Point(7, 81)
                    cboresortname.Location = New System.Drawing.Point(82, 78)
                    lstRoomcategory.Height = 125
                    txtMessage.Location = New System.Drawing.Point(7, 130)
                    lstRoomcategory.Location = New System.Drawing.Point(7, 195)
                    cboTouroperator.Visible = True
                    lblToName.Visible = True
                    txtMessage.Visible = True
                    ChkTOwithRefNo.Visible = False
                ElseIf e.Item.Key = "cRooming" Then
                    fraResOccupancy.Text = "Rooming list"
                    ' The rooming list has no message box, so the room-category list starts higher
                    ' (y=110) and is taller (222).
                    lstRoomcategory.Height = 222
                    lstRoomcategory.Location = New System.Drawing.Point(4, 110)
                    lblresName.Visible = True
                    cboresortname.Visible = True
                    ChkTOwithRefNo.Visible = False
                End If
                ' These positions are applied after the If chain for both keys, so the rooming
                ' list also gets its resort row at (7,81)/(82,78).
                lblresName.Location = New System.Drawing.Point(7, 81)
                cboresortname.Location = New System.Drawing.Point(82, 78)
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpTo.Visible = True
                dtpFrom.Visible = True
                lstRoomcategory.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                fraResOccupancy.Visible = True
            Case "cResortProfile", "cToProfile"
                If e.Item.Key = "cResortProfile" Then
                    fraResOccupancy.Text = "Resort List "
                    ' The flag is cleared only while the list is being filled and set again right
                    ' after. Any code that reads it sees False only while rows are inserted. The
                    ' query selects a name and an id, matching the column count of 2 passed in.
                    blnFstlstRoomcat = False
                    objclsres.fnInsertListView(lstRoomcategory, " select Name,ResortId  from Resort where CompanyID= " & Gintcompanyid & " ", 2)
                    blnFstlstRoomcat = True
                ElseIf e.Item.Key = "cToProfile" Then
                    fraResOccupancy.Text = "Tour operator List"
                    blnFstlstRoomcat = False
                    objclsres.fnInsertListView(lstRoomcategory, " select toname,TOID  from Touroperator where CompanyID= " & Gintcompanyid & " ", 2)
                    blnFstlstRoomcat = True
                End If
                dtpFrom.Value = GdtProcessdate
                ' The all-category box is moved to the top of the frame (4,20) so it heads the
                ' resort or tour-operator list filled above.
                chkAllCategory.Location = New System.Drawing.Point(4, 20)
                chkAllCategory.Visible = True
                lstRoomcategory.Visible = True
                fraResOccupancy.Visible = True

            Case "cResortRequest"

                fraResOccupancy.Text = "Resort Request"
                lblresName.Visible = True
                cboresortname.Visible = True
                txtMessage.Visible = True
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                lblresName.Location = New System.Drawing.Point(7, 81)
                cboresortname.Location = New System.Drawing.Point(82, 78)
                lstRoomcategory.Height = 125
                txtMessage.Location = New System.Drawing.Point(7, 130)
                lstRoomcategory.Location = New System.Drawing.Point(7, 195)
                lstRoomcategory.Visible = True
                ' The request layout reuses the message-box and list positions of the reply
                ' layout. The list starts empty here.
                lstRoomcategory.Items.Clear()
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                ' The all-category check box is relabelled "Show T/O" and made enabled and
                ' tab-reachable for this report, giving it a different meaning than elsewhere.
                chkAllCategory.Text = "&Show T/O"
                chkAllCategory.Enabled = True
                chkAllCategory.TabStop = True
                chkAllCategory.Visible = True

                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False

            ' The voucher report takes a single date plus a reservation number. To is hidden, and
            ' the voucher list view is shown instead of the room-category list.
            Case "Cvoucher"

                fraResOccupancy.Text = "Booking  Vouchers"
                lblfrom.Visible = True
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                lblTo.Visible = False

                lvwVoucher.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpTo.Visible = False
                lblresNo.Visible = True
                txtResno.Visible = True
                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False
            Case "cResortContract", "cToContract"

                ' Only the tour-operator contract adds the tour-operator picker. Both contracts
                ' share the resort picker and the date range set below.
                If e.Item.Key = "cResortContract" Then
                    fraResOccupancy.Text = "Resort Contract"
                ElseIf e.Item.Key = "cToContract" Then
                    fraResOccupancy.Text = "T / O Contract"
                    cboTouroperator.Visible = True
                    lblToName.Visible = True
                End If

                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                lblresName.Visible = True
                cboresortname.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False
            ' Three resort-wise status keys share the list layout (height 210 at y=120). Only the
            ' first two clear the list. The room-category status report keeps whatever rows it had
            ' but hides the list afterwards.
            Case "cResortOccupancyRc", "cResortRoomstatus", "cResortRoomCatstatus"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "cResortOccupancyRc" Then
                    fraResOccupancy.Text = "Occupancy forecast Resort wise "
                    lstRoomcategory.Items.Clear()
                ElseIf e.Item.Key = "cResortRoomstatus" Then
                    fraResOccupancy.Text = "Room Status Resort wise "
                    lstRoomcategory.Items.Clear()
                End If
                lstRoomcategory.Height = 210
                lstRoomcategory.Location = New System.Drawing.Point(7, 120)
                lstRoomcategory.Visible = True
                chkAllCategory.Visible = True
                lblresName.Location = New System.Drawing.Point(7, 81)
                cboresortname.Location = New System.Drawing.Point(82, 78)
                lblresName.Visible = True
                cboresortname.Visible = True
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate

                ' This must come after the shared visibility lines above, which turned the list
                ' and all-category box on for all three keys.
                If e.Item.Key = "cResortRoomCatstatus" Then
                    fraResOccupancy.Text = "Room Category Status Resort wise"
                    lstRoomcategory.Visible = False
                    chkAllCategory.Visible = False
                End If
                fraResOccupancy.Visible = True

            ' Tour-operator-wise reports show both the tour-operator and resort pickers, with the
            ' resort row at y=126 and a shorter list (height 180) starting at y=150 below it.
            Case "cToOccupancyRc", "cToRoomstatus"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "cToOccupancyRc" Then
                    fraResOccupancy.Text = " Occupancy forecast Tour operator wise "
                    lstRoomcategory.Items.Clear()
                ElseIf e.Item.Key = "cToRoomstatus" Then
                    fraResOccupancy.Text = " Room status Tour operator wise "
                    lstRoomcategory.Items.Clear()
                End If

                chkAllCategory.Visible = True
                cboTouroperator.SelectedIndex = -1
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                lblresName.Location = New System.Drawing.Point(7, 130)
                cboresortname.Location = New System.Drawing.Point(83, 126)
                lstRoomcategory.Height = 180
                lstRoomcategory.Location = New System.Drawing.Point(7, 150)
                lstRoomcategory.Visible = True
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                cboTouroperator.Visible = True
                lblToName.Visible = True
                lblresName.Visible = True
                cboresortname.Visible = True
                fraResOccupancy.Visible = True
            Case "cMonthOccupancy", "cOccpancyAnalysis"
                ChkTOwithRefNo.Visible = False
                ' The caption here reads "Room Category Status T/O wise" for the month occupancy
                ' key. Only the analysis report adds the condition frame.
                If e.Item.Key = "cMonthOccupancy" Then
                    fraResOccupancy.Text = "Room Category Status T/O wise"
                ElseIf e.Item.Key = "cOccpancyAnalysis" Then
                    fraResOccupancy.Text = "Occpancy Analysis"
                    fraCondition.Visible = True
                End If
                lblresName.Visible = True
                cboresortname.Visible = True
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                fraResOccupancy.Visible = True
            ' The four rate reports repurpose the flight combo as a rate-code picker at (83,156).
            ' This branch neither fills it nor makes the date pickers visible. It only presets
            ' their values to the process date.
            Case "CrRate", "CrSprate", "CTorate", "cToSpRate"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "CrRate" Then
                    fraResOccupancy.Text = "Resort Rates"
                ElseIf e.Item.Key = "CrSprate" Then
                    fraResOccupancy.Text = "Special Offer from Resort"
                ElseIf e.Item.Key = "CTorate" Then
                    fraResOccupancy.Text = "Tour Operator Rates"
                    ' Rates aimed at tour operators also need the tour-operator picker. Resort
                    ' rates and special offers rely on the resort picker alone.
                    lblToName.Visible = True
                    cboTouroperator.Visible = True
                ElseIf e.Item.Key = "cToSpRate" Then
                    fraResOccupancy.Text = "Special Offer to T/O"
                    lblToName.Visible = True
                    cboTouroperator.Visible = True
                End If

                lblresName.Visible = True
                cboresortname.Visible = True
                cboFlight.Location = New System.Drawing.Point(83, 156)
                cboFlight.Visible = True
                lblFlt.Text = "Rate Code:"
                lblFlt.Location = New System.Drawing.Point(7, 156)
                lblFlt.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                fraResOccupancy.Visible = True
            ' The performance reports switch to the separate new-reports frame with its options
            ' frame hidden. fraResOccupancy stays hidden from the reset at the top.
            Case "CToPerformance", "CResortPerformance"
                fraOpt.Visible = False
                fraNewReports.Visible = True
            Case "CViewStatus"
                ' The status view uses the same new-reports frame but shows its options, with the
                ' confirmed option pre-selected.
                optConfirm.Checked = True
                fraOpt.Visible = True
                fraNewReports.Visible = True
        End Select
    End Sub

End Class
