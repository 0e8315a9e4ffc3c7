''' <summary>
''' Lets a user search reservations by reservation number, by an arrival-date range with a status
''' option, or both, narrowed to one tour operator, and then mark, print or email the rows they
''' check. List_Loads does the searching. The operator combo, the number box, the two date boxes and
''' the option buttons all lead into it, and it fills lvwresDetails with one row per reservation. In
''' every row, SubItems(6) holds the ReservationID. cmdMark, cmdPrint and cmdmail all read that
''' column from the checked rows. Printing loads a Crystal report into the shared objReport before
''' LogonTOServer and LoadReport use it, and emailing passes the chosen IDs to getEmail and
''' SendEmail through the global GintReservationID array. Each handler's catch block logs the error,
''' shows it and closes the form.
''' </summary>
Friend Class frmTOConfirm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' SQL fragment of extra WHERE conditions that List_Loads builds from the status options and
    ''' the date boxes; it is appended straight after the company filter, so every piece must start
    ''' with " and ".
    ''' </summary>
    Dim strLDQry As String
    Private blnCancelEvent As Boolean
    Dim lngToid As Integer
    'Creating crystal report object and initializing
    Private paraValue As New CrystalDecisions.Shared.ParameterDiscreteValue
    Private currValue As New CrystalDecisions.Shared.ParameterValues
    ''' <summary>
    ''' One report document for the whole form. cmdPrint loads the template into it and sets its
    ''' formulas, and LogonTOServer and LoadReport then act on whatever report is loaded here, so
    ''' Load has to happen before either of them is called.
    ''' </summary>
    Private objReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private Const cResid As Short = 6
    Private Sub cmbTOName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTOName.KeyPress

    End Sub
    ''' <summary>
    ''' A SelectedIndex of -1 means the typed text matches no operator in the list, so the rows from
    ''' the previous operator are cleared rather than left looking like results for the new text.
    ''' </summary>
    Private Sub cmbTOName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.TextChanged
        Try
            If cmbTOName.SelectedIndex = -1 Then
                lvwresDetails.Items.Clear()
            End If
        Catch ex As Exception
            ' Same error pattern as every handler in the form: the exception goes to the event log
            ' with the company, user and interface IDs, is shown to the user, and then the form
            ' closes, so any failure ends the session on this screen.
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmbTOName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTOName.Enter
        Try
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Pressing Enter in the operator combo moves on to the reservation number box and enables it
    ''' first, because optArrival_CheckedChanged disables that box in date mode.
    ''' </summary>
    Private Sub cmbTOName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbTOName.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then

                txtResNo.Enabled = True
                txtResNo.Focus()
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Me.Close()
	End Sub
    ''' <summary>
    ''' Sets confirmprintbit = 1 on every checked reservation without printing anything, using the
    ''' ReservationID that List_Loads stores in column 6 of each row.
    ''' </summary>
    Private Sub cmdMark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMark.Click
        Dim intcount As Short
        Dim strresid As String
        Try
            strresid = vbNullString
            ' Builds a comma list such as "12 , 40 , " from the checked rows; Val turns each
            ' cell's text into a number, and text that is not numeric becomes 0.
            For intcount = 0 To lvwresDetails.Items.Count() - 1
                If lvwresDetails.Items(intcount).Checked = True Then
                    strresid = strresid & Val(lvwresDetails.Items(intcount).SubItems(6).Text) & " , "
                End If
            Next
            ' Cuts the string at the last " , ". Worked example: "12 , 40 , " is ten characters
            ' and InStrRev finds the separator at position 8, so Left keeps "12 , 40 ", which is a
            ' valid list for the SQL IN clause.
            strresid = LTrim(Microsoft.VisualBasic.Left(strresid, InStrRev(strresid, " , ")))
            ' When nothing is checked, InStrRev returns 0 and Left gives an empty string, so no
            ' UPDATE is sent.
            If strresid <> "" Then
                objclscommRes.fnUpdateSelectedRecord("Update reservationheader set confirmprintbit =1 where companyid = " & GintCompanyID & " and reservationid in ( " & strresid & ")")
                ' Rebuilds the list from the same criteria, which also drops all the check marks
                ' the user set.
                List_Loads()
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds lvwresDetails from the current criteria. The four combinations of "operator
    ''' selected" and "number typed" each choose a query. Multi-row number lookups fill the list
    ''' inside their own branch and leave early. Every other case falls through to the shared fill
    ''' loop near the end, which runs strCriteria again. Every path adds the same seven columns in
    ''' the same order, because other methods read the ReservationID from column 6.
    ''' </summary>
    Public Sub List_Loads()
        Dim rsfill As SqlClient.SqlDataReader
        Dim rspax As SqlClient.SqlDataReader

        Dim pax As Integer
        Dim rsrescount As SqlClient.SqlDataReader
        Dim numrecs As Integer
        Dim strCriteria As String

        Dim lstitm As ListViewItem
        Try
            ' Reset on every call, so filters from an earlier search never carry over; the value
            ' set in the Load handler is overwritten here before any query uses it.
            strLDQry = ""


            ' Cleared before the early exit below, so an incomplete criteria set leaves an empty
            ' list rather than stale rows.
            lvwresDetails.Items.Clear()

            ' Leaves only when all three are missing: no valid arrival date, no valid departure
            ' date and no number. Any one of them is enough to continue.
            If Not IsDate(meArrival.Text) And Not IsDate(meDeparture.Text) And txtResNo.Text = "" Then
                Exit Sub
            End If

            ' Each status option assigns rather than appends, so only one status condition ends up
            ' in the fragment. If Availability or Rejected is chosen, none of these is checked and
            ' no status filter is added.
            If OptAmend.Checked = True Then
                strLDQry = " and  rh.CancelledBit <>1 and rh.amend=1"
            End If

            If optCancel.Checked = True Then
                strLDQry = " and  rh.CancelledBit =1 "

            End If

            If optConfirmed.Checked = True Then
                strLDQry = "  and rh.ConfirmChk =1  "
            End If

            ' Dates are rewritten as yyyy/MM/dd strings for the SQL literal whatever display
            ' format was typed. Both boxes bound rad.arrdate, so together they select reservations
            ' that arrive inside the range, and either bound may be given alone.
            If IsDate(meArrival.Text) = True Then
                strLDQry = strLDQry & " and rad.arrdate >= '" & Format(CDate(meArrival.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(meDeparture.Text) = True Then
                strLDQry = strLDQry & " and rad.arrdate <= '" & Format(CDate(meDeparture.Text), "yyyy/MM/dd") & "'"
            End If

            ' The operator branch adds "rh.toid = SelectedValue" to every query, and the
            ' no-operator branch only allows a search by number.
            If cmbTOName.SelectedIndex > -1 Then

                If Trim(txtResNo.Text) <> "" Then
                    ' Joins the header to the accommodation view (first room only, ResAccID = 1),
                    ' the lead passenger (paxid = 1), the operator and the resort, for one
                    ' reservation number and operator. The number is trimmed and its quotes are
                    ' doubled so that it stays inside the SQL string literal.
                    strCriteria = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rad.ResAccID =1 and  rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.toid = " & cmbTOName.SelectedValue & " Order by rad.arrdate"
                    rsfill = objclscommRes3.fnReturnRecordset(strCriteria)
                    ' Counts the rows first, to decide whether this number maps to several
                    ' reservations.
                    numrecs = objclscommRes.fnReturnDataReaderCount(rsfill)

                    ' With more than one matching row, each reservation is listed separately with
                    ' its own date span. A count of 0 or 1 falls through to the shared fill, which
                    ' runs strCriteria again.
                    If numrecs > 1 Then

                        ' The query is run again to get a fresh reader for the rows that follow,
                        ' rather than using the one just passed to the count.
                        rsfill = objclscommRes3.fnReturnRecordset(strCriteria)

                        rspax = objclscommRes4.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsfill("REservationid"))
                        pax = rspax.GetValue(0)


                        Dim strSqlRes As String
                        Dim strSqlRooms As String
                        Dim rsReservation As SqlClient.SqlDataReader
                        Dim rsRoomFill As SqlClient.SqlDataReader

                        ' One distinct row per reservation under this number and operator, without
                        ' dates; the dates come from the per-reservation query inside the loop.
                        strSqlRes = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, t.tocode from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' and rh.toid = " & cmbTOName.SelectedValue
                        strSqlRooms = "select  min(rad.arrDate) as arrdate , max(rad.depDate) as depdate from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'"

                        rsReservation = mReservation.objclscommres1.fnReturnRecordset(strSqlRes)

                        ' The body runs once before the first Read call, so it handles the row the
                        ' reader is already on, and Read at the bottom moves on or ends the loop.
                        Do
                            lstitm = lvwresDetails.Items.Add(txtResNo.Text)
                            ' Rebuilt for each reservation: the earliest arrival and latest
                            ' departure over all of its accommodation rows. For example, rooms
                            ' arriving on the 3rd and the 5th and leaving on the 10th and 12th
                            ' show as 3rd to 12th.
                            strSqlRooms = "select  min(rad.arrDate) as arrdate , max(rad.depDate) as depdate from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.ReservationID = " & rsReservation("ReservationID").ToString & ""
                            rsRoomFill = objclscommRes2.fnReturnRecordset(strSqlRooms)

                            ' Counts every passenger row for the reservation, while PaxName only
                            ' comes from the lead passenger (paxid = 1).
                            rspax = objclscommRes4.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsReservation("REservationid"))
                            pax = rspax.GetValue(0)

                            ' Column order (0 number, 1 arrival, 2 departure, 3 pax count, 4
                            ' resort code, 5 name with count, 6 ReservationID) must match the
                            ' other branches and the shared loop.
                            lstitm.SubItems.Add(Format(rsRoomFill("arrDate"), "dd/MM/yyyy"))
                            lstitm.SubItems.Add(Format(rsRoomFill("depDate"), "dd/MM/yyyy"))

                            lstitm.SubItems.Add(pax)
                            lstitm.SubItems.Add(rsReservation("resortcode"))
                            lstitm.SubItems.Add(rsReservation("PaxName") & " - --" & pax)

                            ' Column 6 is the ReservationID read by cmdMark, cmdPrint, cmdmail and
                            ' getEmail.
                            lstitm.SubItems.Add(rsReservation("REservationid"))
                            ' When Read returns False there are no more reservations, and the loop
                            ' exits.
                            If rsReservation.Read() = False Then
                                Exit Do
                            End If
                        Loop

                        ' Leaves here so the shared fill below does not add the same reservations
                        ' a second time.
                        Exit Sub
                    End If
                Else
                    ' STUFF writes ReservationNo over the start of a six-space string, which pads
                    ' short numbers on the right. For example, "A12" becomes "A12" followed by
                    ' three spaces, and numbers of six characters or more come back unchanged.
                    ' DISTINCT covers the whole column list, so a reservation whose accommodation
                    ' rows carry different dates appears once for each date pair.
                    strCriteria = "select distinct rh.ReservationID, stuff('      ',1,len(ReservationNo),ReservationNo) ReservationNo, ReservationStatus,r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from " & _
                            "reservationheader rh, reservationaccomodationdetails rad,reservationpaxdetails rpd, resort r, touroperator t " & _
                            " Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and " & _
                            "rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid " & _
                            "and rh.companyid = r.companyid and rh.resortid = r.resortid and    rh.companyid=" & GintCompanyID & strLDQry & " and rh.toid = " & cmbTOName.SelectedValue & " order by rad.arrdate"
                End If

            Else
                If Trim(txtResNo.Text) <> "" Then
                    ' Search by number across all operators. Without DISTINCT and the toid
                    ' condition, duplicates are limited only by ResAccID = 1 on the view and paxid
                    ' = 1.
                    strCriteria = "select  rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, rad.arrDate , rad.depDate, t.tocode from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and " & _
                    " rad.ResAccID =1 " & _
                    " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "' Order by rad.arrdate"
                    rsfill = objclscommRes3.fnReturnRecordset(strCriteria)
                    numrecs = objclscommRes.fnReturnDataReaderCount(rsfill)

                    ' Same split as the operator branch: several rows are listed one reservation
                    ' at a time, and 0 or 1 rows fall through to the shared fill.
                    If numrecs > 1 Then

                        rsfill = objclscommRes3.fnReturnRecordset(strCriteria)

                        rspax = objclscommRes4.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsfill("REservationid"))
                        pax = rspax.GetValue(0)


                        Dim strSqlRes As String
                        Dim strSqlRooms As String
                        Dim rsReservation As SqlClient.SqlDataReader
                        Dim rsRoomFill As SqlClient.SqlDataReader

                        strSqlRes = "select distinct rh.ReservationID, ReservationNo, ReservationStatus, r.resortcode, rpd.PaxName, t.tocode from reservationheader rh,  vwReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'"
                        strSqlRooms = "select  min(rad.arrDate) as arrdate , max(rad.depDate) as depdate from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.reservationno = '" & Replace(Trim(txtResNo.Text), "'", "''") & "'"

                        rsReservation = mReservation.objclscommres1.fnReturnRecordset(strSqlRes)
                        ' Assigned again for each reservation inside the loop before any of its
                        ' fields are read.
                        rsRoomFill = objclscommRes2.fnReturnRecordset(strSqlRooms)


                        ' Same shape as the loop in the operator branch: the current row is
                        ' handled first and Read at the bottom ends the method once the rows are
                        ' used up.
                        Do

                            ' In date mode, column 0 shows each row's own reservation number;
                            ' otherwise it repeats the text in the number box.
                            If optArrival.Checked = False Then
                                lstitm = lvwresDetails.Items.Add(txtResNo.Text)
                            Else
                                lstitm = lvwresDetails.Items.Add(rsReservation("reservationno"))
                            End If


                            rspax = objclscommRes4.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsReservation("REservationid"))
                            pax = rspax.GetValue(0)

                            strSqlRooms = "select  min(rad.arrDate) as arrdate , max(rad.depDate) as depdate from reservationheader rh,  ReservationAccomodationDetails rad, ReservationPaxDetails rpd, touroperator t, Resort r Where rh.companyid = rad.companyid And rh.reservationid = rad.reservationid  and rh.companyid = rpd.companyid and rh.reservationid = rpd.reservationid and rpd.paxid = 1  and rh.companyid = t.companyid and rh.toid = t.toid and rh.companyid = r.companyid and rh.resortid = r.resortid  and rh.companyid = " & GintCompanyID & " and rh.ReservationID = " & rsReservation("ReservationID").ToString & ""
                            rsRoomFill = objclscommRes2.fnReturnRecordset(strSqlRooms)

                            lstitm.SubItems.Add(Format(rsRoomFill("arrDate"), "dd/MM/yyyy"))
                            lstitm.SubItems.Add(Format(rsRoomFill("depDate"), "dd/MM/yyyy"))

                            lstitm.SubItems.Add(pax)
                            lstitm.SubItems.Add(rsReservation("resortcode"))
                            lstitm.SubItems.Add(rsReservation("PaxName") & " - --" & pax)

                            lstitm.SubItems.Add(rsReservation("REservationid"))
                            ' Exit Sub rather than Exit Do, so the shared fill below never runs
                            ' for these rows.
                            If rsReservation.Read() = False Then
                                Exit Sub
                            End If
                        Loop

                        Exit Sub
                    End If
                Else
                    ' With no operator selected, a search needs a reservation number, so the user
                    ' is sent back to the operator combo.
                    FiesMessageBox.FiesMsgBox.Show("Select Touroperator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    cmbTOName.Focus()
                    Exit Sub
                End If

            End If

            ' Shared fill, reached with strCriteria from the operator list query or from a number
            ' lookup that matched at most one row.
            numrecs = 1
            Dim lstViews As ListView
            lstViews = lvwresDetails
            lstViews.Items.Clear()

            'Fill the Datset
            Dim dtResDetails As DataTable

            dtResDetails = New DataTable

            ' Runs strCriteria once more to get a reader for filling the list.
            rsrescount = objclscommRes2.fnReturnRecordset(strCriteria)
            ' An empty result shows a message and leaves the list empty, so the actions below find
            ' no checked rows.
            If Not rsrescount.HasRows Then
                FiesMessageBox.FiesMsgBox.Show("No Data Available", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                Exit Sub
            End If

            ' Do ... Loop While handles the row the reader already holds before the first Read,
            ' then one row per successful Read.
            Do

                ' One extra count query per listed row, for the passenger count shown in columns 3
                ' and 5.
                rspax = objclscommRes.fnReturnRecordset("select count(*) as [pp] from Reservationpaxdetails where companyid = " & GintCompanyID & " and reservationid = " & rsrescount("REservationid"))
                pax = rspax.GetValue(0)
                ' Matches the choice of label made in the per-reservation loop above.
                If optArrival.Checked = False Then
                    lstitm = lvwresDetails.Items.Add(txtResNo.Text)
                Else
                    lstitm = lvwresDetails.Items.Add(rsrescount("reservationno"))
                End If

                ' Dates are shown as dd/MM/yyyy, while the queries use yyyy/MM/dd.
                lstitm.SubItems.Add(Format(rsrescount("arrDate"), "dd/MM/yyyy"))
                lstitm.SubItems.Add(Format(rsrescount("depDate"), "dd/MM/yyyy"))

                lstitm.SubItems.Add(pax)
                lstitm.SubItems.Add(rsrescount("resortcode"))
                ' Column 5 joins the lead name and the count, so a count of 3 gives the name
                ' followed by " - --3".
                lstitm.SubItems.Add(rsrescount("PaxName") & " - --" & pax)

                lstitm.SubItems.Add(rsrescount("REservationid"))
                numrecs = numrecs + 1
            Loop While rsrescount.Read()

            If Not rsrescount.HasRows Then
                cmdPrint.Enabled = False
            End If

            lstViews = Nothing

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub meDeparture_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles meDeparture.KeyDown

    End Sub

    ''' <summary>
    ''' Enter in the departure box runs a new search once a complete, valid date is present; Tab
    ''' moves focus to the comment box.
    ''' </summary>
    Private Sub meDeparture_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles meDeparture.KeyPress
        Dim dtMinDate As Date
        Dim arrdate As Date
        Try
            If IsDate(meDeparture.Text) = False Then Exit Sub

            ' Character 13 is Enter; other keys only reach the Tab check below.
            If Asc(eventArgs.KeyChar) = 13 Then
                ' The string literal is converted to a Date under the current culture and acts as
                ' the earliest date the screen accepts.
                dtMinDate = "01/01/1980"
                ' This reads meArrival, not meDeparture. If the arrival box does not hold a date,
                ' the check is skipped and the search runs on the departure date alone.
                If IsDate(meArrival.Text) Then
                    arrdate = CDate(Format(CDate(meArrival.Text), "yyyy/MM/dd"))
                Else
                    arrdate = dtMinDate
                End If
                If arrdate < dtMinDate Then
                    FiesMessageBox.FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meArrival.Focus()
                    Exit Sub
                End If
                ' The ##/##/#### mask set in optRes_CheckedChanged is ten characters, so anything
                ' shorter counts as incomplete.
                If meDeparture.Text.Length = 10 Then
                    If IsDate(meDeparture.Text) Then
                        ' List_Loads runs only when the text differs from the box's Tag, so a Tag
                        ' that holds the same text suppresses the reload.
                        If meDeparture.Tag <> meDeparture.Text Then
                            List_Loads()
                        End If
                    End If
                Else
                    FiesMessageBox.FiesMsgBox.Show(" Enter a valid Arrival Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meDeparture.Focus()
                    Exit Sub
                End If
            End If
            ' Character 9 is Tab.
            If Asc(eventArgs.KeyChar) = 9 Then
                txtComment.Focus()
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Date mode: the number box is emptied and disabled, and both date boxes are enabled.
    ''' CheckedChanged also fires when the option is unchecked, which is why the Checked test guards
    ''' the change; the list is cleared either way.
    ''' </summary>
    Private Sub optArrival_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optArrival.CheckedChanged
        Try
            lvwresDetails.Items.Clear()
            If eventSender.Checked Then
                txtResNo.Enabled = False
                txtResNo.Text = ""
                meArrival.Enabled = True
                meDeparture.Enabled = True
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optArrival_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optArrival.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    ''' <summary>
    ''' Enter on this option behaves like Tab and moves focus to the next control.
    ''' </summary>
    Private Sub optCancel_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optCancel.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same Enter-as-Tab behaviour as the other status options.
    ''' </summary>
    Private Sub optConfirmed_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optConfirmed.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same Enter-as-Tab behaviour as the other status options.
    ''' </summary>
    Private Sub optRejected_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optRejected.KeyDown
        Try
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Number mode: the number box is enabled, and both date boxes are disabled and emptied, so
    ''' List_Loads then ignores dates and relies on the number.
    ''' </summary>
    Private Sub optRes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRes.CheckedChanged
        Try
            lvwresDetails.Items.Clear()
            If eventSender.Checked Then
                txtResNo.Enabled = True
                If optRes.Checked = True Then
                    meArrival.Enabled = False
                    meDeparture.Enabled = False
                    meArrival.Text = ""
                    ' The mask is set to empty and then back to ##/##/####, so the emptied box
                    ' takes the date pattern again before the user returns to date mode.
                    meArrival.Mask = ""
                    meArrival.Mask = "##/##/####"
                    meDeparture.Text = ""
                    meDeparture.Mask = ""
                    meDeparture.Mask = "##/##/####"
                Else
                    meArrival.Enabled = True
                    meDeparture.Enabled = True

                End If
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optRes_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles optRes.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    ''' <summary>
    ''' Selects the whole comment on entry, so typing replaces it instead of appending to it.
    ''' </summary>
    Private Sub txtComment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.Enter
        Try
            txtComment.SelectionStart = 0
            txtComment.SelectionLength = Len(txtComment.Text)
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtResNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResNo.KeyPress
        Try
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Any change to the number clears the list, so a later mark, print or mail cannot act on rows
    ''' from another number; the tooltip shows the full text when it is longer than the box.
    ''' </summary>
    Private Sub txtResNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.TextChanged
        Try
            lvwresDetails.Items.Clear()
            ToolTip1.SetToolTip(txtResNo, txtResNo.Text)
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Selects the current number on entry and keeps a copy in Tag.
    ''' </summary>
    Private Sub txtResNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Enter
        Try
            txtResNo.SelectionStart = 0
            txtResNo.SelectionLength = Len(txtResNo.Text)
            txtResNo.Tag = txtResNo.Text
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter runs the search at once. Shift+Enter then moves back to the operator combo; otherwise
    ''' focus goes to the comment box, or to date mode when the box is empty.
    ''' </summary>
    Private Sub txtResNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtResNo.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            ' Modifier flags sit above the low 16 bits of KeyData, so dividing by &H10000 gives 1
            ' for Shift, 2 for Control and 4 for Alt. Worked example: Shift+Enter is &H10000 + 13
            ' = 65549, and 65549 \ 65536 = 1.
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = Keys.Enter Then
                List_Loads()
                If Shift = 1 Then
                    Me.cmbTOName.Focus()
                Else
                    If Trim(txtResNo.Text) <> "" Then
                        Me.txtComment.Focus()
                    Else
                        Me.optArrival.Checked = True
                        Me.meArrival.Enabled = True
                        Me.meArrival.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the number box empty switches the form to date mode and puts the cursor in the
    ''' arrival box.
    ''' </summary>
    Private Sub txtResNo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResNo.Leave
        Try
            If Trim(txtResNo.Text) = "" Then
                Me.optArrival.Checked = True
                Me.meArrival.Enabled = True
                Me.meArrival.Focus()
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables the Confirmed option every time the form becomes active.
    ''' </summary>
    Private Sub frmTOConfirm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            optConfirmed.Enabled = True
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    'Logon to all report tables
    Public Sub LogonTOServer()
        ' Passes the report credentials and the database name of the connection returned by
        ' ConString to objReport, then sets the same logon on its first data source connection. A
        ' report must already be loaded into objReport, because Item(0) needs at least one
        ' connection.
        Dim adoCon As SqlClient.SqlConnection
        Try
            adoCon = New SqlClient.SqlConnection
            adoCon = objclscommRes.ConString()
            objReport.SetDatabaseLogon(RUserID, RPassword, adoCon.Database, "reservation")
            objReport.DataSourceConnections.Item(0).SetLogon(RUserID, RPassword)
            Exit Sub
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    'Load and View the report
    Public Sub LoadReport()
        ' Shows objReport in a new viewer form. ShowDialog blocks, so the caller only continues
        ' after the user closes the viewer.
        Try
            Dim fRprtvwr As New frmReportVoucher
            fRprtvwr.CrystalReportViewer1.ReportSource = objReport
            fRprtvwr.ShowDialog()
            Exit Sub
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the operator combo and puts the focus on the Confirmed option.
    ''' </summary>
    Private Sub frmTOConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            optConfirmed.Focus()
            ' The join with ReservationHeader limits the combo to operators of this company with
            ' at least one non-cancelled reservation; DISTINCT keeps each such operator to one
            ' entry despite its many reservations.
            objclscommRes.PopulateComboMultipleTable(cmbTOName, "SELECT DISTINCT dbo.TourOperator.TOID, dbo.TourOperator.TOName, dbo.TourOperator.CompanyID " & _
                " FROM         dbo.TourOperator INNER JOIN" & _
                "   dbo.ReservationHeader ON dbo.TourOperator.CompanyID = dbo.ReservationHeader.CompanyID AND" & _
                " dbo.TourOperator.TOID = dbo.ReservationHeader.ToID WHERE  (dbo.ReservationHeader.CancelledBit = 0) and     (dbo.TourOperator.CompanyID =" & GintCompanyID & ") order by TourOperator.TOName")
            strLDQry = "   and  rh.ConfirmChk =1 "
            Exit Sub
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Logs a FormClosing activity for this user and interface before closing.
    ''' </summary>
    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.FormClosing, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the checked reservations. The steps are: collect the IDs, build the selection
    ''' formula, read the user and company details, load the template, set the formula fields,
    ''' optionally mark the rows as sent, then log on and show the viewer.
    ''' </summary>
    Private Sub cmdPrint_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim rsCompAddress As SqlClient.SqlDataReader

            Dim rptRecdate As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim counter As Short
            Dim selind As Short
            Dim strresid As String

            Dim rptTOPath As String
            Dim compname, CompAdd1, CompAdd2, CompAdd3 As String
            Dim username As String

            rptRecdate = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' strSelectFormula is not declared in this class; it is reset here before being
            ' rebuilt from the checked rows.
            strSelectFormula = ""
            selind = 0


            ' Collects the raw text of column 6 for each checked row, without Val, into a list
            ' such as "12 , 40 , ". strresid starts as Nothing, which VB concatenation treats as
            ' an empty string.
            For counter = 0 To lvwresDetails.Items.Count() - 1

                If lvwresDetails.Items(counter).Checked() = True Then
                    strresid = strresid & lvwresDetails.Items(counter).SubItems(6).Text & " , "
                    selind = 1
                End If
            Next counter

            ' Trimmed the same way as in cmdMark: "12 , 40 , " becomes "12 , 40 ".
            strresid = LTrim(Microsoft.VisualBasic.Left(strresid, InStrRev(strresid, " , ")))
            ' With nothing checked, the first row is checked and selected for the user (when there
            ' is one), and printing stops until they confirm their choice with another click.
            If strresid = "" Then
                FiesMessageBox.FiesMsgBox.Show("Select reservation(s)", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                If lvwresDetails.Items.Count > 0 Then

                    lvwresDetails.Items(0).Checked = True
                    lvwresDetails.Items(0).Selected = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
            ' Crystal selection formula using a range list. For example, IDs 12 and 40 under
            ' company 5 give {vwTOReplay.ReservationID} in [ 12 , 40  ] and {vwTOReplay.CompanyID}
            ' =5.
            strSelectFormula = "{vwTOReplay.ReservationID} in [ " & strresid & " ] and {vwTOReplay.CompanyID} =" & GintCompanyID
            If strSelectFormula = "" Then
                FiesMessageBox.FiesMsgBox.Show("Select reservation(s)", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYAbortRetryIgnore, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' The user name is read directly from the returned reader, with no Read call here; if
            ' the reader has no rows, username stays Nothing.
            rsCompAddress = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & "  and companyid=" & GintCompanyID)
            If rsCompAddress.HasRows Then
                username = rsCompAddress.GetValue(0)
            End If
            ' Company name (in upper case) and three address lines for the report header; ToString
            ' turns DBNull address cells into empty strings.
            rsCompAddress = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
            If rsCompAddress.HasRows Then
                compname = UCase(rsCompAddress.GetValue(0))
                CompAdd1 = rsCompAddress.GetValue(1).ToString()
                CompAdd2 = rsCompAddress.GetValue(2).ToString()
                CompAdd3 = rsCompAddress.GetValue(3).ToString()
            End If

            ' The template folder name comes from the company's Settings row and sits under
            ' Report\Reports next to the application.
            rptTOPath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)


            ' Load replaces any report loaded by an earlier print, so formulas and logon set
            ' afterwards apply only to this run.
            objReport.Load(rptTOPath & "\rptTOreply.rpt")


            ' The heading text follows the status option; these are separate Ifs, so if several
            ' were checked the last true one would win.
            If optConfirmed.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking Confirmation *'"
            End If
            If optAvailablility.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking Availability *'"
            End If
            If OptAmend.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Booking Amendments *'"
            End If
            If optCancel.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Cancellation *'"
            End If

            If optRejected.Checked = True Then
                objReport.DataDefinition.FormulaFields("ReportHeading").Text = "'* Rejected Booking *'"
            End If

            ' Formula field values are Crystal string literals in single quotes, so each embedded
            ' quote is doubled: a name such as O'Hara is written as 'O''Hara'.
            objReport.DataDefinition.FormulaFields("Address1").Text = "'" + CompAdd1.Replace("'", "''") + "'"
            objReport.DataDefinition.FormulaFields("Address2").Text = "'" + Replace(CompAdd2, "'", "''") + "'"
            objReport.DataDefinition.FormulaFields("Address3").Text = "'" + Replace(CompAdd3, "'", "''") + "'"
            objReport.DataDefinition.FormulaFields("Company").Text = "'" + Replace(compname, "'", "''") + "'"
            objReport.DataDefinition.FormulaFields("Username").Text = "'" + Replace(username, "'", "''") + "'"
            ' Line breaks in the comment are replaced by spaces before quoting, so the formula
            ' literal stays on a single line.
            objReport.DataDefinition.FormulaFields("Comment").Text = "'" + Replace(Replace(Trim(txtComment.Text), vbCrLf, " "), "'", "''") + "'"
            objReport.RecordSelectionFormula = strSelectFormula

            ' Answering Yes sets confirmprintbit on the same IDs the report selects and reloads
            ' the list; the report is shown whichever answer is given.
            If FiesMessageBox.FiesMsgBox.Show("Mark the reservation(s) as send to Operator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYYesNo, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation) = DialogResult.Yes Then
                objclscommRes.fnInsertRecord("Update reservationheader set confirmprintbit =1 where  companyid = " & GintCompanyID & " and reservationid in ( " & strresid & " ) ")
                List_Loads()
            End If


            ' Logon comes after Load, because it sets credentials on the loaded report's
            ' connections.
            Call LogonTOServer()

            Call LoadReport()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Runs after LoadReport returns, which means after the modal viewer has been closed.
            objReport.Refresh()
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.View, Me, "None", "None")
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the arrival box runs a new search when the text is a complete date that is no
    ''' earlier than the minimum date; other keys are ignored.
    ''' </summary>
    Private Sub meArrival_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles meArrival.KeyPress
        Dim dtMinDate As Date
        Dim arrdate As Date
        Try
            If IsDate(meArrival.Text) = False Then Exit Sub
            If Asc(e.KeyChar) = 13 Then
                dtMinDate = "01/01/1980"
                arrdate = CDate(Format(CDate(meArrival.Text), "yyyy/MM/dd"))
                ' A date earlier than the minimum is rejected and focus stays in the box.
                If arrdate < dtMinDate Then
                    FiesMessageBox.FiesMsgBox.Show("Data Not Available In This Period", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meArrival.Focus()
                    Exit Sub
                End If
                ' Same ten-character completeness test as the departure box.
                If meArrival.Text.Length = 10 Then
                    If IsDate(meArrival.Text) Then
                        If meArrival.Tag <> meArrival.Text Then
                            List_Loads()
                        End If
                    End If
                Else
                    FiesMessageBox.FiesMsgBox.Show("Enter a valid Arrival Date..", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    meArrival.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub optCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress


    End Sub

    Private Sub optConfirmed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optConfirmed.KeyPress

    End Sub

    Private Sub optRejected_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optRejected.KeyPress

    End Sub
    ''' <summary>
    ''' Enter never reaches the text box through KeyDown. With an empty comment it moves to the
    ''' first list row, or to Close when the list is empty.
    ''' </summary>
    Private Sub txtComment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.Handled = True
            If (Trim(txtComment.Text) = "") Then
                If lvwresDetails.Items.Count > 0 Then
                    lvwresDetails.Focus()
                    lvwresDetails.Items(0).Selected = True
                Else
                    cmdClose.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter with an empty comment is consumed here as well, and focus moves on; when text is
    ''' present, KeyPress leaves the Enter character unhandled, and any line breaks this leaves are
    ''' flattened when printing.
    ''' </summary>
    Private Sub txtComment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment.KeyPress
        If e.KeyChar = Chr(13) Then

            If (Trim(txtComment.Text) = "") Then
                e.Handled = True
                If lvwresDetails.Items.Count > 0 Then
                    lvwresDetails.Focus()
                    lvwresDetails.Items(0).Selected = True
                Else
                    cmdClose.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens an email preview to the operator of the checked reservations. It reads the operator
    ''' from the first checked row, passes all checked IDs through the global GintReservationID, and
    ''' opens getEmail only for the Confirmed, Rejected or Cancel options.
    ''' </summary>
    Private Sub cmdmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmail.Click


        Dim rsTOEmail As SqlClient.SqlDataReader
        Dim lngResID() As Integer
        Dim intToID As Integer
        Try
            ' Or evaluates both counts; either being zero stops here with a prompt.
            If lvwresDetails.Items.Count = 0 Or lvwresDetails.CheckedItems.Count = 0 Then
                FiesMessageBox.FiesMsgBox.Show("Please select a Reservation", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                Exit Sub
            End If
            Dim strSql As String
            ' The operator is taken from the first checked row's ReservationID in column 6, and
            ' all checked rows are assumed to belong to that operator.
            strSql = "select toid from ReservationHeader where companyid=" & GintCompanyID & " and Reservationid=" & lvwresDetails.CheckedItems(0).SubItems(6).Text & ""

            intToID = objclscommRes.fnReturnField(strSql)
            strmailtype = "TO"
            ' Sized to the number of checked rows, so j fills it exactly. For example, with five
            ' rows and rows 1 and 3 checked, the array has two slots: slot 0 holds row 1's ID and
            ' slot 1 holds row 3's ID.
            ReDim lngResID(lvwresDetails.CheckedItems.Count - 1)
            Dim i As Integer, j As Integer
            j = 0
            For i = 0 To lvwresDetails.Items.Count - 1
                If lvwresDetails.Items(i).Checked Then
                    ' Column 6 text is converted implicitly to Integer; text that is not numeric
                    ' raises an error, which the catch block handles by closing the form.
                    lngResID(j) = lvwresDetails.Items(i).SubItems(6).Text
                    j = j + 1
                End If
            Next
            ' Element 0 is the first checked row in list order, the same row getEmail reads
            ' through CheckedItems(0).
            GintReservationID = lngResID
            ' Isnull turns a missing address into an empty string, so the test below handles both
            ' cases the same way.
            rsTOEmail = objclscommRes.fnReturnRecordset("select Isnull(EmailID,'')  from TourOperator  where companyid=" & GintCompanyID & " and toid =" & intToID & "")
            If rsTOEmail.HasRows Then
                Dim rsmail As String
                rsmail = rsTOEmail.GetValue(0)
                GstrresortAdr = rsmail
                ' With the Amend or Availability options, no branch below runs and nothing opens,
                ' although the activity is still logged.
                If rsmail <> "" Then
                    If optConfirmed.Checked = True Then
                        getEmail(rsmail, "TO", "Tour Operator Confirm")
                    End If
                    If optRejected.Checked = True Then
                        getEmail(rsmail, "TO", "Tour Operator Rejected")
                    End If
                    If optCancel.Checked = True Then
                        getEmail(rsmail, "TO", "Tour Operator Cancel")
                    End If
                Else
                    FiesMessageBox.FiesMsgBox.Show("This Tour Operator does not have a valid Email address.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    Exit Sub
                End If
            End If
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.FaxEmailPrint, Me, "None", "None")
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends the message for the reservations in GintReservationID, using the company's email
    ''' address as the sender and ToName and CC as recipients. The operator and resort come from the
    ''' first element of the array, and ToMail is set to 1 on each reservation only after a
    ''' successful send.
    ''' </summary>
    Public Sub SendEmail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String, ByVal CC As String)
        Dim rsTemp As SqlClient.SqlDataReader
        Dim rsResortid, intToID As Integer
        Try
            Dim objemail As New Email.Clsdatabase
            objemail.Companyid = GintCompanyID
            objemail.reservationid = GintReservationID(0)
            rsTemp = objclscommRes.fnReturnRecordset("Select Email  from company  where companyId=" & GintCompanyID)
            ' A company with a NULL email address is refused before any other lookup.
            If rsTemp.IsDBNull(0) Then
                FiesMessageBox.FiesMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                Exit Sub
            End If
            objemail.emailidfrom = rsTemp.GetValue(0)
            objemail.emailidto = ToName
            objemail.heading = Headnig
            objemail.emailtype = Type
            objemail.emailIdCc = CC
            Dim strsql As String
            ' The operator and resort are read from GintReservationID(0), so every ID in the array
            ' is handled as belonging to that reservation's operator.
            strsql = "select toid from ReservationHeader where Reservationid=" & GintReservationID(0) & " and companyid=" & GintCompanyID & ""
            intToID = objclscommRes.fnReturnField(strsql)
            rsResortid = objclscommRes.fnReturnField("select resortid from ReservationHeader where Reservationid=" & GintReservationID(0) & " and companyid=" & GintCompanyID & "")


            rsTemp = objclscommRes.fnReturnRecordset("select TOName ,FaxNo from  TourOperator where companyId=" & GintCompanyID & "and TOID=" & intToID & "")
            objemail.contactperson = rsTemp.GetValue(0)
            objemail.faxno = rsTemp.GetValue(1)

            objemail.toaddressinmail = objclscommRes.fnReturnField("select Name from resort where companyid=" & GintCompanyID & " and resortid=" & rsResortid & "")
            objemail.username = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            objemail.senddate = dtmProductDateR
            ' An upper bound above 0 means two or more IDs and a combined message; for example,
            ' IDs 12 and 40 give bound 1. An upper bound of exactly 0 means a single ID. An empty
            ' array (bound -1) sends nothing and shows no message.
            If GintReservationID.GetUpperBound(0) > 0 Then
                If objemail.sendmultimessage(GintReservationID) Then
                    FiesMessageBox.FiesMsgBox.Show("Email sent successfully.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    Dim i As Integer
                    Dim lngBookID As Integer
                    ' Marks each ID in turn, only after the combined send has reported success.
                    For i = GintReservationID.GetLowerBound(0) To GintReservationID.GetUpperBound(0)
                        lngBookID = GintReservationID(i)
                        objclscommRes.fnUpdateSelectedRecord("update reservationheader set ToMail= 1 " & " where ReservationID=" & lngBookID)
                    Next
                Else
                    FiesMessageBox.FiesMsgBox.Show("Email sending failed.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                End If
            Else
                If GintReservationID.GetUpperBound(0) = 0 Then
                    ' Single-reservation path; ToMail is set only when sendmessage reports
                    ' success.
                    If objemail.sendmessage() Then
                        FiesMessageBox.FiesMsgBox.Show("Email sent successfully.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                        objclscommRes.fnUpdateSelectedRecord("update reservationheader set ToMail= 1 " & " where ReservationID=" & GintReservationID(0))
                    Else
                        FiesMessageBox.FiesMsgBox.Show("Email sending failed.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                    End If
                End If
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same Email.Clsdatabase as SendEmail, but instead of sending it shows the
    ''' generated text in a frmviewmail browser. This method takes the operator and resort from the
    ''' first checked list row, which cmdmail has also placed at GintReservationID(0).
    ''' </summary>
    Public Sub getEmail(ByVal ToName As String, ByVal Type As String, ByVal Headnig As String)
        Dim rsResortid, intToID As Integer
        Dim rsTemp As SqlClient.SqlDataReader

        Try
            Dim objemail As New Email.Clsdatabase
            objemail.Companyid = GintCompanyID
            objemail.reservationid = GintReservationID(0)


            rsTemp = objclscommRes.fnReturnRecordset("select Email  from company  where companyId=" & GintCompanyID)
            ' As in SendEmail, a NULL company address stops the preview before any other lookup.
            If rsTemp.IsDBNull(0) Then
                FiesMessageBox.FiesMsgBox.Show("This Company does not have a valid Email address.", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYExclamation)
                Exit Sub
            End If

            objemail.emailidfrom = rsTemp.GetValue(0)
            objemail.emailidto = ToName
            objemail.heading = Headnig
            objemail.emailtype = Type

            Dim strsql As String
            ' Reads the list directly, so the list must still hold the checked rows that filled
            ' GintReservationID.
            strsql = "select toid from ReservationHeader where Reservationid=" & lvwresDetails.CheckedItems(0).SubItems(6).Text & " and companyid=" & GintCompanyID & ""

            intToID = objclscommRes.fnReturnField(strsql)
            rsResortid = objclscommRes.fnReturnField("select resortid from ReservationHeader where Reservationid=" & lvwresDetails.CheckedItems(0).SubItems(6).Text & " and companyid=" & GintCompanyID & "")

            rsTemp = objclscommRes.fnReturnRecordset("select TOName ,FaxNo from  TourOperator where companyId=" & GintCompanyID & "and TOID=" & intToID & "")

            objemail.contactperson = rsTemp.GetValue(0)
            objemail.faxno = rsTemp.GetValue(1)

            objemail.toaddressinmail = objclscommRes.fnReturnField("select Name from resort where companyid=" & GintCompanyID & " and resortid=" & rsResortid & "")
            objemail.username = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            objemail.senddate = dtmProductDateR
            Dim frmvmail As New frmviewmail
            ' Upper bound above 0 means several IDs and uses getmultiemail; 0 means one ID and
            ' uses getemail. An empty array leaves the browser text unset.
            If GintReservationID.GetUpperBound(0) > 0 Then
                frmvmail.WebBrowser1.DocumentText = objemail.getmultiemail(GintReservationID)
            Else
                If GintReservationID.GetUpperBound(0) = 0 Then
                    frmvmail.WebBrowser1.DocumentText = objemail.getemail()
                End If
            End If
            frmvmail.StartPosition = FormStartPosition.CenterScreen
            frmvmail.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            ' Show is not modal, so this method returns while the preview stays open.
            frmvmail.Show()
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the arrival date clears the list, so later actions cannot use rows from the
    ''' earlier date.
    ''' </summary>
    Private Sub meArrival_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles meArrival.TextChanged
        lvwresDetails.Items.Clear()
    End Sub

    ''' <summary>
    ''' Choosing another operator clears the list until the next search, because the rows may belong
    ''' to the previous operator.
    ''' </summary>
    Private Sub cmbTOName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTOName.SelectedIndexChanged
        Try
            lvwresDetails.Items.Clear()
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as the arrival box: changing the departure date clears the results.
    ''' </summary>
    Private Sub meDeparture_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles meDeparture.TextChanged
        lvwresDetails.Items.Clear()
    End Sub

    Private Sub loadlist()

    End Sub

    Private Sub meArrival_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles meArrival.MaskInputRejected

    End Sub

    Private Sub meDeparture_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles meDeparture.MaskInputRejected

    End Sub

    Private Sub optAvailablility_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles optAvailablility.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub optAvailablility_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optAvailablility.KeyPress

    End Sub

    ''' <summary>
    ''' The shared handling is in OptAmen, which acts only when the option has just been checked.
    ''' </summary>
    Private Sub OptAmend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptAmend.CheckedChanged
        Try
            OptAmen()

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the criteria frame, clears the comment, and reloads the list with the Amend filter
    ''' when an operator is already selected; otherwise the list waits for an operator.
    ''' CheckedChanged also fires on uncheck, which the Checked test ignores.
    ''' </summary>
    Private Sub OptAmen()
        Try
            If OptAmend.Checked = True Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = vbNullString
                If cmbTOName.SelectedIndex > -1 Then
                    List_Loads()
                End If
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as OptAmen for the Confirmed filter (ConfirmChk = 1). When no operator is
    ''' selected, nothing is reloaded.
    ''' </summary>
    Private Sub optConfirmed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optConfirmed.CheckedChanged

        Try

            If optConfirmed.Checked = True Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = vbNullString
                If cmbTOName.SelectedIndex > -1 Then
                    List_Loads()
                End If
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Same pattern again; no status filter is added for Availability, so the reload shows all
    ''' statuses within the date range and operator.
    ''' </summary>
    Private Sub optAvailablility_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAvailablility.CheckedChanged
        Try


            If optAvailablility.Checked = True Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = vbNullString
                If cmbTOName.SelectedIndex > -1 Then
                    List_Loads()
                End If
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern for the Cancel filter (CancelledBit = 1); the reload only happens once an
    ''' operator has been chosen.
    ''' </summary>
    Private Sub optCancel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCancel.CheckedChanged

        Try
            If optCancel.Checked = True Then
                fraCriteria.Enabled = True
                fraCriteria.Visible = True
                txtComment.Text = vbNullString
                If cmbTOName.SelectedIndex > -1 Then
                    List_Loads()
                End If
            End If


        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, "", gstrMsgBoxCaption, ex, Err)
            objEventLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
End Class
