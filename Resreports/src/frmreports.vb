' Keeps a report's date range and its pick list in step. The From picker handler sets the To date
' from whichever of the month, week or day options is checked. It then rebuilds lstOperators with
' the tour operators or resorts that have reservations in that range, choosing the query by the
' report name in strselectedtext. The To picker handler rebuilds the same list when the end date
' moves, and the preset buttons check an option before moving the From date so that the From
' handler computes the To date. For Accounts & Airport Remarks, the From handler instead lists
' reservations between dtpFrom and dtpTo in lstRoomcategory.
Imports BL
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles both TextChanged and ValueChanged, so one edit can run it twice; each run clears its
    ''' list before filling it, so items do not pile up.
    ''' </summary>
    Private Sub dtpGfrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpGfrom.TextChanged, dtpGfrom.ValueChanged
        Dim monthSpan As TimeSpan
        ' The month-wise range ends the day before the same date next month. From 15 Jan: 15 Feb
        ' minus 16 Jan is 30 days, so To is 14 Feb. From 31 Jan in a non-leap year, AddMonths
        ' clamps to 28 Feb, minus 1 Feb is 27 days, so To is 27 Feb.
        monthSpan = dtpGfrom.Value.AddMonths(1) - (dtpGfrom.Value.AddDays(1))

        If optMonthWise.Checked = True Then
            dtpGTO.Value = dtpGfrom.Value.AddDays(monthSpan.Days)
        End If
        If optWeekWise.Checked = True Then

            dtpGTO.Value = dtpGfrom.Value.AddDays(7)
        End If
        If optDayWise.Checked = True Then
            dtpGTO.Value = dtpGfrom.Value.AddDays(1)
        End If

        ' The list is cleared only after To is set, because assigning dtpGTO above runs the To
        ' handler, which may already have filled this list; clearing here leaves one copy built
        ' from the final range.
        lstOperators.Items.Clear()
        Select Case strselectedtext
            Case "Sum of Pax Arrivals by T/O", "Reservation Count by T/O"
                ' Lists each tour operator with an accommodation row arriving between From and To,
                ' both ends included by BETWEEN. The dates are placed in the text as yyyy/MM/dd.
                Sq = "select distinct th.toid,th.toname from reservationHeader rh inner join reservationAccomodationDetails rac" & _
                          " on rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join touroperator th " & _
                          "on th.toid = rh.toid and rh.companyid = th.companyid Where ArrDate Between " & _
                          "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "

                dr = objclsres.fnReturnRecordset(Sq)

                If dr.HasRows = True Then
                    ' The body runs before the first Read call, so the current row is added first,
                    ' and the loop ends when Read returns False. The item text is the name, and
                    ' the subitem holds the id turned into a number by Val.
                    Do

                        lstitem = lstOperators.Items.Add("" & dr("toname"))
                        lstitem.SubItems.Add(Val(dr("toid")))
                    Loop While dr.Read
                End If
            Case "Sum of Pax Arrivals by Resort", "Reservation Count by Resort"
                Sq = "select distinct th.resortID,th.name from reservationHeader rh inner join reservationAccomodationDetails rac" & _
                          " on rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join Resort th " & _
                          "on th.ResortID = rh.ResortID and rh.companyid = th.companyid Where ArrDate Between " & _
                          "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "

                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("name"))
                        lstitem.SubItems.Add(Val(dr("resortID")))
                    Loop While dr.Read
                End If

            Case "Occupancy Analysis Graph", "Room Nights Analysis Graph Resort Wise"

                ' Unlike the arrival lists, this keeps resorts with a stay that covers the whole
                ' range: arrival on or before From and departure on or after To. A stay from 1 to
                ' 10 Mar matches a range of 3 to 5 Mar but not 3 to 12 Mar. GROUP BY gives one row
                ' per resort.
                Sq = "select  rh.resortid,r.name from reservationheader rh " & _
                         " inner join  reservationaccomodationdetails rad on rh.ReservationID=rad.ReservationID " & _
                         "inner join resort r on rh.companyID = r.companyID and rh.resortID = r.resortID and  '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' >= " & _
                         "rad.arrdate and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'<=rad.depdate and rad.companyid=rh.CompanyID group by rh.resortID,r.name"
                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("name"))
                        lstitem.SubItems.Add(Val(dr("resortID")))


                    Loop While dr.Read
                End If
            Case "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph T/O Wise"

                ' Uses the same covering-stay test as the resort query, grouped to one row per
                ' tour operator.
                Sq = "select  rh.Toid,r.Toname from reservationheader rh " & _
                         " inner join  reservationaccomodationdetails rad on rh.ReservationID=rad.ReservationID " & _
                         "inner join touroperator r on rh.companyID = r.companyID and rh.toid  = r.toid and  '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' >= " & _
                         "rad.arrdate and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'<=rad.depdate and rad.companyid=rh.CompanyID group by rh.toid,r.toname"

                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("Toname"))
                        lstitem.SubItems.Add(Val(dr("Toid")))


                    Loop While dr.Read
                End If
            Case "Accounts & Airport Remarks"


                ' This case reads the separate dtpFrom and dtpTo pickers, not the graph range. If
                ' From is after To, the reservation list is left empty and no query runs.
                If dtpFrom.Value > dtpTo.Value Then
                    Me.lstRoomcategory.Items.Clear()
                    Exit Sub
                End If
                Me.lstRoomcategory.Items.Clear()
                Me.lstRoomcategory.Visible = True
                Me.lstRoomcategory.Enabled = True

                ' Returns one row per accommodation line, joined to pax number 1 so each line
                ' appears once. Group bookings (GroupChk not 0) show the group name in place of
                ' the passenger name. Rows are limited to the company in Gintcompanyid and to
                ' reservations whose CancelledBit is not 1, ordered by reservation id.
                Sq = "select case " & _
                        " rh.GroupChk  when " & _
                        " 0 then " & _
                        " rpd.PaxName " & _
                        "else" & _
                        " rh.GroupName " & _
                        "end  as paxname ,rad.ArrDate,rh.reservationid," & _
                        " rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname" & _
                        " from reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw, " & _
                        " touroperator t" & _
                        " Where rh.companyid =" & Gintcompanyid & " and rh.reservationid=rad.reservationid  and rh.companyid=rad.companyid" & _
                        " And rpd.companyid =rad.companyid and  rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and " & _
                        "  t.companyid=rh.companyid and t.toid=rh.toid and  Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid = " & _
                        " rh.reservationid and rpd.paxid=1  and  rad.ArrDate  Between " & _
                        "'" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "'" & "  " & _
                        " Order by rh.ReservationID"

                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows Then
                    Do
                        ' The text joins the reservation number, name, arrival as dd/MM/yyyy, room
                        ' count and operator name with " - ", and the subitem keeps the
                        ' reservation id.
                        lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("toname"))
                        lstitem.SubItems.Add(Val(dr("reservationid")))
                    Loop While dr.Read
                End If

        End Select


    End Sub

    Private Sub optMonthWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMonthWise.Click
        Dim monthSpan As TimeSpan
        ' Applies the same month-span rule as the From handler, for when the month option is
        ' clicked without the From date changing.
        monthSpan = dtpGfrom.Value.AddMonths(1) - (dtpGfrom.Value.AddDays(1))
        If optMonthWise.Checked = True Then

            dtpGTO.Value = dtpGfrom.Value.AddDays(monthSpan.Days)

        End If
    End Sub

    Private Sub optWeekWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWeekWise.Click
        ' From plus 7 spans eight calendar days inclusive, for example from one Sunday to the next
        ' Sunday.
        dtpGTO.Value = dtpGfrom.Value.AddDays(7)
    End Sub

    Private Sub optDayWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDayWise.Click
        dtpGTO.Value = dtpGfrom.Value.AddDays(1)
    End Sub

    Private Sub optThisMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optThisMonth.Click
        ' The option is checked before From moves, so the From handler's month-wise branch sets
        ' the To date.
        optMonthWise.Checked = True
        dtpGfrom.Value = Now
        ' Moves back to the 1st: on the 17th, AddDays(-16) gives the 1st.
        dtpGfrom.Value = dtpGfrom.Value.AddDays(0 - dtpGfrom.Value.Day + 1)
    End Sub

    Private Sub optNxtMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNxtMonth.Click
        optMonthWise.Checked = True
        dtpGfrom.Value = Now
        dtpGfrom.Value = dtpGfrom.Value.AddDays(0 - dtpGfrom.Value.Day + 1)
        ' Steps from the 1st of this month to the 1st of next month. AddMonths never clamps on a
        ' 1st, so To ends on the last day of that month; from 1 Feb in a non-leap year, 1 Mar
        ' minus 2 Feb is 27 days, giving 28 Feb.
        dtpGfrom.Value = dtpGfrom.Value.AddMonths(1)
    End Sub

    Private Sub optThisWeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optThisWeek.Click
        ' The week option is checked first so the From handler's week branch sets To seven days
        ' after the Sunday below.
        optWeekWise.Checked = True
        dtpGfrom.Value = Now
        'Start from sunday
        dtpGfrom.Value = dtpGfrom.Value.AddDays(0 - dtpGfrom.Value.DayOfWeek + 0)

    End Sub

    Private Sub optNextWeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNextWeek.Click
        optWeekWise.Checked = True
        dtpGfrom.Value = Now
        ' DayOfWeek is 0 for Sunday, so subtracting it returns to this week's Sunday; a Wednesday
        ' (3) goes back three days. Adding 7 then gives next Sunday.
        dtpGfrom.Value = dtpGfrom.Value.AddDays(0 - dtpGfrom.Value.DayOfWeek + 0)
        dtpGfrom.Value = dtpGfrom.Value.AddDays(7)

    End Sub

    Private Sub optToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optToday.Click
        optDayWise.Checked = True
        ' Setting From runs the day-wise branch, which puts To a day later; the next line
        ' overrides that so both pickers show today.
        dtpGfrom.Value = Now
        dtpGTO.Value = Now
    End Sub

    Private Sub optTomorrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTomorrow.Click
        optDayWise.Checked = True
        dtpGfrom.Value = Now
        dtpGfrom.Value = dtpGfrom.Value.AddDays(1)
        ' Replaces the day-later To that the From handler set, so the range is just tomorrow.
        dtpGTO.Value = dtpGfrom.Value
    End Sub

    ''' <summary>
    ''' Runs when the shown To date changes, including when the From handler or a preset moves it.
    ''' For Accounts &amp; Airport Remarks, the operator list is only cleared.
    ''' </summary>
    Private Sub dtpGTO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpGTO.TextChanged, dtpGTO.ValueChanged
        ' The list is cleared first because this runs on both TextChanged and ValueChanged, and
        ' again whenever the From handler or a preset moves To.
        lstOperators.Items.Clear()

        ' These four cases run the same queries as the matching cases in the From handler, so a
        ' change to one set has to be copied to the other.
        Select Case strselectedtext
            Case "Sum of Pax Arrivals by T/O", "Reservation Count by T/O"
                Sq = "select distinct th.toid,th.toname from reservationHeader rh inner join reservationAccomodationDetails rac" & _
                          " on rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join touroperator th " & _
                          "on th.toid = rh.toid and rh.companyid = th.companyid Where ArrDate Between " & _
                          "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "

                dr = objclsres.fnReturnRecordset(Sq)

                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("toname"))
                        lstitem.SubItems.Add(Val(dr("toid")))
                    Loop While dr.Read
                End If
            Case "Sum of Pax Arrivals by Resort", "Reservation Count by Resort"
                Sq = "select distinct th.resortID,th.name from reservationHeader rh inner join reservationAccomodationDetails rac" & _
                          " on rh.CompanyID = rac.companyID and rh.reservationID = rac.reservationID inner join Resort th " & _
                          "on th.ResortID = rh.ResortID and rh.companyid = th.companyid Where ArrDate Between " & _
                          "'" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "' "

                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("name"))
                        lstitem.SubItems.Add(Val(dr("resortID")))



                    Loop While dr.Read
                End If

            Case "Occupancy Analysis Graph", "Room Nights Analysis Graph Resort Wise"

                Sq = "select  rh.resortid,r.name from reservationheader rh " & _
                         " inner join  reservationaccomodationdetails rad on rh.ReservationID=rad.ReservationID " & _
                         "inner join resort r on rh.companyID = r.companyID and rh.resortID = r.resortID and  '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' >= " & _
                         "rad.arrdate and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'<=rad.depdate and rad.companyid=rh.CompanyID group by rh.resortID,r.name"
                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("name"))
                        lstitem.SubItems.Add(Val(dr("resortID")))

                    Loop While dr.Read
                End If
            Case "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph T/O Wise"

                Sq = "select  rh.Toid,r.Toname from reservationheader rh " & _
                         " inner join  reservationaccomodationdetails rad on rh.ReservationID=rad.ReservationID " & _
                         "inner join touroperator r on rh.companyID = r.companyID and rh.toid  = r.toid and  '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "' >= " & _
                         "rad.arrdate and '" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'<=rad.depdate and rad.companyid=rh.CompanyID group by rh.toid,r.toname"

                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows = True Then
                    Do
                        lstitem = lstOperators.Items.Add("" & dr("Toname"))
                        lstitem.SubItems.Add(Val(dr("Toid")))


                    Loop While dr.Read
                End If
        End Select
    End Sub
End Class
