' Fills the report form's selection lists from the reservation database whenever the From date
' changes, and picks the query by the report caption held in strselectedtext. Each branch builds a
' SQL string from the company id, the dtpFrom–dtpTo range and, for most reports, a resort or tour
' operator chosen in a combo. It then reads the rows through objclsres.fnReturnRecordset into
' lstRoomcategory, keeping each reservation id as the item's sub-item. The Vouchers report goes
' through LoadVouchers, which fills lvwVoucher instead, and flight schedule reports also refill
' the flight combo for the From date's weekday.
Imports System.Data.SqlClient

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region " Private Variables "
#End Region

    ''' <summary>
    ''' Handles both TextChanged and ValueChanged, so one date edit can run the body more than once;
    ''' each run clears and reloads its list, so a repeat gives the same result.
    ''' </summary>
    Private Sub dtpFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.TextChanged, dtpFrom.ValueChanged
        ' Raising dtpTo's minimum stops a To date earlier than From from being picked; a
        ' DateTimePicker whose value is below a new MinDate is moved up to it.
        dtpTo.MinDate = dtpFrom.Value
        ' Case labels must match the caption exactly, including the trailing space most of them
        ' carry, or nothing is loaded.
        Select Case strselectedtext
            Case "Rooming List "
                ' Nothing loads until a resort is chosen; with SelectedIndex -1 the list keeps
                ' whatever it showed before.
                If cboresortname.SelectedIndex > -1 Then
                    lstRoomcategory.Items.Clear()
                    lstRoomcategory.Visible = True
                    lstRoomcategory.Enabled = True
                    ' The CASE gives the passenger name when GroupChk is 0 and the group name
                    ' otherwise; only pax 1 of each accommodation line is joined, cancelled
                    ' reservations are dropped, and arrival must fall within the inclusive From–To
                    ' range for the chosen resort.
                    Sq = "select case  rh.GroupChk  when  0 then  rpd.PaxName else rh.GroupName end  as paxname ,rad.ArrDate," & _
                         "rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , " & _
                         "t.tocode,t.toname from reservationheader rh, reservationpaxdetails  rpd, " & _
                         "ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t Where rh.companyid =" & _
                         Gintcompanyid & " and rh.reservationid=rad.reservationid  and rh.companyid=rad.companyid And " & _
                         "rpd.companyid =rad.companyid and  " & _
                         "rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and   " & _
                         "t.companyid=rh.companyid and t.toid=rh.toid and  " & _
                         "Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid =  rh.reservationid " & _
                         "and rpd.paxid=1  and  rad.ArrDate  " & _
                         "Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & _
                         Format(dtpTo.Value, "yyyy/MM/dd") & "' and " & _
                         "rh.resortid = " & cboresortname.SelectedValue & " Order by rh.ReservationID"

                    ' The Do loop below reads the current row before calling Read, so it needs the
                    ' reader to arrive already positioned on its first row.
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            ' Visible text is reservation number, name, arrival as dd/MM/yyyy,
                            ' room count and tour operator name, joined by " - ".
                            lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("toname"))
                            ' The reservation id rides along as a sub-item, so a selected line can
                            ' be tied back to its reservation without parsing the display text.
                            lstitem.SubItems.Add(Val(dr("reservationid")))
                        Loop While dr.Read()
                    End If

                End If

            Case "Resort Request "

                If cboresortname.SelectedIndex > -1 Then
                    lstRoomcategory.Items.Clear()
                    lstRoomcategory.Visible = True
                    lstRoomcategory.Enabled = True
                    ' Same joins and filters as the rooming list, but the name is always the first
                    ' passenger's, never the group name.
                    Sq = "  select rpd.PaxName,rad.ArrDate, " & _
                            " rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , " & _
                            "t.tocode,t.toname " & _
                            " from reservationheader rh, reservationpaxdetails  rpd, " & _
                            "ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t Where rh.companyid =" & _
                            Gintcompanyid & " and rh.reservationid=rad.reservationid " & _
                            " and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and " & _
                            " rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and  " & _
                            " t.companyid=rh.companyid and t.toid=rh.toid and " & _
                            " Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid = " & _
                            " rh.reservationid and rpd.paxid=1  and  rad.ArrDate  Between '" & _
                            Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & _
                            "' and rh.resortid = " & cboresortname.SelectedValue & " Order by rh.ReservationID"

                    dr = objclsres.fnReturnRecordset(Sq)

                    If dr.HasRows Then
                        Do
                            ' Shows the tour operator code instead of its name.
                            lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & _
                                            Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("tocode"))

                            lstitem.SubItems.Add(Val(dr("reservationid")))
                        Loop While dr.Read()

                    End If

                End If

            Case "Operator Confirmation "
                ' This report is keyed on the tour operator instead of the resort, so the resort
                ' table is joined only to show its code.
                If cboTouroperator.SelectedIndex > -1 Then
                    lstRoomcategory.Items.Clear()
                    lstRoomcategory.Visible = True
                    lstRoomcategory.Enabled = True
                    ' Any resort is allowed here; rows are limited to the chosen operator's
                    ' reservations arriving in the range.
                    Sq = " select rpd.PaxName,rad.ArrDate,vw.noofrooms,vw.NoOfAdults ," & _
                        "  vw.NoOfChild, vw.NoOfInfants ," & _
                        " rh.reservationid,rh.resortrequestbit,rh.Amend, " & _
                        " rh.reservationno,ResortCode  from reservationheader rh,reservationpaxdetails  rpd ," & _
                        " ReservationAccomodationDetails rad , vwNofPax vw, Resort" & _
                        " Where  rh.reservationid=rad.reservationid and" & _
                        " rh.companyid=rad.companyid and rpd.companyid = rad.companyid" & _
                        " And rpd.ReservationID = rad.ReservationID  And rpd.paxid = 1" & _
                        " and rpd.resaccid=rad.resaccid and " & _
                        " rh.companyid= " & Gintcompanyid & " And vw.companyid=rh.companyid and" & _
                        " vw.reservationid=rh.reservationid  and  Rh.CancelledBit<>1 " & _
                        " and resort.resortid=rh.resortid and resort.companyid= " & _
                        " rh.companyid and  rh.toid =" & cboTouroperator.SelectedValue & " and " & _
                        " rad.ArrDate between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & _
                        "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & _
                        "' Order by rh.ReservationID"
                    dr = objclsres.fnReturnRecordset(Sq)
                    If dr.HasRows Then
                        Do
                            ' Room count is labelled "Rms" and the resort code closes the line,
                            ' since rows may span several resorts.
                            lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") _
                                                                       & " - " & dr("paxname") _
                                                                       & " - " & Format(dr("arrdate"), "dd/MM/yyyy") _
                                                                       & " - " & dr("noofrooms") _
                                                                       & " Rms - " & dr("ResortCode"))
                            lstitem.SubItems.Add(Val(dr("reservationid")))
                        Loop While dr.Read()
                    End If
                End If
            Case "Vouchers "

                ' Vouchers use only dtpFrom as a single arrival day and go to lvwVoucher, not
                ' lstRoomcategory.
                LoadVouchers()
            Case "Accounts & Airport Remarks"
                ' This report needs no combo selection and covers every resort; when From is after
                ' To the list is emptied and the method returns early, skipping the flight combo
                ' refresh below.
                If dtpFrom.Value > dtpTo.Value Then
                    lstRoomcategory.Items.Clear()
                    Exit Sub
                End If
                lstRoomcategory.Items.Clear()
                lstRoomcategory.Visible = True
                lstRoomcategory.Enabled = True
                Sq = "select case  rh.GroupChk  when  0 then  rpd.PaxName else rh.GroupName end  as paxname ,rad.ArrDate," & _
                             "rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , " & _
                             "t.tocode,t.toname from reservationheader rh, reservationpaxdetails  rpd, " & _
                             "ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t Where rh.companyid =" & _
                             Gintcompanyid & " and rh.reservationid=rad.reservationid  and rh.companyid=rad.companyid And " & _
                             "rpd.companyid =rad.companyid and  " & _
                             "rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid and   " & _
                             "t.companyid=rh.companyid and t.toid=rh.toid and  " & _
                             "Rh.CancelledBit<>1 and vw.companyid = rh.companyid And vw.reservationid =  rh.reservationid " & _
                             "and rpd.paxid=1  and  rad.ArrDate  " & _
                             "Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & _
                             Format(dtpTo.Value, "yyyy/MM/dd") & "'   Order by rh.ReservationID"
                dr = objclsres.fnReturnRecordset(Sq)
                If dr.HasRows Then
                    Do
                        lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("toname"))
                        lstitem.SubItems.Add(Val(dr("reservationid")))
                    Loop While dr.Read()
                End If

        End Select
        ' The flight combo is refilled only for the two flight-schedule report keys.
        If strselectedKey = "cShdArr" Then
            ' Weekday with Monday as first day numbers Monday as 1, and WeekdayName with the same
            ' first day turns that number back into the full day name, so a Wednesday From date
            ' gives 3 and then "Wednesday", which is compared with ArrFltDay; Format with an empty
            ' pattern leaves the name as it is.
            objclsres.PopulateCombo(cboFlight, "FlightSchedules", "ArrFltNo", "FlightSheduleID", "arrfltno is not null and Companyid=" & Gintcompanyid & " and ArrFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), , FirstDayOfWeek.Monday), "") & "'")
        ElseIf strselectedKey = "cShdDep" Then
            ' Same weekday match as above, against the departure day and departure flight number.
            objclsres.PopulateCombo(cboFlight, "FlightSchedules", "DepFltNo", "FlightSheduleID", "depfltno is not null and Companyid=" & Gintcompanyid & " and depFltDay='" & Format(WeekdayName(Weekday(dtpFrom.Value, FirstDayOfWeek.Monday), , FirstDayOfWeek.Monday), "") & "'")
        End If
    End Sub

    Private Sub LoadVouchers()
        Dim dr As SqlDataReader
        Dim Index As Integer
        Dim Strsql As String
        Dim Status As String
        Dim voucherItem As ListViewItem
        ' Unless reprinting is allowed, only reservations whose voucherchkBit is 0 are listed;
        ' when reprinting, Strsql stays Nothing and adds nothing to the query.
        If BlnvoucherReprint = False Then
            Strsql = " and voucherchkBit = 0 "
        End If
        ' In multi-resort mode every accommodation line of any reservation with at least one line
        ' arriving on the From date is returned, so lines arriving on other days of the same
        ' reservation are listed too.
        If blnMultiresort = True Then
            dr = objclsres.fnReturnRecordset("Select rh.reservationID,rh.ReservationStatus,rh.ReservationNo, " & _
                                    "rad.arrdate,rad.depdate,rpax.paxname,rh.ConfirmChk, rh.CancelledBit," &
                                    "rh.RejectChk, resort.resortcode,rh.VoucherNo from reservationheader rh " &
                                    " ( nolock ),reservationaccomodationdetails rad" & _
                                    " ( nolock ), Reservationpaxdetails rpax ( nolock ),resort ( nolock )" & _
                                    "Where rh.companyid = " &
                                    Gintcompanyid & " And rh.reservationid = rad.reservationid And " & _
                                    "rh.companyid = rad.companyid and  Rh.resortid = resort.resortid" & _
                                    " And rh.companyid=resort.companyid and  rpax.companyid = Rh.companyid" & _
                                    " And rpax.paxid = 1 and rpax.reservationid=  rh.reservationid and" & _
                                    " rh.ConfirmChk=1 And rh.cancelledbit = 0 and  rpax.resaccid=rad.resaccid " & _
                                    Strsql & " and reservationno in   ( select distinct h.reservationno " & _
                                    "from reservationheader h ( nolock ),  ReservationAccomodationDetails d " & _
                                    "( nolock ) where d.arrdate = '" & Format(dtpFrom.Value, "yyyy/MM/dd ") & _
                                    "' and h.companyid = d.companyid  and h.reservationid = d.reservationid and " & _
                                    "h.companyid = " & Gintcompanyid & " )  order by rh.ReservationID ")
        Else
            ' In single-resort mode a line is returned only when its own arrival date equals the
            ' From date.
            dr = objclsres.fnReturnRecordset("Select rh.reservationID,rh.ReservationStatus,rh.ReservationNo," & _
                                             " rad.arrdate,rad.depdate,rpax.paxname,rh.ConfirmChk, rh.CancelledBit," &
                                             "rh.RejectChk, resort.resortcode,rh.VoucherNo from reservationheader rh" & _
                                            " ( nolock ),reservationaccomodationdetails rad" & _
                                            " ( nolock ), Reservationpaxdetails rpax ( nolock ),resort ( nolock )" & _
                                            " Where rh.companyid = " &
                                            Gintcompanyid & " And rh.reservationid = rad.reservationid And " & _
                                            "rh.companyid = rad.companyid and  Rh.resortid = resort.resortid" & _
                                            " And rh.companyid=resort.companyid and  rpax.companyid = Rh.companyid" & _
                                            " And rpax.paxid = 1 and rpax.reservationid=  rh.reservationid and" & _
                                            " rh.ConfirmChk=1 And rh.cancelledbit = 0 and  rpax.resaccid=rad.resaccid" & _
                                            " and   rad.ArrDate   = '" & Format(dtpFrom.Value, "yyyy/MM/dd") & _
                                            "' " & Strsql & "  order by rh.ReservationID")
        End If
        ' The list is cleared in both branches, so an empty result leaves no stale vouchers on
        ' screen.
        If dr.HasRows Then
            lvwVoucher.Items.Clear()
            Index = lvwVoucher.Items.Count + 1
            Do
                ' Cancelled outranks confirmed, which outranks rejected, with request as the
                ' fallback; because both queries require ConfirmChk=1 and cancelledbit=0, rows
                ' loaded here come out as CNF.
                If dr("CancelledBit") Then
                    Status = "CXL"
                ElseIf dr("ConfirmChk") Then
                    Status = "CNF"
                ElseIf dr("RejectChk ") Then
                    Status = "REJ"
                Else
                    Status = "RQ"
                End If
                ' Column order matters for readers of lvwVoucher: status, reservation number,
                ' resort code, arrival, departure, passenger, voucher number, reservation id.
                voucherItem = lvwVoucher.Items.Add(Status, 0)
                voucherItem.SubItems.Add(dr("reservationno").ToString)
                voucherItem.SubItems.Add(dr("ResortCode").ToString)
                voucherItem.SubItems.Add(Format(dr("arrdate"), "dd-MM-yy"))
                voucherItem.SubItems.Add((Format(dr("depdate"), "dd-MM-yy")))
                voucherItem.SubItems.Add(dr("paxname"))
                ' With separate voucher numbers on, the stored VoucherNo is shown only when it is
                ' not blank and is either non-numeric or a non-zero number, so "0" or spaces give
                ' a blank cell while "15" or "A12" are shown.
                If intSepratevoucherno > 0 Then
                    If Trim(dr("VoucherNo").ToString) <> "" AndAlso (Val(dr("VoucherNo")) <> 0 OrElse Not IsNumeric(dr("VoucherNo"))) Then
                        voucherItem.SubItems.Add(dr("VoucherNo"))
                    Else
                        voucherItem.SubItems.Add("")
                    End If
                Else
                    ' Otherwise the voucher number is built as the voucher prefix followed by the
                    ' reservation number.
                    voucherItem.SubItems.Add(strVoucehrPrefix & dr("reservationno"))
                End If

                ' The reservation id sits in the last column so later code can find the
                ' reservation behind a row.
                voucherItem.SubItems.Add(dr("reservationid"))
                Index = Index + 1
            Loop While dr.Read()
        Else
            lvwVoucher.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Clicking any explorer-bar group hides the occupancy frame and message box, resets the From
    ''' label, runs invisibleAll and ticks the all-category box, so each report starts from the same
    ''' panel state.
    ''' </summary>
    Private Sub UReports_GroupClick1(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.GroupEventArgs) Handles UReports.GroupClick
        fraResOccupancy.Visible = False
        txtMessage.Visible = False
        lblfrom.Text = "From :"
        invisibleAll()
        chkAllCategory.Checked = True
    End Sub
End Class
