' Rebuilds the report form's criteria panel each time an entry in the UReports explorer bar is
' clicked, so that only the inputs a given report needs are shown, captioned and positioned. The
' handler first records the clicked key and text, resets shared inputs to the processing date and
' calls invisibleAll. A Select Case on the item key then turns on and lays out the controls for
' one family of reports. Several families fill list views and combo boxes through objclsres, using
' SQL filtered by Gintcompanyid or by the graph date pickers. After the Select, fix-ups keyed on
' the item key, and then on the item's display text, adjust the result, so those settings take
' effect over the per-case ones.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports infragistics.win.UltraWinexplorerbar
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs on every item click, including a click on the item already chosen, so the reset at the
    ''' top and the per-key setup are applied again each time. Keys that match no Case still get the
    ''' common reset before the Select and the text checks at the end.
    ''' </summary>
    Private Sub UReports_ItemClick1(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinexplorerbar.ItemEventArgs) Handles UReports.ItemClick
        ' fraResOccupancy is hidden and lblfrom gets its default caption before the Select. Cases
        ' that leave these alone therefore start from the same state, whatever report was picked
        ' before.
        fraResOccupancy.Visible = False
        lblfrom.Text = "From :"
        ' The key drives the Select below. The display text is kept as well because the checks at
        ' the end of this handler compare strselectedtext, not the key.
        strselectedKey = e.Item.Key
        strselectedtext = e.Item.Text
        ' Called after the key and text are stored and before any case runs, so every Visible =
        ' True set by the cases below is applied on top of whatever invisibleAll leaves.
        invisibleAll()
        btnOK.Visible = True
        BtnCancel.Visible = True
        ' Checked by default for every report. The client forecast keys handled after the Select
        ' reuse this same check box under a new caption and uncheck it again.
        chkAllCategory.Checked = True
        ' Both dock panes are pinned, and pane 1 is reopened, on every click, so the criteria pane
        ' is not left closed or unpinned after a report is picked.
        UDockManager.ControlPanes(0).Pinned = True
        UDockManager.ControlPanes(1).Pinned = True
        UDockManager.ControlPanes(1).Closed = False
        ' Both report dates start on the processing date, replacing whatever range was used for
        ' the previous report.
        dtpFrom.Value = GdtProcessdate
        dtpTo.Value = GdtProcessdate
        ChkTOwithRefNo.Visible = True
        ' dtpTo was already set to the same processing date above, so raising its MinDate to
        ' dtpFrom's value does not move it. From here on the end date cannot be picked earlier
        ' than that start date.
        dtpTo.MinDate = dtpFrom.Value
        Select Case e.Item.Key
            ' Graph reports use fraGraph rather than fraResOccupancy. Only the four arrival keys
            ' load lstOperators; the occupancy and room-night keys just set the caption and leave
            ' lstOperators as it is.
            Case "cArrGraphTO", "cArrGraphResort", "cArrivalCntTO", "cArrivalCntResort", "cOccpancyGraph", "cOccpancyGraphTO", "cOccpancyNightsRes", "cOccpancyNightsTO"
                If e.Item.Key = "cArrGraphTO" Then
                    fraGraph.Text = "Sum of Pax Arrivals By Tour Operator"
                    chkSelectAllTO.Visible = True
                    lstOperators.Items.Clear()
                    ' The list is cleared before refilling, so repeated clicks do not append rows
                    ' twice. The range comes from dtpGfrom and dtpGTO, which this handler never
                    ' resets, so the operators listed follow whatever graph range was last chosen.
                    ' DISTINCT keeps one row per operator however many reservations it has in that
                    ' range.
                    Sq = "select distinct th.toid,th.toname from reservationHeader rh inner join reservationAccomodationDetails rac on " & _
                       "rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join touroperator th" & _
                       " on th.toid = rh.toid and rh.companyid = th.companyid" & _
                       " Where ArrDate Between " & "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "'" & " and " & "'" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "
                    ' The Do...Loop While body runs before the first Read. This relies on
                    ' fnReturnRecordset returning dr already on its first row whenever HasRows is
                    ' true. Each later pass runs only after Read returns True, so each row is
                    ' added once.
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            ' Concatenating with "" gives text for the first column. Val reads the
                            ' id as a number for the second column: an id of 12 is stored as 12,
                            ' and text that does not start with digits becomes 0.
                            lstitem = lstOperators.Items.Add("" & dr("toname"))
                            lstitem.SubItems.Add(Val(dr("toid")))
                        Loop While dr.Read
                    End If
                ElseIf e.Item.Key = "cArrGraphResort" Then
                    ' Same pattern as the tour operator list but keyed on resorts. Each distinct
                    ' resort with an arrival in the graph range becomes a row holding its name
                    ' and, in a second column, its ResortID read through Val.
                    fraGraph.Text = "Sum of Pax Arrivals By Resort"
                    lstOperators.Items.Clear()
                    Sq = "select distinct th.resortID,th.name from reservationHeader rh inner join reservationAccomodationDetails rac on " & _
                       "rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join Resort th" & _
                       " on th.ResortID = rh.ResortID and rh.companyid = th.companyid" & _
                       " Where ArrDate Between " & "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "'" & " and " & "'" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            lstitem = lstOperators.Items.Add("" & dr("name"))
                            lstitem.SubItems.Add(Val(dr("resortID")))
                        Loop While dr.Read
                    End If
                ElseIf e.Item.Key = "cArrivalCntTO" Then
                    ' Uses the same operator query as cArrGraphTO; only the caption differs, and
                    ' chkSelectAllTO is not made visible for this key.
                    fraGraph.Text = "Reservation Count by T/O"
                    lstOperators.Items.Clear()
                    Sq = "select distinct th.toid,th.toname from reservationHeader rh inner join reservationAccomodationDetails rac on " & _
                     "rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join touroperator th" & _
                     " on th.toid = rh.toid and rh.companyid = th.companyid" & _
                     " Where ArrDate Between " & "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "'" & " and " & "'" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            lstitem = lstOperators.Items.Add("" & dr("toname"))
                            lstitem.SubItems.Add(Val(dr("toid")))
                        Loop While dr.Read
                    End If
                ElseIf e.Item.Key = "cArrivalCntResort" Then
                    ' Same resort query as cArrGraphResort, with only the frame caption changed.
                    fraGraph.Text = "Reservation Count by Resort"
                    lstOperators.Items.Clear()
                    Sq = "select distinct th.resortID,th.name from reservationHeader rh inner join reservationAccomodationDetails rac on " & _
                       "rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join Resort th" & _
                       " on th.ResortID = rh.ResortID and rh.companyid = th.companyid" & _
                       " Where ArrDate Between " & "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "'" & " and " & "'" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            lstitem = lstOperators.Items.Add("" & dr("name"))
                            lstitem.SubItems.Add(Val(dr("resortID")))
                        Loop While dr.Read
                    End If
                ElseIf e.Item.Key = "cOccpancyGraph" Then
                    fraGraph.Text = "Occupancy Analysis Graph"
                ElseIf e.Item.Key = "cOccpancyGraphTO" Then
                    fraGraph.Text = "Occupancy Analysis Graph T/O Wise"
                ElseIf e.Item.Key = "cOccpancyNightsRes" Then
                    fraGraph.Text = "Room Nights Analysis Graph Resort Wise"
                ElseIf e.Item.Key = "cOccpancyNightsTO" Then
                    fraGraph.Text = "Room Nights Analysis Graph T/O Wise"
                End If
                ' All eight graph keys reach these lines. fraGraph and the short date format on
                ' both graph pickers therefore apply whether or not lstOperators was refilled.
                fraGraph.Visible = True
                dtpGTO.Format = DateTimePickerFormat.Short
                dtpGfrom.Format = DateTimePickerFormat.Short
            ' BlnNew is False while the two rate pickers are set and True again afterwards, so any
            ' code that reads BlnNew during those assignments sees False. The rate frame is shown
            ' only after that.
            Case "CTorates"
                BlnNew = False
                dtptoratefrom.Value = GdtProcessdate
                dtptorateto.Value = GdtProcessdate
                BlnNew = True
                fratorates.Visible = True
                fratorates.Text = "Tour Operator Rates"
            ' Forecast reports each fill cboFlight first with the current company's distinct
            ' arrival or departure flight numbers, sorted by flight number. The common block below
            ' then shows the date range and criteria, and a second If narrows the scheduled
            ' variants to one date.
            Case "cArrivalForecast", "cClientArrival", "cDepartureForecast", "CClientDeparture", "CClientShdDeparture", "cClientShdArrival"
                If e.Item.Key = "cArrivalForecast" Then
                    fraResOccupancy.Text = "Booking Arrival Forecast"
                    optMpwise.Visible = True
                    optPayment.Visible = True
                    ' The arrival forecast shows optPayment next to optMpwise, while the departure
                    ' forecast below shows optFlight next to optMpwise.
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by ArrFltNo")
                ElseIf e.Item.Key = "cDepartureForecast" Then
                    fraResOccupancy.Text = "Booking Departure Forecast"
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct DepFltNo from FlightSchedules where depfltno is not null and companyid = " & Gintcompanyid & " order by DepFltNo")
                    optMpwise.Visible = True
                    optFlight.Visible = True
                ElseIf e.Item.Key = "cClientArrival" Then
                    ' The reference number row sits at y 103, with the label at x 7 and the box at
                    ' x 83. The other client keys use the same spot, and chkAllCategory is later
                    ' placed at x 200 on this row.
                    lblToRef.Visible = True
                    txtRefNo.Visible = True
                    lblToRef.Location = New Point(7, 107)
                    txtRefNo.Location = New Point(83, 103)
                    fraResOccupancy.Text = "Handling Clients Arrival Forecast "
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by arrfltno")
                ElseIf e.Item.Key = "CClientDeparture" Or e.Item.Key = "CClientShdDeparture" Then
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct DepFltNo from FlightSchedules where depfltno is not null and companyid = " & Gintcompanyid & " order by DepFltNo")
                End If
                ' optAll_Click is called directly, as if the button were clicked. It runs before
                ' the date and frame settings below, so those lines override anything it sets to
                ' the same controls.
                optAll_Click(optAll, New System.EventArgs())
                optAll.Visible = True
                lblfrom.Visible = True
                lblfrom.Text = "From :"
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                lblTo.Visible = True
                dtpTo.Visible = True
                fraCriteria.Visible = True
                fraResOccupancy.Visible = True
                dtpTo.Value = GdtProcessdate
                fraOption.Visible = False
                ' Scheduled variants report on one day: dtpTo and its label are hidden and lblfrom
                ' reads " On :". txtMessage is moved to y 207 with height 127, below the criteria.
                If e.Item.Key = "CClientShdDeparture" Then
                    txtMessage.Location = New Point(7, 207)
                    txtMessage.Height = 127
                    txtMessage.Visible = True
                    dtpTo.Visible = False
                    lblTo.Visible = False
                    lblfrom.Text = " On :"
                    fraResOccupancy.Text = "Handling Clients Scheduled Departure "
                    lblToRef.Visible = True
                    txtRefNo.Visible = True
                    lblToRef.Location = New Point(7, 107)
                    txtRefNo.Location = New Point(83, 103)
                ElseIf e.Item.Key = "CClientDeparture" Then
                    lblToRef.Visible = True
                    txtRefNo.Visible = True
                    lblToRef.Location = New Point(7, 107)
                    txtRefNo.Location = New Point(83, 103)
                    fraResOccupancy.Text = "Handling Clients Departure Forecast "
                ElseIf e.Item.Key = "cClientShdArrival" Then
                    txtMessage.Location = New Point(7, 207)
                    txtMessage.Height = 127
                    txtMessage.Visible = True
                    lblfrom.Text = " On :"
                    dtpTo.Visible = False
                    lblTo.Visible = False
                    fraResOccupancy.Text = "Handling Clients Scheduled Arrivals "
                    objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select  distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & " order by arrfltno")
                    lblToRef.Visible = True
                    txtRefNo.Visible = True
                    lblToRef.Location = New Point(7, 107)
                    txtRefNo.Location = New Point(83, 103)
                End If
                ' Clears any tour operator chosen for a previous report, so the forecast opens
                ' with no operator selected.
                cboTouroperator.SelectedIndex = -1
            ' blnTicketing picks one of two layouts for the same two ticket lists. When True, the
            ' resort and operator combos lose their selection but their visibility is not set
            ' here. When False, the flight combo is shown, the resort and operator combos and
            ' their labels are hidden, and ChkTOwithRefNo is hidden.
            Case "CTicketDepList", "CTicketArrList"
                If blnTicketing = True Then
                    optAll_Click(optAll, New System.EventArgs())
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
                        ' This query has no ORDER BY, so flight numbers appear in the order the
                        ' database returns them, unlike the sorted forecast lists above.
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct ArrFltNo from FlightSchedules where arrfltno is not null and companyid = " & Gintcompanyid & "")
                        lblfrom.Text = "Arr. date From:"
                        fraResOccupancy.Text = "Ticket Handling Arrival List"
                    Else
                        objclsres.PopulateComboMultipleTableWithDisMem(cboFlight, "select distinct DepFltNo from FlightSchedules where DepFltNo is not null and companyid = " & Gintcompanyid & "")
                        lblfrom.Text = "Dep. date From:"
                        fraResOccupancy.Text = "Ticket Handling Departure List"
                    End If
                    txtMessage.Visible = True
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
                    ' Without ticketing the date captions have no spaces ("Arr.dateFrom:"), unlike
                    ' the spaced captions in the ticketing branch above.
                    If e.Item.Key = "CTicketArrList" Then
                        lblfrom.Text = "Arr.dateFrom:"
                    Else
                        lblfrom.Text = "Dep.dateFrom:"
                    End If
                    fraResOccupancy.Visible = True
                    ChkTOwithRefNo.Visible = False
                End If
            ' Arrival statistics and the two nationality reports share a date range captioned
            ' "Arrival Date:". That caption and both dates are set after the inner If, so they
            ' apply to all three keys.
            Case "carrStat", "cOccpNation", "cArrNation"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "carrStat" Then
                    fraOption.Location = New Point(111, 110)
                    fraOption.Visible = True
                    ' The option is checked before optArrResort_Click is run directly, so the
                    ' handler sees it already selected. cUnabletoConfirm below does these two
                    ' steps in the opposite order.
                    optArrResort.Checked = True
                    fraResOccupancy.Visible = True
                    optArrResort_Click(optArrResort, New System.EventArgs())
                    dtpFrom.Value = GdtProcessdate
                    lblfrom.Visible = True
                    dtpFrom.Visible = True
                    lblfrom.Text = "Arrival Date:"
                    dtpTo.Value = GdtProcessdate
                    lblTo.Visible = True
                    dtpTo.Visible = True
                    fraResOccupancy.Visible = True
                ElseIf e.Item.Key = "cArrNation" Then
                    ' The flight label and combo are reused for nationality. cboFlight is filled
                    ' from the Country table's Nationality and countryid columns, and the resort
                    ' combo is moved beneath it at y 126.
                    fraCondition.Location = New Point(111, 155)
                    fraCondition.Visible = True
                    optSummary.Checked = True
                    fraResOccupancy.Text = "Nationality wise Arrivals"
                    lblFlt.Text = "Nationality:"
                    lblFlt.Location = New Point(7, 81)
                    lblFlt.Visible = True
                    cboFlight.Visible = True
                    ' The ORDER BY is appended to the filter text, so this arrival list is
                    ' alphabetical. The occupancy version below passes only the company filter.
                    objclsres.PopulateCombo(cboFlight, "Country", "Nationality", "countryid", "Companyid=" & Gintcompanyid & " order by Nationality ")
                    lblresName.Visible = True
                    cboresortname.Visible = True
                    cboresortname.Location = New Point(83, 126)
                    lblresName.Location = New Point(7, 130)
                Else
                    fraResOccupancy.Text = "Nationality wise Occupancy"
                    lblFlt.Text = "Nationality"
                    lblFlt.Location = New Point(20, 81)
                    objclsres.PopulateCombo(cboFlight, "Country", "Nationality", "countryid", "Companyid=" & Gintcompanyid & "")
                    lblFlt.Visible = True
                    cboFlight.Visible = True
                End If
                dtpFrom.Value = GdtProcessdate
                lblfrom.Visible = True
                dtpFrom.Visible = True
                dtpTo.Value = GdtProcessdate
                lblTo.Visible = True
                dtpTo.Visible = True
                lblfrom.Text = "Arrival Date:"
                fraResOccupancy.Visible = True
            ' Scheduled arrivals and departures take one date. The flight list is built from the
            ' weekday of the date at the moment of the click, so changing dtpFrom afterwards does
            ' not reload cboFlight in this handler.
            Case "cShdArr", "cShdDep"
                If e.Item.Key = "cShdArr" Then
                    fraResOccupancy.Text = "Scheduled Arrivals "
                    ' Flights are filtered by the weekday name of dtpFrom.Value, which at this
                    ' point is the processing date set above. Weekday with Monday first gives 1 to
                    ' 7; for a Wednesday it returns 3. WeekdayName then reads that number with
                    ' Monday first as well, and the resulting name must match the text
                    ' stored in ArrFltDay.
                    objclsres.PopulateCombo(cboFlight, "FlightSchedules", "ArrFltNo", "FlightSheduleID", "arrfltno is not null and Companyid=" & Gintcompanyid & " and ArrFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), , FirstDayOfWeek.Monday), "") & "'")
                Else
                    fraResOccupancy.Text = "Scheduled Departures"
                    ' Departure counterpart of the arrival query: the same weekday name is
                    ' compared against depFltDay, and the list shows DepFltNo.
                    objclsres.PopulateCombo(cboFlight, "FlightSchedules", "DepFltNo", "FlightSheduleID", "depfltno is not null and Companyid=" & Gintcompanyid & " and depFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), , FirstDayOfWeek.Monday), "") & "'")
                End If
                txtMessage.Visible = True
                txtMessage.Location = New Point(7, 207)
                txtMessage.Height = 127
                lblfrom.Text = "On :"
                ' optResort is checked and then its click handler is called directly. The date and
                ' combo resets that follow come after it, so they take effect over anything it
                ' sets.
                optResort.Checked = True
                optResort_Click(optResort, New System.EventArgs())
                fraCriteria.Visible = True
                lblfrom.Visible = True
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpTo.Visible = False
                fraResOccupancy.Visible = True
                ' optAll is hidden and optMpwise shown, so these single-day lists offer optMpwise
                ' but not optAll.
                optAll.Visible = False
                optMpwise.Visible = True
            ' Booking status reports share one layout: the tour operator and resort combos are
            ' shown, with the resort combo at y 126, and the caption and condition options vary by
            ' key. After the If, both combos lose any selection and the full date range is shown.
            Case "cConfirm", "cCancel", "cUnconfirm", "cUnabletoConfirm", "COccpStat", "cBookings", "CResNotBilled", "CResNotinvoiced", "cStopSales", "cOccupRpt", "cNoShow"
                cboTouroperator.Visible = True
                cboresortname.Visible = True
                lblToName.Visible = True
                lblresName.Visible = True
                cboresortname.Location = New Point(83, 126)
                lblresName.Location = New Point(7, 130)
                If e.Item.Key = "cConfirm" Then
                    fraResOccupancy.Text = "Confirmed Booking "

                ElseIf e.Item.Key = "cCancel" Then
                    fraResOccupancy.Text = "Cancelled Booking "
                    ' fraCondition's two buttons are re-captioned for this report, optSummary for
                    ' arrival date and optDetailed for cancellation date. cBookings and
                    ' CResNotinvoiced re-caption the same two buttons with their own text.
                    fraCondition.Visible = True
                    optSummary.Text = "&Arrival date wise"
                    optDetailed.Text = "Cancellation &date wise"
                ElseIf e.Item.Key = "cUnabletoConfirm" Then
                    ' optArrDate is hidden and optArrTo, captioned "Agent Wise", is moved into its
                    ' location inside fraOption.
                    optArrResort_Click(optArrResort, New System.EventArgs())
                    optArrResort.Checked = True
                    fraResOccupancy.Text = "Unable To Confirm"
                    fraOption.Visible = True
                    optArrTo.Text = "Agent Wise"
                    fraOption.Location = New Point(111, 160)
                    cboresortname.Location = New Point(83, 126)
                    lblresName.Location = New Point(7, 130)
                    optArrDate.Visible = False
                    optArrTo.Location = optArrDate.Location
                ElseIf e.Item.Key = "cUnconfirm" Then
                    fraResOccupancy.Text = "Uncomfirmed Booking "
                ElseIf e.Item.Key = "COccpStat" Then
                    fraResOccupancy.Text = "Occupany status "
                ElseIf e.Item.Key = "cBookings" Then
                    fraResOccupancy.Text = "Bookings "
                    fraCondition.Visible = True
                    cboresortname.Location = New Point(83, 126)
                    lblresName.Location = New Point(7, 130)
                    optSummary.Text = "&Arrival date wise"
                    optDetailed.Text = "Booking &date wise"
                ElseIf e.Item.Key = "CResNotBilled" Then
                    lblresName.Location = New Point(7, 130)
                    cboresortname.Location = New Point(83, 126)
                    fraResOccupancy.Text = "Reservations not Billed"
                ElseIf e.Item.Key = "CResNotinvoiced" Then
                    lblresName.Location = New Point(7, 130)
                    cboresortname.Location = New Point(83, 126)

                    fraResOccupancy.Text = "Reservations not Invoiced"
                    optSummary.Text = "Comfirmed"
                    optDetailed.Text = "UnComfirmed"
                    fraCondition.Visible = True
                ElseIf e.Item.Key = "cStopSales" Then
                    fraResOccupancy.Text = "Stop Sales Report"
                ElseIf e.Item.Key = "cOccupRpt" Then
                    ' cOccupRpt undoes the combo visibility set at the start of this case, so the
                    ' room night report keeps only the date range.
                    cboTouroperator.Visible = False
                    cboresortname.Visible = False
                    lblToName.Visible = False
                    lblresName.Visible = False
                    fraResOccupancy.Text = "Room Night Status Report"
                End If
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                lblfrom.Visible = True
                dtpFrom.Visible = True
                lblTo.Visible = True
                dtpTo.Visible = True
                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False
            ' cToConfirm stacks the resort combo at y 78, txtMessage at y 130 with height 55, and
            ' lstRoomcategory at y 195 with height 125. cRooming gives the list the space from y
            ' 110 with height 222 instead. The label and combo positions set after the If apply to
            ' both keys.
            Case "cRooming", "cToConfirm"
                If e.Item.Key = "cToConfirm" Then
                    fraResOccupancy.Text = "Reply to Tour Operator "
                    lblresName.Location = New Point(7, 81)
                    cboresortname.Location = New Point(82, 78)
                    lstRoomcategory.Height = 125
                    txtMessage.Location = New Point(7, 130)
                    txtMessage.Height = 55
                    lstRoomcategory.Location = New Point(7, 195)
                    cboTouroperator.Visible = True
                    lblToName.Visible = True
                    txtMessage.Visible = True
                    ChkTOwithRefNo.Visible = False
                    ' The list is cleared for the reply report and is not reloaded in this
                    ' handler.
                    lstRoomcategory.Items.Clear()
                ElseIf e.Item.Key = "cRooming" Then
                    fraResOccupancy.Text = "Rooming list"
                    lstRoomcategory.Height = 222
                    lstRoomcategory.Location = New Point(3, 110)
                    lblresName.Visible = True
                    cboresortname.Visible = True
                    ChkTOwithRefNo.Visible = False
                End If
                lblresName.Location = New Point(7, 81)
                cboresortname.Location = New Point(82, 78)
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
            ' blnFstlstRoomcat is False while fnInsertListView fills lstRoomcategory and True
            ' afterwards, so code that reads the flag during the fill sees False. The list holds
            ' every resort or tour operator of the current company, each with its id.
            Case "cResortProfile", "cToProfile"
                If e.Item.Key = "cResortProfile" Then
                    fraResOccupancy.Text = "Resort List "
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
                ' chkAllCategory is moved to the top of the frame above the list; it was already
                ' checked at the start of this handler.
                chkAllCategory.Location = New Point(4, 20)
                chkAllCategory.Visible = True
                lstRoomcategory.Visible = True
                fraResOccupancy.Visible = True
            ' The remarks report uses the date range and the tall list layout, with the resort
            ' combo and its label hidden.
            Case "cAccountsAndAirportRemarks"
                fraResOccupancy.Text = "Accounts And Airport Remark"
                fraResOccupancy.Visible = True
                lstRoomcategory.Height = 222
                lstRoomcategory.Location = New Point(3, 110)
                lblresName.Visible = False
                dtpTo.Visible = True
                dtpFrom.Visible = True
                cboresortname.Visible = False
                ChkTOwithRefNo.Visible = False
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpTo.Visible = True
                dtpFrom.Visible = True
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                lstRoomcategory.Visible = True
            ' Uses the same stacked layout as cToConfirm: combo, then message, then list.
            ' chkAllCategory is re-captioned "&Show T/O", enabled and put in the tab order. The
            ' list is cleared and nothing is loaded into it here.
            Case "cResortRequest"
                fraResOccupancy.Text = "Resort Request"
                lblresName.Visible = True
                cboresortname.Visible = True
                txtMessage.Visible = True
                lblfrom.Visible = True
                lblTo.Visible = True
                dtpFrom.Visible = True
                dtpTo.Visible = True
                lblresName.Location = New Point(7, 81)
                cboresortname.Location = New Point(82, 78)
                lstRoomcategory.Height = 125
                txtMessage.Location = New Point(7, 130)
                txtMessage.Height = 55
                lstRoomcategory.Location = New Point(7, 195)
                lstRoomcategory.Visible = True
                lstRoomcategory.Items.Clear()
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                chkAllCategory.Text = "&Show T/O"
                chkAllCategory.Enabled = True
                chkAllCategory.TabStop = True
                chkAllCategory.Visible = True
                fraResOccupancy.Visible = True
                ChkTOwithRefNo.Visible = False
                lstRoomcategory.Items.Clear()
            ' LoadVouchers runs before the voucher controls are shown. The report takes one date
            ' and a reservation number in txtResno, with dtpTo and its label hidden.
            Case "Cvoucher"
                LoadVouchers()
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
            ' Contracts take a date range and a resort. Only the tour operator contract also shows
            ' the operator combo, with the resort combo moved down to y 126 beneath it.
            Case "cResortContract", "cToContract"
                If e.Item.Key = "cResortContract" Then
                    fraResOccupancy.Text = "Resort Contract"
                ElseIf e.Item.Key = "cToContract" Then
                    fraResOccupancy.Text = "T / O Contract"
                    cboTouroperator.Visible = True
                    lblToName.Visible = True
                    cboresortname.Location = New Point(83, 126)
                    lblresName.Location = New Point(7, 130)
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
            ' cResortRoomCatstatus matches none of the inner branches, so it gets no caption or
            ' list clear there. The If after the common block gives it its caption and hides
            ' lstRoomcategory and chkAllCategory, which the common block had just shown.
            Case "cResortOccupancyRc", "cResortRoomstatus", "cResortRoomCatstatus", "cCompRoomstatus"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "cResortOccupancyRc" Then
                    fraResOccupancy.Text = "Occupancy forecast Resort wise "
                    lstRoomcategory.Items.Clear()
                ElseIf e.Item.Key = "cResortRoomstatus" Then
                    fraResOccupancy.Text = "Room Status Resort wise "
                    lstRoomcategory.Items.Clear()
                ElseIf e.Item.Key = "cCompRoomstatus" Then
                    fraResOccupancy.Text = "Company Room Status"
                    lstRoomcategory.Items.Clear()
                End If
                lstRoomcategory.Height = 210
                lstRoomcategory.Location = New Point(7, 120)
                lstRoomcategory.Visible = True
                chkAllCategory.Visible = True
                lblresName.Location = New Point(7, 81)
                cboresortname.Location = New Point(82, 78)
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
                If e.Item.Key = "cResortRoomCatstatus" Then
                    fraResOccupancy.Text = "Room Category Status Resort wise"
                    lstRoomcategory.Visible = False
                    chkAllCategory.Visible = False
                End If
                fraResOccupancy.Visible = True
            ' Tour operator forecasts show both combos, with the resort one at y 126, and a list
            ' from y 150 with height 180 below them.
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
                lblresName.Location = New Point(7, 130)
                cboresortname.Location = New Point(83, 126)
                lstRoomcategory.Height = 180
                lstRoomcategory.Location = New Point(7, 150)
                lstRoomcategory.Visible = True
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                cboTouroperator.Visible = True
                lblToName.Visible = True
                lblresName.Visible = True
                cboresortname.Visible = True
                fraResOccupancy.Visible = True
            ' Both keys show the resort combo and a date range; only the analysis report adds
            ' fraCondition.
            Case "cMonthOccupancy", "cOccpancyAnalysis"
                ChkTOwithRefNo.Visible = False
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
            ' The flight combo and label are reused for a rate code at y 156. cboFlight is not
            ' refilled in this case, so its items are whatever was last loaded into it. The two
            ' tour operator keys also show the operator combo.
            Case "CrRate", "CrSprate", "CTorate", "cToSpRate"
                ChkTOwithRefNo.Visible = False
                If e.Item.Key = "CrRate" Then
                    fraResOccupancy.Text = "Resort Rates"
                ElseIf e.Item.Key = "CrSprate" Then
                    fraResOccupancy.Text = "Special Offer from Resort"
                ElseIf e.Item.Key = "CTorate" Then
                    fraResOccupancy.Text = "Tour Operator Rates"
                    lblToName.Visible = True
                    cboTouroperator.Visible = True
                ElseIf e.Item.Key = "cToSpRate" Then
                    fraResOccupancy.Text = "Special Offer to T/O"
                    lblToName.Visible = True
                    cboTouroperator.Visible = True
                End If
                lblresName.Visible = True
                cboresortname.Visible = True
                cboFlight.Location = New Point(83, 156)
                cboFlight.Visible = True
                lblFlt.Text = "Rate Code:"
                lblFlt.Location = New Point(7, 156)
                lblFlt.Visible = True
                cboresortname.SelectedIndex = -1
                cboTouroperator.SelectedIndex = -1
                dtpFrom.Value = GdtProcessdate
                dtpTo.Value = GdtProcessdate
                fraResOccupancy.Visible = True
            ' These keys use fraNewReports instead of fraResOccupancy. fraOpt and the sales person
            ' selectors are hidden, and lblInterface and cboInterface are not changed here.
            Case "CToPerformance", "CResortPerformance"
                fraOpt.Visible = False

                lblSalesPerson.Visible = False
                cboSalesPerson.Visible = False
                fraNewReports.Visible = True
            ' Shows fraOpt with optConfirm checked by default, and hides both the interface and
            ' the sales person selectors.
            Case "CViewStatus"
                optConfirm.Checked = True
                fraOpt.Visible = True
                fraNewReports.Visible = True
                lblInterface.Visible = False
                cboInterface.Visible = False
                lblSalesPerson.Visible = False
                cboSalesPerson.Visible = False
            Case "CSalesPersonAmount", "CSalesPersonResCount"
                fraOpt.Visible = False
                fraNewReports.Visible = True
                ' lblSalesPerson and cboSalesPerson serve both sales person reports and, below,
                ' the audit report. The label caption shows which list has been loaded into the
                ' shared combo.
                lblSalesPerson.Text = "Sales Person :"
                lblInterface.Visible = False
                cboInterface.Visible = False
                lblSalesPerson.Visible = True
                cboSalesPerson.Visible = True
                objclsres.PopulateCombo(cboSalesPerson, "SalesPersonDetails", "SalesPersonName", "SalespersonID", "CompanyId= " & Gintcompanyid & " order by SalesPersonName")
            Case "cAuditReports"
                fraOpt.Visible = False
                fraNewReports.Visible = True
                lblSalesPerson.Text = "User Name :"
                lblSalesPerson.Visible = True
                cboSalesPerson.Visible = True
                lblInterface.Visible = True
                cboInterface.Visible = True
                ' blnFirtUser is False while the shared combo is loaded with the company's user
                ' names, sorted by name, and True afterwards. This follows the same guard pattern
                ' as blnFstlstRoomcat above.
                blnFirtUser = False
                objclsres.PopulateCombo(cboSalesPerson, "UserHeader", "UserName", "UserID", "CompanyId= " & Gintcompanyid & " order by Username")
                blnFirtUser = True
            ' Only the frame and the tour operator and resort options are shown; no date pickers
            ' are made visible in this case.
            Case "CResCompRep"
                fraResOccupancy.Visible = True
                optTO.Visible = True
                optResort.Visible = True
        End Select


        ' Runs after the Select, so it overrides the forecast case for the four client keys.
        ' chkAllCategory is re-captioned "Show Accommodation", unchecked, and placed at x 200 on
        ' the reference number row at y 103.
        If e.Item.Key = "cClientArrival" Or e.Item.Key = "CClientDeparture" Or e.Item.Key = "cClientShdArrival" Or e.Item.Key = "CClientShdDeparture" Then
            chkAllCategory.Visible = True
            chkAllCategory.Enabled = True
            chkAllCategory.Text = "Show Accommodation"
            chkAllCategory.Checked = False
            chkAllCategory.Location = New Point(200, 103)
            ' Scheduled client arrivals start with accommodation shown and optFlight checked,
            ' reversing the unchecked default just set.
            If e.Item.Key = "cClientShdArrival" Then
                chkAllCategory.Checked = True
                optFlight.Checked = True
            End If
        End If
        ' Matches on display text, not the key, so the trailing space must equal the item text
        ' exactly. The profile case leaves ChkTOwithRefNo visible, so it is hidden here only when
        ' the item text matches.
        If strselectedtext = "Resort Profile " Or strselectedtext = "Tour Operator Profile " Then
            ChkTOwithRefNo.Visible = False
        End If

        ' ShowSingleCategory is the last step of the handler, so anything it changes stays in
        ' effect over every setting above. It is chosen by display text, which must match exactly,
        ' including the trailing space in "Scheduled Arrival ".
        If strselectedtext = "Arrival Forecast" Or strselectedtext = "Scheduled Arrival " Then
            ShowSingleCategory()
        End If
    End Sub
End Class
